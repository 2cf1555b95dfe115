Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmEphemeris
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
	Public WithEvents cmdGraph As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmbInterval As System.Windows.Forms.ComboBox
	Public WithEvents txtStartDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtStartTime As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtEndDate As System.Windows.Forms.MaskedTextBox
	Public WithEvents txtEndTime As System.Windows.Forms.MaskedTextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblEnd As System.Windows.Forms.Label
	Public WithEvents lblStart As System.Windows.Forms.Label
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents optTypeReport_3 As System.Windows.Forms.RadioButton
	Public WithEvents optTypeReport_2 As System.Windows.Forms.RadioButton
	Public WithEvents optTypeReport_1 As System.Windows.Forms.RadioButton
	Public WithEvents optTypeReport_0 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents datSat As System.Windows.Forms.Label
	Public WithEvents datOrb As System.Windows.Forms.Label
	Public WithEvents cmdReport As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEphemeris))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.cmdGraph = New System.Windows.Forms.Button
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.cmbInterval = New System.Windows.Forms.ComboBox
		Me.txtStartDate = New System.Windows.Forms.MaskedTextBox
		Me.txtStartTime = New System.Windows.Forms.MaskedTextBox
		Me.txtEndDate = New System.Windows.Forms.MaskedTextBox
		Me.txtEndTime = New System.Windows.Forms.MaskedTextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblEnd = New System.Windows.Forms.Label
		Me.lblStart = New System.Windows.Forms.Label
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.optTypeReport_3 = New System.Windows.Forms.RadioButton
		Me.optTypeReport_2 = New System.Windows.Forms.RadioButton
		Me.optTypeReport_1 = New System.Windows.Forms.RadioButton
		Me.optTypeReport_0 = New System.Windows.Forms.RadioButton
		Me.datSat = New System.Windows.Forms.Label
		Me.datOrb = New System.Windows.Forms.Label
		Me.cmdReport = New System.Windows.Forms.Button
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdGraph
		'
		Me.cmdGraph.AutoSize = True
		Me.cmdGraph.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGraph.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGraph.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdGraph.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGraph.Location = New System.Drawing.Point(100, 321)
		Me.cmdGraph.Name = "cmdGraph"
		Me.cmdGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGraph.Size = New System.Drawing.Size(65, 26)
		Me.cmdGraph.TabIndex = 10
		Me.cmdGraph.Text = "Graph"
		Me.cmdGraph.UseVisualStyleBackColor = False
		'
		'cmdCancel
		'
		Me.cmdCancel.AutoSize = True
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(176, 321)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(61, 26)
		Me.cmdCancel.TabIndex = 9
		Me.cmdCancel.Text = "&Quit"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.cmbInterval)
		Me.Frame2.Controls.Add(Me.txtStartDate)
		Me.Frame2.Controls.Add(Me.txtStartTime)
		Me.Frame2.Controls.Add(Me.txtEndDate)
		Me.Frame2.Controls.Add(Me.txtEndTime)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Controls.Add(Me.lblEnd)
		Me.Frame2.Controls.Add(Me.lblStart)
		Me.Frame2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.Color.Brown
		Me.Frame2.Location = New System.Drawing.Point(12, 162)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame2.Size = New System.Drawing.Size(239, 121)
		Me.Frame2.TabIndex = 2
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Period analyzed"
		'
		'cmbInterval
		'
		Me.cmbInterval.BackColor = System.Drawing.SystemColors.Window
		Me.cmbInterval.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbInterval.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbInterval.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbInterval.Items.AddRange(New Object() {"1", "5", "10", "30", "60"})
		Me.cmbInterval.Location = New System.Drawing.Point(137, 89)
		Me.cmbInterval.Name = "cmbInterval"
		Me.cmbInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbInterval.Size = New System.Drawing.Size(57, 24)
		Me.cmbInterval.TabIndex = 15
		'
		'txtStartDate
		'
		Me.txtStartDate.AllowPromptAsInput = False
		Me.txtStartDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStartDate.Location = New System.Drawing.Point(58, 28)
		Me.txtStartDate.Mask = "##-##-####"
		Me.txtStartDate.Name = "txtStartDate"
		Me.txtStartDate.Size = New System.Drawing.Size(89, 23)
		Me.txtStartDate.TabIndex = 11
		'
		'txtStartTime
		'
		Me.txtStartTime.AllowPromptAsInput = False
		Me.txtStartTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStartTime.Location = New System.Drawing.Point(153, 28)
		Me.txtStartTime.Mask = "##:##:##"
		Me.txtStartTime.Name = "txtStartTime"
		Me.txtStartTime.Size = New System.Drawing.Size(73, 23)
		Me.txtStartTime.TabIndex = 12
		'
		'txtEndDate
		'
		Me.txtEndDate.AllowPromptAsInput = False
		Me.txtEndDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEndDate.Location = New System.Drawing.Point(58, 57)
		Me.txtEndDate.Mask = "##-##-####"
		Me.txtEndDate.Name = "txtEndDate"
		Me.txtEndDate.Size = New System.Drawing.Size(89, 23)
		Me.txtEndDate.TabIndex = 13
		'
		'txtEndTime
		'
		Me.txtEndTime.AllowPromptAsInput = False
		Me.txtEndTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEndTime.Location = New System.Drawing.Point(153, 57)
		Me.txtEndTime.Mask = "##:##:##"
		Me.txtEndTime.Name = "txtEndTime"
		Me.txtEndTime.Size = New System.Drawing.Size(73, 23)
		Me.txtEndTime.TabIndex = 14
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(33, 92)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(98, 16)
		Me.Label1.TabIndex = 8
		Me.Label1.Text = "Interval (min)"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblEnd
		'
		Me.lblEnd.AutoSize = True
		Me.lblEnd.BackColor = System.Drawing.SystemColors.Control
		Me.lblEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEnd.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEnd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEnd.Location = New System.Drawing.Point(20, 60)
		Me.lblEnd.Name = "lblEnd"
		Me.lblEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEnd.Size = New System.Drawing.Size(32, 16)
		Me.lblEnd.TabIndex = 7
		Me.lblEnd.Text = "End"
		Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblStart
		'
		Me.lblStart.AutoSize = True
		Me.lblStart.BackColor = System.Drawing.SystemColors.Control
		Me.lblStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStart.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStart.Location = New System.Drawing.Point(10, 32)
		Me.lblStart.Name = "lblStart"
		Me.lblStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStart.Size = New System.Drawing.Size(42, 16)
		Me.lblStart.TabIndex = 6
		Me.lblStart.Text = "Start"
		Me.lblStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.optTypeReport_3)
		Me.Frame1.Controls.Add(Me.optTypeReport_2)
		Me.Frame1.Controls.Add(Me.optTypeReport_1)
		Me.Frame1.Controls.Add(Me.optTypeReport_0)
		Me.Frame1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.Color.Brown
		Me.Frame1.Location = New System.Drawing.Point(10, 8)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(241, 141)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Type of ephemeris"
		'
		'optTypeReport_3
		'
		Me.optTypeReport_3.BackColor = System.Drawing.SystemColors.Control
		Me.optTypeReport_3.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTypeReport_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optTypeReport_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTypeReport_3.Location = New System.Drawing.Point(27, 105)
		Me.optTypeReport_3.Name = "optTypeReport_3"
		Me.optTypeReport_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTypeReport_3.Size = New System.Drawing.Size(169, 19)
		Me.optTypeReport_3.TabIndex = 17
		Me.optTypeReport_3.TabStop = True
		Me.optTypeReport_3.Text = "Eclipse Times"
		Me.optTypeReport_3.UseVisualStyleBackColor = False
		'
		'optTypeReport_2
		'
		Me.optTypeReport_2.BackColor = System.Drawing.SystemColors.Control
		Me.optTypeReport_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTypeReport_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optTypeReport_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTypeReport_2.Location = New System.Drawing.Point(27, 81)
		Me.optTypeReport_2.Name = "optTypeReport_2"
		Me.optTypeReport_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTypeReport_2.Size = New System.Drawing.Size(185, 19)
		Me.optTypeReport_2.TabIndex = 5
		Me.optTypeReport_2.TabStop = True
		Me.optTypeReport_2.Text = "Long, Lat, Alt Ephemeris"
		Me.optTypeReport_2.UseVisualStyleBackColor = False
		'
		'optTypeReport_1
		'
		Me.optTypeReport_1.BackColor = System.Drawing.SystemColors.Control
		Me.optTypeReport_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTypeReport_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optTypeReport_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTypeReport_1.Location = New System.Drawing.Point(27, 57)
		Me.optTypeReport_1.Name = "optTypeReport_1"
		Me.optTypeReport_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTypeReport_1.Size = New System.Drawing.Size(169, 19)
		Me.optTypeReport_1.TabIndex = 4
		Me.optTypeReport_1.TabStop = True
		Me.optTypeReport_1.Text = "Keplerian Ephemeris"
		Me.optTypeReport_1.UseVisualStyleBackColor = False
		'
		'optTypeReport_0
		'
		Me.optTypeReport_0.BackColor = System.Drawing.SystemColors.Control
		Me.optTypeReport_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTypeReport_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optTypeReport_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTypeReport_0.Location = New System.Drawing.Point(27, 33)
		Me.optTypeReport_0.Name = "optTypeReport_0"
		Me.optTypeReport_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTypeReport_0.Size = New System.Drawing.Size(169, 19)
		Me.optTypeReport_0.TabIndex = 3
		Me.optTypeReport_0.TabStop = True
		Me.optTypeReport_0.Text = "Position / Velocity Ephemeris"
		Me.optTypeReport_0.UseVisualStyleBackColor = False
		'
		'datSat
		'
		Me.datSat.BackColor = System.Drawing.Color.Red
		Me.datSat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.datSat.ForeColor = System.Drawing.Color.Black
		Me.datSat.Location = New System.Drawing.Point(22, 365)
		Me.datSat.Name = "datSat"
		Me.datSat.Size = New System.Drawing.Size(81, 25)
		Me.datSat.TabIndex = 17
		Me.datSat.Text = "datSat"
		Me.datSat.Visible = False
		'
		'datOrb
		'
		Me.datOrb.BackColor = System.Drawing.Color.Red
		Me.datOrb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.datOrb.ForeColor = System.Drawing.Color.Black
		Me.datOrb.Location = New System.Drawing.Point(114, 365)
		Me.datOrb.Name = "datOrb"
		Me.datOrb.Size = New System.Drawing.Size(76, 25)
		Me.datOrb.TabIndex = 18
		Me.datOrb.Text = "datOrb"
		Me.datOrb.Visible = False
		'
		'cmdReport
		'
		Me.cmdReport.AutoSize = True
		Me.cmdReport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdReport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdReport.Location = New System.Drawing.Point(28, 321)
		Me.cmdReport.Name = "cmdReport"
		Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReport.Size = New System.Drawing.Size(61, 26)
		Me.cmdReport.TabIndex = 0
		Me.cmdReport.Text = "Report"
		Me.cmdReport.UseVisualStyleBackColor = False
		'
		'ProgressBar1
		'
		Me.ProgressBar1.ForeColor = System.Drawing.Color.LimeGreen
		Me.ProgressBar1.Location = New System.Drawing.Point(22, 289)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(214, 17)
		Me.ProgressBar1.TabIndex = 19
		'
		'frmEphemeris
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(267, 358)
		Me.Controls.Add(Me.ProgressBar1)
		Me.Controls.Add(Me.cmdGraph)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.datSat)
		Me.Controls.Add(Me.datOrb)
		Me.Controls.Add(Me.cmdReport)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmEphemeris"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Ephemeris"
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
#End Region 
End Class
