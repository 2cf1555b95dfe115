<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAccessStation
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdGraph As System.Windows.Forms.Button
    Public WithEvents cmdReport As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents txtTimeStep As System.Windows.Forms.TextBox
    Public WithEvents txtEndTime As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtStartTime As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtEndDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtStartDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents z_lbl As System.Windows.Forms.Label
    Public WithEvents lblStep As System.Windows.Forms.Label
    Public WithEvents lblStart As System.Windows.Forms.Label
    Public WithEvents lblEnd As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents fraReport As System.Windows.Forms.GroupBox
    Public WithEvents lstConst As System.Windows.Forms.ListBox
    Public WithEvents lstSat As System.Windows.Forms.ListBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents fraSat As System.Windows.Forms.GroupBox
    Public WithEvents datSat As System.Windows.Forms.Label
    Public WithEvents datOrb As System.Windows.Forms.Label
    Public WithEvents datStations As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAccessStation))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdGraph = New System.Windows.Forms.Button
        Me.cmdReport = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.txtTimeStep = New System.Windows.Forms.TextBox
        Me.txtEndTime = New System.Windows.Forms.MaskedTextBox
        Me.txtStartTime = New System.Windows.Forms.MaskedTextBox
        Me.txtEndDate = New System.Windows.Forms.MaskedTextBox
        Me.txtStartDate = New System.Windows.Forms.MaskedTextBox
        Me.z_lbl = New System.Windows.Forms.Label
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblStart = New System.Windows.Forms.Label
        Me.lblEnd = New System.Windows.Forms.Label
        Me.fraReport = New System.Windows.Forms.GroupBox
        Me.optTypeReport_4 = New System.Windows.Forms.RadioButton
        Me.optTypeReport_2 = New System.Windows.Forms.RadioButton
        Me.optTypeReport_0 = New System.Windows.Forms.RadioButton
        Me.fraSat = New System.Windows.Forms.GroupBox
        Me.lstConst = New System.Windows.Forms.ListBox
        Me.lstSat = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.datSat = New System.Windows.Forms.Label
        Me.datOrb = New System.Windows.Forms.Label
        Me.datStations = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.Frame2.SuspendLayout()
        Me.fraReport.SuspendLayout()
        Me.fraSat.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdStop
        '
        Me.cmdStop.AutoSize = True
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(275, 279)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(49, 26)
        Me.cmdStop.TabIndex = 23
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = False
        Me.cmdStop.Visible = False
        '
        'cmdGraph
        '
        Me.cmdGraph.AutoSize = True
        Me.cmdGraph.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGraph.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGraph.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGraph.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGraph.Location = New System.Drawing.Point(407, 279)
        Me.cmdGraph.Name = "cmdGraph"
        Me.cmdGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGraph.Size = New System.Drawing.Size(56, 26)
        Me.cmdGraph.TabIndex = 17
        Me.cmdGraph.Text = "&Graph"
        Me.cmdGraph.UseVisualStyleBackColor = False
        '
        'cmdReport
        '
        Me.cmdReport.AutoSize = True
        Me.cmdReport.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReport.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReport.Location = New System.Drawing.Point(335, 279)
        Me.cmdReport.Name = "cmdReport"
        Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReport.Size = New System.Drawing.Size(61, 26)
        Me.cmdReport.TabIndex = 12
        Me.cmdReport.Text = "&Report"
        Me.cmdReport.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.AutoSize = True
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(474, 279)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(49, 26)
        Me.cmdCancel.TabIndex = 11
        Me.cmdCancel.Text = "&Quit"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txtTimeStep)
        Me.Frame2.Controls.Add(Me.txtEndTime)
        Me.Frame2.Controls.Add(Me.txtStartTime)
        Me.Frame2.Controls.Add(Me.txtEndDate)
        Me.Frame2.Controls.Add(Me.txtStartDate)
        Me.Frame2.Controls.Add(Me.z_lbl)
        Me.Frame2.Controls.Add(Me.lblStep)
        Me.Frame2.Controls.Add(Me.lblStart)
        Me.Frame2.Controls.Add(Me.lblEnd)
        Me.Frame2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.Brown
        Me.Frame2.Location = New System.Drawing.Point(271, 141)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(260, 123)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Time of report"
        '
        'txtTimeStep
        '
        Me.txtTimeStep.AcceptsReturn = True
        Me.txtTimeStep.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeStep.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeStep.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeStep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeStep.Location = New System.Drawing.Point(113, 82)
        Me.txtTimeStep.MaxLength = 0
        Me.txtTimeStep.Name = "txtTimeStep"
        Me.txtTimeStep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimeStep.Size = New System.Drawing.Size(41, 23)
        Me.txtTimeStep.TabIndex = 21
        Me.txtTimeStep.Text = "60"
        '
        'txtEndTime
        '
        Me.txtEndTime.AllowPromptAsInput = False
        Me.txtEndTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndTime.Location = New System.Drawing.Point(160, 53)
        Me.txtEndTime.Mask = "##:##:##"
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.Size = New System.Drawing.Size(73, 23)
        Me.txtEndTime.TabIndex = 16
        '
        'txtStartTime
        '
        Me.txtStartTime.AllowPromptAsInput = False
        Me.txtStartTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTime.Location = New System.Drawing.Point(162, 24)
        Me.txtStartTime.Mask = "##:##:##"
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(71, 23)
        Me.txtStartTime.TabIndex = 15
        '
        'txtEndDate
        '
        Me.txtEndDate.AllowPromptAsInput = False
        Me.txtEndDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndDate.Location = New System.Drawing.Point(60, 53)
        Me.txtEndDate.Mask = "##-##-####"
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(94, 23)
        Me.txtEndDate.TabIndex = 14
        '
        'txtStartDate
        '
        Me.txtStartDate.AllowPromptAsInput = False
        Me.txtStartDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartDate.Location = New System.Drawing.Point(60, 24)
        Me.txtStartDate.Mask = "##-##-####"
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(94, 23)
        Me.txtStartDate.TabIndex = 13
        '
        'z_lbl
        '
        Me.z_lbl.AutoSize = True
        Me.z_lbl.BackColor = System.Drawing.SystemColors.Control
        Me.z_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.z_lbl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.z_lbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.z_lbl.Location = New System.Drawing.Point(160, 85)
        Me.z_lbl.Name = "z_lbl"
        Me.z_lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.z_lbl.Size = New System.Drawing.Size(33, 16)
        Me.z_lbl.TabIndex = 22
        Me.z_lbl.Text = "Sec"
        '
        'lblStep
        '
        Me.lblStep.AutoSize = True
        Me.lblStep.BackColor = System.Drawing.SystemColors.Control
        Me.lblStep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStep.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStep.Location = New System.Drawing.Point(38, 85)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStep.Size = New System.Drawing.Size(73, 16)
        Me.lblStep.TabIndex = 20
        Me.lblStep.Text = "Time step"
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.BackColor = System.Drawing.SystemColors.Control
        Me.lblStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStart.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStart.Location = New System.Drawing.Point(12, 27)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStart.Size = New System.Drawing.Size(42, 16)
        Me.lblStart.TabIndex = 7
        Me.lblStart.Text = "Start"
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEnd
        '
        Me.lblEnd.AutoSize = True
        Me.lblEnd.BackColor = System.Drawing.SystemColors.Control
        Me.lblEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEnd.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnd.Location = New System.Drawing.Point(22, 57)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEnd.Size = New System.Drawing.Size(32, 16)
        Me.lblEnd.TabIndex = 6
        Me.lblEnd.Text = "End"
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fraReport
        '
        Me.fraReport.BackColor = System.Drawing.SystemColors.Control
        Me.fraReport.Controls.Add(Me.optTypeReport_4)
        Me.fraReport.Controls.Add(Me.optTypeReport_2)
        Me.fraReport.Controls.Add(Me.optTypeReport_0)
        Me.fraReport.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraReport.ForeColor = System.Drawing.Color.Brown
        Me.fraReport.Location = New System.Drawing.Point(271, 16)
        Me.fraReport.Name = "fraReport"
        Me.fraReport.Padding = New System.Windows.Forms.Padding(0)
        Me.fraReport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraReport.Size = New System.Drawing.Size(260, 119)
        Me.fraReport.TabIndex = 2
        Me.fraReport.TabStop = False
        Me.fraReport.Text = "Type of report"
        '
        'optTypeReport_4
        '
        Me.optTypeReport_4.AutoSize = True
        Me.optTypeReport_4.BackColor = System.Drawing.SystemColors.Control
        Me.optTypeReport_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTypeReport_4.Enabled = False
        Me.optTypeReport_4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTypeReport_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTypeReport_4.Location = New System.Drawing.Point(15, 81)
        Me.optTypeReport_4.Name = "optTypeReport_4"
        Me.optTypeReport_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTypeReport_4.Size = New System.Drawing.Size(202, 20)
        Me.optTypeReport_4.TabIndex = 22
        Me.optTypeReport_4.Text = "Number of visible satellites"
        Me.optTypeReport_4.UseVisualStyleBackColor = False
        '
        'optTypeReport_2
        '
        Me.optTypeReport_2.AutoSize = True
        Me.optTypeReport_2.BackColor = System.Drawing.SystemColors.Control
        Me.optTypeReport_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTypeReport_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTypeReport_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTypeReport_2.Location = New System.Drawing.Point(15, 55)
        Me.optTypeReport_2.Name = "optTypeReport_2"
        Me.optTypeReport_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTypeReport_2.Size = New System.Drawing.Size(198, 20)
        Me.optTypeReport_2.TabIndex = 21
        Me.optTypeReport_2.Text = "Azimuth, Elevation, Range"
        Me.optTypeReport_2.UseVisualStyleBackColor = False
        '
        'optTypeReport_0
        '
        Me.optTypeReport_0.AutoSize = True
        Me.optTypeReport_0.BackColor = System.Drawing.SystemColors.Control
        Me.optTypeReport_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optTypeReport_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTypeReport_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTypeReport_0.Location = New System.Drawing.Point(15, 30)
        Me.optTypeReport_0.Name = "optTypeReport_0"
        Me.optTypeReport_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optTypeReport_0.Size = New System.Drawing.Size(73, 20)
        Me.optTypeReport_0.TabIndex = 20
        Me.optTypeReport_0.Text = "Access"
        Me.optTypeReport_0.UseVisualStyleBackColor = False
        '
        'fraSat
        '
        Me.fraSat.BackColor = System.Drawing.SystemColors.Control
        Me.fraSat.Controls.Add(Me.lstConst)
        Me.fraSat.Controls.Add(Me.lstSat)
        Me.fraSat.Controls.Add(Me.Label2)
        Me.fraSat.Controls.Add(Me.Label1)
        Me.fraSat.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSat.ForeColor = System.Drawing.Color.Brown
        Me.fraSat.Location = New System.Drawing.Point(16, 16)
        Me.fraSat.Name = "fraSat"
        Me.fraSat.Padding = New System.Windows.Forms.Padding(0)
        Me.fraSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraSat.Size = New System.Drawing.Size(239, 249)
        Me.fraSat.TabIndex = 0
        Me.fraSat.TabStop = False
        Me.fraSat.Text = "Satellite or constellation"
        '
        'lstConst
        '
        Me.lstConst.BackColor = System.Drawing.SystemColors.Window
        Me.lstConst.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstConst.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstConst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstConst.ItemHeight = 16
        Me.lstConst.Location = New System.Drawing.Point(21, 153)
        Me.lstConst.Name = "lstConst"
        Me.lstConst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstConst.Size = New System.Drawing.Size(195, 84)
        Me.lstConst.TabIndex = 8
        '
        'lstSat
        '
        Me.lstSat.BackColor = System.Drawing.SystemColors.Window
        Me.lstSat.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSat.ItemHeight = 16
        Me.lstSat.Location = New System.Drawing.Point(19, 40)
        Me.lstSat.Name = "lstSat"
        Me.lstSat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSat.Size = New System.Drawing.Size(197, 84)
        Me.lstSat.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(18, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Constellations"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(69, 16)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Satellites"
        '
        'datSat
        '
        Me.datSat.BackColor = System.Drawing.Color.Red
        Me.datSat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.datSat.ForeColor = System.Drawing.Color.Black
        Me.datSat.Location = New System.Drawing.Point(193, 375)
        Me.datSat.Name = "datSat"
        Me.datSat.Size = New System.Drawing.Size(76, 23)
        Me.datSat.TabIndex = 24
        Me.datSat.Text = "datSat"
        Me.datSat.Visible = False
        '
        'datOrb
        '
        Me.datOrb.BackColor = System.Drawing.Color.Red
        Me.datOrb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.datOrb.ForeColor = System.Drawing.Color.Black
        Me.datOrb.Location = New System.Drawing.Point(111, 375)
        Me.datOrb.Name = "datOrb"
        Me.datOrb.Size = New System.Drawing.Size(76, 23)
        Me.datOrb.TabIndex = 25
        Me.datOrb.Text = "datOrb"
        Me.datOrb.Visible = False
        '
        'datStations
        '
        Me.datStations.BackColor = System.Drawing.Color.Red
        Me.datStations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.datStations.ForeColor = System.Drawing.Color.Black
        Me.datStations.Location = New System.Drawing.Point(12, 375)
        Me.datStations.Name = "datStations"
        Me.datStations.Size = New System.Drawing.Size(76, 23)
        Me.datStations.TabIndex = 26
        Me.datStations.Text = "datStations"
        Me.datStations.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.BackColor = System.Drawing.Color.White
        Me.ProgressBar1.ForeColor = System.Drawing.Color.LimeGreen
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 284)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(239, 15)
        Me.ProgressBar1.TabIndex = 27
        '
        'frmAccessStation
        '
        Me.AcceptButton = Me.cmdReport
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(543, 317)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdGraph)
        Me.Controls.Add(Me.cmdReport)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.fraReport)
        Me.Controls.Add(Me.fraSat)
        Me.Controls.Add(Me.datSat)
        Me.Controls.Add(Me.datOrb)
        Me.Controls.Add(Me.datStations)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAccessStation"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Station access"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.fraReport.ResumeLayout(False)
        Me.fraReport.PerformLayout()
        Me.fraSat.ResumeLayout(False)
        Me.fraSat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Public WithEvents optTypeReport_4 As System.Windows.Forms.RadioButton
	Public WithEvents optTypeReport_2 As System.Windows.Forms.RadioButton
	Public WithEvents optTypeReport_0 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
#End Region
End Class
