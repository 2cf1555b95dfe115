<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCoverage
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
    Public WithEvents fraSat As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lstSat As System.Windows.Forms.ListBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lstConst As System.Windows.Forms.ListBox
    Public WithEvents fraStatistic As System.Windows.Forms.GroupBox
    Public WithEvents optStat_0 As System.Windows.Forms.RadioButton
    Public WithEvents optStat_1 As System.Windows.Forms.RadioButton
    Public WithEvents optStat_2 As System.Windows.Forms.RadioButton
    Public WithEvents optStat_3 As System.Windows.Forms.RadioButton
    Public WithEvents optStat_4 As System.Windows.Forms.RadioButton
    Public WithEvents fraParam As System.Windows.Forms.GroupBox
    Public WithEvents lblNbSats As System.Windows.Forms.Label
    Public WithEvents txtNbSats As System.Windows.Forms.TextBox
    Public WithEvents lblMinElev As System.Windows.Forms.Label
    Public WithEvents txtMinElev As System.Windows.Forms.TextBox
    Public WithEvents lblElevUnit As System.Windows.Forms.Label
    Public WithEvents lblResolution As System.Windows.Forms.Label
    Public WithEvents txtResolution As System.Windows.Forms.TextBox
    Public WithEvents lblResUnit As System.Windows.Forms.Label
    Public WithEvents fraArea As System.Windows.Forms.GroupBox
    Public WithEvents lblWest As System.Windows.Forms.Label
    Public WithEvents txtLonMin As System.Windows.Forms.TextBox
    Public WithEvents lblEast As System.Windows.Forms.Label
    Public WithEvents txtLonMax As System.Windows.Forms.TextBox
    Public WithEvents lblSouth As System.Windows.Forms.Label
    Public WithEvents txtLatMin As System.Windows.Forms.TextBox
    Public WithEvents lblNorth As System.Windows.Forms.Label
    Public WithEvents txtLatMax As System.Windows.Forms.TextBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents lblStart As System.Windows.Forms.Label
    Public WithEvents txtStartDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtStartTime As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblEnd As System.Windows.Forms.Label
    Public WithEvents txtEndDate As System.Windows.Forms.MaskedTextBox
    Public WithEvents txtEndTime As System.Windows.Forms.MaskedTextBox
    Public WithEvents lblStep As System.Windows.Forms.Label
    Public WithEvents txtTimeStep As System.Windows.Forms.TextBox
    Public WithEvents z_lbl As System.Windows.Forms.Label
    Public WithEvents txtStats As System.Windows.Forms.TextBox
    Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents lblProgress As System.Windows.Forms.Label
    Public WithEvents cmdCompute As System.Windows.Forms.Button
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fraSat = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstSat = New System.Windows.Forms.ListBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstConst = New System.Windows.Forms.ListBox
        Me.fraStatistic = New System.Windows.Forms.GroupBox
        Me.optStat_0 = New System.Windows.Forms.RadioButton
        Me.optStat_1 = New System.Windows.Forms.RadioButton
        Me.optStat_2 = New System.Windows.Forms.RadioButton
        Me.optStat_3 = New System.Windows.Forms.RadioButton
        Me.optStat_4 = New System.Windows.Forms.RadioButton
        Me.fraParam = New System.Windows.Forms.GroupBox
        Me.lblNbSats = New System.Windows.Forms.Label
        Me.txtNbSats = New System.Windows.Forms.TextBox
        Me.lblMinElev = New System.Windows.Forms.Label
        Me.txtMinElev = New System.Windows.Forms.TextBox
        Me.lblElevUnit = New System.Windows.Forms.Label
        Me.lblResolution = New System.Windows.Forms.Label
        Me.txtResolution = New System.Windows.Forms.TextBox
        Me.lblResUnit = New System.Windows.Forms.Label
        Me.fraArea = New System.Windows.Forms.GroupBox
        Me.lblWest = New System.Windows.Forms.Label
        Me.txtLonMin = New System.Windows.Forms.TextBox
        Me.lblEast = New System.Windows.Forms.Label
        Me.txtLonMax = New System.Windows.Forms.TextBox
        Me.lblSouth = New System.Windows.Forms.Label
        Me.txtLatMin = New System.Windows.Forms.TextBox
        Me.lblNorth = New System.Windows.Forms.Label
        Me.txtLatMax = New System.Windows.Forms.TextBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.lblStart = New System.Windows.Forms.Label
        Me.txtStartDate = New System.Windows.Forms.MaskedTextBox
        Me.txtStartTime = New System.Windows.Forms.MaskedTextBox
        Me.lblEnd = New System.Windows.Forms.Label
        Me.txtEndDate = New System.Windows.Forms.MaskedTextBox
        Me.txtEndTime = New System.Windows.Forms.MaskedTextBox
        Me.lblStep = New System.Windows.Forms.Label
        Me.txtTimeStep = New System.Windows.Forms.TextBox
        Me.z_lbl = New System.Windows.Forms.Label
        Me.txtStats = New System.Windows.Forms.TextBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.lblProgress = New System.Windows.Forms.Label
        Me.cmdCompute = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.fraSat.SuspendLayout()
        Me.fraStatistic.SuspendLayout()
        Me.fraParam.SuspendLayout()
        Me.fraArea.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSat
        '
        Me.fraSat.Controls.Add(Me.Label1)
        Me.fraSat.Controls.Add(Me.lstSat)
        Me.fraSat.Controls.Add(Me.Label2)
        Me.fraSat.Controls.Add(Me.lstConst)
        Me.fraSat.BackColor = System.Drawing.SystemColors.Control
        Me.fraSat.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraSat.ForeColor = System.Drawing.Color.Brown
        Me.fraSat.Location = New System.Drawing.Point(16, 16)
        Me.fraSat.Name = "fraSat"
        Me.fraSat.Size = New System.Drawing.Size(239, 249)
        Me.fraSat.TabIndex = 0
        Me.fraSat.TabStop = False
        Me.fraSat.Text = "Satellite or constellation"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Satellites"
        '
        'lstSat
        '
        Me.lstSat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstSat.ItemHeight = 16
        Me.lstSat.Location = New System.Drawing.Point(19, 40)
        Me.lstSat.Name = "lstSat"
        Me.lstSat.Size = New System.Drawing.Size(197, 84)
        Me.lstSat.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Constellations"
        '
        'lstConst
        '
        Me.lstConst.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstConst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lstConst.ItemHeight = 16
        Me.lstConst.Location = New System.Drawing.Point(21, 153)
        Me.lstConst.Name = "lstConst"
        Me.lstConst.Size = New System.Drawing.Size(195, 84)
        Me.lstConst.TabIndex = 4
        '
        'fraStatistic
        '
        Me.fraStatistic.Controls.Add(Me.optStat_0)
        Me.fraStatistic.Controls.Add(Me.optStat_1)
        Me.fraStatistic.Controls.Add(Me.optStat_2)
        Me.fraStatistic.Controls.Add(Me.optStat_3)
        Me.fraStatistic.Controls.Add(Me.optStat_4)
        Me.fraStatistic.BackColor = System.Drawing.SystemColors.Control
        Me.fraStatistic.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraStatistic.ForeColor = System.Drawing.Color.Brown
        Me.fraStatistic.Location = New System.Drawing.Point(16, 271)
        Me.fraStatistic.Name = "fraStatistic"
        Me.fraStatistic.Size = New System.Drawing.Size(239, 150)
        Me.fraStatistic.TabIndex = 5
        Me.fraStatistic.TabStop = False
        Me.fraStatistic.Text = "Statistic to show"
        '
        'optStat_0
        '
        Me.optStat_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStat_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStat_0.AutoSize = True
        Me.optStat_0.Checked = True
        Me.optStat_0.Location = New System.Drawing.Point(15, 25)
        Me.optStat_0.Name = "optStat_0"
        Me.optStat_0.Size = New System.Drawing.Size(210, 20)
        Me.optStat_0.TabIndex = 6
        Me.optStat_0.Text = "Percent coverage"
        '
        'optStat_1
        '
        Me.optStat_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStat_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStat_1.AutoSize = True
        Me.optStat_1.Location = New System.Drawing.Point(15, 48)
        Me.optStat_1.Name = "optStat_1"
        Me.optStat_1.Size = New System.Drawing.Size(210, 20)
        Me.optStat_1.TabIndex = 7
        Me.optStat_1.Text = "Maximum gap"
        '
        'optStat_2
        '
        Me.optStat_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStat_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStat_2.AutoSize = True
        Me.optStat_2.Location = New System.Drawing.Point(15, 71)
        Me.optStat_2.Name = "optStat_2"
        Me.optStat_2.Size = New System.Drawing.Size(210, 20)
        Me.optStat_2.TabIndex = 8
        Me.optStat_2.Text = "Mean coverage gap"
        '
        'optStat_3
        '
        Me.optStat_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStat_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStat_3.AutoSize = True
        Me.optStat_3.Location = New System.Drawing.Point(15, 94)
        Me.optStat_3.Name = "optStat_3"
        Me.optStat_3.Size = New System.Drawing.Size(210, 20)
        Me.optStat_3.TabIndex = 9
        Me.optStat_3.Text = "Time average gap"
        '
        'optStat_4
        '
        Me.optStat_4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optStat_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optStat_4.AutoSize = True
        Me.optStat_4.Location = New System.Drawing.Point(15, 117)
        Me.optStat_4.Name = "optStat_4"
        Me.optStat_4.Size = New System.Drawing.Size(210, 20)
        Me.optStat_4.TabIndex = 10
        Me.optStat_4.Text = "Mean response time"
        '
        'fraParam
        '
        Me.fraParam.Controls.Add(Me.lblNbSats)
        Me.fraParam.Controls.Add(Me.txtNbSats)
        Me.fraParam.Controls.Add(Me.lblMinElev)
        Me.fraParam.Controls.Add(Me.txtMinElev)
        Me.fraParam.Controls.Add(Me.lblElevUnit)
        Me.fraParam.Controls.Add(Me.lblResolution)
        Me.fraParam.Controls.Add(Me.txtResolution)
        Me.fraParam.Controls.Add(Me.lblResUnit)
        Me.fraParam.BackColor = System.Drawing.SystemColors.Control
        Me.fraParam.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraParam.ForeColor = System.Drawing.Color.Brown
        Me.fraParam.Location = New System.Drawing.Point(271, 16)
        Me.fraParam.Name = "fraParam"
        Me.fraParam.Size = New System.Drawing.Size(270, 110)
        Me.fraParam.TabIndex = 11
        Me.fraParam.TabStop = False
        Me.fraParam.Text = "Analysis"
        '
        'lblNbSats
        '
        Me.lblNbSats.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNbSats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNbSats.AutoSize = False
        Me.lblNbSats.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNbSats.Location = New System.Drawing.Point(6, 27)
        Me.lblNbSats.Name = "lblNbSats"
        Me.lblNbSats.Size = New System.Drawing.Size(150, 20)
        Me.lblNbSats.TabIndex = 12
        Me.lblNbSats.Text = "Satellites in view"
        '
        'txtNbSats
        '
        Me.txtNbSats.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNbSats.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNbSats.Location = New System.Drawing.Point(160, 25)
        Me.txtNbSats.Name = "txtNbSats"
        Me.txtNbSats.Size = New System.Drawing.Size(50, 23)
        Me.txtNbSats.TabIndex = 13
        Me.txtNbSats.Text = "1"
        '
        'lblMinElev
        '
        Me.lblMinElev.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinElev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMinElev.AutoSize = False
        Me.lblMinElev.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMinElev.Location = New System.Drawing.Point(6, 55)
        Me.lblMinElev.Name = "lblMinElev"
        Me.lblMinElev.Size = New System.Drawing.Size(150, 20)
        Me.lblMinElev.TabIndex = 14
        Me.lblMinElev.Text = "Min. elevation"
        '
        'txtMinElev
        '
        Me.txtMinElev.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinElev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMinElev.Location = New System.Drawing.Point(160, 53)
        Me.txtMinElev.Name = "txtMinElev"
        Me.txtMinElev.Size = New System.Drawing.Size(50, 23)
        Me.txtMinElev.TabIndex = 15
        Me.txtMinElev.Text = "10"
        '
        'lblElevUnit
        '
        Me.lblElevUnit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElevUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblElevUnit.AutoSize = True
        Me.lblElevUnit.Location = New System.Drawing.Point(214, 56)
        Me.lblElevUnit.Name = "lblElevUnit"
        Me.lblElevUnit.TabIndex = 16
        Me.lblElevUnit.Text = "deg"
        '
        'lblResolution
        '
        Me.lblResolution.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResolution.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResolution.AutoSize = False
        Me.lblResolution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblResolution.Location = New System.Drawing.Point(6, 83)
        Me.lblResolution.Name = "lblResolution"
        Me.lblResolution.Size = New System.Drawing.Size(150, 20)
        Me.lblResolution.TabIndex = 17
        Me.lblResolution.Text = "Grid resolution"
        '
        'txtResolution
        '
        Me.txtResolution.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResolution.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtResolution.Location = New System.Drawing.Point(160, 81)
        Me.txtResolution.Name = "txtResolution"
        Me.txtResolution.Size = New System.Drawing.Size(50, 23)
        Me.txtResolution.TabIndex = 18
        Me.txtResolution.Text = "5"
        '
        'lblResUnit
        '
        Me.lblResUnit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblResUnit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblResUnit.AutoSize = True
        Me.lblResUnit.Location = New System.Drawing.Point(214, 84)
        Me.lblResUnit.Name = "lblResUnit"
        Me.lblResUnit.TabIndex = 19
        Me.lblResUnit.Text = "deg"
        '
        'fraArea
        '
        Me.fraArea.Controls.Add(Me.lblWest)
        Me.fraArea.Controls.Add(Me.txtLonMin)
        Me.fraArea.Controls.Add(Me.lblEast)
        Me.fraArea.Controls.Add(Me.txtLonMax)
        Me.fraArea.Controls.Add(Me.lblSouth)
        Me.fraArea.Controls.Add(Me.txtLatMin)
        Me.fraArea.Controls.Add(Me.lblNorth)
        Me.fraArea.Controls.Add(Me.txtLatMax)
        Me.fraArea.BackColor = System.Drawing.SystemColors.Control
        Me.fraArea.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraArea.ForeColor = System.Drawing.Color.Brown
        Me.fraArea.Location = New System.Drawing.Point(271, 132)
        Me.fraArea.Name = "fraArea"
        Me.fraArea.Size = New System.Drawing.Size(270, 85)
        Me.fraArea.TabIndex = 20
        Me.fraArea.TabStop = False
        Me.fraArea.Text = "Area [deg]"
        '
        'lblWest
        '
        Me.lblWest.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWest.AutoSize = False
        Me.lblWest.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblWest.Location = New System.Drawing.Point(6, 27)
        Me.lblWest.Name = "lblWest"
        Me.lblWest.Size = New System.Drawing.Size(50, 20)
        Me.lblWest.TabIndex = 21
        Me.lblWest.Text = "West"
        '
        'txtLonMin
        '
        Me.txtLonMin.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLonMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLonMin.Location = New System.Drawing.Point(60, 25)
        Me.txtLonMin.Name = "txtLonMin"
        Me.txtLonMin.Size = New System.Drawing.Size(60, 23)
        Me.txtLonMin.TabIndex = 22
        Me.txtLonMin.Text = "-180"
        '
        'lblEast
        '
        Me.lblEast.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEast.AutoSize = False
        Me.lblEast.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEast.Location = New System.Drawing.Point(130, 27)
        Me.lblEast.Name = "lblEast"
        Me.lblEast.Size = New System.Drawing.Size(50, 20)
        Me.lblEast.TabIndex = 23
        Me.lblEast.Text = "East"
        '
        'txtLonMax
        '
        Me.txtLonMax.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLonMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLonMax.Location = New System.Drawing.Point(184, 25)
        Me.txtLonMax.Name = "txtLonMax"
        Me.txtLonMax.Size = New System.Drawing.Size(60, 23)
        Me.txtLonMax.TabIndex = 24
        Me.txtLonMax.Text = "180"
        '
        'lblSouth
        '
        Me.lblSouth.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSouth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSouth.AutoSize = False
        Me.lblSouth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSouth.Location = New System.Drawing.Point(6, 55)
        Me.lblSouth.Name = "lblSouth"
        Me.lblSouth.Size = New System.Drawing.Size(50, 20)
        Me.lblSouth.TabIndex = 25
        Me.lblSouth.Text = "South"
        '
        'txtLatMin
        '
        Me.txtLatMin.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLatMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLatMin.Location = New System.Drawing.Point(60, 53)
        Me.txtLatMin.Name = "txtLatMin"
        Me.txtLatMin.Size = New System.Drawing.Size(60, 23)
        Me.txtLatMin.TabIndex = 26
        Me.txtLatMin.Text = "-90"
        '
        'lblNorth
        '
        Me.lblNorth.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNorth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNorth.AutoSize = False
        Me.lblNorth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblNorth.Location = New System.Drawing.Point(130, 55)
        Me.lblNorth.Name = "lblNorth"
        Me.lblNorth.Size = New System.Drawing.Size(50, 20)
        Me.lblNorth.TabIndex = 27
        Me.lblNorth.Text = "North"
        '
        'txtLatMax
        '
        Me.txtLatMax.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLatMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLatMax.Location = New System.Drawing.Point(184, 53)
        Me.txtLatMax.Name = "txtLatMax"
        Me.txtLatMax.Size = New System.Drawing.Size(60, 23)
        Me.txtLatMax.TabIndex = 28
        Me.txtLatMax.Text = "90"
        '
        'Frame2
        '
        Me.Frame2.Controls.Add(Me.lblStart)
        Me.Frame2.Controls.Add(Me.txtStartDate)
        Me.Frame2.Controls.Add(Me.txtStartTime)
        Me.Frame2.Controls.Add(Me.lblEnd)
        Me.Frame2.Controls.Add(Me.txtEndDate)
        Me.Frame2.Controls.Add(Me.txtEndTime)
        Me.Frame2.Controls.Add(Me.lblStep)
        Me.Frame2.Controls.Add(Me.txtTimeStep)
        Me.Frame2.Controls.Add(Me.z_lbl)
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.Brown
        Me.Frame2.Location = New System.Drawing.Point(271, 223)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(270, 123)
        Me.Frame2.TabIndex = 29
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Period"
        '
        'lblStart
        '
        Me.lblStart.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStart.AutoSize = False
        Me.lblStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblStart.Location = New System.Drawing.Point(6, 27)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(48, 20)
        Me.lblStart.TabIndex = 30
        Me.lblStart.Text = "Start"
        '
        'txtStartDate
        '
        Me.txtStartDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStartDate.AllowPromptAsInput = False
        Me.txtStartDate.Mask = "##-##-####"
        Me.txtStartDate.Location = New System.Drawing.Point(60, 24)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(94, 23)
        Me.txtStartDate.TabIndex = 31
        '
        'txtStartTime
        '
        Me.txtStartTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtStartTime.AllowPromptAsInput = False
        Me.txtStartTime.Mask = "##:##:##"
        Me.txtStartTime.Location = New System.Drawing.Point(162, 24)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(73, 23)
        Me.txtStartTime.TabIndex = 32
        '
        'lblEnd
        '
        Me.lblEnd.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEnd.AutoSize = False
        Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEnd.Location = New System.Drawing.Point(6, 56)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(48, 20)
        Me.lblEnd.TabIndex = 33
        Me.lblEnd.Text = "End"
        '
        'txtEndDate
        '
        Me.txtEndDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtEndDate.AllowPromptAsInput = False
        Me.txtEndDate.Mask = "##-##-####"
        Me.txtEndDate.Location = New System.Drawing.Point(60, 53)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(94, 23)
        Me.txtEndDate.TabIndex = 34
        '
        'txtEndTime
        '
        Me.txtEndTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtEndTime.AllowPromptAsInput = False
        Me.txtEndTime.Mask = "##:##:##"
        Me.txtEndTime.Location = New System.Drawing.Point(162, 53)
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.Size = New System.Drawing.Size(73, 23)
        Me.txtEndTime.TabIndex = 35
        '
        'lblStep
        '
        Me.lblStep.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStep.AutoSize = False
        Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblStep.Location = New System.Drawing.Point(6, 85)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 20)
        Me.lblStep.TabIndex = 36
        Me.lblStep.Text = "Time step"
        '
        'txtTimeStep
        '
        Me.txtTimeStep.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeStep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTimeStep.ReadOnly = True
        Me.txtTimeStep.Location = New System.Drawing.Point(113, 82)
        Me.txtTimeStep.Name = "txtTimeStep"
        Me.txtTimeStep.Size = New System.Drawing.Size(41, 23)
        Me.txtTimeStep.TabIndex = 37
        Me.txtTimeStep.Text = "10"
        '
        'z_lbl
        '
        Me.z_lbl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.z_lbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.z_lbl.AutoSize = True
        Me.z_lbl.Location = New System.Drawing.Point(160, 85)
        Me.z_lbl.Name = "z_lbl"
        Me.z_lbl.TabIndex = 38
        Me.z_lbl.Text = "min"
        '
        'txtStats
        '
        Me.txtStats.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStats.Multiline = True
        Me.txtStats.ReadOnly = True
        Me.txtStats.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStats.Location = New System.Drawing.Point(16, 430)
        Me.txtStats.Name = "txtStats"
        Me.txtStats.Size = New System.Drawing.Size(525, 112)
        Me.txtStats.TabIndex = 39
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.LimeGreen
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 552)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 15)
        Me.ProgressBar1.TabIndex = 40
        '
        'lblProgress
        '
        Me.lblProgress.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(16, 572)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.TabIndex = 41
        Me.lblProgress.Text = ""
        '
        'cmdCompute
        '
        Me.cmdCompute.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompute.AutoSize = True
        Me.cmdCompute.UseVisualStyleBackColor = True
        Me.cmdCompute.Location = New System.Drawing.Point(390, 552)
        Me.cmdCompute.Name = "cmdCompute"
        Me.cmdCompute.Size = New System.Drawing.Size(80, 26)
        Me.cmdCompute.TabIndex = 42
        Me.cmdCompute.Text = "&Compute"
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.AutoSize = True
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Location = New System.Drawing.Point(480, 552)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(61, 26)
        Me.cmdCancel.TabIndex = 43
        Me.cmdCancel.Text = "&Quit"
        '
        'frmCoverage
        '
        Me.AcceptButton = Me.cmdCompute
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(557, 596)
        Me.Controls.Add(Me.fraSat)
        Me.Controls.Add(Me.fraStatistic)
        Me.Controls.Add(Me.fraParam)
        Me.Controls.Add(Me.fraArea)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txtStats)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblProgress)
        Me.Controls.Add(Me.cmdCompute)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCoverage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Coverage Tool"
        Me.fraSat.ResumeLayout(False)
        Me.fraSat.PerformLayout()
        Me.fraStatistic.ResumeLayout(False)
        Me.fraStatistic.PerformLayout()
        Me.fraParam.ResumeLayout(False)
        Me.fraParam.PerformLayout()
        Me.fraArea.ResumeLayout(False)
        Me.fraArea.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
