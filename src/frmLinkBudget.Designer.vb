Partial Class frmLinkBudget
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLinkBudget))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmbLink = New System.Windows.Forms.ComboBox
		Me.gbReceiverInfos = New System.Windows.Forms.GroupBox
		Me.txtReceiverInfos_Type = New System.Windows.Forms.TextBox
		Me.lblReceiverInfos_Type = New System.Windows.Forms.Label
		Me.txtReceiverInfos_ConstelName = New System.Windows.Forms.TextBox
		Me.txtReceiverInfos_Name = New System.Windows.Forms.TextBox
		Me.lblReceiverInfos_ConstelName = New System.Windows.Forms.Label
		Me.lblReceiverInfos_Name = New System.Windows.Forms.Label
		Me.gbTransmitterInfos = New System.Windows.Forms.GroupBox
		Me.txtInfosTransmitter_Type = New System.Windows.Forms.TextBox
		Me.lblInfosTransmitter_Type = New System.Windows.Forms.Label
		Me.txtInfosTransmitter_ConsName = New System.Windows.Forms.TextBox
		Me.txtInfosTransmitter_Name = New System.Windows.Forms.TextBox
		Me.lblInfosTransmitter_ConstelName = New System.Windows.Forms.Label
		Me.lblInfosTransmitter_Name = New System.Windows.Forms.Label
		Me.frmShowGraph = New System.Windows.Forms.GroupBox
		Me.chkISLleadAhead = New System.Windows.Forms.CheckBox
		Me.chkDepointingError = New System.Windows.Forms.CheckBox
		Me.chkAtmosphericLoss = New System.Windows.Forms.CheckBox
		Me.chkEarthWarmthLoss = New System.Windows.Forms.CheckBox
		Me.chkDoppler = New System.Windows.Forms.CheckBox
		Me.chkSignalToNoiseDensity = New System.Windows.Forms.CheckBox
		Me.chkLinkMargin = New System.Windows.Forms.CheckBox
		Me.chkDigSigStrength = New System.Windows.Forms.CheckBox
		Me.cmdStop = New System.Windows.Forms.Button
		Me.frmTime = New System.Windows.Forms.GroupBox
		Me.txtGRes = New System.Windows.Forms.TextBox
		Me.txtTimeStep = New System.Windows.Forms.TextBox
		Me.txtEndTime = New System.Windows.Forms.MaskedTextBox
		Me.txtStartTime = New System.Windows.Forms.MaskedTextBox
		Me.txtEndDate = New System.Windows.Forms.MaskedTextBox
		Me.txtStartDate = New System.Windows.Forms.MaskedTextBox
		Me.z_lbl2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblEnd = New System.Windows.Forms.Label
		Me.lblStart = New System.Windows.Forms.Label
		Me.lblStep = New System.Windows.Forms.Label
		Me.z_lbl = New System.Windows.Forms.Label
		Me.btnClose = New System.Windows.Forms.Button
		Me.cmdGraph = New System.Windows.Forms.Button
		Me.cmdReport = New System.Windows.Forms.Button
		Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
		Me.cmbConstRecv = New System.Windows.Forms.ComboBox
		Me.btnToConstReport = New System.Windows.Forms.Button
		Me.cmbConstTrans = New System.Windows.Forms.ComboBox
		Me.btnFromConstReport = New System.Windows.Forms.Button
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.btnPrestoplot_LinkBudgetSingle = New System.Windows.Forms.Button
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.btnPrestoplotConstRecv = New System.Windows.Forms.Button
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.btnPrestoplotConstTrans = New System.Windows.Forms.Button
		Me.lblNbSats = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.gbReceiverInfos.SuspendLayout()
		Me.gbTransmitterInfos.SuspendLayout()
		Me.frmShowGraph.SuspendLayout()
		Me.frmTime.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.GroupBox2.SuspendLayout()
		Me.GroupBox1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmbLink)
		Me.Frame1.Controls.Add(Me.gbReceiverInfos)
		Me.Frame1.Controls.Add(Me.gbTransmitterInfos)
		Me.Frame1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.Color.Brown
		Me.Frame1.Location = New System.Drawing.Point(16, 12)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(567, 168)
		Me.Frame1.TabIndex = 19
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Select link"
		'
		'cmbLink
		'
		Me.cmbLink.BackColor = System.Drawing.SystemColors.Window
		Me.cmbLink.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbLink.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbLink.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbLink.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbLink.Location = New System.Drawing.Point(162, 23)
		Me.cmbLink.Name = "cmbLink"
		Me.cmbLink.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbLink.Size = New System.Drawing.Size(245, 24)
		Me.cmbLink.TabIndex = 20
		'
		'gbReceiverInfos
		'
		Me.gbReceiverInfos.BackColor = System.Drawing.SystemColors.Control
		Me.gbReceiverInfos.Controls.Add(Me.txtReceiverInfos_Type)
		Me.gbReceiverInfos.Controls.Add(Me.lblReceiverInfos_Type)
		Me.gbReceiverInfos.Controls.Add(Me.txtReceiverInfos_ConstelName)
		Me.gbReceiverInfos.Controls.Add(Me.txtReceiverInfos_Name)
		Me.gbReceiverInfos.Controls.Add(Me.lblReceiverInfos_ConstelName)
		Me.gbReceiverInfos.Controls.Add(Me.lblReceiverInfos_Name)
		Me.gbReceiverInfos.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbReceiverInfos.ForeColor = System.Drawing.Color.Brown
		Me.gbReceiverInfos.Location = New System.Drawing.Point(289, 53)
		Me.gbReceiverInfos.Name = "gbReceiverInfos"
		Me.gbReceiverInfos.Padding = New System.Windows.Forms.Padding(0)
		Me.gbReceiverInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.gbReceiverInfos.Size = New System.Drawing.Size(269, 108)
		Me.gbReceiverInfos.TabIndex = 37
		Me.gbReceiverInfos.TabStop = False
		Me.gbReceiverInfos.Text = "Receiver details"
		'
		'txtReceiverInfos_Type
		'
		Me.txtReceiverInfos_Type.AcceptsReturn = True
		Me.txtReceiverInfos_Type.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtReceiverInfos_Type.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReceiverInfos_Type.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReceiverInfos_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReceiverInfos_Type.Location = New System.Drawing.Point(103, 25)
		Me.txtReceiverInfos_Type.MaxLength = 0
		Me.txtReceiverInfos_Type.Name = "txtReceiverInfos_Type"
		Me.txtReceiverInfos_Type.ReadOnly = True
		Me.txtReceiverInfos_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReceiverInfos_Type.Size = New System.Drawing.Size(146, 23)
		Me.txtReceiverInfos_Type.TabIndex = 39
		'
		'lblReceiverInfos_Type
		'
		Me.lblReceiverInfos_Type.AutoSize = True
		Me.lblReceiverInfos_Type.BackColor = System.Drawing.SystemColors.Control
		Me.lblReceiverInfos_Type.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReceiverInfos_Type.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblReceiverInfos_Type.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblReceiverInfos_Type.Location = New System.Drawing.Point(53, 32)
		Me.lblReceiverInfos_Type.Name = "lblReceiverInfos_Type"
		Me.lblReceiverInfos_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReceiverInfos_Type.Size = New System.Drawing.Size(41, 16)
		Me.lblReceiverInfos_Type.TabIndex = 38
		Me.lblReceiverInfos_Type.Text = "Type"
		Me.lblReceiverInfos_Type.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtReceiverInfos_ConstelName
		'
		Me.txtReceiverInfos_ConstelName.AcceptsReturn = True
		Me.txtReceiverInfos_ConstelName.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtReceiverInfos_ConstelName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReceiverInfos_ConstelName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReceiverInfos_ConstelName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReceiverInfos_ConstelName.Location = New System.Drawing.Point(103, 75)
		Me.txtReceiverInfos_ConstelName.MaxLength = 0
		Me.txtReceiverInfos_ConstelName.Name = "txtReceiverInfos_ConstelName"
		Me.txtReceiverInfos_ConstelName.ReadOnly = True
		Me.txtReceiverInfos_ConstelName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReceiverInfos_ConstelName.Size = New System.Drawing.Size(146, 23)
		Me.txtReceiverInfos_ConstelName.TabIndex = 15
		'
		'txtReceiverInfos_Name
		'
		Me.txtReceiverInfos_Name.AcceptsReturn = True
		Me.txtReceiverInfos_Name.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtReceiverInfos_Name.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtReceiverInfos_Name.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtReceiverInfos_Name.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtReceiverInfos_Name.Location = New System.Drawing.Point(103, 50)
		Me.txtReceiverInfos_Name.MaxLength = 0
		Me.txtReceiverInfos_Name.Name = "txtReceiverInfos_Name"
		Me.txtReceiverInfos_Name.ReadOnly = True
		Me.txtReceiverInfos_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtReceiverInfos_Name.Size = New System.Drawing.Size(146, 23)
		Me.txtReceiverInfos_Name.TabIndex = 4
		'
		'lblReceiverInfos_ConstelName
		'
		Me.lblReceiverInfos_ConstelName.AutoSize = True
		Me.lblReceiverInfos_ConstelName.BackColor = System.Drawing.SystemColors.Control
		Me.lblReceiverInfos_ConstelName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReceiverInfos_ConstelName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblReceiverInfos_ConstelName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblReceiverInfos_ConstelName.Location = New System.Drawing.Point(8, 78)
		Me.lblReceiverInfos_ConstelName.Name = "lblReceiverInfos_ConstelName"
		Me.lblReceiverInfos_ConstelName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReceiverInfos_ConstelName.Size = New System.Drawing.Size(93, 16)
		Me.lblReceiverInfos_ConstelName.TabIndex = 16
		Me.lblReceiverInfos_ConstelName.Text = "Constellation"
		Me.lblReceiverInfos_ConstelName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblReceiverInfos_Name
		'
		Me.lblReceiverInfos_Name.AutoSize = True
		Me.lblReceiverInfos_Name.BackColor = System.Drawing.SystemColors.Control
		Me.lblReceiverInfos_Name.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblReceiverInfos_Name.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblReceiverInfos_Name.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblReceiverInfos_Name.Location = New System.Drawing.Point(53, 53)
		Me.lblReceiverInfos_Name.Name = "lblReceiverInfos_Name"
		Me.lblReceiverInfos_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblReceiverInfos_Name.Size = New System.Drawing.Size(44, 16)
		Me.lblReceiverInfos_Name.TabIndex = 10
		Me.lblReceiverInfos_Name.Text = "Name"
		Me.lblReceiverInfos_Name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'gbTransmitterInfos
		'
		Me.gbTransmitterInfos.BackColor = System.Drawing.SystemColors.Control
		Me.gbTransmitterInfos.Controls.Add(Me.txtInfosTransmitter_Type)
		Me.gbTransmitterInfos.Controls.Add(Me.lblInfosTransmitter_Type)
		Me.gbTransmitterInfos.Controls.Add(Me.txtInfosTransmitter_ConsName)
		Me.gbTransmitterInfos.Controls.Add(Me.txtInfosTransmitter_Name)
		Me.gbTransmitterInfos.Controls.Add(Me.lblInfosTransmitter_ConstelName)
		Me.gbTransmitterInfos.Controls.Add(Me.lblInfosTransmitter_Name)
		Me.gbTransmitterInfos.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.gbTransmitterInfos.ForeColor = System.Drawing.Color.Brown
		Me.gbTransmitterInfos.Location = New System.Drawing.Point(9, 53)
		Me.gbTransmitterInfos.Name = "gbTransmitterInfos"
		Me.gbTransmitterInfos.Padding = New System.Windows.Forms.Padding(0)
		Me.gbTransmitterInfos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.gbTransmitterInfos.Size = New System.Drawing.Size(269, 108)
		Me.gbTransmitterInfos.TabIndex = 36
		Me.gbTransmitterInfos.TabStop = False
		Me.gbTransmitterInfos.Text = "Transmitter details"
		'
		'txtInfosTransmitter_Type
		'
		Me.txtInfosTransmitter_Type.AcceptsReturn = True
		Me.txtInfosTransmitter_Type.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtInfosTransmitter_Type.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInfosTransmitter_Type.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInfosTransmitter_Type.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInfosTransmitter_Type.Location = New System.Drawing.Point(103, 23)
		Me.txtInfosTransmitter_Type.MaxLength = 0
		Me.txtInfosTransmitter_Type.Name = "txtInfosTransmitter_Type"
		Me.txtInfosTransmitter_Type.ReadOnly = True
		Me.txtInfosTransmitter_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInfosTransmitter_Type.Size = New System.Drawing.Size(146, 23)
		Me.txtInfosTransmitter_Type.TabIndex = 39
		'
		'lblInfosTransmitter_Type
		'
		Me.lblInfosTransmitter_Type.AutoSize = True
		Me.lblInfosTransmitter_Type.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfosTransmitter_Type.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfosTransmitter_Type.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfosTransmitter_Type.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfosTransmitter_Type.Location = New System.Drawing.Point(53, 30)
		Me.lblInfosTransmitter_Type.Name = "lblInfosTransmitter_Type"
		Me.lblInfosTransmitter_Type.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfosTransmitter_Type.Size = New System.Drawing.Size(41, 16)
		Me.lblInfosTransmitter_Type.TabIndex = 38
		Me.lblInfosTransmitter_Type.Text = "Type"
		Me.lblInfosTransmitter_Type.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'txtInfosTransmitter_ConsName
		'
		Me.txtInfosTransmitter_ConsName.AcceptsReturn = True
		Me.txtInfosTransmitter_ConsName.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtInfosTransmitter_ConsName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInfosTransmitter_ConsName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInfosTransmitter_ConsName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInfosTransmitter_ConsName.Location = New System.Drawing.Point(103, 73)
		Me.txtInfosTransmitter_ConsName.MaxLength = 0
		Me.txtInfosTransmitter_ConsName.Name = "txtInfosTransmitter_ConsName"
		Me.txtInfosTransmitter_ConsName.ReadOnly = True
		Me.txtInfosTransmitter_ConsName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInfosTransmitter_ConsName.Size = New System.Drawing.Size(146, 23)
		Me.txtInfosTransmitter_ConsName.TabIndex = 15
		'
		'txtInfosTransmitter_Name
		'
		Me.txtInfosTransmitter_Name.AcceptsReturn = True
		Me.txtInfosTransmitter_Name.BackColor = System.Drawing.SystemColors.InactiveBorder
		Me.txtInfosTransmitter_Name.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInfosTransmitter_Name.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInfosTransmitter_Name.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInfosTransmitter_Name.Location = New System.Drawing.Point(103, 48)
		Me.txtInfosTransmitter_Name.MaxLength = 0
		Me.txtInfosTransmitter_Name.Name = "txtInfosTransmitter_Name"
		Me.txtInfosTransmitter_Name.ReadOnly = True
		Me.txtInfosTransmitter_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInfosTransmitter_Name.Size = New System.Drawing.Size(146, 23)
		Me.txtInfosTransmitter_Name.TabIndex = 4
		'
		'lblInfosTransmitter_ConstelName
		'
		Me.lblInfosTransmitter_ConstelName.AutoSize = True
		Me.lblInfosTransmitter_ConstelName.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfosTransmitter_ConstelName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfosTransmitter_ConstelName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfosTransmitter_ConstelName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfosTransmitter_ConstelName.Location = New System.Drawing.Point(8, 76)
		Me.lblInfosTransmitter_ConstelName.Name = "lblInfosTransmitter_ConstelName"
		Me.lblInfosTransmitter_ConstelName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfosTransmitter_ConstelName.Size = New System.Drawing.Size(93, 16)
		Me.lblInfosTransmitter_ConstelName.TabIndex = 16
		Me.lblInfosTransmitter_ConstelName.Text = "Constellation"
		Me.lblInfosTransmitter_ConstelName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblInfosTransmitter_Name
		'
		Me.lblInfosTransmitter_Name.AutoSize = True
		Me.lblInfosTransmitter_Name.BackColor = System.Drawing.SystemColors.Control
		Me.lblInfosTransmitter_Name.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblInfosTransmitter_Name.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblInfosTransmitter_Name.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblInfosTransmitter_Name.Location = New System.Drawing.Point(53, 51)
		Me.lblInfosTransmitter_Name.Name = "lblInfosTransmitter_Name"
		Me.lblInfosTransmitter_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblInfosTransmitter_Name.Size = New System.Drawing.Size(44, 16)
		Me.lblInfosTransmitter_Name.TabIndex = 10
		Me.lblInfosTransmitter_Name.Text = "Name"
		Me.lblInfosTransmitter_Name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'frmShowGraph
		'
		Me.frmShowGraph.BackColor = System.Drawing.SystemColors.Control
		Me.frmShowGraph.Controls.Add(Me.chkISLleadAhead)
		Me.frmShowGraph.Controls.Add(Me.chkDepointingError)
		Me.frmShowGraph.Controls.Add(Me.chkAtmosphericLoss)
		Me.frmShowGraph.Controls.Add(Me.chkEarthWarmthLoss)
		Me.frmShowGraph.Controls.Add(Me.chkDoppler)
		Me.frmShowGraph.Controls.Add(Me.chkSignalToNoiseDensity)
		Me.frmShowGraph.Controls.Add(Me.chkLinkMargin)
		Me.frmShowGraph.Controls.Add(Me.chkDigSigStrength)
		Me.frmShowGraph.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmShowGraph.ForeColor = System.Drawing.Color.Brown
		Me.frmShowGraph.Location = New System.Drawing.Point(21, 8)
		Me.frmShowGraph.Name = "frmShowGraph"
		Me.frmShowGraph.Padding = New System.Windows.Forms.Padding(0)
		Me.frmShowGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmShowGraph.Size = New System.Drawing.Size(513, 228)
		Me.frmShowGraph.TabIndex = 18
		Me.frmShowGraph.TabStop = False
		Me.frmShowGraph.Text = "Show graph(s)"
		'
		'chkISLleadAhead
		'
		Me.chkISLleadAhead.AutoSize = True
		Me.chkISLleadAhead.BackColor = System.Drawing.SystemColors.Control
		Me.chkISLleadAhead.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkISLleadAhead.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkISLleadAhead.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkISLleadAhead.Location = New System.Drawing.Point(12, 198)
		Me.chkISLleadAhead.Name = "chkISLleadAhead"
		Me.chkISLleadAhead.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkISLleadAhead.Size = New System.Drawing.Size(278, 20)
		Me.chkISLleadAhead.TabIndex = 28
		Me.chkISLleadAhead.Text = "Lead-Ahead Angle ( Optical ISL only )"
		Me.chkISLleadAhead.UseVisualStyleBackColor = False
		'
		'chkDepointingError
		'
		Me.chkDepointingError.AutoSize = True
		Me.chkDepointingError.BackColor = System.Drawing.SystemColors.Control
		Me.chkDepointingError.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDepointingError.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDepointingError.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDepointingError.Location = New System.Drawing.Point(12, 174)
		Me.chkDepointingError.Name = "chkDepointingError"
		Me.chkDepointingError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDepointingError.Size = New System.Drawing.Size(212, 20)
		Me.chkDepointingError.TabIndex = 27
		Me.chkDepointingError.Text = "Depointing Error ( ISL only )"
		Me.chkDepointingError.UseVisualStyleBackColor = False
		'
		'chkAtmosphericLoss
		'
		Me.chkAtmosphericLoss.AutoSize = True
		Me.chkAtmosphericLoss.BackColor = System.Drawing.SystemColors.Control
		Me.chkAtmosphericLoss.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAtmosphericLoss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAtmosphericLoss.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAtmosphericLoss.Location = New System.Drawing.Point(12, 150)
		Me.chkAtmosphericLoss.Name = "chkAtmosphericLoss"
		Me.chkAtmosphericLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAtmosphericLoss.Size = New System.Drawing.Size(222, 20)
		Me.chkAtmosphericLoss.TabIndex = 26
		Me.chkAtmosphericLoss.Text = "Atmospheric Loss ( ISL only )"
		Me.chkAtmosphericLoss.UseVisualStyleBackColor = False
		'
		'chkEarthWarmthLoss
		'
		Me.chkEarthWarmthLoss.AutoSize = True
		Me.chkEarthWarmthLoss.BackColor = System.Drawing.SystemColors.Control
		Me.chkEarthWarmthLoss.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkEarthWarmthLoss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEarthWarmthLoss.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkEarthWarmthLoss.Location = New System.Drawing.Point(12, 126)
		Me.chkEarthWarmthLoss.Name = "chkEarthWarmthLoss"
		Me.chkEarthWarmthLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkEarthWarmthLoss.Size = New System.Drawing.Size(232, 20)
		Me.chkEarthWarmthLoss.TabIndex = 25
		Me.chkEarthWarmthLoss.Text = "Earth Warmth Loss ( ISL only )"
		Me.chkEarthWarmthLoss.UseVisualStyleBackColor = False
		'
		'chkDoppler
		'
		Me.chkDoppler.AutoSize = True
		Me.chkDoppler.BackColor = System.Drawing.SystemColors.Control
		Me.chkDoppler.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDoppler.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDoppler.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDoppler.Location = New System.Drawing.Point(12, 102)
		Me.chkDoppler.Name = "chkDoppler"
		Me.chkDoppler.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDoppler.Size = New System.Drawing.Size(112, 20)
		Me.chkDoppler.TabIndex = 24
		Me.chkDoppler.Text = "Doppler Shift"
		Me.chkDoppler.UseVisualStyleBackColor = False
		'
		'chkSignalToNoiseDensity
		'
		Me.chkSignalToNoiseDensity.AutoSize = True
		Me.chkSignalToNoiseDensity.BackColor = System.Drawing.SystemColors.Control
		Me.chkSignalToNoiseDensity.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSignalToNoiseDensity.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkSignalToNoiseDensity.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSignalToNoiseDensity.Location = New System.Drawing.Point(12, 78)
		Me.chkSignalToNoiseDensity.Name = "chkSignalToNoiseDensity"
		Me.chkSignalToNoiseDensity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSignalToNoiseDensity.Size = New System.Drawing.Size(241, 20)
		Me.chkSignalToNoiseDensity.TabIndex = 23
		Me.chkSignalToNoiseDensity.Text = "Signal To Noise Density (C / No)"
		Me.chkSignalToNoiseDensity.UseVisualStyleBackColor = False
		'
		'chkLinkMargin
		'
		Me.chkLinkMargin.AutoSize = True
		Me.chkLinkMargin.BackColor = System.Drawing.SystemColors.Control
		Me.chkLinkMargin.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkLinkMargin.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkLinkMargin.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkLinkMargin.Location = New System.Drawing.Point(12, 54)
		Me.chkLinkMargin.Name = "chkLinkMargin"
		Me.chkLinkMargin.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkLinkMargin.Size = New System.Drawing.Size(100, 20)
		Me.chkLinkMargin.TabIndex = 22
		Me.chkLinkMargin.Text = "Link Margin"
		Me.chkLinkMargin.UseVisualStyleBackColor = False
		'
		'chkDigSigStrength
		'
		Me.chkDigSigStrength.AutoSize = True
		Me.chkDigSigStrength.BackColor = System.Drawing.SystemColors.Control
		Me.chkDigSigStrength.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDigSigStrength.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkDigSigStrength.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDigSigStrength.Location = New System.Drawing.Point(12, 30)
		Me.chkDigSigStrength.Name = "chkDigSigStrength"
		Me.chkDigSigStrength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDigSigStrength.Size = New System.Drawing.Size(103, 20)
		Me.chkDigSigStrength.TabIndex = 21
		Me.chkDigSigStrength.Text = "Link Budget"
		Me.chkDigSigStrength.UseVisualStyleBackColor = False
		'
		'cmdStop
		'
		Me.cmdStop.AutoSize = True
		Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStop.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStop.Location = New System.Drawing.Point(212, 649)
		Me.cmdStop.Name = "cmdStop"
		Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStop.Size = New System.Drawing.Size(64, 26)
		Me.cmdStop.TabIndex = 14
		Me.cmdStop.Text = "Stop"
		Me.cmdStop.UseVisualStyleBackColor = False
		'
		'frmTime
		'
		Me.frmTime.BackColor = System.Drawing.SystemColors.Control
		Me.frmTime.Controls.Add(Me.txtGRes)
		Me.frmTime.Controls.Add(Me.txtTimeStep)
		Me.frmTime.Controls.Add(Me.txtEndTime)
		Me.frmTime.Controls.Add(Me.txtStartTime)
		Me.frmTime.Controls.Add(Me.txtEndDate)
		Me.frmTime.Controls.Add(Me.txtStartDate)
		Me.frmTime.Controls.Add(Me.z_lbl2)
		Me.frmTime.Controls.Add(Me.Label1)
		Me.frmTime.Controls.Add(Me.lblEnd)
		Me.frmTime.Controls.Add(Me.lblStart)
		Me.frmTime.Controls.Add(Me.lblStep)
		Me.frmTime.Controls.Add(Me.z_lbl)
		Me.frmTime.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frmTime.ForeColor = System.Drawing.Color.Brown
		Me.frmTime.Location = New System.Drawing.Point(16, 186)
		Me.frmTime.Name = "frmTime"
		Me.frmTime.Padding = New System.Windows.Forms.Padding(0)
		Me.frmTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frmTime.Size = New System.Drawing.Size(567, 97)
		Me.frmTime.TabIndex = 3
		Me.frmTime.TabStop = False
		Me.frmTime.Text = "Time of report"
		'
		'txtGRes
		'
		Me.txtGRes.AcceptsReturn = True
		Me.txtGRes.BackColor = System.Drawing.SystemColors.Window
		Me.txtGRes.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtGRes.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtGRes.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtGRes.Location = New System.Drawing.Point(456, 56)
		Me.txtGRes.MaxLength = 0
		Me.txtGRes.Name = "txtGRes"
		Me.txtGRes.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtGRes.Size = New System.Drawing.Size(41, 23)
		Me.txtGRes.TabIndex = 15
		Me.txtGRes.Text = "60"
		'
		'txtTimeStep
		'
		Me.txtTimeStep.AcceptsReturn = True
		Me.txtTimeStep.BackColor = System.Drawing.SystemColors.Window
		Me.txtTimeStep.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTimeStep.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtTimeStep.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTimeStep.Location = New System.Drawing.Point(456, 27)
		Me.txtTimeStep.MaxLength = 0
		Me.txtTimeStep.Name = "txtTimeStep"
		Me.txtTimeStep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTimeStep.Size = New System.Drawing.Size(41, 23)
		Me.txtTimeStep.TabIndex = 4
		Me.txtTimeStep.Text = "60"
		'
		'txtEndTime
		'
		Me.txtEndTime.AllowPromptAsInput = False
		Me.txtEndTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEndTime.Location = New System.Drawing.Point(185, 56)
		Me.txtEndTime.Mask = "##:##:##"
		Me.txtEndTime.Name = "txtEndTime"
		Me.txtEndTime.Size = New System.Drawing.Size(73, 23)
		Me.txtEndTime.TabIndex = 5
		'
		'txtStartTime
		'
		Me.txtStartTime.AllowPromptAsInput = False
		Me.txtStartTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStartTime.Location = New System.Drawing.Point(185, 27)
		Me.txtStartTime.Mask = "##:##:##"
		Me.txtStartTime.Name = "txtStartTime"
		Me.txtStartTime.Size = New System.Drawing.Size(73, 23)
		Me.txtStartTime.TabIndex = 6
		'
		'txtEndDate
		'
		Me.txtEndDate.AllowPromptAsInput = False
		Me.txtEndDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtEndDate.Location = New System.Drawing.Point(82, 57)
		Me.txtEndDate.Mask = "##-##-####"
		Me.txtEndDate.Name = "txtEndDate"
		Me.txtEndDate.Size = New System.Drawing.Size(96, 23)
		Me.txtEndDate.TabIndex = 7
		'
		'txtStartDate
		'
		Me.txtStartDate.AllowPromptAsInput = False
		Me.txtStartDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStartDate.Location = New System.Drawing.Point(82, 28)
		Me.txtStartDate.Mask = "##-##-####"
		Me.txtStartDate.Name = "txtStartDate"
		Me.txtStartDate.Size = New System.Drawing.Size(96, 23)
		Me.txtStartDate.TabIndex = 8
		'
		'z_lbl2
		'
		Me.z_lbl2.AutoSize = True
		Me.z_lbl2.BackColor = System.Drawing.SystemColors.Control
		Me.z_lbl2.Cursor = System.Windows.Forms.Cursors.Default
		Me.z_lbl2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.z_lbl2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.z_lbl2.Location = New System.Drawing.Point(500, 60)
		Me.z_lbl2.Name = "z_lbl2"
		Me.z_lbl2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.z_lbl2.Size = New System.Drawing.Size(33, 16)
		Me.z_lbl2.TabIndex = 17
		Me.z_lbl2.Text = "Sec"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(334, 58)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(115, 16)
		Me.Label1.TabIndex = 16
		Me.Label1.Text = "Graph resolution"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblEnd
		'
		Me.lblEnd.AutoSize = True
		Me.lblEnd.BackColor = System.Drawing.SystemColors.Control
		Me.lblEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEnd.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEnd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEnd.Location = New System.Drawing.Point(28, 59)
		Me.lblEnd.Name = "lblEnd"
		Me.lblEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEnd.Size = New System.Drawing.Size(37, 16)
		Me.lblEnd.TabIndex = 12
		Me.lblEnd.Text = "End "
		Me.lblEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblStart
		'
		Me.lblStart.AutoSize = True
		Me.lblStart.BackColor = System.Drawing.SystemColors.Control
		Me.lblStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStart.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStart.Location = New System.Drawing.Point(23, 31)
		Me.lblStart.Name = "lblStart"
		Me.lblStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStart.Size = New System.Drawing.Size(42, 16)
		Me.lblStart.TabIndex = 11
		Me.lblStart.Text = "Start"
		Me.lblStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblStep
		'
		Me.lblStep.AutoSize = True
		Me.lblStep.BackColor = System.Drawing.SystemColors.Control
		Me.lblStep.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStep.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStep.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStep.Location = New System.Drawing.Point(379, 29)
		Me.lblStep.Name = "lblStep"
		Me.lblStep.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStep.Size = New System.Drawing.Size(73, 16)
		Me.lblStep.TabIndex = 10
		Me.lblStep.Text = "Time step"
		Me.lblStep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'z_lbl
		'
		Me.z_lbl.AutoSize = True
		Me.z_lbl.BackColor = System.Drawing.SystemColors.Control
		Me.z_lbl.Cursor = System.Windows.Forms.Cursors.Default
		Me.z_lbl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.z_lbl.ForeColor = System.Drawing.SystemColors.ControlText
		Me.z_lbl.Location = New System.Drawing.Point(500, 31)
		Me.z_lbl.Name = "z_lbl"
		Me.z_lbl.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.z_lbl.Size = New System.Drawing.Size(33, 16)
		Me.z_lbl.TabIndex = 9
		Me.z_lbl.Text = "Sec"
		'
		'btnClose
		'
		Me.btnClose.AutoSize = True
		Me.btnClose.BackColor = System.Drawing.SystemColors.Control
		Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnClose.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnClose.Location = New System.Drawing.Point(312, 649)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnClose.Size = New System.Drawing.Size(64, 26)
		Me.btnClose.TabIndex = 2
		Me.btnClose.Text = "Close"
		Me.btnClose.UseVisualStyleBackColor = False
		'
		'cmdGraph
		'
		Me.cmdGraph.AutoSize = True
		Me.cmdGraph.BackColor = System.Drawing.SystemColors.Control
		Me.cmdGraph.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdGraph.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdGraph.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdGraph.Location = New System.Drawing.Point(92, 243)
		Me.cmdGraph.Name = "cmdGraph"
		Me.cmdGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdGraph.Size = New System.Drawing.Size(64, 26)
		Me.cmdGraph.TabIndex = 1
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
		Me.cmdReport.Location = New System.Drawing.Point(22, 243)
		Me.cmdReport.Name = "cmdReport"
		Me.cmdReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdReport.Size = New System.Drawing.Size(64, 26)
		Me.cmdReport.TabIndex = 0
		Me.cmdReport.Text = "&Report"
		Me.cmdReport.UseVisualStyleBackColor = False
		'
		'ProgressBar1
		'
		Me.ProgressBar1.ForeColor = System.Drawing.Color.LimeGreen
		Me.ProgressBar1.Location = New System.Drawing.Point(16, 620)
		Me.ProgressBar1.Name = "ProgressBar1"
		Me.ProgressBar1.Size = New System.Drawing.Size(563, 23)
		Me.ProgressBar1.TabIndex = 33
		'
		'cmbConstRecv
		'
		Me.cmbConstRecv.BackColor = System.Drawing.SystemColors.Window
		Me.cmbConstRecv.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbConstRecv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbConstRecv.Enabled = False
		Me.cmbConstRecv.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbConstRecv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbConstRecv.Location = New System.Drawing.Point(37, 36)
		Me.cmbConstRecv.Name = "cmbConstRecv"
		Me.cmbConstRecv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbConstRecv.Size = New System.Drawing.Size(181, 24)
		Me.cmbConstRecv.TabIndex = 23
		'
		'btnToConstReport
		'
		Me.btnToConstReport.BackColor = System.Drawing.SystemColors.Control
		Me.btnToConstReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnToConstReport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnToConstReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnToConstReport.Location = New System.Drawing.Point(37, 73)
		Me.btnToConstReport.Name = "btnToConstReport"
		Me.btnToConstReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnToConstReport.Size = New System.Drawing.Size(85, 26)
		Me.btnToConstReport.TabIndex = 22
		Me.btnToConstReport.Text = "Report"
		Me.btnToConstReport.UseVisualStyleBackColor = False
		'
		'cmbConstTrans
		'
		Me.cmbConstTrans.BackColor = System.Drawing.SystemColors.Window
		Me.cmbConstTrans.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbConstTrans.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbConstTrans.Enabled = False
		Me.cmbConstTrans.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbConstTrans.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbConstTrans.Location = New System.Drawing.Point(38, 37)
		Me.cmbConstTrans.Name = "cmbConstTrans"
		Me.cmbConstTrans.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbConstTrans.Size = New System.Drawing.Size(181, 24)
		Me.cmbConstTrans.TabIndex = 21
		'
		'btnFromConstReport
		'
		Me.btnFromConstReport.BackColor = System.Drawing.SystemColors.Control
		Me.btnFromConstReport.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnFromConstReport.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnFromConstReport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnFromConstReport.Location = New System.Drawing.Point(37, 75)
		Me.btnFromConstReport.Name = "btnFromConstReport"
		Me.btnFromConstReport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnFromConstReport.Size = New System.Drawing.Size(85, 26)
		Me.btnFromConstReport.TabIndex = 1
		Me.btnFromConstReport.Text = "Report"
		Me.btnFromConstReport.UseVisualStyleBackColor = False
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Font = New System.Drawing.Font("Verdana", 9.75!)
		Me.TabControl1.Location = New System.Drawing.Point(16, 289)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(567, 307)
		Me.TabControl1.TabIndex = 35
		'
		'TabPage1
		'
		Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage1.Controls.Add(Me.btnPrestoplot_LinkBudgetSingle)
		Me.TabPage1.Controls.Add(Me.frmShowGraph)
		Me.TabPage1.Controls.Add(Me.cmdGraph)
		Me.TabPage1.Controls.Add(Me.cmdReport)
		Me.TabPage1.Location = New System.Drawing.Point(4, 25)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(559, 278)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Single link"
		'
		'btnPrestoplot_LinkBudgetSingle
		'
		Me.btnPrestoplot_LinkBudgetSingle.AutoSize = True
		Me.btnPrestoplot_LinkBudgetSingle.BackColor = System.Drawing.SystemColors.Control
		Me.btnPrestoplot_LinkBudgetSingle.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnPrestoplot_LinkBudgetSingle.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPrestoplot_LinkBudgetSingle.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnPrestoplot_LinkBudgetSingle.Location = New System.Drawing.Point(162, 243)
		Me.btnPrestoplot_LinkBudgetSingle.Name = "btnPrestoplot_LinkBudgetSingle"
		Me.btnPrestoplot_LinkBudgetSingle.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnPrestoplot_LinkBudgetSingle.Size = New System.Drawing.Size(85, 26)
		Me.btnPrestoplot_LinkBudgetSingle.TabIndex = 19
		Me.btnPrestoplot_LinkBudgetSingle.Text = "PrestoPlot"
		Me.btnPrestoplot_LinkBudgetSingle.UseVisualStyleBackColor = False
		'
		'TabPage2
		'
		Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
		Me.TabPage2.Controls.Add(Me.GroupBox2)
		Me.TabPage2.Controls.Add(Me.GroupBox1)
		Me.TabPage2.Location = New System.Drawing.Point(4, 25)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(559, 278)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Constellation report (Beta)"
		'
		'GroupBox2
		'
		Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox2.Controls.Add(Me.btnPrestoplotConstRecv)
		Me.GroupBox2.Controls.Add(Me.cmbConstRecv)
		Me.GroupBox2.Controls.Add(Me.btnToConstReport)
		Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.ForeColor = System.Drawing.Color.Brown
		Me.GroupBox2.Location = New System.Drawing.Point(16, 139)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox2.Size = New System.Drawing.Size(258, 117)
		Me.GroupBox2.TabIndex = 38
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Receiver"
		'
		'btnPrestoplotConstRecv
		'
		Me.btnPrestoplotConstRecv.AutoSize = True
		Me.btnPrestoplotConstRecv.BackColor = System.Drawing.SystemColors.Control
		Me.btnPrestoplotConstRecv.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnPrestoplotConstRecv.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPrestoplotConstRecv.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnPrestoplotConstRecv.Location = New System.Drawing.Point(134, 73)
		Me.btnPrestoplotConstRecv.Name = "btnPrestoplotConstRecv"
		Me.btnPrestoplotConstRecv.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnPrestoplotConstRecv.Size = New System.Drawing.Size(85, 26)
		Me.btnPrestoplotConstRecv.TabIndex = 23
		Me.btnPrestoplotConstRecv.Text = "PrestoPlot"
		Me.btnPrestoplotConstRecv.UseVisualStyleBackColor = False
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox1.Controls.Add(Me.btnPrestoplotConstTrans)
		Me.GroupBox1.Controls.Add(Me.cmbConstTrans)
		Me.GroupBox1.Controls.Add(Me.btnFromConstReport)
		Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.Color.Brown
		Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
		Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox1.Size = New System.Drawing.Size(258, 117)
		Me.GroupBox1.TabIndex = 37
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Transmitter"
		'
		'btnPrestoplotConstTrans
		'
		Me.btnPrestoplotConstTrans.AutoSize = True
		Me.btnPrestoplotConstTrans.BackColor = System.Drawing.SystemColors.Control
		Me.btnPrestoplotConstTrans.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnPrestoplotConstTrans.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnPrestoplotConstTrans.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnPrestoplotConstTrans.Location = New System.Drawing.Point(133, 75)
		Me.btnPrestoplotConstTrans.Name = "btnPrestoplotConstTrans"
		Me.btnPrestoplotConstTrans.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnPrestoplotConstTrans.Size = New System.Drawing.Size(85, 26)
		Me.btnPrestoplotConstTrans.TabIndex = 22
		Me.btnPrestoplotConstTrans.Text = "PrestoPlot"
		Me.btnPrestoplotConstTrans.UseVisualStyleBackColor = False
		'
		'lblNbSats
		'
		Me.lblNbSats.AutoSize = True
		Me.lblNbSats.Location = New System.Drawing.Point(253, 600)
		Me.lblNbSats.Name = "lblNbSats"
		Me.lblNbSats.Size = New System.Drawing.Size(47, 13)
		Me.lblNbSats.TabIndex = 35
		Me.lblNbSats.Text = "nbsats..."
		'
		'frmLinkBudget
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.btnClose
		Me.ClientSize = New System.Drawing.Size(591, 688)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.lblNbSats)
		Me.Controls.Add(Me.ProgressBar1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdStop)
		Me.Controls.Add(Me.frmTime)
		Me.Controls.Add(Me.btnClose)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmLinkBudget"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Link Budget Analysis"
		Me.Frame1.ResumeLayout(False)
		Me.gbReceiverInfos.ResumeLayout(False)
		Me.gbReceiverInfos.PerformLayout()
		Me.gbTransmitterInfos.ResumeLayout(False)
		Me.gbTransmitterInfos.PerformLayout()
		Me.frmShowGraph.ResumeLayout(False)
		Me.frmShowGraph.PerformLayout()
		Me.frmTime.ResumeLayout(False)
		Me.frmTime.PerformLayout()
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.GroupBox2.ResumeLayout(False)
		Me.GroupBox2.PerformLayout()
		Me.GroupBox1.ResumeLayout(False)
		Me.GroupBox1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
