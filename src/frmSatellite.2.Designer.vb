Partial Class frmSatellite
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSatellite))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblOpt = New System.Windows.Forms.Label
        Me.zFra = New System.Windows.Forms.GroupBox
        Me.fraType_Orbit = New System.Windows.Forms.GroupBox
        Me.optType_Orbit_1 = New System.Windows.Forms.RadioButton
        Me.optType_Orbit_0 = New System.Windows.Forms.RadioButton
        Me.optType_Orbit_2 = New System.Windows.Forms.RadioButton
        Me.optType_Orbit_3 = New System.Windows.Forms.RadioButton
        Me.optType_Orbit_4 = New System.Windows.Forms.RadioButton
        Me.optType_Orbit_5 = New System.Windows.Forms.RadioButton
        Me.optType_Orbit_6 = New System.Windows.Forms.RadioButton
        Me.optType_Orbit_7 = New System.Windows.Forms.RadioButton
        Me.txtSSAltitude = New System.Windows.Forms.TextBox
        Me.txtSSInclination = New System.Windows.Forms.TextBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblSSAlt = New System.Windows.Forms.Label
        Me.lblSSIncl = New System.Windows.Forms.Label
        Me.optMain_0 = New System.Windows.Forms.RadioButton
        Me.optMain_1 = New System.Windows.Forms.RadioButton
        Me.txtName = New System.Windows.Forms.TextBox
        Me.fraElements = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtA = New System.Windows.Forms.TextBox
        Me.txtE = New System.Windows.Forms.TextBox
        Me.txtI = New System.Windows.Forms.TextBox
        Me.txtRAAN = New System.Windows.Forms.TextBox
        Me.txtMu = New System.Windows.Forms.TextBox
        Me.txtW = New System.Windows.Forms.TextBox
        Me.cmbSemiMajor = New System.Windows.Forms.ComboBox
        Me.cmbEccentricity = New System.Windows.Forms.ComboBox
        Me.txtNoradEpoch = New System.Windows.Forms.TextBox
        Me.cmbAnomaly = New System.Windows.Forms.ComboBox
        Me.txtBstar = New System.Windows.Forms.TextBox
        Me.cmbPropagator = New System.Windows.Forms.ComboBox
        Me.cmbCoordSystem = New System.Windows.Forms.ComboBox
        Me.cmbRAAN = New System.Windows.Forms.ComboBox
        Me.cmbTime = New System.Windows.Forms.ComboBox
        Me.txtEpochDate = New System.Windows.Forms.MaskedTextBox
        Me.txtEpochTime = New System.Windows.Forms.MaskedTextBox
        Me.lblI = New System.Windows.Forms.Label
        Me.lblW = New System.Windows.Forms.Label
        Me.lblEpoch = New System.Windows.Forms.Label
        Me.lblAUnits = New System.Windows.Forms.Label
        Me.lblEUnits = New System.Windows.Forms.Label
        Me.lblIUnits = New System.Windows.Forms.Label
        Me.lblWUnits = New System.Windows.Forms.Label
        Me.lblRAANUnits = New System.Windows.Forms.Label
        Me.lblAnomUnits = New System.Windows.Forms.Label
        Me.lblBstar = New System.Windows.Forms.Label
        Me.zlbl_5 = New System.Windows.Forms.Label
        Me.zlbl_6 = New System.Windows.Forms.Label
        Me.zlbl_4 = New System.Windows.Forms.Label
        Me.fraDatabase = New System.Windows.Forms.GroupBox
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.cmbType_Sat = New System.Windows.Forms.ComboBox
        Me.lstSatellites = New System.Windows.Forms.ListBox
        Me.txtNORAD = New System.Windows.Forms.TextBox
        Me.cmdUpdateNORAD = New System.Windows.Forms.Button
        Me.zlbl_1 = New System.Windows.Forms.Label
        Me.etat_connex = New System.Windows.Forms.Label
        Me.zlbl_3 = New System.Windows.Forms.Label
        Me.zlbl_2 = New System.Windows.Forms.Label
        Me.fraAttitude = New System.Windows.Forms.GroupBox
        Me.cmbPrinAxis = New System.Windows.Forms.ComboBox
        Me.cmbPrinOrient = New System.Windows.Forms.ComboBox
        Me.cmbOptAxis = New System.Windows.Forms.ComboBox
        Me.cmbOptOrient = New System.Windows.Forms.ComboBox
        Me.cmbPrinID = New System.Windows.Forms.ComboBox
        Me.cmbOptID = New System.Windows.Forms.ComboBox
        Me.lblPri = New System.Windows.Forms.Label
        Me.lblHint = New System.Windows.Forms.Label
        Me.zfrm_2 = New System.Windows.Forms.GroupBox
        Me.previewColorSat = New System.Windows.Forms.PictureBox
        Me.btnColorSat = New System.Windows.Forms.Button
        Me.CmdApplyToConst = New System.Windows.Forms.Button
        Me.cmdAccessories = New System.Windows.Forms.Button
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.cmbSatelliteModel = New System.Windows.Forms.ComboBox
        Me.cmbFwdTrack = New System.Windows.Forms.ComboBox
        Me.cmbBckTrack = New System.Windows.Forms.ComboBox
        Me.chkFootprint = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblFwdTrack = New System.Windows.Forms.Label
        Me.lblBckTrack = New System.Windows.Forms.Label
        Me.cmdOk = New System.Windows.Forms.Button
        Me.colorSat = New System.Windows.Forms.ColorDialog
        Me.affSat = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button
        Me.zFra.SuspendLayout()
        Me.fraType_Orbit.SuspendLayout()
        Me.fraElements.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraDatabase.SuspendLayout()
        Me.fraAttitude.SuspendLayout()
        Me.zfrm_2.SuspendLayout()
        CType(Me.previewColorSat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblOpt
        '
        Me.lblOpt.AutoSize = True
        Me.lblOpt.BackColor = System.Drawing.SystemColors.Control
        Me.lblOpt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOpt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOpt.Location = New System.Drawing.Point(19, 102)
        Me.lblOpt.Name = "lblOpt"
        Me.lblOpt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOpt.Size = New System.Drawing.Size(140, 16)
        Me.lblOpt.TabIndex = 82
        Me.lblOpt.Text = "Secondary direction"
        Me.lblOpt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblOpt, "Secondary Direction will be optimized if no direct alignment is possible")
        '
        'zFra
        '
        Me.zFra.BackColor = System.Drawing.SystemColors.Control
        Me.zFra.Controls.Add(Me.fraType_Orbit)
        Me.zFra.Controls.Add(Me.optMain_0)
        Me.zFra.Controls.Add(Me.optMain_1)
        Me.zFra.Controls.Add(Me.txtName)
        Me.zFra.Controls.Add(Me.fraElements)
        Me.zFra.Controls.Add(Me.zlbl_4)
        Me.zFra.Controls.Add(Me.fraDatabase)
        Me.zFra.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zFra.ForeColor = System.Drawing.Color.Brown
        Me.zFra.Location = New System.Drawing.Point(12, 12)
        Me.zFra.Name = "zFra"
        Me.zFra.Padding = New System.Windows.Forms.Padding(0)
        Me.zFra.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zFra.Size = New System.Drawing.Size(963, 377)
        Me.zFra.TabIndex = 16
        Me.zFra.TabStop = False
        Me.zFra.Text = "Orbit"
        '
        'fraType_Orbit
        '
        Me.fraType_Orbit.BackColor = System.Drawing.SystemColors.Control
        Me.fraType_Orbit.Controls.Add(Me.optType_Orbit_1)
        Me.fraType_Orbit.Controls.Add(Me.optType_Orbit_0)
        Me.fraType_Orbit.Controls.Add(Me.optType_Orbit_2)
        Me.fraType_Orbit.Controls.Add(Me.optType_Orbit_3)
        Me.fraType_Orbit.Controls.Add(Me.optType_Orbit_4)
        Me.fraType_Orbit.Controls.Add(Me.optType_Orbit_5)
        Me.fraType_Orbit.Controls.Add(Me.optType_Orbit_6)
        Me.fraType_Orbit.Controls.Add(Me.optType_Orbit_7)
        Me.fraType_Orbit.Controls.Add(Me.txtSSAltitude)
        Me.fraType_Orbit.Controls.Add(Me.txtSSInclination)
        Me.fraType_Orbit.Controls.Add(Me.lblDescription)
        Me.fraType_Orbit.Controls.Add(Me.lblSSAlt)
        Me.fraType_Orbit.Controls.Add(Me.lblSSIncl)
        Me.fraType_Orbit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraType_Orbit.Location = New System.Drawing.Point(24, 102)
        Me.fraType_Orbit.Name = "fraType_Orbit"
        Me.fraType_Orbit.Padding = New System.Windows.Forms.Padding(0)
        Me.fraType_Orbit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraType_Orbit.Size = New System.Drawing.Size(472, 260)
        Me.fraType_Orbit.TabIndex = 50
        Me.fraType_Orbit.TabStop = False
        '
        'optType_Orbit_1
        '
        Me.optType_Orbit_1.BackColor = System.Drawing.SystemColors.Control
        Me.optType_Orbit_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optType_Orbit_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optType_Orbit_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optType_Orbit_1.Location = New System.Drawing.Point(307, 20)
        Me.optType_Orbit_1.Name = "optType_Orbit_1"
        Me.optType_Orbit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optType_Orbit_1.Size = New System.Drawing.Size(119, 21)
        Me.optType_Orbit_1.TabIndex = 60
        Me.optType_Orbit_1.TabStop = True
        Me.optType_Orbit_1.Text = "Molniya"
        Me.optType_Orbit_1.UseVisualStyleBackColor = False
        '
        'optType_Orbit_0
        '
        Me.optType_Orbit_0.BackColor = System.Drawing.SystemColors.Control
        Me.optType_Orbit_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optType_Orbit_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optType_Orbit_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optType_Orbit_0.Location = New System.Drawing.Point(24, 20)
        Me.optType_Orbit_0.Name = "optType_Orbit_0"
        Me.optType_Orbit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optType_Orbit_0.Size = New System.Drawing.Size(174, 21)
        Me.optType_Orbit_0.TabIndex = 59
        Me.optType_Orbit_0.TabStop = True
        Me.optType_Orbit_0.Text = "Geostationary"
        Me.optType_Orbit_0.UseVisualStyleBackColor = False
        '
        'optType_Orbit_2
        '
        Me.optType_Orbit_2.BackColor = System.Drawing.SystemColors.Control
        Me.optType_Orbit_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optType_Orbit_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optType_Orbit_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optType_Orbit_2.Location = New System.Drawing.Point(24, 42)
        Me.optType_Orbit_2.Name = "optType_Orbit_2"
        Me.optType_Orbit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optType_Orbit_2.Size = New System.Drawing.Size(166, 21)
        Me.optType_Orbit_2.TabIndex = 58
        Me.optType_Orbit_2.TabStop = True
        Me.optType_Orbit_2.Text = "Sun synchronous"
        Me.optType_Orbit_2.UseVisualStyleBackColor = False
        '
        'optType_Orbit_3
        '
        Me.optType_Orbit_3.BackColor = System.Drawing.SystemColors.Control
        Me.optType_Orbit_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optType_Orbit_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optType_Orbit_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optType_Orbit_3.Location = New System.Drawing.Point(307, 42)
        Me.optType_Orbit_3.Name = "optType_Orbit_3"
        Me.optType_Orbit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optType_Orbit_3.Size = New System.Drawing.Size(139, 21)
        Me.optType_Orbit_3.TabIndex = 57
        Me.optType_Orbit_3.TabStop = True
        Me.optType_Orbit_3.Text = "CritiCally inclined"
        Me.optType_Orbit_3.UseVisualStyleBackColor = False
        '
        'optType_Orbit_4
        '
        Me.optType_Orbit_4.BackColor = System.Drawing.SystemColors.Control
        Me.optType_Orbit_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.optType_Orbit_4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optType_Orbit_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optType_Orbit_4.Location = New System.Drawing.Point(24, 65)
        Me.optType_Orbit_4.Name = "optType_Orbit_4"
        Me.optType_Orbit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optType_Orbit_4.Size = New System.Drawing.Size(264, 21)
        Me.optType_Orbit_4.TabIndex = 56
        Me.optType_Orbit_4.TabStop = True
        Me.optType_Orbit_4.Text = "CritiCally inclined, sun synchronous"
        Me.optType_Orbit_4.UseVisualStyleBackColor = False
        '
        'optType_Orbit_5
        '
        Me.optType_Orbit_5.BackColor = System.Drawing.SystemColors.Control
        Me.optType_Orbit_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.optType_Orbit_5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optType_Orbit_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optType_Orbit_5.Location = New System.Drawing.Point(24, 87)
        Me.optType_Orbit_5.Name = "optType_Orbit_5"
        Me.optType_Orbit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optType_Orbit_5.Size = New System.Drawing.Size(195, 21)
        Me.optType_Orbit_5.TabIndex = 55
        Me.optType_Orbit_5.TabStop = True
        Me.optType_Orbit_5.Text = "Repeating ground trace"
        Me.optType_Orbit_5.UseVisualStyleBackColor = False
        '
        'optType_Orbit_6
        '
        Me.optType_Orbit_6.BackColor = System.Drawing.SystemColors.Control
        Me.optType_Orbit_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.optType_Orbit_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optType_Orbit_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optType_Orbit_6.Location = New System.Drawing.Point(307, 64)
        Me.optType_Orbit_6.Name = "optType_Orbit_6"
        Me.optType_Orbit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optType_Orbit_6.Size = New System.Drawing.Size(135, 21)
        Me.optType_Orbit_6.TabIndex = 54
        Me.optType_Orbit_6.TabStop = True
        Me.optType_Orbit_6.Text = "Circular"
        Me.optType_Orbit_6.UseVisualStyleBackColor = False
        '
        'optType_Orbit_7
        '
        Me.optType_Orbit_7.BackColor = System.Drawing.SystemColors.Control
        Me.optType_Orbit_7.Checked = True
        Me.optType_Orbit_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.optType_Orbit_7.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optType_Orbit_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optType_Orbit_7.Location = New System.Drawing.Point(307, 87)
        Me.optType_Orbit_7.Name = "optType_Orbit_7"
        Me.optType_Orbit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optType_Orbit_7.Size = New System.Drawing.Size(79, 21)
        Me.optType_Orbit_7.TabIndex = 53
        Me.optType_Orbit_7.TabStop = True
        Me.optType_Orbit_7.Text = "Other"
        Me.optType_Orbit_7.UseVisualStyleBackColor = False
        '
        'txtSSAltitude
        '
        Me.txtSSAltitude.AcceptsReturn = True
        Me.txtSSAltitude.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSAltitude.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSAltitude.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSAltitude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSAltitude.Location = New System.Drawing.Point(128, 119)
        Me.txtSSAltitude.MaxLength = 0
        Me.txtSSAltitude.Name = "txtSSAltitude"
        Me.txtSSAltitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSAltitude.Size = New System.Drawing.Size(88, 23)
        Me.txtSSAltitude.TabIndex = 52
        Me.txtSSAltitude.Text = "800"
        Me.txtSSAltitude.Visible = False
        '
        'txtSSInclination
        '
        Me.txtSSInclination.AcceptsReturn = True
        Me.txtSSInclination.BackColor = System.Drawing.SystemColors.Window
        Me.txtSSInclination.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSSInclination.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSSInclination.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSSInclination.Location = New System.Drawing.Point(345, 119)
        Me.txtSSInclination.MaxLength = 0
        Me.txtSSInclination.Name = "txtSSInclination"
        Me.txtSSInclination.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSSInclination.Size = New System.Drawing.Size(95, 23)
        Me.txtSSInclination.TabIndex = 51
        Me.txtSSInclination.Visible = False
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDescription.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDescription.Location = New System.Drawing.Point(29, 151)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDescription.Size = New System.Drawing.Size(411, 86)
        Me.lblDescription.TabIndex = 63
        '
        'lblSSAlt
        '
        Me.lblSSAlt.AutoSize = True
        Me.lblSSAlt.BackColor = System.Drawing.SystemColors.Control
        Me.lblSSAlt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSSAlt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSAlt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSSAlt.Location = New System.Drawing.Point(28, 122)
        Me.lblSSAlt.Name = "lblSSAlt"
        Me.lblSSAlt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSSAlt.Size = New System.Drawing.Size(94, 16)
        Me.lblSSAlt.TabIndex = 62
        Me.lblSSAlt.Text = "Altitude (km)"
        Me.lblSSAlt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSSAlt.Visible = False
        '
        'lblSSIncl
        '
        Me.lblSSIncl.AutoSize = True
        Me.lblSSIncl.BackColor = System.Drawing.SystemColors.Control
        Me.lblSSIncl.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSSIncl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSSIncl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSSIncl.Location = New System.Drawing.Point(222, 122)
        Me.lblSSIncl.Name = "lblSSIncl"
        Me.lblSSIncl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSSIncl.Size = New System.Drawing.Size(117, 16)
        Me.lblSSIncl.TabIndex = 61
        Me.lblSSIncl.Text = "Inclination (deg)"
        Me.lblSSIncl.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblSSIncl.Visible = False
        '
        'optMain_0
        '
        Me.optMain_0.BackColor = System.Drawing.SystemColors.Control
        Me.optMain_0.Checked = True
        Me.optMain_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMain_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMain_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMain_0.Location = New System.Drawing.Point(90, 71)
        Me.optMain_0.Name = "optMain_0"
        Me.optMain_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMain_0.Size = New System.Drawing.Size(129, 18)
        Me.optMain_0.TabIndex = 49
        Me.optMain_0.TabStop = True
        Me.optMain_0.Text = "Enter the orbit"
        Me.optMain_0.UseVisualStyleBackColor = False
        '
        'optMain_1
        '
        Me.optMain_1.BackColor = System.Drawing.SystemColors.Control
        Me.optMain_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optMain_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMain_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMain_1.Location = New System.Drawing.Point(244, 71)
        Me.optMain_1.Name = "optMain_1"
        Me.optMain_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optMain_1.Size = New System.Drawing.Size(195, 18)
        Me.optMain_1.TabIndex = 48
        Me.optMain_1.TabStop = True
        Me.optMain_1.Text = "Load a NORAD TLE set"
        Me.optMain_1.UseVisualStyleBackColor = False
        '
        'txtName
        '
        Me.txtName.AcceptsReturn = True
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(146, 25)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(263, 26)
        Me.txtName.TabIndex = 47
        Me.txtName.Text = "Sat_1"
        '
        'fraElements
        '
        Me.fraElements.BackColor = System.Drawing.SystemColors.Control
        Me.fraElements.Controls.Add(Me.PictureBox1)
        Me.fraElements.Controls.Add(Me.txtA)
        Me.fraElements.Controls.Add(Me.txtE)
        Me.fraElements.Controls.Add(Me.txtI)
        Me.fraElements.Controls.Add(Me.txtRAAN)
        Me.fraElements.Controls.Add(Me.txtMu)
        Me.fraElements.Controls.Add(Me.txtW)
        Me.fraElements.Controls.Add(Me.cmbSemiMajor)
        Me.fraElements.Controls.Add(Me.cmbEccentricity)
        Me.fraElements.Controls.Add(Me.txtNoradEpoch)
        Me.fraElements.Controls.Add(Me.cmbAnomaly)
        Me.fraElements.Controls.Add(Me.txtBstar)
        Me.fraElements.Controls.Add(Me.cmbPropagator)
        Me.fraElements.Controls.Add(Me.cmbCoordSystem)
        Me.fraElements.Controls.Add(Me.cmbRAAN)
        Me.fraElements.Controls.Add(Me.cmbTime)
        Me.fraElements.Controls.Add(Me.txtEpochDate)
        Me.fraElements.Controls.Add(Me.txtEpochTime)
        Me.fraElements.Controls.Add(Me.lblI)
        Me.fraElements.Controls.Add(Me.lblW)
        Me.fraElements.Controls.Add(Me.lblEpoch)
        Me.fraElements.Controls.Add(Me.lblAUnits)
        Me.fraElements.Controls.Add(Me.lblEUnits)
        Me.fraElements.Controls.Add(Me.lblIUnits)
        Me.fraElements.Controls.Add(Me.lblWUnits)
        Me.fraElements.Controls.Add(Me.lblRAANUnits)
        Me.fraElements.Controls.Add(Me.lblAnomUnits)
        Me.fraElements.Controls.Add(Me.lblBstar)
        Me.fraElements.Controls.Add(Me.zlbl_5)
        Me.fraElements.Controls.Add(Me.zlbl_6)
        Me.fraElements.ForeColor = System.Drawing.Color.Brown
        Me.fraElements.Location = New System.Drawing.Point(510, 25)
        Me.fraElements.Name = "fraElements"
        Me.fraElements.Padding = New System.Windows.Forms.Padding(0)
        Me.fraElements.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraElements.Size = New System.Drawing.Size(432, 337)
        Me.fraElements.TabIndex = 17
        Me.fraElements.TabStop = False
        Me.fraElements.Text = "Orbit parameters"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(18, 97)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(409, 1)
        Me.PictureBox1.TabIndex = 47
        Me.PictureBox1.TabStop = False
        '
        'txtA
        '
        Me.txtA.AcceptsReturn = True
        Me.txtA.BackColor = System.Drawing.SystemColors.Window
        Me.txtA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtA.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtA.Location = New System.Drawing.Point(231, 118)
        Me.txtA.MaxLength = 0
        Me.txtA.Name = "txtA"
        Me.txtA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtA.Size = New System.Drawing.Size(97, 23)
        Me.txtA.TabIndex = 32
        '
        'txtE
        '
        Me.txtE.AcceptsReturn = True
        Me.txtE.BackColor = System.Drawing.SystemColors.Window
        Me.txtE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtE.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtE.Location = New System.Drawing.Point(231, 148)
        Me.txtE.MaxLength = 0
        Me.txtE.Name = "txtE"
        Me.txtE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtE.Size = New System.Drawing.Size(97, 23)
        Me.txtE.TabIndex = 31
        '
        'txtI
        '
        Me.txtI.AcceptsReturn = True
        Me.txtI.BackColor = System.Drawing.SystemColors.Window
        Me.txtI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtI.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtI.Location = New System.Drawing.Point(231, 178)
        Me.txtI.MaxLength = 0
        Me.txtI.Name = "txtI"
        Me.txtI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtI.Size = New System.Drawing.Size(97, 23)
        Me.txtI.TabIndex = 30
        '
        'txtRAAN
        '
        Me.txtRAAN.AcceptsReturn = True
        Me.txtRAAN.BackColor = System.Drawing.SystemColors.Window
        Me.txtRAAN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRAAN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRAAN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRAAN.Location = New System.Drawing.Point(231, 208)
        Me.txtRAAN.MaxLength = 0
        Me.txtRAAN.Name = "txtRAAN"
        Me.txtRAAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRAAN.Size = New System.Drawing.Size(97, 23)
        Me.txtRAAN.TabIndex = 29
        '
        'txtMu
        '
        Me.txtMu.AcceptsReturn = True
        Me.txtMu.BackColor = System.Drawing.SystemColors.Window
        Me.txtMu.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMu.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMu.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMu.Location = New System.Drawing.Point(231, 268)
        Me.txtMu.MaxLength = 0
        Me.txtMu.Name = "txtMu"
        Me.txtMu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMu.Size = New System.Drawing.Size(97, 23)
        Me.txtMu.TabIndex = 28
        '
        'txtW
        '
        Me.txtW.AcceptsReturn = True
        Me.txtW.BackColor = System.Drawing.SystemColors.Window
        Me.txtW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtW.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtW.Location = New System.Drawing.Point(231, 238)
        Me.txtW.MaxLength = 0
        Me.txtW.Name = "txtW"
        Me.txtW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtW.Size = New System.Drawing.Size(97, 23)
        Me.txtW.TabIndex = 27
        '
        'cmbSemiMajor
        '
        Me.cmbSemiMajor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSemiMajor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSemiMajor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSemiMajor.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSemiMajor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSemiMajor.Items.AddRange(New Object() {"Semimajor Axis", "Apogee Radius", "Apogee Altitude", "Period", "Mean Motion"})
        Me.cmbSemiMajor.Location = New System.Drawing.Point(28, 119)
        Me.cmbSemiMajor.Name = "cmbSemiMajor"
        Me.cmbSemiMajor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSemiMajor.Size = New System.Drawing.Size(183, 24)
        Me.cmbSemiMajor.TabIndex = 26
        '
        'cmbEccentricity
        '
        Me.cmbEccentricity.BackColor = System.Drawing.SystemColors.Window
        Me.cmbEccentricity.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEccentricity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEccentricity.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEccentricity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbEccentricity.Items.AddRange(New Object() {"Eccentricity", "Perigee Radius", "Perigee Altitude"})
        Me.cmbEccentricity.Location = New System.Drawing.Point(28, 147)
        Me.cmbEccentricity.Name = "cmbEccentricity"
        Me.cmbEccentricity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEccentricity.Size = New System.Drawing.Size(183, 24)
        Me.cmbEccentricity.TabIndex = 25
        '
        'txtNoradEpoch
        '
        Me.txtNoradEpoch.AcceptsReturn = True
        Me.txtNoradEpoch.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoradEpoch.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNoradEpoch.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNoradEpoch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNoradEpoch.Location = New System.Drawing.Point(243, 65)
        Me.txtNoradEpoch.MaxLength = 0
        Me.txtNoradEpoch.Name = "txtNoradEpoch"
        Me.txtNoradEpoch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNoradEpoch.Size = New System.Drawing.Size(124, 23)
        Me.txtNoradEpoch.TabIndex = 24
        Me.txtNoradEpoch.Visible = False
        '
        'cmbAnomaly
        '
        Me.cmbAnomaly.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAnomaly.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAnomaly.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnomaly.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAnomaly.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAnomaly.Items.AddRange(New Object() {"Mean Anomaly", "True Anomaly", "Eccentric Anomaly"})
        Me.cmbAnomaly.Location = New System.Drawing.Point(28, 268)
        Me.cmbAnomaly.Name = "cmbAnomaly"
        Me.cmbAnomaly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAnomaly.Size = New System.Drawing.Size(183, 24)
        Me.cmbAnomaly.TabIndex = 23
        '
        'txtBstar
        '
        Me.txtBstar.AcceptsReturn = True
        Me.txtBstar.BackColor = System.Drawing.SystemColors.Window
        Me.txtBstar.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBstar.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBstar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBstar.Location = New System.Drawing.Point(231, 298)
        Me.txtBstar.MaxLength = 0
        Me.txtBstar.Name = "txtBstar"
        Me.txtBstar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBstar.Size = New System.Drawing.Size(97, 23)
        Me.txtBstar.TabIndex = 22
        Me.txtBstar.Visible = False
        '
        'cmbPropagator
        '
        Me.cmbPropagator.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPropagator.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPropagator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPropagator.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPropagator.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPropagator.Items.AddRange(New Object() {"SGP4/SDP4", "Mosaif", "Brouwer", "Kepler"})
        Me.cmbPropagator.Location = New System.Drawing.Point(98, 29)
        Me.cmbPropagator.Name = "cmbPropagator"
        Me.cmbPropagator.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPropagator.Size = New System.Drawing.Size(108, 24)
        Me.cmbPropagator.TabIndex = 21
        '
        'cmbCoordSystem
        '
        Me.cmbCoordSystem.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCoordSystem.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCoordSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCoordSystem.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCoordSystem.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCoordSystem.Items.AddRange(New Object() {"B1950", "METE"})
        Me.cmbCoordSystem.Location = New System.Drawing.Point(336, 29)
        Me.cmbCoordSystem.Name = "cmbCoordSystem"
        Me.cmbCoordSystem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCoordSystem.Size = New System.Drawing.Size(83, 24)
        Me.cmbCoordSystem.TabIndex = 20
        '
        'cmbRAAN
        '
        Me.cmbRAAN.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRAAN.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRAAN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRAAN.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRAAN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRAAN.Items.AddRange(New Object() {"RAAN", "Longitude of Asc. Node"})
        Me.cmbRAAN.Location = New System.Drawing.Point(28, 208)
        Me.cmbRAAN.Name = "cmbRAAN"
        Me.cmbRAAN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRAAN.Size = New System.Drawing.Size(183, 24)
        Me.cmbRAAN.TabIndex = 19
        '
        'cmbTime
        '
        Me.cmbTime.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTime.Items.AddRange(New Object() {"Calendar", "NORAD epoch"})
        Me.cmbTime.Location = New System.Drawing.Point(98, 66)
        Me.cmbTime.Name = "cmbTime"
        Me.cmbTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTime.Size = New System.Drawing.Size(129, 24)
        Me.cmbTime.TabIndex = 18
        '
        'txtEpochDate
        '
        Me.txtEpochDate.AllowPromptAsInput = False
        Me.txtEpochDate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEpochDate.Location = New System.Drawing.Point(243, 66)
        Me.txtEpochDate.Mask = "##-##-####"
        Me.txtEpochDate.Name = "txtEpochDate"
        Me.txtEpochDate.Size = New System.Drawing.Size(90, 23)
        Me.txtEpochDate.TabIndex = 33
        Me.txtEpochDate.Visible = False
        '
        'txtEpochTime
        '
        Me.txtEpochTime.AllowPromptAsInput = False
        Me.txtEpochTime.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEpochTime.Location = New System.Drawing.Point(339, 65)
        Me.txtEpochTime.Mask = "##:##:##"
        Me.txtEpochTime.Name = "txtEpochTime"
        Me.txtEpochTime.Size = New System.Drawing.Size(76, 23)
        Me.txtEpochTime.TabIndex = 34
        Me.txtEpochTime.Visible = False
        '
        'lblI
        '
        Me.lblI.AutoSize = True
        Me.lblI.BackColor = System.Drawing.SystemColors.Control
        Me.lblI.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblI.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblI.Location = New System.Drawing.Point(135, 181)
        Me.lblI.Name = "lblI"
        Me.lblI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblI.Size = New System.Drawing.Size(76, 16)
        Me.lblI.TabIndex = 46
        Me.lblI.Text = "Inclination"
        Me.lblI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblW
        '
        Me.lblW.AutoSize = True
        Me.lblW.BackColor = System.Drawing.SystemColors.Control
        Me.lblW.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblW.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblW.Location = New System.Drawing.Point(69, 241)
        Me.lblW.Name = "lblW"
        Me.lblW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblW.Size = New System.Drawing.Size(142, 16)
        Me.lblW.TabIndex = 45
        Me.lblW.Text = "Argument of Perigee"
        Me.lblW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEpoch
        '
        Me.lblEpoch.AutoSize = True
        Me.lblEpoch.BackColor = System.Drawing.SystemColors.Control
        Me.lblEpoch.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEpoch.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEpoch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEpoch.Location = New System.Drawing.Point(44, 69)
        Me.lblEpoch.Name = "lblEpoch"
        Me.lblEpoch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEpoch.Size = New System.Drawing.Size(48, 16)
        Me.lblEpoch.TabIndex = 44
        Me.lblEpoch.Text = "Epoch"
        Me.lblEpoch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAUnits
        '
        Me.lblAUnits.AutoSize = True
        Me.lblAUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblAUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAUnits.Location = New System.Drawing.Point(335, 123)
        Me.lblAUnits.Name = "lblAUnits"
        Me.lblAUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAUnits.Size = New System.Drawing.Size(26, 16)
        Me.lblAUnits.TabIndex = 43
        Me.lblAUnits.Text = "km"
        Me.lblAUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEUnits
        '
        Me.lblEUnits.AutoSize = True
        Me.lblEUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblEUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEUnits.Location = New System.Drawing.Point(335, 151)
        Me.lblEUnits.Name = "lblEUnits"
        Me.lblEUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEUnits.Size = New System.Drawing.Size(26, 16)
        Me.lblEUnits.TabIndex = 42
        Me.lblEUnits.Text = "km"
        '
        'lblIUnits
        '
        Me.lblIUnits.AutoSize = True
        Me.lblIUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblIUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIUnits.Location = New System.Drawing.Point(334, 181)
        Me.lblIUnits.Name = "lblIUnits"
        Me.lblIUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblIUnits.TabIndex = 41
        Me.lblIUnits.Text = "deg"
        Me.lblIUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWUnits
        '
        Me.lblWUnits.AutoSize = True
        Me.lblWUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblWUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWUnits.Location = New System.Drawing.Point(335, 241)
        Me.lblWUnits.Name = "lblWUnits"
        Me.lblWUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblWUnits.TabIndex = 40
        Me.lblWUnits.Text = "deg"
        Me.lblWUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRAANUnits
        '
        Me.lblRAANUnits.AutoSize = True
        Me.lblRAANUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblRAANUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRAANUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRAANUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRAANUnits.Location = New System.Drawing.Point(335, 211)
        Me.lblRAANUnits.Name = "lblRAANUnits"
        Me.lblRAANUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRAANUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblRAANUnits.TabIndex = 39
        Me.lblRAANUnits.Text = "deg"
        Me.lblRAANUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAnomUnits
        '
        Me.lblAnomUnits.AutoSize = True
        Me.lblAnomUnits.BackColor = System.Drawing.SystemColors.Control
        Me.lblAnomUnits.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAnomUnits.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAnomUnits.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAnomUnits.Location = New System.Drawing.Point(335, 271)
        Me.lblAnomUnits.Name = "lblAnomUnits"
        Me.lblAnomUnits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAnomUnits.Size = New System.Drawing.Size(32, 16)
        Me.lblAnomUnits.TabIndex = 38
        Me.lblAnomUnits.Text = "deg"
        Me.lblAnomUnits.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBstar
        '
        Me.lblBstar.AutoSize = True
        Me.lblBstar.BackColor = System.Drawing.SystemColors.Control
        Me.lblBstar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBstar.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBstar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBstar.Location = New System.Drawing.Point(169, 301)
        Me.lblBstar.Name = "lblBstar"
        Me.lblBstar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBstar.Size = New System.Drawing.Size(42, 16)
        Me.lblBstar.TabIndex = 37
        Me.lblBstar.Text = "Bstar"
        Me.lblBstar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBstar.Visible = False
        '
        'zlbl_5
        '
        Me.zlbl_5.AutoSize = True
        Me.zlbl_5.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_5.Location = New System.Drawing.Point(15, 32)
        Me.zlbl_5.Name = "zlbl_5"
        Me.zlbl_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_5.Size = New System.Drawing.Size(80, 16)
        Me.zlbl_5.TabIndex = 36
        Me.zlbl_5.Text = "Propagator"
        Me.zlbl_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_6
        '
        Me.zlbl_6.AutoSize = True
        Me.zlbl_6.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_6.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_6.Location = New System.Drawing.Point(212, 32)
        Me.zlbl_6.Name = "zlbl_6"
        Me.zlbl_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_6.Size = New System.Drawing.Size(119, 16)
        Me.zlbl_6.TabIndex = 35
        Me.zlbl_6.Text = "Coordinate Syst."
        Me.zlbl_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'zlbl_4
        '
        Me.zlbl_4.AutoSize = True
        Me.zlbl_4.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_4.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_4.Location = New System.Drawing.Point(88, 28)
        Me.zlbl_4.Name = "zlbl_4"
        Me.zlbl_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_4.Size = New System.Drawing.Size(52, 18)
        Me.zlbl_4.TabIndex = 64
        Me.zlbl_4.Text = "Name"
        '
        'fraDatabase
        '
        Me.fraDatabase.BackColor = System.Drawing.SystemColors.Control
        Me.fraDatabase.Controls.Add(Me.ProgressBar1)
        Me.fraDatabase.Controls.Add(Me.cmbType_Sat)
        Me.fraDatabase.Controls.Add(Me.lstSatellites)
        Me.fraDatabase.Controls.Add(Me.txtNORAD)
        Me.fraDatabase.Controls.Add(Me.cmdUpdateNORAD)
        Me.fraDatabase.Controls.Add(Me.zlbl_1)
        Me.fraDatabase.Controls.Add(Me.etat_connex)
        Me.fraDatabase.Controls.Add(Me.zlbl_3)
        Me.fraDatabase.Controls.Add(Me.zlbl_2)
        Me.fraDatabase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDatabase.Location = New System.Drawing.Point(24, 102)
        Me.fraDatabase.Name = "fraDatabase"
        Me.fraDatabase.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDatabase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDatabase.Size = New System.Drawing.Size(472, 260)
        Me.fraDatabase.TabIndex = 65
        Me.fraDatabase.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.ForeColor = System.Drawing.Color.LimeGreen
        Me.ProgressBar1.Location = New System.Drawing.Point(18, 126)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(185, 17)
        Me.ProgressBar1.TabIndex = 75
        '
        'cmbType_Sat
        '
        Me.cmbType_Sat.BackColor = System.Drawing.SystemColors.Window
        Me.cmbType_Sat.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbType_Sat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType_Sat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbType_Sat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbType_Sat.Location = New System.Drawing.Point(18, 38)
        Me.cmbType_Sat.Name = "cmbType_Sat"
        Me.cmbType_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbType_Sat.Size = New System.Drawing.Size(264, 24)
        Me.cmbType_Sat.TabIndex = 70
        '
        'lstSatellites
        '
        Me.lstSatellites.BackColor = System.Drawing.SystemColors.Window
        Me.lstSatellites.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSatellites.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSatellites.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSatellites.ItemHeight = 16
        Me.lstSatellites.Location = New System.Drawing.Point(293, 38)
        Me.lstSatellites.Name = "lstSatellites"
        Me.lstSatellites.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSatellites.Size = New System.Drawing.Size(158, 148)
        Me.lstSatellites.Sorted = True
        Me.lstSatellites.TabIndex = 69
        '
        'txtNORAD
        '
        Me.txtNORAD.AcceptsReturn = True
        Me.txtNORAD.BackColor = System.Drawing.SystemColors.Window
        Me.txtNORAD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNORAD.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNORAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNORAD.Location = New System.Drawing.Point(13, 193)
        Me.txtNORAD.MaxLength = 0
        Me.txtNORAD.Multiline = True
        Me.txtNORAD.Name = "txtNORAD"
        Me.txtNORAD.ReadOnly = True
        Me.txtNORAD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNORAD.Size = New System.Drawing.Size(438, 54)
        Me.txtNORAD.TabIndex = 68
        '
        'cmdUpdateNORAD
        '
        Me.cmdUpdateNORAD.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUpdateNORAD.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUpdateNORAD.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdateNORAD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUpdateNORAD.Location = New System.Drawing.Point(18, 72)
        Me.cmdUpdateNORAD.Name = "cmdUpdateNORAD"
        Me.cmdUpdateNORAD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUpdateNORAD.Size = New System.Drawing.Size(185, 27)
        Me.cmdUpdateNORAD.TabIndex = 67
        Me.cmdUpdateNORAD.Text = "Update NORAD TLEs database"
        Me.cmdUpdateNORAD.UseVisualStyleBackColor = False
        '
        'zlbl_1
        '
        Me.zlbl_1.AutoSize = True
        Me.zlbl_1.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_1.Location = New System.Drawing.Point(15, 20)
        Me.zlbl_1.Name = "zlbl_1"
        Me.zlbl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_1.Size = New System.Drawing.Size(118, 16)
        Me.zlbl_1.TabIndex = 74
        Me.zlbl_1.Text = "Type of Satellite"
        '
        'etat_connex
        '
        Me.etat_connex.AutoSize = True
        Me.etat_connex.BackColor = System.Drawing.SystemColors.Control
        Me.etat_connex.Cursor = System.Windows.Forms.Cursors.Default
        Me.etat_connex.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etat_connex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.etat_connex.Location = New System.Drawing.Point(20, 107)
        Me.etat_connex.Name = "etat_connex"
        Me.etat_connex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.etat_connex.Size = New System.Drawing.Size(19, 14)
        Me.etat_connex.TabIndex = 73
        Me.etat_connex.Text = "xx"
        '
        'zlbl_3
        '
        Me.zlbl_3.AutoSize = True
        Me.zlbl_3.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_3.Location = New System.Drawing.Point(10, 171)
        Me.zlbl_3.Name = "zlbl_3"
        Me.zlbl_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_3.Size = New System.Drawing.Size(216, 16)
        Me.zlbl_3.TabIndex = 72
        Me.zlbl_3.Text = "NORAD Two Lines Elements Set"
        '
        'zlbl_2
        '
        Me.zlbl_2.AutoSize = True
        Me.zlbl_2.BackColor = System.Drawing.SystemColors.Control
        Me.zlbl_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.zlbl_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zlbl_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zlbl_2.Location = New System.Drawing.Point(315, 19)
        Me.zlbl_2.Name = "zlbl_2"
        Me.zlbl_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zlbl_2.Size = New System.Drawing.Size(113, 16)
        Me.zlbl_2.TabIndex = 71
        Me.zlbl_2.Text = "List of satellites"
        '
        'fraAttitude
        '
        Me.fraAttitude.BackColor = System.Drawing.SystemColors.Control
        Me.fraAttitude.Controls.Add(Me.cmbPrinAxis)
        Me.fraAttitude.Controls.Add(Me.cmbPrinOrient)
        Me.fraAttitude.Controls.Add(Me.cmbOptAxis)
        Me.fraAttitude.Controls.Add(Me.cmbOptOrient)
        Me.fraAttitude.Controls.Add(Me.cmbPrinID)
        Me.fraAttitude.Controls.Add(Me.cmbOptID)
        Me.fraAttitude.Controls.Add(Me.lblPri)
        Me.fraAttitude.Controls.Add(Me.lblOpt)
        Me.fraAttitude.Controls.Add(Me.lblHint)
        Me.fraAttitude.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraAttitude.ForeColor = System.Drawing.Color.Brown
        Me.fraAttitude.Location = New System.Drawing.Point(12, 395)
        Me.fraAttitude.Name = "fraAttitude"
        Me.fraAttitude.Padding = New System.Windows.Forms.Padding(0)
        Me.fraAttitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraAttitude.Size = New System.Drawing.Size(372, 223)
        Me.fraAttitude.TabIndex = 14
        Me.fraAttitude.TabStop = False
        Me.fraAttitude.Text = "Attitude"
        '
        'cmbPrinAxis
        '
        Me.cmbPrinAxis.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinAxis.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinAxis.Location = New System.Drawing.Point(20, 65)
        Me.cmbPrinAxis.Name = "cmbPrinAxis"
        Me.cmbPrinAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinAxis.Size = New System.Drawing.Size(49, 24)
        Me.cmbPrinAxis.TabIndex = 80
        '
        'cmbPrinOrient
        '
        Me.cmbPrinOrient.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinOrient.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinOrient.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinOrient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinOrient.Location = New System.Drawing.Point(75, 65)
        Me.cmbPrinOrient.Name = "cmbPrinOrient"
        Me.cmbPrinOrient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinOrient.Size = New System.Drawing.Size(128, 24)
        Me.cmbPrinOrient.TabIndex = 79
        '
        'cmbOptAxis
        '
        Me.cmbOptAxis.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptAxis.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptAxis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptAxis.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptAxis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptAxis.Location = New System.Drawing.Point(20, 127)
        Me.cmbOptAxis.Name = "cmbOptAxis"
        Me.cmbOptAxis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptAxis.Size = New System.Drawing.Size(49, 24)
        Me.cmbOptAxis.TabIndex = 78
        '
        'cmbOptOrient
        '
        Me.cmbOptOrient.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptOrient.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptOrient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptOrient.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptOrient.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptOrient.Location = New System.Drawing.Point(75, 127)
        Me.cmbOptOrient.Name = "cmbOptOrient"
        Me.cmbOptOrient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptOrient.Size = New System.Drawing.Size(128, 24)
        Me.cmbOptOrient.TabIndex = 77
        '
        'cmbPrinID
        '
        Me.cmbPrinID.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPrinID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPrinID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPrinID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPrinID.Location = New System.Drawing.Point(209, 66)
        Me.cmbPrinID.Name = "cmbPrinID"
        Me.cmbPrinID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPrinID.Size = New System.Drawing.Size(135, 24)
        Me.cmbPrinID.TabIndex = 76
        '
        'cmbOptID
        '
        Me.cmbOptID.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptID.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptID.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbOptID.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptID.Location = New System.Drawing.Point(209, 127)
        Me.cmbOptID.Name = "cmbOptID"
        Me.cmbOptID.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptID.Size = New System.Drawing.Size(135, 24)
        Me.cmbOptID.TabIndex = 75
        '
        'lblPri
        '
        Me.lblPri.AutoSize = True
        Me.lblPri.BackColor = System.Drawing.SystemColors.Control
        Me.lblPri.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPri.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPri.Location = New System.Drawing.Point(21, 41)
        Me.lblPri.Name = "lblPri"
        Me.lblPri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPri.Size = New System.Drawing.Size(118, 16)
        Me.lblPri.TabIndex = 83
        Me.lblPri.Text = "Primary direction"
        Me.lblPri.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHint
        '
        Me.lblHint.BackColor = System.Drawing.SystemColors.Control
        Me.lblHint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHint.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHint.Location = New System.Drawing.Point(15, 166)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHint.Size = New System.Drawing.Size(329, 44)
        Me.lblHint.TabIndex = 81
        Me.lblHint.Text = "Secondary direction is optimized if no direct alignment is possible"
        Me.lblHint.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'zfrm_2
        '
        Me.zfrm_2.BackColor = System.Drawing.SystemColors.Control
        Me.zfrm_2.Controls.Add(Me.previewColorSat)
        Me.zfrm_2.Controls.Add(Me.btnColorSat)
        Me.zfrm_2.Controls.Add(Me.CmdApplyToConst)
        Me.zfrm_2.Controls.Add(Me.cmdAccessories)
        Me.zfrm_2.Controls.Add(Me.Picture1)
        Me.zfrm_2.Controls.Add(Me.cmbSatelliteModel)
        Me.zfrm_2.Controls.Add(Me.cmbFwdTrack)
        Me.zfrm_2.Controls.Add(Me.cmbBckTrack)
        Me.zfrm_2.Controls.Add(Me.chkFootprint)
        Me.zfrm_2.Controls.Add(Me.Label2)
        Me.zfrm_2.Controls.Add(Me.lblFwdTrack)
        Me.zfrm_2.Controls.Add(Me.lblBckTrack)
        Me.zfrm_2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfrm_2.ForeColor = System.Drawing.Color.Brown
        Me.zfrm_2.Location = New System.Drawing.Point(403, 395)
        Me.zfrm_2.Name = "zfrm_2"
        Me.zfrm_2.Padding = New System.Windows.Forms.Padding(0)
        Me.zfrm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfrm_2.Size = New System.Drawing.Size(572, 223)
        Me.zfrm_2.TabIndex = 2
        Me.zfrm_2.TabStop = False
        Me.zfrm_2.Text = "Graphics"
        '
        'previewColorSat
        '
        Me.previewColorSat.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.previewColorSat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.previewColorSat.Location = New System.Drawing.Point(323, 50)
        Me.previewColorSat.Name = "previewColorSat"
        Me.previewColorSat.Size = New System.Drawing.Size(24, 24)
        Me.previewColorSat.TabIndex = 15
        Me.previewColorSat.TabStop = False
        '
        'btnColorSat
        '
        Me.btnColorSat.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnColorSat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnColorSat.Location = New System.Drawing.Point(257, 50)
        Me.btnColorSat.Name = "btnColorSat"
        Me.btnColorSat.Size = New System.Drawing.Size(60, 24)
        Me.btnColorSat.TabIndex = 14
        Me.btnColorSat.Text = "Color"
        Me.btnColorSat.UseVisualStyleBackColor = True
        '
        'CmdApplyToConst
        '
        Me.CmdApplyToConst.BackColor = System.Drawing.SystemColors.Control
        Me.CmdApplyToConst.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdApplyToConst.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdApplyToConst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdApplyToConst.Location = New System.Drawing.Point(154, 179)
        Me.CmdApplyToConst.Name = "CmdApplyToConst"
        Me.CmdApplyToConst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdApplyToConst.Size = New System.Drawing.Size(164, 30)
        Me.CmdApplyToConst.TabIndex = 13
        Me.CmdApplyToConst.Text = "Apply to Constellation"
        Me.CmdApplyToConst.UseVisualStyleBackColor = False
        '
        'cmdAccessories
        '
        Me.cmdAccessories.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAccessories.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAccessories.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAccessories.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAccessories.Location = New System.Drawing.Point(15, 180)
        Me.cmdAccessories.Name = "cmdAccessories"
        Me.cmdAccessories.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAccessories.Size = New System.Drawing.Size(124, 30)
        Me.cmdAccessories.TabIndex = 12
        Me.cmdAccessories.Text = "Accessories"
        Me.cmdAccessories.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(367, 23)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(184, 184)
        Me.Picture1.TabIndex = 9
        Me.Picture1.TabStop = False
        '
        'cmbSatelliteModel
        '
        Me.cmbSatelliteModel.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSatelliteModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSatelliteModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSatelliteModel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSatelliteModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbSatelliteModel.Location = New System.Drawing.Point(103, 141)
        Me.cmbSatelliteModel.Name = "cmbSatelliteModel"
        Me.cmbSatelliteModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSatelliteModel.Size = New System.Drawing.Size(178, 24)
        Me.cmbSatelliteModel.TabIndex = 11
        '
        'cmbFwdTrack
        '
        Me.cmbFwdTrack.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFwdTrack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFwdTrack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFwdTrack.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFwdTrack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbFwdTrack.Items.AddRange(New Object() {"1 Orbit", "1/2 Orbit", "1/4 Orbit", "None"})
        Me.cmbFwdTrack.Location = New System.Drawing.Point(119, 30)
        Me.cmbFwdTrack.Name = "cmbFwdTrack"
        Me.cmbFwdTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFwdTrack.Size = New System.Drawing.Size(99, 24)
        Me.cmbFwdTrack.TabIndex = 5
        '
        'cmbBckTrack
        '
        Me.cmbBckTrack.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBckTrack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbBckTrack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBckTrack.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBckTrack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbBckTrack.Items.AddRange(New Object() {"1 Orbit", "1/2 Orbit", "1/4 Orbit", "None"})
        Me.cmbBckTrack.Location = New System.Drawing.Point(119, 66)
        Me.cmbBckTrack.Name = "cmbBckTrack"
        Me.cmbBckTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbBckTrack.Size = New System.Drawing.Size(99, 24)
        Me.cmbBckTrack.TabIndex = 4
        '
        'chkFootprint
        '
        Me.chkFootprint.BackColor = System.Drawing.SystemColors.Control
        Me.chkFootprint.Checked = True
        Me.chkFootprint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFootprint.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkFootprint.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFootprint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFootprint.Location = New System.Drawing.Point(48, 102)
        Me.chkFootprint.Name = "chkFootprint"
        Me.chkFootprint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFootprint.Size = New System.Drawing.Size(239, 25)
        Me.chkFootprint.TabIndex = 3
        Me.chkFootprint.Text = "Show instantaneous footprint"
        Me.chkFootprint.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(45, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(52, 15)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Model"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFwdTrack
        '
        Me.lblFwdTrack.BackColor = System.Drawing.SystemColors.Control
        Me.lblFwdTrack.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFwdTrack.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFwdTrack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFwdTrack.Location = New System.Drawing.Point(10, 35)
        Me.lblFwdTrack.Name = "lblFwdTrack"
        Me.lblFwdTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFwdTrack.Size = New System.Drawing.Size(105, 19)
        Me.lblFwdTrack.TabIndex = 7
        Me.lblFwdTrack.Text = "Leading Track Size"
        Me.lblFwdTrack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBckTrack
        '
        Me.lblBckTrack.BackColor = System.Drawing.SystemColors.Control
        Me.lblBckTrack.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBckTrack.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBckTrack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBckTrack.Location = New System.Drawing.Point(12, 68)
        Me.lblBckTrack.Name = "lblBckTrack"
        Me.lblBckTrack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBckTrack.Size = New System.Drawing.Size(103, 18)
        Me.lblBckTrack.TabIndex = 6
        Me.lblBckTrack.Text = "Trailing Track Size"
        Me.lblBckTrack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdOk
        '
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(390, 628)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(88, 32)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'colorSat
        '
        Me.colorSat.Color = System.Drawing.Color.White
        '
        'affSat
        '
        Me.affSat.Enabled = True
        Me.affSat.Interval = 1000
        '
        'Timer1
        '
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(505, 628)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCancel.Size = New System.Drawing.Size(88, 32)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmSatellite
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(989, 672)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.zFra)
        Me.Controls.Add(Me.fraAttitude)
        Me.Controls.Add(Me.zfrm_2)
        Me.Controls.Add(Me.cmdOk)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(321, 330)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSatellite"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Satellite properties"
        Me.zFra.ResumeLayout(False)
        Me.zFra.PerformLayout()
        Me.fraType_Orbit.ResumeLayout(False)
        Me.fraType_Orbit.PerformLayout()
        Me.fraElements.ResumeLayout(False)
        Me.fraElements.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraDatabase.ResumeLayout(False)
        Me.fraDatabase.PerformLayout()
        Me.fraAttitude.ResumeLayout(False)
        Me.fraAttitude.PerformLayout()
        Me.zfrm_2.ResumeLayout(False)
        CType(Me.previewColorSat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
