Partial Class frmCreateManeuver
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateManeuver))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label1 = New System.Windows.Forms.Label
		Me.fraMain = New System.Windows.Forms.GroupBox
		Me.optOrbitvsV_1 = New System.Windows.Forms.RadioButton
		Me.optOrbitvsV_0 = New System.Windows.Forms.RadioButton
		Me.fraOneTangentBurn = New System.Windows.Forms.GroupBox
		Me.txtTrueAnomB = New System.Windows.Forms.TextBox
		Me.fraDescription = New System.Windows.Forms.Panel
		Me.lblDescription = New System.Windows.Forms.Label
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdBack = New System.Windows.Forms.Button
		Me.fraNewElements = New System.Windows.Forms.GroupBox
		Me.cmbNewRAAN = New System.Windows.Forms.ComboBox
		Me.txtNewA = New System.Windows.Forms.TextBox
		Me.txtNewE = New System.Windows.Forms.TextBox
		Me.txtNewI = New System.Windows.Forms.TextBox
		Me.txtNewRAAN = New System.Windows.Forms.TextBox
		Me.txtNewW = New System.Windows.Forms.TextBox
		Me.cmbNewSemiMajor = New System.Windows.Forms.ComboBox
		Me.cmbNewEccentricity = New System.Windows.Forms.ComboBox
		Me.lblNewEUnits = New System.Windows.Forms.Label
		Me.lblNewWUnits = New System.Windows.Forms.Label
		Me.lblNewRAANUnits = New System.Windows.Forms.Label
		Me.lblNewIUnits = New System.Windows.Forms.Label
		Me.lblNewAUnits = New System.Windows.Forms.Label
		Me.lblNewI = New System.Windows.Forms.Label
		Me.lblNewW = New System.Windows.Forms.Label
		Me.cmdCompute = New System.Windows.Forms.Button
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdNext = New System.Windows.Forms.Button
		Me.fraTypeManeuver = New System.Windows.Forms.GroupBox
		Me.nonCoplanarManeuvers = New System.Windows.Forms.GroupBox
		Me.optNoncoplanar_2 = New System.Windows.Forms.RadioButton
		Me.optNoncoplanar_0 = New System.Windows.Forms.RadioButton
		Me.optNoncoplanar_1 = New System.Windows.Forms.RadioButton
		Me.coplanarManeuvers = New System.Windows.Forms.GroupBox
		Me.optCoplanar_1 = New System.Windows.Forms.RadioButton
		Me.optCoplanar_0 = New System.Windows.Forms.RadioButton
		Me.optTypeManeuver_2 = New System.Windows.Forms.RadioButton
		Me.optTypeManeuver_1 = New System.Windows.Forms.RadioButton
		Me.optTypeManeuver_0 = New System.Windows.Forms.RadioButton
		Me.fraTime = New System.Windows.Forms.GroupBox
		Me.txtStartDate = New System.Windows.Forms.MaskedTextBox
		Me.txtStartTime = New System.Windows.Forms.MaskedTextBox
		Me.lblTime = New System.Windows.Forms.Label
		Me.lblDate = New System.Windows.Forms.Label
		Me.fraOldElements = New System.Windows.Forms.GroupBox
		Me.cmbOldEccentricity = New System.Windows.Forms.ComboBox
		Me.cmbOldSemiMajor = New System.Windows.Forms.ComboBox
		Me.txtOldW = New System.Windows.Forms.TextBox
		Me.txtOldAnom = New System.Windows.Forms.TextBox
		Me.txtOldRAAN = New System.Windows.Forms.TextBox
		Me.txtOldI = New System.Windows.Forms.TextBox
		Me.txtOldE = New System.Windows.Forms.TextBox
		Me.txtOldA = New System.Windows.Forms.TextBox
		Me.cmbOldRAAN = New System.Windows.Forms.ComboBox
		Me.cmbOldAnomaly = New System.Windows.Forms.ComboBox
		Me.lblOldW = New System.Windows.Forms.Label
		Me.lblOldI = New System.Windows.Forms.Label
		Me.lblOldAUnits = New System.Windows.Forms.Label
		Me.lblDeg = New System.Windows.Forms.Label
		Me.lblRAANUnits = New System.Windows.Forms.Label
		Me.lblWUnits = New System.Windows.Forms.Label
		Me.lblAnomUnits = New System.Windows.Forms.Label
		Me.lblOldEUnits = New System.Windows.Forms.Label
		Me.fraTypeDeltaV = New System.Windows.Forms.GroupBox
		Me.optDirectionV_2 = New System.Windows.Forms.RadioButton
		Me.optDirectionV_1 = New System.Windows.Forms.RadioButton
		Me.optDirectionV_0 = New System.Windows.Forms.RadioButton
		Me.fraDeltaV = New System.Windows.Forms.GroupBox
		Me.txtRadial = New System.Windows.Forms.TextBox
		Me.txtCross = New System.Windows.Forms.TextBox
		Me.txtAlong = New System.Windows.Forms.TextBox
		Me.lblRadialUnits = New System.Windows.Forms.Label
		Me.lblCrossUnits = New System.Windows.Forms.Label
		Me.lblAlongUnits = New System.Windows.Forms.Label
		Me.lblRadial = New System.Windows.Forms.Label
		Me.lblCross = New System.Windows.Forms.Label
		Me.lblAlong = New System.Windows.Forms.Label
		Me.fraMain.SuspendLayout()
		Me.fraOneTangentBurn.SuspendLayout()
		Me.fraDescription.SuspendLayout()
		Me.fraNewElements.SuspendLayout()
		Me.fraTypeManeuver.SuspendLayout()
		Me.nonCoplanarManeuvers.SuspendLayout()
		Me.coplanarManeuvers.SuspendLayout()
		Me.fraTime.SuspendLayout()
		Me.fraOldElements.SuspendLayout()
		Me.fraTypeDeltaV.SuspendLayout()
		Me.fraDeltaV.SuspendLayout()
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(125, 14)
		Me.Label1.TabIndex = 74
		Me.Label1.Text = "True Anomaly at B (deg)"
		Me.ToolTip1.SetToolTip(Me.Label1, "Value of the true anomaly of the transfer orbit when the second burn will take pl" & _
				"ace. Normally: 140-170 deg")
		'
		'fraMain
		'
		Me.fraMain.BackColor = System.Drawing.SystemColors.Control
		Me.fraMain.Controls.Add(Me.optOrbitvsV_1)
		Me.fraMain.Controls.Add(Me.optOrbitvsV_0)
		Me.fraMain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMain.Location = New System.Drawing.Point(16, 16)
		Me.fraMain.Name = "fraMain"
		Me.fraMain.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMain.Size = New System.Drawing.Size(537, 57)
		Me.fraMain.TabIndex = 0
		Me.fraMain.TabStop = False
		'
		'optOrbitvsV_1
		'
		Me.optOrbitvsV_1.BackColor = System.Drawing.SystemColors.Control
		Me.optOrbitvsV_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optOrbitvsV_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOrbitvsV_1.Location = New System.Drawing.Point(304, 24)
		Me.optOrbitvsV_1.Name = "optOrbitvsV_1"
		Me.optOrbitvsV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optOrbitvsV_1.Size = New System.Drawing.Size(193, 17)
		Me.optOrbitvsV_1.TabIndex = 2
		Me.optOrbitvsV_1.TabStop = True
		Me.optOrbitvsV_1.Text = "Specify the maneuver (DeltaV)"
		Me.optOrbitvsV_1.UseVisualStyleBackColor = False
		'
		'optOrbitvsV_0
		'
		Me.optOrbitvsV_0.BackColor = System.Drawing.SystemColors.Control
		Me.optOrbitvsV_0.Checked = True
		Me.optOrbitvsV_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optOrbitvsV_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optOrbitvsV_0.Location = New System.Drawing.Point(48, 24)
		Me.optOrbitvsV_0.Name = "optOrbitvsV_0"
		Me.optOrbitvsV_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optOrbitvsV_0.Size = New System.Drawing.Size(153, 17)
		Me.optOrbitvsV_0.TabIndex = 1
		Me.optOrbitvsV_0.TabStop = True
		Me.optOrbitvsV_0.Text = "Specify the final orbit"
		Me.optOrbitvsV_0.UseVisualStyleBackColor = False
		'
		'fraOneTangentBurn
		'
		Me.fraOneTangentBurn.BackColor = System.Drawing.SystemColors.Control
		Me.fraOneTangentBurn.Controls.Add(Me.txtTrueAnomB)
		Me.fraOneTangentBurn.Controls.Add(Me.Label1)
		Me.fraOneTangentBurn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOneTangentBurn.Location = New System.Drawing.Point(368, 264)
		Me.fraOneTangentBurn.Name = "fraOneTangentBurn"
		Me.fraOneTangentBurn.Padding = New System.Windows.Forms.Padding(0)
		Me.fraOneTangentBurn.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraOneTangentBurn.Size = New System.Drawing.Size(193, 41)
		Me.fraOneTangentBurn.TabIndex = 73
		Me.fraOneTangentBurn.TabStop = False
		Me.fraOneTangentBurn.Visible = False
		'
		'txtTrueAnomB
		'
		Me.txtTrueAnomB.AcceptsReturn = True
		Me.txtTrueAnomB.BackColor = System.Drawing.SystemColors.Window
		Me.txtTrueAnomB.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrueAnomB.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTrueAnomB.Location = New System.Drawing.Point(142, 13)
		Me.txtTrueAnomB.MaxLength = 0
		Me.txtTrueAnomB.Name = "txtTrueAnomB"
		Me.txtTrueAnomB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrueAnomB.Size = New System.Drawing.Size(44, 20)
		Me.txtTrueAnomB.TabIndex = 75
		'
		'fraDescription
		'
		Me.fraDescription.BackColor = System.Drawing.SystemColors.Control
		Me.fraDescription.Controls.Add(Me.lblDescription)
		Me.fraDescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.fraDescription.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDescription.Location = New System.Drawing.Point(25, 351)
		Me.fraDescription.Name = "fraDescription"
		Me.fraDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDescription.Size = New System.Drawing.Size(593, 67)
		Me.fraDescription.TabIndex = 66
		'
		'lblDescription
		'
		Me.lblDescription.AutoSize = True
		Me.lblDescription.BackColor = System.Drawing.SystemColors.Control
		Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDescription.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDescription.Location = New System.Drawing.Point(16, 0)
		Me.lblDescription.Name = "lblDescription"
		Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDescription.Size = New System.Drawing.Size(0, 16)
		Me.lblDescription.TabIndex = 67
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(560, 424)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(56, 31)
		Me.cmdCancel.TabIndex = 55
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdBack
		'
		Me.cmdBack.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBack.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBack.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBack.Location = New System.Drawing.Point(395, 424)
		Me.cmdBack.Name = "cmdBack"
		Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBack.Size = New System.Drawing.Size(69, 31)
		Me.cmdBack.TabIndex = 54
		Me.cmdBack.Text = "< &Back"
		Me.cmdBack.UseVisualStyleBackColor = False
		'
		'fraNewElements
		'
		Me.fraNewElements.BackColor = System.Drawing.SystemColors.Control
		Me.fraNewElements.Controls.Add(Me.cmbNewRAAN)
		Me.fraNewElements.Controls.Add(Me.txtNewA)
		Me.fraNewElements.Controls.Add(Me.txtNewE)
		Me.fraNewElements.Controls.Add(Me.txtNewI)
		Me.fraNewElements.Controls.Add(Me.txtNewRAAN)
		Me.fraNewElements.Controls.Add(Me.txtNewW)
		Me.fraNewElements.Controls.Add(Me.cmbNewSemiMajor)
		Me.fraNewElements.Controls.Add(Me.cmbNewEccentricity)
		Me.fraNewElements.Controls.Add(Me.lblNewEUnits)
		Me.fraNewElements.Controls.Add(Me.lblNewWUnits)
		Me.fraNewElements.Controls.Add(Me.lblNewRAANUnits)
		Me.fraNewElements.Controls.Add(Me.lblNewIUnits)
		Me.fraNewElements.Controls.Add(Me.lblNewAUnits)
		Me.fraNewElements.Controls.Add(Me.lblNewI)
		Me.fraNewElements.Controls.Add(Me.lblNewW)
		Me.fraNewElements.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraNewElements.Location = New System.Drawing.Point(320, 16)
		Me.fraNewElements.Name = "fraNewElements"
		Me.fraNewElements.Padding = New System.Windows.Forms.Padding(0)
		Me.fraNewElements.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraNewElements.Size = New System.Drawing.Size(289, 224)
		Me.fraNewElements.TabIndex = 36
		Me.fraNewElements.TabStop = False
		Me.fraNewElements.Text = "Orbit after maneuver"
		Me.fraNewElements.Visible = False
		'
		'cmbNewRAAN
		'
		Me.cmbNewRAAN.BackColor = System.Drawing.SystemColors.Window
		Me.cmbNewRAAN.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbNewRAAN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbNewRAAN.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbNewRAAN.Items.AddRange(New Object() {"RAAN", "Longitude of Asc. Node"})
		Me.cmbNewRAAN.Location = New System.Drawing.Point(8, 144)
		Me.cmbNewRAAN.Name = "cmbNewRAAN"
		Me.cmbNewRAAN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbNewRAAN.Size = New System.Drawing.Size(129, 22)
		Me.cmbNewRAAN.TabIndex = 44
		'
		'txtNewA
		'
		Me.txtNewA.AcceptsReturn = True
		Me.txtNewA.BackColor = System.Drawing.SystemColors.Window
		Me.txtNewA.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNewA.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNewA.Location = New System.Drawing.Point(160, 24)
		Me.txtNewA.MaxLength = 0
		Me.txtNewA.Name = "txtNewA"
		Me.txtNewA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNewA.Size = New System.Drawing.Size(78, 20)
		Me.txtNewA.TabIndex = 43
		Me.txtNewA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtNewE
		'
		Me.txtNewE.AcceptsReturn = True
		Me.txtNewE.BackColor = System.Drawing.SystemColors.Window
		Me.txtNewE.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNewE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNewE.Location = New System.Drawing.Point(160, 64)
		Me.txtNewE.MaxLength = 0
		Me.txtNewE.Name = "txtNewE"
		Me.txtNewE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNewE.Size = New System.Drawing.Size(78, 20)
		Me.txtNewE.TabIndex = 42
		Me.txtNewE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtNewI
		'
		Me.txtNewI.AcceptsReturn = True
		Me.txtNewI.BackColor = System.Drawing.SystemColors.Window
		Me.txtNewI.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNewI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNewI.Location = New System.Drawing.Point(160, 104)
		Me.txtNewI.MaxLength = 0
		Me.txtNewI.Name = "txtNewI"
		Me.txtNewI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNewI.Size = New System.Drawing.Size(78, 20)
		Me.txtNewI.TabIndex = 41
		Me.txtNewI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtNewRAAN
		'
		Me.txtNewRAAN.AcceptsReturn = True
		Me.txtNewRAAN.BackColor = System.Drawing.SystemColors.Window
		Me.txtNewRAAN.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNewRAAN.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNewRAAN.Location = New System.Drawing.Point(160, 144)
		Me.txtNewRAAN.MaxLength = 0
		Me.txtNewRAAN.Name = "txtNewRAAN"
		Me.txtNewRAAN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNewRAAN.Size = New System.Drawing.Size(78, 20)
		Me.txtNewRAAN.TabIndex = 40
		Me.txtNewRAAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtNewW
		'
		Me.txtNewW.AcceptsReturn = True
		Me.txtNewW.BackColor = System.Drawing.SystemColors.Window
		Me.txtNewW.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNewW.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNewW.Location = New System.Drawing.Point(160, 184)
		Me.txtNewW.MaxLength = 0
		Me.txtNewW.Name = "txtNewW"
		Me.txtNewW.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNewW.Size = New System.Drawing.Size(78, 20)
		Me.txtNewW.TabIndex = 39
		Me.txtNewW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmbNewSemiMajor
		'
		Me.cmbNewSemiMajor.BackColor = System.Drawing.SystemColors.Window
		Me.cmbNewSemiMajor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbNewSemiMajor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbNewSemiMajor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbNewSemiMajor.Items.AddRange(New Object() {"Semimajor Axis", "Apogee Radius", "Apogee Altitude", "Period", "Mean Motion"})
		Me.cmbNewSemiMajor.Location = New System.Drawing.Point(8, 24)
		Me.cmbNewSemiMajor.Name = "cmbNewSemiMajor"
		Me.cmbNewSemiMajor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbNewSemiMajor.Size = New System.Drawing.Size(129, 22)
		Me.cmbNewSemiMajor.TabIndex = 38
		'
		'cmbNewEccentricity
		'
		Me.cmbNewEccentricity.BackColor = System.Drawing.SystemColors.Window
		Me.cmbNewEccentricity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbNewEccentricity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbNewEccentricity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbNewEccentricity.Items.AddRange(New Object() {"Eccentricity", "Perigee Radius", "Perigee Altitude"})
		Me.cmbNewEccentricity.Location = New System.Drawing.Point(8, 64)
		Me.cmbNewEccentricity.Name = "cmbNewEccentricity"
		Me.cmbNewEccentricity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbNewEccentricity.Size = New System.Drawing.Size(129, 22)
		Me.cmbNewEccentricity.TabIndex = 37
		'
		'lblNewEUnits
		'
		Me.lblNewEUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblNewEUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNewEUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNewEUnits.Location = New System.Drawing.Point(248, 72)
		Me.lblNewEUnits.Name = "lblNewEUnits"
		Me.lblNewEUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNewEUnits.Size = New System.Drawing.Size(25, 17)
		Me.lblNewEUnits.TabIndex = 51
		'
		'lblNewWUnits
		'
		Me.lblNewWUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblNewWUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNewWUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNewWUnits.Location = New System.Drawing.Point(248, 192)
		Me.lblNewWUnits.Name = "lblNewWUnits"
		Me.lblNewWUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNewWUnits.Size = New System.Drawing.Size(25, 17)
		Me.lblNewWUnits.TabIndex = 50
		Me.lblNewWUnits.Text = "deg"
		'
		'lblNewRAANUnits
		'
		Me.lblNewRAANUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblNewRAANUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNewRAANUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNewRAANUnits.Location = New System.Drawing.Point(248, 152)
		Me.lblNewRAANUnits.Name = "lblNewRAANUnits"
		Me.lblNewRAANUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNewRAANUnits.Size = New System.Drawing.Size(25, 17)
		Me.lblNewRAANUnits.TabIndex = 49
		Me.lblNewRAANUnits.Text = "deg"
		'
		'lblNewIUnits
		'
		Me.lblNewIUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblNewIUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNewIUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNewIUnits.Location = New System.Drawing.Point(248, 112)
		Me.lblNewIUnits.Name = "lblNewIUnits"
		Me.lblNewIUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNewIUnits.Size = New System.Drawing.Size(25, 17)
		Me.lblNewIUnits.TabIndex = 48
		Me.lblNewIUnits.Text = "deg"
		'
		'lblNewAUnits
		'
		Me.lblNewAUnits.AutoSize = True
		Me.lblNewAUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblNewAUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNewAUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNewAUnits.Location = New System.Drawing.Point(248, 32)
		Me.lblNewAUnits.Name = "lblNewAUnits"
		Me.lblNewAUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNewAUnits.Size = New System.Drawing.Size(20, 14)
		Me.lblNewAUnits.TabIndex = 47
		Me.lblNewAUnits.Text = "km"
		'
		'lblNewI
		'
		Me.lblNewI.BackColor = System.Drawing.SystemColors.Control
		Me.lblNewI.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNewI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNewI.Location = New System.Drawing.Point(16, 104)
		Me.lblNewI.Name = "lblNewI"
		Me.lblNewI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNewI.Size = New System.Drawing.Size(136, 16)
		Me.lblNewI.TabIndex = 46
		Me.lblNewI.Text = "Inclination"
		'
		'lblNewW
		'
		Me.lblNewW.BackColor = System.Drawing.SystemColors.Control
		Me.lblNewW.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNewW.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNewW.Location = New System.Drawing.Point(16, 192)
		Me.lblNewW.Name = "lblNewW"
		Me.lblNewW.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNewW.Size = New System.Drawing.Size(136, 16)
		Me.lblNewW.TabIndex = 45
		Me.lblNewW.Text = "Argument of Perigee"
		'
		'cmdCompute
		'
		Me.cmdCompute.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCompute.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCompute.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCompute.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCompute.Location = New System.Drawing.Point(480, 424)
		Me.cmdCompute.Name = "cmdCompute"
		Me.cmdCompute.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCompute.Size = New System.Drawing.Size(73, 31)
		Me.cmdCompute.TabIndex = 70
		Me.cmdCompute.Text = "&Compute"
		Me.cmdCompute.UseVisualStyleBackColor = False
		Me.cmdCompute.Visible = False
		'
		'cmdOk
		'
		Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOk.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOk.Location = New System.Drawing.Point(480, 424)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOk.Size = New System.Drawing.Size(64, 31)
		Me.cmdOk.TabIndex = 53
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = False
		Me.cmdOk.Visible = False
		'
		'cmdNext
		'
		Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
		Me.cmdNext.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdNext.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNext.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdNext.Location = New System.Drawing.Point(480, 424)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdNext.Size = New System.Drawing.Size(64, 31)
		Me.cmdNext.TabIndex = 52
		Me.cmdNext.Text = "&Next >"
		Me.cmdNext.UseVisualStyleBackColor = False
		'
		'fraTypeManeuver
		'
		Me.fraTypeManeuver.BackColor = System.Drawing.SystemColors.Control
		Me.fraTypeManeuver.Controls.Add(Me.nonCoplanarManeuvers)
		Me.fraTypeManeuver.Controls.Add(Me.coplanarManeuvers)
		Me.fraTypeManeuver.Controls.Add(Me.optTypeManeuver_2)
		Me.fraTypeManeuver.Controls.Add(Me.optTypeManeuver_1)
		Me.fraTypeManeuver.Controls.Add(Me.optTypeManeuver_0)
		Me.fraTypeManeuver.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTypeManeuver.Location = New System.Drawing.Point(17, 80)
		Me.fraTypeManeuver.Name = "fraTypeManeuver"
		Me.fraTypeManeuver.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTypeManeuver.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTypeManeuver.Size = New System.Drawing.Size(250, 268)
		Me.fraTypeManeuver.TabIndex = 56
		Me.fraTypeManeuver.TabStop = False
		'
		'nonCoplanarManeuvers
		'
		Me.nonCoplanarManeuvers.Controls.Add(Me.optNoncoplanar_2)
		Me.nonCoplanarManeuvers.Controls.Add(Me.optNoncoplanar_0)
		Me.nonCoplanarManeuvers.Controls.Add(Me.optNoncoplanar_1)
		Me.nonCoplanarManeuvers.Location = New System.Drawing.Point(50, 135)
		Me.nonCoplanarManeuvers.Name = "nonCoplanarManeuvers"
		Me.nonCoplanarManeuvers.Size = New System.Drawing.Size(169, 94)
		Me.nonCoplanarManeuvers.TabIndex = 71
		Me.nonCoplanarManeuvers.TabStop = False
		'
		'optNoncoplanar_2
		'
		Me.optNoncoplanar_2.BackColor = System.Drawing.SystemColors.Control
		Me.optNoncoplanar_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optNoncoplanar_2.Enabled = False
		Me.optNoncoplanar_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optNoncoplanar_2.Location = New System.Drawing.Point(5, 58)
		Me.optNoncoplanar_2.Name = "optNoncoplanar_2"
		Me.optNoncoplanar_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optNoncoplanar_2.Size = New System.Drawing.Size(158, 24)
		Me.optNoncoplanar_2.TabIndex = 61
		Me.optNoncoplanar_2.TabStop = True
		Me.optNoncoplanar_2.Text = "Change both"
		Me.optNoncoplanar_2.UseVisualStyleBackColor = False
		'
		'optNoncoplanar_0
		'
		Me.optNoncoplanar_0.BackColor = System.Drawing.SystemColors.Control
		Me.optNoncoplanar_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optNoncoplanar_0.Enabled = False
		Me.optNoncoplanar_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optNoncoplanar_0.Location = New System.Drawing.Point(5, 19)
		Me.optNoncoplanar_0.Name = "optNoncoplanar_0"
		Me.optNoncoplanar_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optNoncoplanar_0.Size = New System.Drawing.Size(146, 17)
		Me.optNoncoplanar_0.TabIndex = 59
		Me.optNoncoplanar_0.TabStop = True
		Me.optNoncoplanar_0.Text = "Change only inclination"
		Me.optNoncoplanar_0.UseVisualStyleBackColor = False
		'
		'optNoncoplanar_1
		'
		Me.optNoncoplanar_1.BackColor = System.Drawing.SystemColors.Control
		Me.optNoncoplanar_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optNoncoplanar_1.Enabled = False
		Me.optNoncoplanar_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optNoncoplanar_1.Location = New System.Drawing.Point(5, 37)
		Me.optNoncoplanar_1.Name = "optNoncoplanar_1"
		Me.optNoncoplanar_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optNoncoplanar_1.Size = New System.Drawing.Size(145, 25)
		Me.optNoncoplanar_1.TabIndex = 60
		Me.optNoncoplanar_1.TabStop = True
		Me.optNoncoplanar_1.Text = "Change only RAAN"
		Me.optNoncoplanar_1.UseVisualStyleBackColor = False
		'
		'coplanarManeuvers
		'
		Me.coplanarManeuvers.Controls.Add(Me.optCoplanar_1)
		Me.coplanarManeuvers.Controls.Add(Me.optCoplanar_0)
		Me.coplanarManeuvers.Location = New System.Drawing.Point(50, 41)
		Me.coplanarManeuvers.Name = "coplanarManeuvers"
		Me.coplanarManeuvers.Size = New System.Drawing.Size(169, 72)
		Me.coplanarManeuvers.TabIndex = 70
		Me.coplanarManeuvers.TabStop = False
		'
		'optCoplanar_1
		'
		Me.optCoplanar_1.BackColor = System.Drawing.SystemColors.Control
		Me.optCoplanar_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCoplanar_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCoplanar_1.Location = New System.Drawing.Point(6, 44)
		Me.optCoplanar_1.Name = "optCoplanar_1"
		Me.optCoplanar_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCoplanar_1.Size = New System.Drawing.Size(157, 20)
		Me.optCoplanar_1.TabIndex = 69
		Me.optCoplanar_1.TabStop = True
		Me.optCoplanar_1.Text = "One-Tangent Burn"
		Me.optCoplanar_1.UseVisualStyleBackColor = False
		'
		'optCoplanar_0
		'
		Me.optCoplanar_0.BackColor = System.Drawing.SystemColors.Control
		Me.optCoplanar_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optCoplanar_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCoplanar_0.Location = New System.Drawing.Point(6, 9)
		Me.optCoplanar_0.Name = "optCoplanar_0"
		Me.optCoplanar_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optCoplanar_0.Size = New System.Drawing.Size(157, 25)
		Me.optCoplanar_0.TabIndex = 68
		Me.optCoplanar_0.TabStop = True
		Me.optCoplanar_0.Text = "Hohmann Transfer"
		Me.optCoplanar_0.UseVisualStyleBackColor = False
		'
		'optTypeManeuver_2
		'
		Me.optTypeManeuver_2.BackColor = System.Drawing.SystemColors.Control
		Me.optTypeManeuver_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTypeManeuver_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTypeManeuver_2.Location = New System.Drawing.Point(16, 243)
		Me.optTypeManeuver_2.Name = "optTypeManeuver_2"
		Me.optTypeManeuver_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTypeManeuver_2.Size = New System.Drawing.Size(153, 17)
		Me.optTypeManeuver_2.TabIndex = 62
		Me.optTypeManeuver_2.TabStop = True
		Me.optTypeManeuver_2.Text = "Generic maneuver"
		Me.optTypeManeuver_2.UseVisualStyleBackColor = False
		'
		'optTypeManeuver_1
		'
		Me.optTypeManeuver_1.BackColor = System.Drawing.SystemColors.Control
		Me.optTypeManeuver_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTypeManeuver_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTypeManeuver_1.Location = New System.Drawing.Point(16, 119)
		Me.optTypeManeuver_1.Name = "optTypeManeuver_1"
		Me.optTypeManeuver_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTypeManeuver_1.Size = New System.Drawing.Size(217, 17)
		Me.optTypeManeuver_1.TabIndex = 58
		Me.optTypeManeuver_1.TabStop = True
		Me.optTypeManeuver_1.Text = "Noncoplanar maneuver"
		Me.optTypeManeuver_1.UseVisualStyleBackColor = False
		'
		'optTypeManeuver_0
		'
		Me.optTypeManeuver_0.BackColor = System.Drawing.SystemColors.Control
		Me.optTypeManeuver_0.Checked = True
		Me.optTypeManeuver_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optTypeManeuver_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optTypeManeuver_0.Location = New System.Drawing.Point(16, 24)
		Me.optTypeManeuver_0.Name = "optTypeManeuver_0"
		Me.optTypeManeuver_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optTypeManeuver_0.Size = New System.Drawing.Size(225, 17)
		Me.optTypeManeuver_0.TabIndex = 57
		Me.optTypeManeuver_0.TabStop = True
		Me.optTypeManeuver_0.Text = "Coplanar maneuver"
		Me.optTypeManeuver_0.UseVisualStyleBackColor = False
		'
		'fraTime
		'
		Me.fraTime.BackColor = System.Drawing.SystemColors.Control
		Me.fraTime.Controls.Add(Me.txtStartDate)
		Me.fraTime.Controls.Add(Me.txtStartTime)
		Me.fraTime.Controls.Add(Me.lblTime)
		Me.fraTime.Controls.Add(Me.lblDate)
		Me.fraTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTime.Location = New System.Drawing.Point(352, 80)
		Me.fraTime.Name = "fraTime"
		Me.fraTime.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTime.Size = New System.Drawing.Size(233, 105)
		Me.fraTime.TabIndex = 63
		Me.fraTime.TabStop = False
		Me.fraTime.Text = "Time of the Maneuver"
		'
		'txtStartDate
		'
		Me.txtStartDate.AllowPromptAsInput = False
		Me.txtStartDate.Location = New System.Drawing.Point(104, 32)
		Me.txtStartDate.Mask = "##-##-####"
		Me.txtStartDate.Name = "txtStartDate"
		Me.txtStartDate.Size = New System.Drawing.Size(65, 20)
		Me.txtStartDate.TabIndex = 71
		'
		'txtStartTime
		'
		Me.txtStartTime.AllowPromptAsInput = False
		Me.txtStartTime.Location = New System.Drawing.Point(104, 64)
		Me.txtStartTime.Mask = "##:##:##"
		Me.txtStartTime.Name = "txtStartTime"
		Me.txtStartTime.Size = New System.Drawing.Size(57, 20)
		Me.txtStartTime.TabIndex = 72
		'
		'lblTime
		'
		Me.lblTime.BackColor = System.Drawing.SystemColors.Control
		Me.lblTime.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTime.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTime.Location = New System.Drawing.Point(40, 64)
		Me.lblTime.Name = "lblTime"
		Me.lblTime.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTime.Size = New System.Drawing.Size(41, 17)
		Me.lblTime.TabIndex = 65
		Me.lblTime.Text = "Time"
		'
		'lblDate
		'
		Me.lblDate.BackColor = System.Drawing.SystemColors.Control
		Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.Location = New System.Drawing.Point(40, 32)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDate.Size = New System.Drawing.Size(49, 17)
		Me.lblDate.TabIndex = 64
		Me.lblDate.Text = "Date"
		'
		'fraOldElements
		'
		Me.fraOldElements.BackColor = System.Drawing.SystemColors.Control
		Me.fraOldElements.Controls.Add(Me.cmbOldEccentricity)
		Me.fraOldElements.Controls.Add(Me.cmbOldSemiMajor)
		Me.fraOldElements.Controls.Add(Me.txtOldW)
		Me.fraOldElements.Controls.Add(Me.txtOldAnom)
		Me.fraOldElements.Controls.Add(Me.txtOldRAAN)
		Me.fraOldElements.Controls.Add(Me.txtOldI)
		Me.fraOldElements.Controls.Add(Me.txtOldE)
		Me.fraOldElements.Controls.Add(Me.txtOldA)
		Me.fraOldElements.Controls.Add(Me.cmbOldRAAN)
		Me.fraOldElements.Controls.Add(Me.cmbOldAnomaly)
		Me.fraOldElements.Controls.Add(Me.lblOldW)
		Me.fraOldElements.Controls.Add(Me.lblOldI)
		Me.fraOldElements.Controls.Add(Me.lblOldAUnits)
		Me.fraOldElements.Controls.Add(Me.lblDeg)
		Me.fraOldElements.Controls.Add(Me.lblRAANUnits)
		Me.fraOldElements.Controls.Add(Me.lblWUnits)
		Me.fraOldElements.Controls.Add(Me.lblAnomUnits)
		Me.fraOldElements.Controls.Add(Me.lblOldEUnits)
		Me.fraOldElements.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraOldElements.Location = New System.Drawing.Point(25, 79)
		Me.fraOldElements.Name = "fraOldElements"
		Me.fraOldElements.Padding = New System.Windows.Forms.Padding(0)
		Me.fraOldElements.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraOldElements.Size = New System.Drawing.Size(289, 264)
		Me.fraOldElements.TabIndex = 17
		Me.fraOldElements.TabStop = False
		Me.fraOldElements.Text = "Previous orbit"
		Me.fraOldElements.Visible = False
		'
		'cmbOldEccentricity
		'
		Me.cmbOldEccentricity.BackColor = System.Drawing.SystemColors.Window
		Me.cmbOldEccentricity.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbOldEccentricity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbOldEccentricity.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbOldEccentricity.Items.AddRange(New Object() {"Eccentricity", "Perigee Radius", "Perigee Altitude"})
		Me.cmbOldEccentricity.Location = New System.Drawing.Point(8, 64)
		Me.cmbOldEccentricity.Name = "cmbOldEccentricity"
		Me.cmbOldEccentricity.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbOldEccentricity.Size = New System.Drawing.Size(129, 22)
		Me.cmbOldEccentricity.TabIndex = 27
		'
		'cmbOldSemiMajor
		'
		Me.cmbOldSemiMajor.BackColor = System.Drawing.SystemColors.Window
		Me.cmbOldSemiMajor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbOldSemiMajor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbOldSemiMajor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbOldSemiMajor.Items.AddRange(New Object() {"Semimajor Axis", "Apogee Radius", "Apogee Altitude", "Period", "Mean Motion"})
		Me.cmbOldSemiMajor.Location = New System.Drawing.Point(8, 24)
		Me.cmbOldSemiMajor.Name = "cmbOldSemiMajor"
		Me.cmbOldSemiMajor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbOldSemiMajor.Size = New System.Drawing.Size(129, 22)
		Me.cmbOldSemiMajor.TabIndex = 26
		'
		'txtOldW
		'
		Me.txtOldW.AcceptsReturn = True
		Me.txtOldW.BackColor = System.Drawing.SystemColors.Window
		Me.txtOldW.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOldW.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOldW.Location = New System.Drawing.Point(160, 184)
		Me.txtOldW.MaxLength = 0
		Me.txtOldW.Name = "txtOldW"
		Me.txtOldW.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOldW.Size = New System.Drawing.Size(78, 20)
		Me.txtOldW.TabIndex = 25
		Me.txtOldW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtOldAnom
		'
		Me.txtOldAnom.AcceptsReturn = True
		Me.txtOldAnom.BackColor = System.Drawing.SystemColors.Window
		Me.txtOldAnom.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOldAnom.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOldAnom.Location = New System.Drawing.Point(160, 224)
		Me.txtOldAnom.MaxLength = 0
		Me.txtOldAnom.Name = "txtOldAnom"
		Me.txtOldAnom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOldAnom.Size = New System.Drawing.Size(78, 20)
		Me.txtOldAnom.TabIndex = 24
		Me.txtOldAnom.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtOldRAAN
		'
		Me.txtOldRAAN.AcceptsReturn = True
		Me.txtOldRAAN.BackColor = System.Drawing.SystemColors.Window
		Me.txtOldRAAN.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOldRAAN.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOldRAAN.Location = New System.Drawing.Point(160, 144)
		Me.txtOldRAAN.MaxLength = 0
		Me.txtOldRAAN.Name = "txtOldRAAN"
		Me.txtOldRAAN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOldRAAN.Size = New System.Drawing.Size(78, 20)
		Me.txtOldRAAN.TabIndex = 23
		Me.txtOldRAAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtOldI
		'
		Me.txtOldI.AcceptsReturn = True
		Me.txtOldI.BackColor = System.Drawing.SystemColors.Window
		Me.txtOldI.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOldI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOldI.Location = New System.Drawing.Point(160, 104)
		Me.txtOldI.MaxLength = 0
		Me.txtOldI.Name = "txtOldI"
		Me.txtOldI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOldI.Size = New System.Drawing.Size(78, 20)
		Me.txtOldI.TabIndex = 22
		Me.txtOldI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtOldE
		'
		Me.txtOldE.AcceptsReturn = True
		Me.txtOldE.BackColor = System.Drawing.SystemColors.Window
		Me.txtOldE.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOldE.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOldE.Location = New System.Drawing.Point(160, 64)
		Me.txtOldE.MaxLength = 0
		Me.txtOldE.Name = "txtOldE"
		Me.txtOldE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOldE.Size = New System.Drawing.Size(78, 20)
		Me.txtOldE.TabIndex = 21
		Me.txtOldE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtOldA
		'
		Me.txtOldA.AcceptsReturn = True
		Me.txtOldA.BackColor = System.Drawing.SystemColors.Window
		Me.txtOldA.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtOldA.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtOldA.Location = New System.Drawing.Point(160, 24)
		Me.txtOldA.MaxLength = 0
		Me.txtOldA.Name = "txtOldA"
		Me.txtOldA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtOldA.Size = New System.Drawing.Size(78, 20)
		Me.txtOldA.TabIndex = 20
		Me.txtOldA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmbOldRAAN
		'
		Me.cmbOldRAAN.BackColor = System.Drawing.SystemColors.Window
		Me.cmbOldRAAN.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbOldRAAN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbOldRAAN.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbOldRAAN.Items.AddRange(New Object() {"RAAN", "Longitude of Asc. Node"})
		Me.cmbOldRAAN.Location = New System.Drawing.Point(8, 144)
		Me.cmbOldRAAN.Name = "cmbOldRAAN"
		Me.cmbOldRAAN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbOldRAAN.Size = New System.Drawing.Size(129, 22)
		Me.cmbOldRAAN.TabIndex = 19
		'
		'cmbOldAnomaly
		'
		Me.cmbOldAnomaly.BackColor = System.Drawing.SystemColors.Window
		Me.cmbOldAnomaly.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbOldAnomaly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbOldAnomaly.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbOldAnomaly.Items.AddRange(New Object() {"Mean Anomaly", "True Anomaly", "Eccentric Anomaly"})
		Me.cmbOldAnomaly.Location = New System.Drawing.Point(8, 224)
		Me.cmbOldAnomaly.Name = "cmbOldAnomaly"
		Me.cmbOldAnomaly.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbOldAnomaly.Size = New System.Drawing.Size(129, 22)
		Me.cmbOldAnomaly.TabIndex = 18
		'
		'lblOldW
		'
		Me.lblOldW.BackColor = System.Drawing.SystemColors.Control
		Me.lblOldW.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOldW.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOldW.Location = New System.Drawing.Point(16, 192)
		Me.lblOldW.Name = "lblOldW"
		Me.lblOldW.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOldW.Size = New System.Drawing.Size(136, 16)
		Me.lblOldW.TabIndex = 35
		Me.lblOldW.Text = "Argument of Perigee"
		'
		'lblOldI
		'
		Me.lblOldI.BackColor = System.Drawing.SystemColors.Control
		Me.lblOldI.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOldI.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOldI.Location = New System.Drawing.Point(16, 104)
		Me.lblOldI.Name = "lblOldI"
		Me.lblOldI.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOldI.Size = New System.Drawing.Size(136, 16)
		Me.lblOldI.TabIndex = 34
		Me.lblOldI.Text = "Inclination"
		'
		'lblOldAUnits
		'
		Me.lblOldAUnits.AutoSize = True
		Me.lblOldAUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblOldAUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOldAUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOldAUnits.Location = New System.Drawing.Point(248, 32)
		Me.lblOldAUnits.Name = "lblOldAUnits"
		Me.lblOldAUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOldAUnits.Size = New System.Drawing.Size(20, 14)
		Me.lblOldAUnits.TabIndex = 33
		Me.lblOldAUnits.Text = "km"
		'
		'lblDeg
		'
		Me.lblDeg.BackColor = System.Drawing.SystemColors.Control
		Me.lblDeg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDeg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDeg.Location = New System.Drawing.Point(248, 112)
		Me.lblDeg.Name = "lblDeg"
		Me.lblDeg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDeg.Size = New System.Drawing.Size(25, 17)
		Me.lblDeg.TabIndex = 32
		Me.lblDeg.Text = "deg"
		'
		'lblRAANUnits
		'
		Me.lblRAANUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblRAANUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRAANUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRAANUnits.Location = New System.Drawing.Point(248, 152)
		Me.lblRAANUnits.Name = "lblRAANUnits"
		Me.lblRAANUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRAANUnits.Size = New System.Drawing.Size(25, 17)
		Me.lblRAANUnits.TabIndex = 31
		Me.lblRAANUnits.Text = "deg"
		'
		'lblWUnits
		'
		Me.lblWUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblWUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblWUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblWUnits.Location = New System.Drawing.Point(248, 192)
		Me.lblWUnits.Name = "lblWUnits"
		Me.lblWUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblWUnits.Size = New System.Drawing.Size(25, 17)
		Me.lblWUnits.TabIndex = 30
		Me.lblWUnits.Text = "deg"
		'
		'lblAnomUnits
		'
		Me.lblAnomUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblAnomUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAnomUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAnomUnits.Location = New System.Drawing.Point(248, 232)
		Me.lblAnomUnits.Name = "lblAnomUnits"
		Me.lblAnomUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAnomUnits.Size = New System.Drawing.Size(25, 17)
		Me.lblAnomUnits.TabIndex = 29
		Me.lblAnomUnits.Text = "deg"
		'
		'lblOldEUnits
		'
		Me.lblOldEUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblOldEUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblOldEUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblOldEUnits.Location = New System.Drawing.Point(248, 72)
		Me.lblOldEUnits.Name = "lblOldEUnits"
		Me.lblOldEUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblOldEUnits.Size = New System.Drawing.Size(25, 17)
		Me.lblOldEUnits.TabIndex = 28
		'
		'fraTypeDeltaV
		'
		Me.fraTypeDeltaV.BackColor = System.Drawing.SystemColors.Control
		Me.fraTypeDeltaV.Controls.Add(Me.optDirectionV_2)
		Me.fraTypeDeltaV.Controls.Add(Me.optDirectionV_1)
		Me.fraTypeDeltaV.Controls.Add(Me.optDirectionV_0)
		Me.fraTypeDeltaV.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraTypeDeltaV.Location = New System.Drawing.Point(48, 80)
		Me.fraTypeDeltaV.Name = "fraTypeDeltaV"
		Me.fraTypeDeltaV.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTypeDeltaV.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTypeDeltaV.Size = New System.Drawing.Size(281, 129)
		Me.fraTypeDeltaV.TabIndex = 3
		Me.fraTypeDeltaV.TabStop = False
		Me.fraTypeDeltaV.Visible = False
		'
		'optDirectionV_2
		'
		Me.optDirectionV_2.BackColor = System.Drawing.SystemColors.Control
		Me.optDirectionV_2.Checked = True
		Me.optDirectionV_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDirectionV_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDirectionV_2.Location = New System.Drawing.Point(24, 88)
		Me.optDirectionV_2.Name = "optDirectionV_2"
		Me.optDirectionV_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDirectionV_2.Size = New System.Drawing.Size(241, 25)
		Me.optDirectionV_2.TabIndex = 6
		Me.optDirectionV_2.TabStop = True
		Me.optDirectionV_2.Text = "Generic DeltaV"
		Me.optDirectionV_2.UseVisualStyleBackColor = False
		'
		'optDirectionV_1
		'
		Me.optDirectionV_1.BackColor = System.Drawing.SystemColors.Control
		Me.optDirectionV_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDirectionV_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDirectionV_1.Location = New System.Drawing.Point(24, 56)
		Me.optDirectionV_1.Name = "optDirectionV_1"
		Me.optDirectionV_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDirectionV_1.Size = New System.Drawing.Size(249, 25)
		Me.optDirectionV_1.TabIndex = 5
		Me.optDirectionV_1.TabStop = True
		Me.optDirectionV_1.Text = "DeltaV perpendicular to orbit plane"
		Me.optDirectionV_1.UseVisualStyleBackColor = False
		'
		'optDirectionV_0
		'
		Me.optDirectionV_0.BackColor = System.Drawing.SystemColors.Control
		Me.optDirectionV_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optDirectionV_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optDirectionV_0.Location = New System.Drawing.Point(24, 24)
		Me.optDirectionV_0.Name = "optDirectionV_0"
		Me.optDirectionV_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optDirectionV_0.Size = New System.Drawing.Size(225, 25)
		Me.optDirectionV_0.TabIndex = 4
		Me.optDirectionV_0.TabStop = True
		Me.optDirectionV_0.Text = "DeltaV tangent to velocity vector"
		Me.optDirectionV_0.UseVisualStyleBackColor = False
		'
		'fraDeltaV
		'
		Me.fraDeltaV.BackColor = System.Drawing.SystemColors.Control
		Me.fraDeltaV.Controls.Add(Me.txtRadial)
		Me.fraDeltaV.Controls.Add(Me.txtCross)
		Me.fraDeltaV.Controls.Add(Me.txtAlong)
		Me.fraDeltaV.Controls.Add(Me.lblRadialUnits)
		Me.fraDeltaV.Controls.Add(Me.lblCrossUnits)
		Me.fraDeltaV.Controls.Add(Me.lblAlongUnits)
		Me.fraDeltaV.Controls.Add(Me.lblRadial)
		Me.fraDeltaV.Controls.Add(Me.lblCross)
		Me.fraDeltaV.Controls.Add(Me.lblAlong)
		Me.fraDeltaV.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraDeltaV.Location = New System.Drawing.Point(40, 208)
		Me.fraDeltaV.Name = "fraDeltaV"
		Me.fraDeltaV.Padding = New System.Windows.Forms.Padding(0)
		Me.fraDeltaV.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraDeltaV.Size = New System.Drawing.Size(281, 137)
		Me.fraDeltaV.TabIndex = 7
		Me.fraDeltaV.TabStop = False
		Me.fraDeltaV.Visible = False
		'
		'txtRadial
		'
		Me.txtRadial.AcceptsReturn = True
		Me.txtRadial.BackColor = System.Drawing.SystemColors.Window
		Me.txtRadial.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRadial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRadial.Location = New System.Drawing.Point(120, 104)
		Me.txtRadial.MaxLength = 0
		Me.txtRadial.Name = "txtRadial"
		Me.txtRadial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRadial.Size = New System.Drawing.Size(81, 20)
		Me.txtRadial.TabIndex = 10
		Me.txtRadial.Text = "0.0"
		Me.txtRadial.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtCross
		'
		Me.txtCross.AcceptsReturn = True
		Me.txtCross.BackColor = System.Drawing.SystemColors.Window
		Me.txtCross.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtCross.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtCross.Location = New System.Drawing.Point(120, 64)
		Me.txtCross.MaxLength = 0
		Me.txtCross.Name = "txtCross"
		Me.txtCross.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtCross.Size = New System.Drawing.Size(81, 20)
		Me.txtCross.TabIndex = 9
		Me.txtCross.Text = "0.0"
		Me.txtCross.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtAlong
		'
		Me.txtAlong.AcceptsReturn = True
		Me.txtAlong.BackColor = System.Drawing.SystemColors.Window
		Me.txtAlong.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAlong.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAlong.Location = New System.Drawing.Point(120, 24)
		Me.txtAlong.MaxLength = 0
		Me.txtAlong.Name = "txtAlong"
		Me.txtAlong.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAlong.Size = New System.Drawing.Size(81, 20)
		Me.txtAlong.TabIndex = 8
		Me.txtAlong.Text = "0.0"
		Me.txtAlong.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'lblRadialUnits
		'
		Me.lblRadialUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblRadialUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRadialUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRadialUnits.Location = New System.Drawing.Point(216, 104)
		Me.lblRadialUnits.Name = "lblRadialUnits"
		Me.lblRadialUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRadialUnits.Size = New System.Drawing.Size(33, 17)
		Me.lblRadialUnits.TabIndex = 16
		Me.lblRadialUnits.Text = "km/s"
		'
		'lblCrossUnits
		'
		Me.lblCrossUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblCrossUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCrossUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCrossUnits.Location = New System.Drawing.Point(216, 64)
		Me.lblCrossUnits.Name = "lblCrossUnits"
		Me.lblCrossUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCrossUnits.Size = New System.Drawing.Size(33, 17)
		Me.lblCrossUnits.TabIndex = 15
		Me.lblCrossUnits.Text = "km/s"
		'
		'lblAlongUnits
		'
		Me.lblAlongUnits.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlongUnits.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlongUnits.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlongUnits.Location = New System.Drawing.Point(216, 24)
		Me.lblAlongUnits.Name = "lblAlongUnits"
		Me.lblAlongUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlongUnits.Size = New System.Drawing.Size(37, 17)
		Me.lblAlongUnits.TabIndex = 14
		Me.lblAlongUnits.Text = "km/s"
		'
		'lblRadial
		'
		Me.lblRadial.BackColor = System.Drawing.SystemColors.Control
		Me.lblRadial.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRadial.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRadial.Location = New System.Drawing.Point(24, 104)
		Me.lblRadial.Name = "lblRadial"
		Me.lblRadial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRadial.Size = New System.Drawing.Size(78, 17)
		Me.lblRadial.TabIndex = 13
		Me.lblRadial.Text = "Radial"
		'
		'lblCross
		'
		Me.lblCross.BackColor = System.Drawing.SystemColors.Control
		Me.lblCross.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCross.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCross.Location = New System.Drawing.Point(24, 64)
		Me.lblCross.Name = "lblCross"
		Me.lblCross.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCross.Size = New System.Drawing.Size(78, 17)
		Me.lblCross.TabIndex = 12
		Me.lblCross.Text = "Cross -Track"
		'
		'lblAlong
		'
		Me.lblAlong.BackColor = System.Drawing.SystemColors.Control
		Me.lblAlong.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAlong.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAlong.Location = New System.Drawing.Point(24, 24)
		Me.lblAlong.Name = "lblAlong"
		Me.lblAlong.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAlong.Size = New System.Drawing.Size(90, 17)
		Me.lblAlong.TabIndex = 11
		Me.lblAlong.Text = "Along - Track"
		'
		'frmCreateManeuver
		'
		Me.AcceptButton = Me.cmdOk
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(631, 460)
		Me.Controls.Add(Me.fraOldElements)
		Me.Controls.Add(Me.fraDeltaV)
		Me.Controls.Add(Me.fraTypeManeuver)
		Me.Controls.Add(Me.fraTypeDeltaV)
		Me.Controls.Add(Me.fraMain)
		Me.Controls.Add(Me.fraOneTangentBurn)
		Me.Controls.Add(Me.fraDescription)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdBack)
		Me.Controls.Add(Me.fraNewElements)
		Me.Controls.Add(Me.cmdCompute)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.cmdNext)
		Me.Controls.Add(Me.fraTime)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmCreateManeuver"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Create Maneuver"
		Me.fraMain.ResumeLayout(False)
		Me.fraOneTangentBurn.ResumeLayout(False)
		Me.fraOneTangentBurn.PerformLayout()
		Me.fraDescription.ResumeLayout(False)
		Me.fraDescription.PerformLayout()
		Me.fraNewElements.ResumeLayout(False)
		Me.fraNewElements.PerformLayout()
		Me.fraTypeManeuver.ResumeLayout(False)
		Me.nonCoplanarManeuvers.ResumeLayout(False)
		Me.coplanarManeuvers.ResumeLayout(False)
		Me.fraTime.ResumeLayout(False)
		Me.fraTime.PerformLayout()
		Me.fraOldElements.ResumeLayout(False)
		Me.fraOldElements.PerformLayout()
		Me.fraTypeDeltaV.ResumeLayout(False)
		Me.fraDeltaV.ResumeLayout(False)
		Me.fraDeltaV.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
