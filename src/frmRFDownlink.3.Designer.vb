Partial Class frmRFDownlink
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRFDownlink))
		Me.fraSystemLoss = New System.Windows.Forms.GroupBox
		Me.txtPolarizationLoss = New System.Windows.Forms.TextBox
		Me.txtRadomeLoss = New System.Windows.Forms.TextBox
		Me.txtAddLoss = New System.Windows.Forms.TextBox
		Me.lblPolarizationLoss = New System.Windows.Forms.Label
		Me.lblPolarizationLoss_Units = New System.Windows.Forms.Label
		Me.lblRadomeLoss = New System.Windows.Forms.Label
		Me.lblAddLoss = New System.Windows.Forms.Label
		Me.lblRadomeLoss_Units = New System.Windows.Forms.Label
		Me.lblAddLoss_Units = New System.Windows.Forms.Label
		Me.fraPropMedium = New System.Windows.Forms.GroupBox
		Me.optattenuation_1 = New System.Windows.Forms.RadioButton
		Me.optattenuation_0 = New System.Windows.Forms.RadioButton
		Me.fraWeather = New System.Windows.Forms.GroupBox
		Me.txtR_Rain = New System.Windows.Forms.TextBox
		Me.optWeather_0 = New System.Windows.Forms.RadioButton
		Me.optWeather_1 = New System.Windows.Forms.RadioButton
		Me.lblR_Rain_Units = New System.Windows.Forms.Label
		Me.lblRainRate = New System.Windows.Forms.Label
		Me.lblL_Rain_Units = New System.Windows.Forms.Label
		Me.lblL_Rain = New System.Windows.Forms.Label
		Me.lblRainAttenuation = New System.Windows.Forms.Label
		Me.lblL_Atmo_Units = New System.Windows.Forms.Label
		Me.lblL_Atmo = New System.Windows.Forms.Label
		Me.lblAtmoAttenuation = New System.Windows.Forms.Label
		Me.cmbAttLoss = New System.Windows.Forms.ComboBox
		Me.txtLoss_Att = New System.Windows.Forms.TextBox
		Me.lblLoss_Att_Units = New System.Windows.Forms.Label
		Me.fraCarrier = New System.Windows.Forms.GroupBox
		Me.txtSpecUtil = New System.Windows.Forms.TextBox
		Me.cmbBER = New System.Windows.Forms.ComboBox
		Me.cmbModulation = New System.Windows.Forms.ComboBox
		Me.txtBER = New System.Windows.Forms.TextBox
		Me.txtR_Data = New System.Windows.Forms.TextBox
		Me.txtB_T = New System.Windows.Forms.TextBox
		Me.txt_f = New System.Windows.Forms.TextBox
		Me.cmbFrequency = New System.Windows.Forms.ComboBox
		Me.lblSpecUtil_Units = New System.Windows.Forms.Label
		Me.lblSpecUtil = New System.Windows.Forms.Label
		Me.lblBER_Units = New System.Windows.Forms.Label
		Me.lblLE_req_Units = New System.Windows.Forms.Label
		Me.lblLE_req = New System.Windows.Forms.Label
		Me.lblMinDigSigStrength = New System.Windows.Forms.Label
		Me.lblModulation = New System.Windows.Forms.Label
		Me.lblR_Data_Units = New System.Windows.Forms.Label
		Me.lblDataRate = New System.Windows.Forms.Label
		Me.lblB_T_Units = New System.Windows.Forms.Label
		Me.lblBandwidth = New System.Windows.Forms.Label
		Me.lbl_f_units = New System.Windows.Forms.Label
		Me.fraRecSta = New System.Windows.Forms.GroupBox
		Me.cmbSta = New System.Windows.Forms.ComboBox
		Me.fraStaNoise = New System.Windows.Forms.GroupBox
		Me.cmbRecTemp = New System.Windows.Forms.ComboBox
		Me.optNoise_1 = New System.Windows.Forms.RadioButton
		Me.optNoise_0 = New System.Windows.Forms.RadioButton
		Me.txtT_Ant = New System.Windows.Forms.TextBox
		Me.txtT_R = New System.Windows.Forms.TextBox
		Me.lblT_Ant_90el_1 = New System.Windows.Forms.Label
		Me.lblT_Ant_90el_0 = New System.Windows.Forms.Label
		Me.lblT_Sys_R = New System.Windows.Forms.Label
		Me.lblT_Sys_R_Units = New System.Windows.Forms.Label
		Me.lblSysNoiseTemp = New System.Windows.Forms.Label
		Me.lblAntNoiseTemp = New System.Windows.Forms.Label
		Me.lblT_Ant_Units = New System.Windows.Forms.Label
		Me.lblT_R_Units = New System.Windows.Forms.Label
		Me.fraStaAnt = New System.Windows.Forms.GroupBox
		Me.z_frm_1 = New System.Windows.Forms.GroupBox
		Me.cmdStaAntPattern = New System.Windows.Forms.Button
		Me.imgStaAntType = New System.Windows.Forms.PictureBox
		Me.txtG_R = New System.Windows.Forms.TextBox
		Me.txtPhi_3dB_R = New System.Windows.Forms.TextBox
		Me.fraStaAntAttitude = New System.Windows.Forms.GroupBox
		Me.cmbStaDepError = New System.Windows.Forms.ComboBox
		Me.optStaAntAttitude_2 = New System.Windows.Forms.RadioButton
		Me.optStaAntAttitude_1 = New System.Windows.Forms.RadioButton
		Me.optStaAntAttitude_0 = New System.Windows.Forms.RadioButton
		Me.txtStaDepError = New System.Windows.Forms.TextBox
		Me.lblStaDepError_Units = New System.Windows.Forms.Label
		Me.cmbStaAnt = New System.Windows.Forms.ComboBox
		Me.txtD_Ant_R = New System.Windows.Forms.TextBox
		Me.txt_n_R = New System.Windows.Forms.TextBox
		Me.lblStaAntType = New System.Windows.Forms.Label
		Me.lblStaDia = New System.Windows.Forms.Label
		Me.lblD_Ant_R_Units = New System.Windows.Forms.Label
		Me.lblStaAntEfficiency = New System.Windows.Forms.Label
		Me.lbl_n_R_Units = New System.Windows.Forms.Label
		Me.lblStaAngBeamwidth = New System.Windows.Forms.Label
		Me.lblPhi_3dB_R_Units = New System.Windows.Forms.Label
		Me.lblStaAntGain = New System.Windows.Forms.Label
		Me.lblG_R_Units = New System.Windows.Forms.Label
		Me.cmbStaLineLossFactor = New System.Windows.Forms.ComboBox
		Me.txt_l_Line_R = New System.Windows.Forms.TextBox
		Me.lblSta = New System.Windows.Forms.Label
		Me.lbl_l_Line_R_Units = New System.Windows.Forms.Label
		Me.fraTransSat = New System.Windows.Forms.GroupBox
		Me.cmbSat = New System.Windows.Forms.ComboBox
		Me.cmbTransPower = New System.Windows.Forms.ComboBox
		Me.txtP_T = New System.Windows.Forms.TextBox
		Me.cmbSatLineLossFactor = New System.Windows.Forms.ComboBox
		Me.txt_l_line_T = New System.Windows.Forms.TextBox
		Me.fraSatAnt = New System.Windows.Forms.GroupBox
		Me.z_frm_0 = New System.Windows.Forms.GroupBox
		Me.cmdSatAntPattern = New System.Windows.Forms.Button
		Me.imgSatAntType = New System.Windows.Forms.PictureBox
		Me.txtG_T = New System.Windows.Forms.TextBox
		Me.txtPhi_3dB_T = New System.Windows.Forms.TextBox
		Me.cmbSatAnt = New System.Windows.Forms.ComboBox
		Me.txtD_Ant_T = New System.Windows.Forms.TextBox
		Me.txt_n_T = New System.Windows.Forms.TextBox
		Me.fraSatAntAttitude = New System.Windows.Forms.GroupBox
		Me.cmdMount = New System.Windows.Forms.Button
		Me.optSatAntAttitude_2 = New System.Windows.Forms.RadioButton
		Me.optSatAntAttitude_1 = New System.Windows.Forms.RadioButton
		Me.optSatAntAttitude_0 = New System.Windows.Forms.RadioButton
		Me.cmbSatDepError = New System.Windows.Forms.ComboBox
		Me.txtSatDepError = New System.Windows.Forms.TextBox
		Me.lblSatDepError_Units = New System.Windows.Forms.Label
		Me.lblAntType = New System.Windows.Forms.Label
		Me.lblSatDia = New System.Windows.Forms.Label
		Me.lblD_T_Units = New System.Windows.Forms.Label
		Me.lblSatAntEfficiency = New System.Windows.Forms.Label
		Me.lbl_n_T_Units = New System.Windows.Forms.Label
		Me.lblSatAngBeamwidth = New System.Windows.Forms.Label
		Me.lblPhi_3dB_T_Units = New System.Windows.Forms.Label
		Me.lblSatAntGain = New System.Windows.Forms.Label
		Me.lblG_T_Units = New System.Windows.Forms.Label
		Me.lblEIRP_Unit = New System.Windows.Forms.Label
		Me.lblEIRP = New System.Windows.Forms.Label
		Me.lblEffIsoRadPow = New System.Windows.Forms.Label
		Me.lblSat = New System.Windows.Forms.Label
		Me.lblP_T_Units = New System.Windows.Forms.Label
		Me.lbl_l_line_T_Units = New System.Windows.Forms.Label
		Me.btnOK = New System.Windows.Forms.Button
		Me.zbl_0 = New System.Windows.Forms.Label
		Me.lblName = New System.Windows.Forms.Label
		Me.lblLinkName = New System.Windows.Forms.Label
		Me.btnCancel = New System.Windows.Forms.Button
		Me.fraSystemLoss.SuspendLayout()
		Me.fraPropMedium.SuspendLayout()
		Me.fraWeather.SuspendLayout()
		Me.fraCarrier.SuspendLayout()
		Me.fraRecSta.SuspendLayout()
		Me.fraStaNoise.SuspendLayout()
		Me.fraStaAnt.SuspendLayout()
		Me.z_frm_1.SuspendLayout()
		CType(Me.imgStaAntType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraStaAntAttitude.SuspendLayout()
		Me.fraTransSat.SuspendLayout()
		Me.fraSatAnt.SuspendLayout()
		Me.z_frm_0.SuspendLayout()
		CType(Me.imgSatAntType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fraSatAntAttitude.SuspendLayout()
		Me.SuspendLayout()
		'
		'fraSystemLoss
		'
		Me.fraSystemLoss.BackColor = System.Drawing.SystemColors.Control
		Me.fraSystemLoss.Controls.Add(Me.txtPolarizationLoss)
		Me.fraSystemLoss.Controls.Add(Me.txtRadomeLoss)
		Me.fraSystemLoss.Controls.Add(Me.txtAddLoss)
		Me.fraSystemLoss.Controls.Add(Me.lblPolarizationLoss)
		Me.fraSystemLoss.Controls.Add(Me.lblPolarizationLoss_Units)
		Me.fraSystemLoss.Controls.Add(Me.lblRadomeLoss)
		Me.fraSystemLoss.Controls.Add(Me.lblAddLoss)
		Me.fraSystemLoss.Controls.Add(Me.lblRadomeLoss_Units)
		Me.fraSystemLoss.Controls.Add(Me.lblAddLoss_Units)
		Me.fraSystemLoss.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSystemLoss.ForeColor = System.Drawing.Color.Brown
		Me.fraSystemLoss.Location = New System.Drawing.Point(352, 314)
		Me.fraSystemLoss.Name = "fraSystemLoss"
		Me.fraSystemLoss.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSystemLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSystemLoss.Size = New System.Drawing.Size(292, 125)
		Me.fraSystemLoss.TabIndex = 112
		Me.fraSystemLoss.TabStop = False
		Me.fraSystemLoss.Text = "Link Losses"
		'
		'txtPolarizationLoss
		'
		Me.txtPolarizationLoss.AcceptsReturn = True
		Me.txtPolarizationLoss.BackColor = System.Drawing.SystemColors.Window
		Me.txtPolarizationLoss.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPolarizationLoss.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPolarizationLoss.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPolarizationLoss.Location = New System.Drawing.Point(146, 30)
		Me.txtPolarizationLoss.MaxLength = 0
		Me.txtPolarizationLoss.Name = "txtPolarizationLoss"
		Me.txtPolarizationLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPolarizationLoss.Size = New System.Drawing.Size(77, 22)
		Me.txtPolarizationLoss.TabIndex = 119
		'
		'txtRadomeLoss
		'
		Me.txtRadomeLoss.AcceptsReturn = True
		Me.txtRadomeLoss.BackColor = System.Drawing.SystemColors.Window
		Me.txtRadomeLoss.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtRadomeLoss.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRadomeLoss.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtRadomeLoss.Location = New System.Drawing.Point(146, 58)
		Me.txtRadomeLoss.MaxLength = 0
		Me.txtRadomeLoss.Name = "txtRadomeLoss"
		Me.txtRadomeLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtRadomeLoss.Size = New System.Drawing.Size(77, 22)
		Me.txtRadomeLoss.TabIndex = 114
		'
		'txtAddLoss
		'
		Me.txtAddLoss.AcceptsReturn = True
		Me.txtAddLoss.BackColor = System.Drawing.SystemColors.Window
		Me.txtAddLoss.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAddLoss.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAddLoss.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAddLoss.Location = New System.Drawing.Point(146, 86)
		Me.txtAddLoss.MaxLength = 0
		Me.txtAddLoss.Name = "txtAddLoss"
		Me.txtAddLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAddLoss.Size = New System.Drawing.Size(77, 22)
		Me.txtAddLoss.TabIndex = 113
		'
		'lblPolarizationLoss
		'
		Me.lblPolarizationLoss.AutoSize = True
		Me.lblPolarizationLoss.BackColor = System.Drawing.SystemColors.Control
		Me.lblPolarizationLoss.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPolarizationLoss.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPolarizationLoss.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPolarizationLoss.Location = New System.Drawing.Point(25, 34)
		Me.lblPolarizationLoss.Name = "lblPolarizationLoss"
		Me.lblPolarizationLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPolarizationLoss.Size = New System.Drawing.Size(114, 14)
		Me.lblPolarizationLoss.TabIndex = 121
		Me.lblPolarizationLoss.Text = "Polarization Loss"
		'
		'lblPolarizationLoss_Units
		'
		Me.lblPolarizationLoss_Units.AutoSize = True
		Me.lblPolarizationLoss_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblPolarizationLoss_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPolarizationLoss_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPolarizationLoss_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPolarizationLoss_Units.Location = New System.Drawing.Point(230, 34)
		Me.lblPolarizationLoss_Units.Name = "lblPolarizationLoss_Units"
		Me.lblPolarizationLoss_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPolarizationLoss_Units.Size = New System.Drawing.Size(23, 14)
		Me.lblPolarizationLoss_Units.TabIndex = 120
		Me.lblPolarizationLoss_Units.Text = "dB"
		'
		'lblRadomeLoss
		'
		Me.lblRadomeLoss.AutoSize = True
		Me.lblRadomeLoss.BackColor = System.Drawing.SystemColors.Control
		Me.lblRadomeLoss.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRadomeLoss.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRadomeLoss.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRadomeLoss.Location = New System.Drawing.Point(49, 61)
		Me.lblRadomeLoss.Name = "lblRadomeLoss"
		Me.lblRadomeLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRadomeLoss.Size = New System.Drawing.Size(91, 14)
		Me.lblRadomeLoss.TabIndex = 118
		Me.lblRadomeLoss.Text = "Radome Loss"
		'
		'lblAddLoss
		'
		Me.lblAddLoss.AutoSize = True
		Me.lblAddLoss.BackColor = System.Drawing.SystemColors.Control
		Me.lblAddLoss.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddLoss.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddLoss.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAddLoss.Location = New System.Drawing.Point(23, 90)
		Me.lblAddLoss.Name = "lblAddLoss"
		Me.lblAddLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddLoss.Size = New System.Drawing.Size(117, 14)
		Me.lblAddLoss.TabIndex = 117
		Me.lblAddLoss.Text = "Additional Losses"
		'
		'lblRadomeLoss_Units
		'
		Me.lblRadomeLoss_Units.AutoSize = True
		Me.lblRadomeLoss_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblRadomeLoss_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRadomeLoss_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblRadomeLoss_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRadomeLoss_Units.Location = New System.Drawing.Point(230, 62)
		Me.lblRadomeLoss_Units.Name = "lblRadomeLoss_Units"
		Me.lblRadomeLoss_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRadomeLoss_Units.Size = New System.Drawing.Size(23, 14)
		Me.lblRadomeLoss_Units.TabIndex = 116
		Me.lblRadomeLoss_Units.Text = "dB"
		'
		'lblAddLoss_Units
		'
		Me.lblAddLoss_Units.AutoSize = True
		Me.lblAddLoss_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblAddLoss_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddLoss_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddLoss_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAddLoss_Units.Location = New System.Drawing.Point(230, 90)
		Me.lblAddLoss_Units.Name = "lblAddLoss_Units"
		Me.lblAddLoss_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddLoss_Units.Size = New System.Drawing.Size(23, 14)
		Me.lblAddLoss_Units.TabIndex = 115
		Me.lblAddLoss_Units.Text = "dB"
		'
		'fraPropMedium
		'
		Me.fraPropMedium.BackColor = System.Drawing.SystemColors.Control
		Me.fraPropMedium.Controls.Add(Me.optattenuation_1)
		Me.fraPropMedium.Controls.Add(Me.optattenuation_0)
		Me.fraPropMedium.Controls.Add(Me.fraWeather)
		Me.fraPropMedium.Controls.Add(Me.cmbAttLoss)
		Me.fraPropMedium.Controls.Add(Me.txtLoss_Att)
		Me.fraPropMedium.Controls.Add(Me.lblLoss_Att_Units)
		Me.fraPropMedium.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraPropMedium.ForeColor = System.Drawing.Color.Brown
		Me.fraPropMedium.Location = New System.Drawing.Point(352, 448)
		Me.fraPropMedium.Name = "fraPropMedium"
		Me.fraPropMedium.Padding = New System.Windows.Forms.Padding(0)
		Me.fraPropMedium.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraPropMedium.Size = New System.Drawing.Size(292, 268)
		Me.fraPropMedium.TabIndex = 73
		Me.fraPropMedium.TabStop = False
		Me.fraPropMedium.Text = "Atmospheric Losses"
		'
		'optattenuation_1
		'
		Me.optattenuation_1.BackColor = System.Drawing.SystemColors.Control
		Me.optattenuation_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optattenuation_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optattenuation_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optattenuation_1.Location = New System.Drawing.Point(146, 25)
		Me.optattenuation_1.Name = "optattenuation_1"
		Me.optattenuation_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optattenuation_1.Size = New System.Drawing.Size(73, 17)
		Me.optattenuation_1.TabIndex = 88
		Me.optattenuation_1.TabStop = True
		Me.optattenuation_1.Text = "manual"
		Me.optattenuation_1.UseVisualStyleBackColor = False
		'
		'optattenuation_0
		'
		Me.optattenuation_0.BackColor = System.Drawing.SystemColors.Control
		Me.optattenuation_0.Checked = True
		Me.optattenuation_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optattenuation_0.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optattenuation_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optattenuation_0.Location = New System.Drawing.Point(35, 24)
		Me.optattenuation_0.Name = "optattenuation_0"
		Me.optattenuation_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optattenuation_0.Size = New System.Drawing.Size(105, 18)
		Me.optattenuation_0.TabIndex = 87
		Me.optattenuation_0.TabStop = True
		Me.optattenuation_0.Text = "automatic"
		Me.optattenuation_0.UseVisualStyleBackColor = False
		'
		'fraWeather
		'
		Me.fraWeather.BackColor = System.Drawing.SystemColors.Control
		Me.fraWeather.Controls.Add(Me.txtR_Rain)
		Me.fraWeather.Controls.Add(Me.optWeather_0)
		Me.fraWeather.Controls.Add(Me.optWeather_1)
		Me.fraWeather.Controls.Add(Me.lblR_Rain_Units)
		Me.fraWeather.Controls.Add(Me.lblRainRate)
		Me.fraWeather.Controls.Add(Me.lblL_Rain_Units)
		Me.fraWeather.Controls.Add(Me.lblL_Rain)
		Me.fraWeather.Controls.Add(Me.lblRainAttenuation)
		Me.fraWeather.Controls.Add(Me.lblL_Atmo_Units)
		Me.fraWeather.Controls.Add(Me.lblL_Atmo)
		Me.fraWeather.Controls.Add(Me.lblAtmoAttenuation)
		Me.fraWeather.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraWeather.ForeColor = System.Drawing.Color.Brown
		Me.fraWeather.Location = New System.Drawing.Point(16, 52)
		Me.fraWeather.Name = "fraWeather"
		Me.fraWeather.Padding = New System.Windows.Forms.Padding(0)
		Me.fraWeather.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraWeather.Size = New System.Drawing.Size(257, 161)
		Me.fraWeather.TabIndex = 76
		Me.fraWeather.TabStop = False
		Me.fraWeather.Text = "Choose Weather"
		'
		'txtR_Rain
		'
		Me.txtR_Rain.AcceptsReturn = True
		Me.txtR_Rain.BackColor = System.Drawing.SystemColors.Window
		Me.txtR_Rain.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtR_Rain.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtR_Rain.Location = New System.Drawing.Point(138, 95)
		Me.txtR_Rain.MaxLength = 0
		Me.txtR_Rain.Name = "txtR_Rain"
		Me.txtR_Rain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtR_Rain.Size = New System.Drawing.Size(57, 22)
		Me.txtR_Rain.TabIndex = 96
		'
		'optWeather_0
		'
		Me.optWeather_0.BackColor = System.Drawing.SystemColors.Control
		Me.optWeather_0.Checked = True
		Me.optWeather_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optWeather_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optWeather_0.Location = New System.Drawing.Point(8, 24)
		Me.optWeather_0.Name = "optWeather_0"
		Me.optWeather_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optWeather_0.Size = New System.Drawing.Size(138, 17)
		Me.optWeather_0.TabIndex = 78
		Me.optWeather_0.TabStop = True
		Me.optWeather_0.Text = "Clear Sky"
		Me.optWeather_0.UseVisualStyleBackColor = False
		'
		'optWeather_1
		'
		Me.optWeather_1.BackColor = System.Drawing.SystemColors.Control
		Me.optWeather_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optWeather_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optWeather_1.Location = New System.Drawing.Point(8, 72)
		Me.optWeather_1.Name = "optWeather_1"
		Me.optWeather_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optWeather_1.Size = New System.Drawing.Size(155, 18)
		Me.optWeather_1.TabIndex = 77
		Me.optWeather_1.TabStop = True
		Me.optWeather_1.Text = "With Rain:"
		Me.optWeather_1.UseVisualStyleBackColor = False
		'
		'lblR_Rain_Units
		'
		Me.lblR_Rain_Units.AutoSize = True
		Me.lblR_Rain_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblR_Rain_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblR_Rain_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblR_Rain_Units.Location = New System.Drawing.Point(202, 99)
		Me.lblR_Rain_Units.Name = "lblR_Rain_Units"
		Me.lblR_Rain_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblR_Rain_Units.Size = New System.Drawing.Size(42, 14)
		Me.lblR_Rain_Units.TabIndex = 97
		Me.lblR_Rain_Units.Text = "mm/h"
		'
		'lblRainRate
		'
		Me.lblRainRate.AutoSize = True
		Me.lblRainRate.BackColor = System.Drawing.SystemColors.Control
		Me.lblRainRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRainRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRainRate.Location = New System.Drawing.Point(61, 99)
		Me.lblRainRate.Name = "lblRainRate"
		Me.lblRainRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRainRate.Size = New System.Drawing.Size(67, 14)
		Me.lblRainRate.TabIndex = 95
		Me.lblRainRate.Text = "Rain Rate"
		Me.lblRainRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblL_Rain_Units
		'
		Me.lblL_Rain_Units.AutoSize = True
		Me.lblL_Rain_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblL_Rain_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblL_Rain_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL_Rain_Units.Location = New System.Drawing.Point(202, 124)
		Me.lblL_Rain_Units.Name = "lblL_Rain_Units"
		Me.lblL_Rain_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblL_Rain_Units.Size = New System.Drawing.Size(23, 14)
		Me.lblL_Rain_Units.TabIndex = 94
		Me.lblL_Rain_Units.Text = "dB"
		'
		'lblL_Rain
		'
		Me.lblL_Rain.BackColor = System.Drawing.SystemColors.Control
		Me.lblL_Rain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblL_Rain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblL_Rain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL_Rain.Location = New System.Drawing.Point(138, 124)
		Me.lblL_Rain.Name = "lblL_Rain"
		Me.lblL_Rain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblL_Rain.Size = New System.Drawing.Size(57, 22)
		Me.lblL_Rain.TabIndex = 93
		'
		'lblRainAttenuation
		'
		Me.lblRainAttenuation.AutoSize = True
		Me.lblRainAttenuation.BackColor = System.Drawing.SystemColors.Control
		Me.lblRainAttenuation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblRainAttenuation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblRainAttenuation.Location = New System.Drawing.Point(16, 125)
		Me.lblRainAttenuation.Name = "lblRainAttenuation"
		Me.lblRainAttenuation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblRainAttenuation.Size = New System.Drawing.Size(112, 14)
		Me.lblRainAttenuation.TabIndex = 92
		Me.lblRainAttenuation.Text = "Rain Attenuation"
		Me.lblRainAttenuation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblL_Atmo_Units
		'
		Me.lblL_Atmo_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblL_Atmo_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblL_Atmo_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL_Atmo_Units.Location = New System.Drawing.Point(224, 48)
		Me.lblL_Atmo_Units.Name = "lblL_Atmo_Units"
		Me.lblL_Atmo_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblL_Atmo_Units.Size = New System.Drawing.Size(30, 17)
		Me.lblL_Atmo_Units.TabIndex = 91
		Me.lblL_Atmo_Units.Text = "dB"
		'
		'lblL_Atmo
		'
		Me.lblL_Atmo.BackColor = System.Drawing.SystemColors.Control
		Me.lblL_Atmo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblL_Atmo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblL_Atmo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblL_Atmo.Location = New System.Drawing.Point(177, 48)
		Me.lblL_Atmo.Name = "lblL_Atmo"
		Me.lblL_Atmo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblL_Atmo.Size = New System.Drawing.Size(40, 17)
		Me.lblL_Atmo.TabIndex = 90
		'
		'lblAtmoAttenuation
		'
		Me.lblAtmoAttenuation.AutoSize = True
		Me.lblAtmoAttenuation.BackColor = System.Drawing.SystemColors.Control
		Me.lblAtmoAttenuation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAtmoAttenuation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAtmoAttenuation.Location = New System.Drawing.Point(9, 49)
		Me.lblAtmoAttenuation.Name = "lblAtmoAttenuation"
		Me.lblAtmoAttenuation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAtmoAttenuation.Size = New System.Drawing.Size(162, 14)
		Me.lblAtmoAttenuation.TabIndex = 89
		Me.lblAtmoAttenuation.Text = "Atmospheric Attenuation"
		'
		'cmbAttLoss
		'
		Me.cmbAttLoss.BackColor = System.Drawing.SystemColors.Window
		Me.cmbAttLoss.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbAttLoss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbAttLoss.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbAttLoss.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbAttLoss.Items.AddRange(New Object() {"Attenuation Loss (dB)", "Attenuation Loss Factor"})
		Me.cmbAttLoss.Location = New System.Drawing.Point(18, 229)
		Me.cmbAttLoss.Name = "cmbAttLoss"
		Me.cmbAttLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbAttLoss.Size = New System.Drawing.Size(181, 22)
		Me.cmbAttLoss.TabIndex = 75
		'
		'txtLoss_Att
		'
		Me.txtLoss_Att.AcceptsReturn = True
		Me.txtLoss_Att.BackColor = System.Drawing.SystemColors.Window
		Me.txtLoss_Att.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLoss_Att.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLoss_Att.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLoss_Att.Location = New System.Drawing.Point(205, 229)
		Me.txtLoss_Att.MaxLength = 0
		Me.txtLoss_Att.Name = "txtLoss_Att"
		Me.txtLoss_Att.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLoss_Att.Size = New System.Drawing.Size(48, 22)
		Me.txtLoss_Att.TabIndex = 74
		'
		'lblLoss_Att_Units
		'
		Me.lblLoss_Att_Units.AutoSize = True
		Me.lblLoss_Att_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblLoss_Att_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLoss_Att_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoss_Att_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLoss_Att_Units.Location = New System.Drawing.Point(259, 232)
		Me.lblLoss_Att_Units.Name = "lblLoss_Att_Units"
		Me.lblLoss_Att_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLoss_Att_Units.Size = New System.Drawing.Size(23, 14)
		Me.lblLoss_Att_Units.TabIndex = 79
		Me.lblLoss_Att_Units.Text = "dB"
		'
		'fraCarrier
		'
		Me.fraCarrier.BackColor = System.Drawing.SystemColors.Control
		Me.fraCarrier.Controls.Add(Me.txtSpecUtil)
		Me.fraCarrier.Controls.Add(Me.cmbBER)
		Me.fraCarrier.Controls.Add(Me.cmbModulation)
		Me.fraCarrier.Controls.Add(Me.txtBER)
		Me.fraCarrier.Controls.Add(Me.txtR_Data)
		Me.fraCarrier.Controls.Add(Me.txtB_T)
		Me.fraCarrier.Controls.Add(Me.txt_f)
		Me.fraCarrier.Controls.Add(Me.cmbFrequency)
		Me.fraCarrier.Controls.Add(Me.lblSpecUtil_Units)
		Me.fraCarrier.Controls.Add(Me.lblSpecUtil)
		Me.fraCarrier.Controls.Add(Me.lblBER_Units)
		Me.fraCarrier.Controls.Add(Me.lblLE_req_Units)
		Me.fraCarrier.Controls.Add(Me.lblLE_req)
		Me.fraCarrier.Controls.Add(Me.lblMinDigSigStrength)
		Me.fraCarrier.Controls.Add(Me.lblModulation)
		Me.fraCarrier.Controls.Add(Me.lblR_Data_Units)
		Me.fraCarrier.Controls.Add(Me.lblDataRate)
		Me.fraCarrier.Controls.Add(Me.lblB_T_Units)
		Me.fraCarrier.Controls.Add(Me.lblBandwidth)
		Me.fraCarrier.Controls.Add(Me.lbl_f_units)
		Me.fraCarrier.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraCarrier.ForeColor = System.Drawing.Color.Brown
		Me.fraCarrier.Location = New System.Drawing.Point(352, 44)
		Me.fraCarrier.Name = "fraCarrier"
		Me.fraCarrier.Padding = New System.Windows.Forms.Padding(0)
		Me.fraCarrier.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraCarrier.Size = New System.Drawing.Size(292, 264)
		Me.fraCarrier.TabIndex = 55
		Me.fraCarrier.TabStop = False
		Me.fraCarrier.Text = "Carrier"
		'
		'txtSpecUtil
		'
		Me.txtSpecUtil.AcceptsReturn = True
		Me.txtSpecUtil.BackColor = System.Drawing.SystemColors.Window
		Me.txtSpecUtil.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSpecUtil.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSpecUtil.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSpecUtil.Location = New System.Drawing.Point(144, 120)
		Me.txtSpecUtil.MaxLength = 0
		Me.txtSpecUtil.Name = "txtSpecUtil"
		Me.txtSpecUtil.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSpecUtil.Size = New System.Drawing.Size(81, 22)
		Me.txtSpecUtil.TabIndex = 123
		'
		'cmbBER
		'
		Me.cmbBER.BackColor = System.Drawing.SystemColors.Window
		Me.cmbBER.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbBER.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbBER.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbBER.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbBER.Items.AddRange(New Object() {"Bit Error Rate", "Min. E_bit To N_0"})
		Me.cmbBER.Location = New System.Drawing.Point(16, 184)
		Me.cmbBER.Name = "cmbBER"
		Me.cmbBER.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbBER.Size = New System.Drawing.Size(121, 22)
		Me.cmbBER.TabIndex = 62
		'
		'cmbModulation
		'
		Me.cmbModulation.BackColor = System.Drawing.SystemColors.Window
		Me.cmbModulation.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbModulation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbModulation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbModulation.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbModulation.Items.AddRange(New Object() {"BPSK", "QPSK", "MSK", "OK-QPSK", "DE-BPSK", "DE-QPSK", "D-BPSK", "D-QPSK", "FSK", "8FSK", "BPSK Viterbi", "BPSK R.-Solomon"})
		Me.cmbModulation.Location = New System.Drawing.Point(144, 152)
		Me.cmbModulation.Name = "cmbModulation"
		Me.cmbModulation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbModulation.Size = New System.Drawing.Size(121, 22)
		Me.cmbModulation.TabIndex = 61
		'
		'txtBER
		'
		Me.txtBER.AcceptsReturn = True
		Me.txtBER.BackColor = System.Drawing.SystemColors.Window
		Me.txtBER.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBER.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtBER.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBER.Location = New System.Drawing.Point(144, 184)
		Me.txtBER.MaxLength = 0
		Me.txtBER.Name = "txtBER"
		Me.txtBER.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBER.Size = New System.Drawing.Size(81, 22)
		Me.txtBER.TabIndex = 60
		'
		'txtR_Data
		'
		Me.txtR_Data.AcceptsReturn = True
		Me.txtR_Data.BackColor = System.Drawing.SystemColors.Window
		Me.txtR_Data.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtR_Data.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtR_Data.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtR_Data.Location = New System.Drawing.Point(144, 88)
		Me.txtR_Data.MaxLength = 0
		Me.txtR_Data.Name = "txtR_Data"
		Me.txtR_Data.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtR_Data.Size = New System.Drawing.Size(81, 22)
		Me.txtR_Data.TabIndex = 59
		'
		'txtB_T
		'
		Me.txtB_T.AcceptsReturn = True
		Me.txtB_T.BackColor = System.Drawing.SystemColors.Window
		Me.txtB_T.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtB_T.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtB_T.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtB_T.Location = New System.Drawing.Point(144, 56)
		Me.txtB_T.MaxLength = 0
		Me.txtB_T.Name = "txtB_T"
		Me.txtB_T.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtB_T.Size = New System.Drawing.Size(81, 22)
		Me.txtB_T.TabIndex = 58
		'
		'txt_f
		'
		Me.txt_f.AcceptsReturn = True
		Me.txt_f.BackColor = System.Drawing.SystemColors.Window
		Me.txt_f.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_f.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txt_f.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_f.Location = New System.Drawing.Point(144, 24)
		Me.txt_f.MaxLength = 0
		Me.txt_f.Name = "txt_f"
		Me.txt_f.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_f.Size = New System.Drawing.Size(81, 22)
		Me.txt_f.TabIndex = 57
		'
		'cmbFrequency
		'
		Me.cmbFrequency.BackColor = System.Drawing.SystemColors.Window
		Me.cmbFrequency.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbFrequency.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbFrequency.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbFrequency.Items.AddRange(New Object() {"Frequency", "Wavelength"})
		Me.cmbFrequency.Location = New System.Drawing.Point(16, 24)
		Me.cmbFrequency.Name = "cmbFrequency"
		Me.cmbFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbFrequency.Size = New System.Drawing.Size(121, 22)
		Me.cmbFrequency.TabIndex = 56
		'
		'lblSpecUtil_Units
		'
		Me.lblSpecUtil_Units.AutoSize = True
		Me.lblSpecUtil_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblSpecUtil_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSpecUtil_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSpecUtil_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSpecUtil_Units.Location = New System.Drawing.Point(228, 124)
		Me.lblSpecUtil_Units.Name = "lblSpecUtil_Units"
		Me.lblSpecUtil_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSpecUtil_Units.Size = New System.Drawing.Size(51, 14)
		Me.lblSpecUtil_Units.TabIndex = 124
		Me.lblSpecUtil_Units.Text = "bps/Hz"
		'
		'lblSpecUtil
		'
		Me.lblSpecUtil.AutoSize = True
		Me.lblSpecUtil.BackColor = System.Drawing.SystemColors.Control
		Me.lblSpecUtil.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSpecUtil.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSpecUtil.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSpecUtil.Location = New System.Drawing.Point(6, 124)
		Me.lblSpecUtil.Name = "lblSpecUtil"
		Me.lblSpecUtil.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSpecUtil.Size = New System.Drawing.Size(132, 14)
		Me.lblSpecUtil.TabIndex = 122
		Me.lblSpecUtil.Text = "Spectrum Utilization"
		Me.lblSpecUtil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblBER_Units
		'
		Me.lblBER_Units.AutoSize = True
		Me.lblBER_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblBER_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBER_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBER_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBER_Units.Location = New System.Drawing.Point(248, 184)
		Me.lblBER_Units.Name = "lblBER_Units"
		Me.lblBER_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBER_Units.Size = New System.Drawing.Size(0, 14)
		Me.lblBER_Units.TabIndex = 72
		'
		'lblLE_req_Units
		'
		Me.lblLE_req_Units.AutoSize = True
		Me.lblLE_req_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblLE_req_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLE_req_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLE_req_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLE_req_Units.Location = New System.Drawing.Point(232, 220)
		Me.lblLE_req_Units.Name = "lblLE_req_Units"
		Me.lblLE_req_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLE_req_Units.Size = New System.Drawing.Size(23, 14)
		Me.lblLE_req_Units.TabIndex = 71
		Me.lblLE_req_Units.Text = "dB"
		'
		'lblLE_req
		'
		Me.lblLE_req.BackColor = System.Drawing.SystemColors.Control
		Me.lblLE_req.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblLE_req.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLE_req.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLE_req.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLE_req.Location = New System.Drawing.Point(144, 216)
		Me.lblLE_req.Name = "lblLE_req"
		Me.lblLE_req.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLE_req.Size = New System.Drawing.Size(81, 21)
		Me.lblLE_req.TabIndex = 70
		'
		'lblMinDigSigStrength
		'
		Me.lblMinDigSigStrength.AutoSize = True
		Me.lblMinDigSigStrength.BackColor = System.Drawing.SystemColors.Control
		Me.lblMinDigSigStrength.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblMinDigSigStrength.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMinDigSigStrength.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblMinDigSigStrength.Location = New System.Drawing.Point(21, 217)
		Me.lblMinDigSigStrength.Name = "lblMinDigSigStrength"
		Me.lblMinDigSigStrength.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblMinDigSigStrength.Size = New System.Drawing.Size(116, 14)
		Me.lblMinDigSigStrength.TabIndex = 69
		Me.lblMinDigSigStrength.Text = "Min. E_bit To N_0"
		Me.lblMinDigSigStrength.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblModulation
		'
		Me.lblModulation.AutoSize = True
		Me.lblModulation.BackColor = System.Drawing.SystemColors.Control
		Me.lblModulation.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblModulation.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblModulation.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblModulation.Location = New System.Drawing.Point(27, 155)
		Me.lblModulation.Name = "lblModulation"
		Me.lblModulation.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblModulation.Size = New System.Drawing.Size(110, 14)
		Me.lblModulation.TabIndex = 68
		Me.lblModulation.Text = "Modulation Type"
		Me.lblModulation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblR_Data_Units
		'
		Me.lblR_Data_Units.AutoSize = True
		Me.lblR_Data_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblR_Data_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblR_Data_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblR_Data_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblR_Data_Units.Location = New System.Drawing.Point(232, 92)
		Me.lblR_Data_Units.Name = "lblR_Data_Units"
		Me.lblR_Data_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblR_Data_Units.Size = New System.Drawing.Size(37, 14)
		Me.lblR_Data_Units.TabIndex = 67
		Me.lblR_Data_Units.Text = "kbps"
		'
		'lblDataRate
		'
		Me.lblDataRate.AutoSize = True
		Me.lblDataRate.BackColor = System.Drawing.SystemColors.Control
		Me.lblDataRate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDataRate.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblDataRate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDataRate.Location = New System.Drawing.Point(68, 91)
		Me.lblDataRate.Name = "lblDataRate"
		Me.lblDataRate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDataRate.Size = New System.Drawing.Size(70, 14)
		Me.lblDataRate.TabIndex = 66
		Me.lblDataRate.Text = "Data Rate"
		Me.lblDataRate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblB_T_Units
		'
		Me.lblB_T_Units.AutoSize = True
		Me.lblB_T_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblB_T_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblB_T_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblB_T_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblB_T_Units.Location = New System.Drawing.Point(232, 60)
		Me.lblB_T_Units.Name = "lblB_T_Units"
		Me.lblB_T_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblB_T_Units.Size = New System.Drawing.Size(33, 14)
		Me.lblB_T_Units.TabIndex = 65
		Me.lblB_T_Units.Text = "MHz"
		'
		'lblBandwidth
		'
		Me.lblBandwidth.AutoSize = True
		Me.lblBandwidth.BackColor = System.Drawing.SystemColors.Control
		Me.lblBandwidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblBandwidth.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblBandwidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblBandwidth.Location = New System.Drawing.Point(63, 62)
		Me.lblBandwidth.Name = "lblBandwidth"
		Me.lblBandwidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblBandwidth.Size = New System.Drawing.Size(74, 14)
		Me.lblBandwidth.TabIndex = 64
		Me.lblBandwidth.Text = "Bandwidth"
		Me.lblBandwidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl_f_units
		'
		Me.lbl_f_units.AutoSize = True
		Me.lbl_f_units.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_f_units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_f_units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_f_units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_f_units.Location = New System.Drawing.Point(232, 28)
		Me.lbl_f_units.Name = "lbl_f_units"
		Me.lbl_f_units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_f_units.Size = New System.Drawing.Size(32, 14)
		Me.lbl_f_units.TabIndex = 63
		Me.lbl_f_units.Text = "GHz"
		'
		'fraRecSta
		'
		Me.fraRecSta.BackColor = System.Drawing.SystemColors.Control
		Me.fraRecSta.Controls.Add(Me.cmbSta)
		Me.fraRecSta.Controls.Add(Me.fraStaNoise)
		Me.fraRecSta.Controls.Add(Me.fraStaAnt)
		Me.fraRecSta.Controls.Add(Me.cmbStaLineLossFactor)
		Me.fraRecSta.Controls.Add(Me.txt_l_Line_R)
		Me.fraRecSta.Controls.Add(Me.lblSta)
		Me.fraRecSta.Controls.Add(Me.lbl_l_Line_R_Units)
		Me.fraRecSta.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraRecSta.ForeColor = System.Drawing.Color.Brown
		Me.fraRecSta.Location = New System.Drawing.Point(662, 44)
		Me.fraRecSta.Name = "fraRecSta"
		Me.fraRecSta.Padding = New System.Windows.Forms.Padding(0)
		Me.fraRecSta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraRecSta.Size = New System.Drawing.Size(312, 672)
		Me.fraRecSta.TabIndex = 30
		Me.fraRecSta.TabStop = False
		Me.fraRecSta.Text = "Receiving Groundstation"
		'
		'cmbSta
		'
		Me.cmbSta.BackColor = System.Drawing.SystemColors.Window
		Me.cmbSta.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbSta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbSta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbSta.Location = New System.Drawing.Point(132, 25)
		Me.cmbSta.Name = "cmbSta"
		Me.cmbSta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbSta.Size = New System.Drawing.Size(150, 22)
		Me.cmbSta.TabIndex = 52
		'
		'fraStaNoise
		'
		Me.fraStaNoise.BackColor = System.Drawing.SystemColors.Control
		Me.fraStaNoise.Controls.Add(Me.cmbRecTemp)
		Me.fraStaNoise.Controls.Add(Me.optNoise_1)
		Me.fraStaNoise.Controls.Add(Me.optNoise_0)
		Me.fraStaNoise.Controls.Add(Me.txtT_Ant)
		Me.fraStaNoise.Controls.Add(Me.txtT_R)
		Me.fraStaNoise.Controls.Add(Me.lblT_Ant_90el_1)
		Me.fraStaNoise.Controls.Add(Me.lblT_Ant_90el_0)
		Me.fraStaNoise.Controls.Add(Me.lblT_Sys_R)
		Me.fraStaNoise.Controls.Add(Me.lblT_Sys_R_Units)
		Me.fraStaNoise.Controls.Add(Me.lblSysNoiseTemp)
		Me.fraStaNoise.Controls.Add(Me.lblAntNoiseTemp)
		Me.fraStaNoise.Controls.Add(Me.lblT_Ant_Units)
		Me.fraStaNoise.Controls.Add(Me.lblT_R_Units)
		Me.fraStaNoise.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraStaNoise.ForeColor = System.Drawing.Color.Brown
		Me.fraStaNoise.Location = New System.Drawing.Point(12, 82)
		Me.fraStaNoise.Name = "fraStaNoise"
		Me.fraStaNoise.Padding = New System.Windows.Forms.Padding(0)
		Me.fraStaNoise.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraStaNoise.Size = New System.Drawing.Size(285, 124)
		Me.fraStaNoise.TabIndex = 46
		Me.fraStaNoise.TabStop = False
		Me.fraStaNoise.Text = "Noise temperatures"
		'
		'cmbRecTemp
		'
		Me.cmbRecTemp.BackColor = System.Drawing.SystemColors.Window
		Me.cmbRecTemp.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbRecTemp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbRecTemp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbRecTemp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbRecTemp.Items.AddRange(New Object() {"Receiver Temperature", "Noise Figure (dB)"})
		Me.cmbRecTemp.Location = New System.Drawing.Point(13, 67)
		Me.cmbRecTemp.Name = "cmbRecTemp"
		Me.cmbRecTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbRecTemp.Size = New System.Drawing.Size(168, 22)
		Me.cmbRecTemp.TabIndex = 125
		'
		'optNoise_1
		'
		Me.optNoise_1.BackColor = System.Drawing.SystemColors.Control
		Me.optNoise_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optNoise_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optNoise_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optNoise_1.Location = New System.Drawing.Point(150, 19)
		Me.optNoise_1.Name = "optNoise_1"
		Me.optNoise_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optNoise_1.Size = New System.Drawing.Size(89, 17)
		Me.optNoise_1.TabIndex = 99
		Me.optNoise_1.TabStop = True
		Me.optNoise_1.Text = "manual"
		Me.optNoise_1.UseVisualStyleBackColor = False
		'
		'optNoise_0
		'
		Me.optNoise_0.BackColor = System.Drawing.SystemColors.Control
		Me.optNoise_0.Checked = True
		Me.optNoise_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optNoise_0.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optNoise_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optNoise_0.Location = New System.Drawing.Point(48, 19)
		Me.optNoise_0.Name = "optNoise_0"
		Me.optNoise_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optNoise_0.Size = New System.Drawing.Size(96, 17)
		Me.optNoise_0.TabIndex = 98
		Me.optNoise_0.TabStop = True
		Me.optNoise_0.Text = "automatic"
		Me.optNoise_0.UseVisualStyleBackColor = False
		'
		'txtT_Ant
		'
		Me.txtT_Ant.AcceptsReturn = True
		Me.txtT_Ant.BackColor = System.Drawing.SystemColors.Window
		Me.txtT_Ant.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtT_Ant.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtT_Ant.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtT_Ant.Location = New System.Drawing.Point(188, 45)
		Me.txtT_Ant.MaxLength = 0
		Me.txtT_Ant.Name = "txtT_Ant"
		Me.txtT_Ant.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtT_Ant.Size = New System.Drawing.Size(54, 22)
		Me.txtT_Ant.TabIndex = 48
		'
		'txtT_R
		'
		Me.txtT_R.AcceptsReturn = True
		Me.txtT_R.BackColor = System.Drawing.SystemColors.Window
		Me.txtT_R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtT_R.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtT_R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtT_R.Location = New System.Drawing.Point(188, 69)
		Me.txtT_R.MaxLength = 0
		Me.txtT_R.Name = "txtT_R"
		Me.txtT_R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtT_R.Size = New System.Drawing.Size(54, 22)
		Me.txtT_R.TabIndex = 47
		'
		'lblT_Ant_90el_1
		'
		Me.lblT_Ant_90el_1.AutoSize = True
		Me.lblT_Ant_90el_1.BackColor = System.Drawing.SystemColors.Control
		Me.lblT_Ant_90el_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblT_Ant_90el_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblT_Ant_90el_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblT_Ant_90el_1.Location = New System.Drawing.Point(111, 95)
		Me.lblT_Ant_90el_1.Name = "lblT_Ant_90el_1"
		Me.lblT_Ant_90el_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblT_Ant_90el_1.Size = New System.Drawing.Size(70, 14)
		Me.lblT_Ant_90el_1.TabIndex = 131
		Me.lblT_Ant_90el_1.Text = "(90° elev)"
		'
		'lblT_Ant_90el_0
		'
		Me.lblT_Ant_90el_0.AutoSize = True
		Me.lblT_Ant_90el_0.BackColor = System.Drawing.SystemColors.Control
		Me.lblT_Ant_90el_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblT_Ant_90el_0.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblT_Ant_90el_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblT_Ant_90el_0.Location = New System.Drawing.Point(112, 48)
		Me.lblT_Ant_90el_0.Name = "lblT_Ant_90el_0"
		Me.lblT_Ant_90el_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblT_Ant_90el_0.Size = New System.Drawing.Size(70, 14)
		Me.lblT_Ant_90el_0.TabIndex = 130
		Me.lblT_Ant_90el_0.Text = "(90° elev)"
		'
		'lblT_Sys_R
		'
		Me.lblT_Sys_R.BackColor = System.Drawing.SystemColors.Control
		Me.lblT_Sys_R.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblT_Sys_R.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblT_Sys_R.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblT_Sys_R.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblT_Sys_R.Location = New System.Drawing.Point(188, 94)
		Me.lblT_Sys_R.Name = "lblT_Sys_R"
		Me.lblT_Sys_R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblT_Sys_R.Size = New System.Drawing.Size(54, 21)
		Me.lblT_Sys_R.TabIndex = 83
		'
		'lblT_Sys_R_Units
		'
		Me.lblT_Sys_R_Units.AutoSize = True
		Me.lblT_Sys_R_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblT_Sys_R_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblT_Sys_R_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblT_Sys_R_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblT_Sys_R_Units.Location = New System.Drawing.Point(247, 95)
		Me.lblT_Sys_R_Units.Name = "lblT_Sys_R_Units"
		Me.lblT_Sys_R_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblT_Sys_R_Units.Size = New System.Drawing.Size(22, 14)
		Me.lblT_Sys_R_Units.TabIndex = 82
		Me.lblT_Sys_R_Units.Text = "°K"
		'
		'lblSysNoiseTemp
		'
		Me.lblSysNoiseTemp.AutoSize = True
		Me.lblSysNoiseTemp.BackColor = System.Drawing.SystemColors.Control
		Me.lblSysNoiseTemp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSysNoiseTemp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSysNoiseTemp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSysNoiseTemp.Location = New System.Drawing.Point(56, 95)
		Me.lblSysNoiseTemp.Name = "lblSysNoiseTemp"
		Me.lblSysNoiseTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSysNoiseTemp.Size = New System.Drawing.Size(53, 14)
		Me.lblSysNoiseTemp.TabIndex = 81
		Me.lblSysNoiseTemp.Text = "System"
		'
		'lblAntNoiseTemp
		'
		Me.lblAntNoiseTemp.AutoSize = True
		Me.lblAntNoiseTemp.BackColor = System.Drawing.SystemColors.Control
		Me.lblAntNoiseTemp.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAntNoiseTemp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAntNoiseTemp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAntNoiseTemp.Location = New System.Drawing.Point(49, 48)
		Me.lblAntNoiseTemp.Name = "lblAntNoiseTemp"
		Me.lblAntNoiseTemp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAntNoiseTemp.Size = New System.Drawing.Size(60, 14)
		Me.lblAntNoiseTemp.TabIndex = 51
		Me.lblAntNoiseTemp.Text = "Antenna"
		'
		'lblT_Ant_Units
		'
		Me.lblT_Ant_Units.AutoSize = True
		Me.lblT_Ant_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblT_Ant_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblT_Ant_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblT_Ant_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblT_Ant_Units.Location = New System.Drawing.Point(247, 47)
		Me.lblT_Ant_Units.Name = "lblT_Ant_Units"
		Me.lblT_Ant_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblT_Ant_Units.Size = New System.Drawing.Size(22, 14)
		Me.lblT_Ant_Units.TabIndex = 50
		Me.lblT_Ant_Units.Text = "°K"
		'
		'lblT_R_Units
		'
		Me.lblT_R_Units.AutoSize = True
		Me.lblT_R_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblT_R_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblT_R_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblT_R_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblT_R_Units.Location = New System.Drawing.Point(247, 71)
		Me.lblT_R_Units.Name = "lblT_R_Units"
		Me.lblT_R_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblT_R_Units.Size = New System.Drawing.Size(22, 14)
		Me.lblT_R_Units.TabIndex = 49
		Me.lblT_R_Units.Text = "°K"
		'
		'fraStaAnt
		'
		Me.fraStaAnt.BackColor = System.Drawing.SystemColors.Control
		Me.fraStaAnt.Controls.Add(Me.z_frm_1)
		Me.fraStaAnt.Controls.Add(Me.txtG_R)
		Me.fraStaAnt.Controls.Add(Me.txtPhi_3dB_R)
		Me.fraStaAnt.Controls.Add(Me.fraStaAntAttitude)
		Me.fraStaAnt.Controls.Add(Me.cmbStaAnt)
		Me.fraStaAnt.Controls.Add(Me.txtD_Ant_R)
		Me.fraStaAnt.Controls.Add(Me.txt_n_R)
		Me.fraStaAnt.Controls.Add(Me.lblStaAntType)
		Me.fraStaAnt.Controls.Add(Me.lblStaDia)
		Me.fraStaAnt.Controls.Add(Me.lblD_Ant_R_Units)
		Me.fraStaAnt.Controls.Add(Me.lblStaAntEfficiency)
		Me.fraStaAnt.Controls.Add(Me.lbl_n_R_Units)
		Me.fraStaAnt.Controls.Add(Me.lblStaAngBeamwidth)
		Me.fraStaAnt.Controls.Add(Me.lblPhi_3dB_R_Units)
		Me.fraStaAnt.Controls.Add(Me.lblStaAntGain)
		Me.fraStaAnt.Controls.Add(Me.lblG_R_Units)
		Me.fraStaAnt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraStaAnt.ForeColor = System.Drawing.Color.Brown
		Me.fraStaAnt.Location = New System.Drawing.Point(16, 212)
		Me.fraStaAnt.Name = "fraStaAnt"
		Me.fraStaAnt.Padding = New System.Windows.Forms.Padding(0)
		Me.fraStaAnt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraStaAnt.Size = New System.Drawing.Size(281, 446)
		Me.fraStaAnt.TabIndex = 33
		Me.fraStaAnt.TabStop = False
		Me.fraStaAnt.Text = "Antenna"
		'
		'z_frm_1
		'
		Me.z_frm_1.BackColor = System.Drawing.SystemColors.Control
		Me.z_frm_1.Controls.Add(Me.cmdStaAntPattern)
		Me.z_frm_1.Controls.Add(Me.imgStaAntType)
		Me.z_frm_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.z_frm_1.ForeColor = System.Drawing.Color.Brown
		Me.z_frm_1.Location = New System.Drawing.Point(16, 102)
		Me.z_frm_1.Name = "z_frm_1"
		Me.z_frm_1.Padding = New System.Windows.Forms.Padding(0)
		Me.z_frm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.z_frm_1.Size = New System.Drawing.Size(249, 149)
		Me.z_frm_1.TabIndex = 128
		Me.z_frm_1.TabStop = False
		Me.z_frm_1.Text = "Pattern"
		'
		'cmdStaAntPattern
		'
		Me.cmdStaAntPattern.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStaAntPattern.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStaAntPattern.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStaAntPattern.Location = New System.Drawing.Point(100, 60)
		Me.cmdStaAntPattern.Name = "cmdStaAntPattern"
		Me.cmdStaAntPattern.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStaAntPattern.Size = New System.Drawing.Size(57, 33)
		Me.cmdStaAntPattern.TabIndex = 129
		Me.cmdStaAntPattern.Text = "Show"
		Me.cmdStaAntPattern.UseVisualStyleBackColor = False
		Me.cmdStaAntPattern.Visible = False
		'
		'imgStaAntType
		'
		Me.imgStaAntType.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgStaAntType.Location = New System.Drawing.Point(8, 16)
		Me.imgStaAntType.Name = "imgStaAntType"
		Me.imgStaAntType.Size = New System.Drawing.Size(235, 125)
		Me.imgStaAntType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.imgStaAntType.TabIndex = 130
		Me.imgStaAntType.TabStop = False
		'
		'txtG_R
		'
		Me.txtG_R.AcceptsReturn = True
		Me.txtG_R.BackColor = System.Drawing.SystemColors.Window
		Me.txtG_R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtG_R.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtG_R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtG_R.Location = New System.Drawing.Point(143, 282)
		Me.txtG_R.MaxLength = 0
		Me.txtG_R.Name = "txtG_R"
		Me.txtG_R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtG_R.Size = New System.Drawing.Size(65, 22)
		Me.txtG_R.TabIndex = 109
		'
		'txtPhi_3dB_R
		'
		Me.txtPhi_3dB_R.AcceptsReturn = True
		Me.txtPhi_3dB_R.BackColor = System.Drawing.SystemColors.Window
		Me.txtPhi_3dB_R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPhi_3dB_R.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPhi_3dB_R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPhi_3dB_R.Location = New System.Drawing.Point(143, 257)
		Me.txtPhi_3dB_R.MaxLength = 0
		Me.txtPhi_3dB_R.Name = "txtPhi_3dB_R"
		Me.txtPhi_3dB_R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPhi_3dB_R.Size = New System.Drawing.Size(65, 22)
		Me.txtPhi_3dB_R.TabIndex = 108
		'
		'fraStaAntAttitude
		'
		Me.fraStaAntAttitude.BackColor = System.Drawing.SystemColors.Control
		Me.fraStaAntAttitude.Controls.Add(Me.cmbStaDepError)
		Me.fraStaAntAttitude.Controls.Add(Me.optStaAntAttitude_2)
		Me.fraStaAntAttitude.Controls.Add(Me.optStaAntAttitude_1)
		Me.fraStaAntAttitude.Controls.Add(Me.optStaAntAttitude_0)
		Me.fraStaAntAttitude.Controls.Add(Me.txtStaDepError)
		Me.fraStaAntAttitude.Controls.Add(Me.lblStaDepError_Units)
		Me.fraStaAntAttitude.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraStaAntAttitude.ForeColor = System.Drawing.Color.Brown
		Me.fraStaAntAttitude.Location = New System.Drawing.Point(16, 312)
		Me.fraStaAntAttitude.Name = "fraStaAntAttitude"
		Me.fraStaAntAttitude.Padding = New System.Windows.Forms.Padding(0)
		Me.fraStaAntAttitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraStaAntAttitude.Size = New System.Drawing.Size(250, 123)
		Me.fraStaAntAttitude.TabIndex = 100
		Me.fraStaAntAttitude.TabStop = False
		Me.fraStaAntAttitude.Text = "Antenna pointing"
		'
		'cmbStaDepError
		'
		Me.cmbStaDepError.BackColor = System.Drawing.SystemColors.Window
		Me.cmbStaDepError.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbStaDepError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStaDepError.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbStaDepError.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbStaDepError.Items.AddRange(New Object() {"Depointing Error", "Depointing Loss"})
		Me.cmbStaDepError.Location = New System.Drawing.Point(16, 88)
		Me.cmbStaDepError.Name = "cmbStaDepError"
		Me.cmbStaDepError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbStaDepError.Size = New System.Drawing.Size(136, 22)
		Me.cmbStaDepError.TabIndex = 111
		'
		'optStaAntAttitude_2
		'
		Me.optStaAntAttitude_2.BackColor = System.Drawing.SystemColors.Control
		Me.optStaAntAttitude_2.Checked = True
		Me.optStaAntAttitude_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optStaAntAttitude_2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optStaAntAttitude_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStaAntAttitude_2.Location = New System.Drawing.Point(16, 41)
		Me.optStaAntAttitude_2.Name = "optStaAntAttitude_2"
		Me.optStaAntAttitude_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optStaAntAttitude_2.Size = New System.Drawing.Size(201, 16)
		Me.optStaAntAttitude_2.TabIndex = 104
		Me.optStaAntAttitude_2.TabStop = True
		Me.optStaAntAttitude_2.Text = "Towards Satellite"
		Me.optStaAntAttitude_2.UseVisualStyleBackColor = False
		'
		'optStaAntAttitude_1
		'
		Me.optStaAntAttitude_1.BackColor = System.Drawing.SystemColors.Control
		Me.optStaAntAttitude_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optStaAntAttitude_1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optStaAntAttitude_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStaAntAttitude_1.Location = New System.Drawing.Point(16, 61)
		Me.optStaAntAttitude_1.Name = "optStaAntAttitude_1"
		Me.optStaAntAttitude_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optStaAntAttitude_1.Size = New System.Drawing.Size(219, 17)
		Me.optStaAntAttitude_1.TabIndex = 103
		Me.optStaAntAttitude_1.TabStop = True
		Me.optStaAntAttitude_1.Text = "Fixed relative to Earth"
		Me.optStaAntAttitude_1.UseVisualStyleBackColor = False
		'
		'optStaAntAttitude_0
		'
		Me.optStaAntAttitude_0.BackColor = System.Drawing.SystemColors.Control
		Me.optStaAntAttitude_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optStaAntAttitude_0.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optStaAntAttitude_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optStaAntAttitude_0.Location = New System.Drawing.Point(16, 21)
		Me.optStaAntAttitude_0.Name = "optStaAntAttitude_0"
		Me.optStaAntAttitude_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optStaAntAttitude_0.Size = New System.Drawing.Size(206, 17)
		Me.optStaAntAttitude_0.TabIndex = 102
		Me.optStaAntAttitude_0.TabStop = True
		Me.optStaAntAttitude_0.Text = "Towards Zenith"
		Me.optStaAntAttitude_0.UseVisualStyleBackColor = False
		'
		'txtStaDepError
		'
		Me.txtStaDepError.AcceptsReturn = True
		Me.txtStaDepError.BackColor = System.Drawing.SystemColors.Window
		Me.txtStaDepError.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtStaDepError.Enabled = False
		Me.txtStaDepError.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtStaDepError.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtStaDepError.Location = New System.Drawing.Point(158, 88)
		Me.txtStaDepError.MaxLength = 0
		Me.txtStaDepError.Name = "txtStaDepError"
		Me.txtStaDepError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtStaDepError.Size = New System.Drawing.Size(51, 22)
		Me.txtStaDepError.TabIndex = 101
		'
		'lblStaDepError_Units
		'
		Me.lblStaDepError_Units.AutoSize = True
		Me.lblStaDepError_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblStaDepError_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStaDepError_Units.Enabled = False
		Me.lblStaDepError_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStaDepError_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStaDepError_Units.Location = New System.Drawing.Point(212, 92)
		Me.lblStaDepError_Units.Name = "lblStaDepError_Units"
		Me.lblStaDepError_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStaDepError_Units.Size = New System.Drawing.Size(31, 14)
		Me.lblStaDepError_Units.TabIndex = 105
		Me.lblStaDepError_Units.Text = "deg"
		'
		'cmbStaAnt
		'
		Me.cmbStaAnt.BackColor = System.Drawing.SystemColors.Window
		Me.cmbStaAnt.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbStaAnt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStaAnt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbStaAnt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbStaAnt.Items.AddRange(New Object() {"Circular Parabolic", "Horn", "Helix", "Dipole 1/2 Wave", "Vertical Whip 1/4 Wave", "Patch", "Manual", "Yagi"})
		Me.cmbStaAnt.Location = New System.Drawing.Point(85, 25)
		Me.cmbStaAnt.Name = "cmbStaAnt"
		Me.cmbStaAnt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbStaAnt.Size = New System.Drawing.Size(180, 22)
		Me.cmbStaAnt.TabIndex = 36
		'
		'txtD_Ant_R
		'
		Me.txtD_Ant_R.AcceptsReturn = True
		Me.txtD_Ant_R.BackColor = System.Drawing.SystemColors.Window
		Me.txtD_Ant_R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtD_Ant_R.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtD_Ant_R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtD_Ant_R.Location = New System.Drawing.Point(84, 52)
		Me.txtD_Ant_R.MaxLength = 0
		Me.txtD_Ant_R.Name = "txtD_Ant_R"
		Me.txtD_Ant_R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtD_Ant_R.Size = New System.Drawing.Size(89, 22)
		Me.txtD_Ant_R.TabIndex = 35
		'
		'txt_n_R
		'
		Me.txt_n_R.AcceptsReturn = True
		Me.txt_n_R.BackColor = System.Drawing.SystemColors.Window
		Me.txt_n_R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_n_R.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txt_n_R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_n_R.Location = New System.Drawing.Point(85, 78)
		Me.txt_n_R.MaxLength = 0
		Me.txt_n_R.Name = "txt_n_R"
		Me.txt_n_R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_n_R.Size = New System.Drawing.Size(89, 22)
		Me.txt_n_R.TabIndex = 34
		'
		'lblStaAntType
		'
		Me.lblStaAntType.AutoSize = True
		Me.lblStaAntType.BackColor = System.Drawing.SystemColors.Control
		Me.lblStaAntType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStaAntType.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStaAntType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStaAntType.Location = New System.Drawing.Point(40, 28)
		Me.lblStaAntType.Name = "lblStaAntType"
		Me.lblStaAntType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStaAntType.Size = New System.Drawing.Size(37, 14)
		Me.lblStaAntType.TabIndex = 45
		Me.lblStaAntType.Text = "Type"
		Me.lblStaAntType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblStaDia
		'
		Me.lblStaDia.BackColor = System.Drawing.SystemColors.Control
		Me.lblStaDia.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStaDia.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStaDia.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStaDia.Location = New System.Drawing.Point(13, 55)
		Me.lblStaDia.Name = "lblStaDia"
		Me.lblStaDia.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStaDia.Size = New System.Drawing.Size(64, 14)
		Me.lblStaDia.TabIndex = 44
		Me.lblStaDia.Text = "Diameter"
		Me.lblStaDia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblD_Ant_R_Units
		'
		Me.lblD_Ant_R_Units.AutoSize = True
		Me.lblD_Ant_R_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblD_Ant_R_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblD_Ant_R_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblD_Ant_R_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblD_Ant_R_Units.Location = New System.Drawing.Point(179, 55)
		Me.lblD_Ant_R_Units.Name = "lblD_Ant_R_Units"
		Me.lblD_Ant_R_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblD_Ant_R_Units.Size = New System.Drawing.Size(18, 14)
		Me.lblD_Ant_R_Units.TabIndex = 43
		Me.lblD_Ant_R_Units.Text = "m"
		'
		'lblStaAntEfficiency
		'
		Me.lblStaAntEfficiency.BackColor = System.Drawing.SystemColors.Control
		Me.lblStaAntEfficiency.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStaAntEfficiency.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStaAntEfficiency.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStaAntEfficiency.Location = New System.Drawing.Point(13, 81)
		Me.lblStaAntEfficiency.Name = "lblStaAntEfficiency"
		Me.lblStaAntEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStaAntEfficiency.Size = New System.Drawing.Size(64, 14)
		Me.lblStaAntEfficiency.TabIndex = 42
		Me.lblStaAntEfficiency.Text = "Efficiency"
		Me.lblStaAntEfficiency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl_n_R_Units
		'
		Me.lbl_n_R_Units.AutoSize = True
		Me.lbl_n_R_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_n_R_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_n_R_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_n_R_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_n_R_Units.Location = New System.Drawing.Point(180, 81)
		Me.lbl_n_R_Units.Name = "lbl_n_R_Units"
		Me.lbl_n_R_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_n_R_Units.Size = New System.Drawing.Size(18, 14)
		Me.lbl_n_R_Units.TabIndex = 41
		Me.lbl_n_R_Units.Text = "m"
		'
		'lblStaAngBeamwidth
		'
		Me.lblStaAngBeamwidth.AutoSize = True
		Me.lblStaAngBeamwidth.BackColor = System.Drawing.SystemColors.Control
		Me.lblStaAngBeamwidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStaAngBeamwidth.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStaAngBeamwidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStaAngBeamwidth.Location = New System.Drawing.Point(13, 261)
		Me.lblStaAngBeamwidth.Name = "lblStaAngBeamwidth"
		Me.lblStaAngBeamwidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStaAngBeamwidth.Size = New System.Drawing.Size(129, 14)
		Me.lblStaAngBeamwidth.TabIndex = 40
		Me.lblStaAngBeamwidth.Text = "Angular Beamwidth"
		'
		'lblPhi_3dB_R_Units
		'
		Me.lblPhi_3dB_R_Units.AutoSize = True
		Me.lblPhi_3dB_R_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblPhi_3dB_R_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPhi_3dB_R_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPhi_3dB_R_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPhi_3dB_R_Units.Location = New System.Drawing.Point(214, 260)
		Me.lblPhi_3dB_R_Units.Name = "lblPhi_3dB_R_Units"
		Me.lblPhi_3dB_R_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPhi_3dB_R_Units.Size = New System.Drawing.Size(31, 14)
		Me.lblPhi_3dB_R_Units.TabIndex = 39
		Me.lblPhi_3dB_R_Units.Text = "deg"
		'
		'lblStaAntGain
		'
		Me.lblStaAntGain.AutoSize = True
		Me.lblStaAntGain.BackColor = System.Drawing.SystemColors.Control
		Me.lblStaAntGain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblStaAntGain.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblStaAntGain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblStaAntGain.Location = New System.Drawing.Point(45, 285)
		Me.lblStaAntGain.Name = "lblStaAntGain"
		Me.lblStaAntGain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblStaAntGain.Size = New System.Drawing.Size(92, 14)
		Me.lblStaAntGain.TabIndex = 38
		Me.lblStaAntGain.Text = "Antenna Gain"
		'
		'lblG_R_Units
		'
		Me.lblG_R_Units.AutoSize = True
		Me.lblG_R_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblG_R_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblG_R_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblG_R_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblG_R_Units.Location = New System.Drawing.Point(214, 285)
		Me.lblG_R_Units.Name = "lblG_R_Units"
		Me.lblG_R_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblG_R_Units.Size = New System.Drawing.Size(23, 14)
		Me.lblG_R_Units.TabIndex = 37
		Me.lblG_R_Units.Text = "dB"
		'
		'cmbStaLineLossFactor
		'
		Me.cmbStaLineLossFactor.BackColor = System.Drawing.SystemColors.Window
		Me.cmbStaLineLossFactor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbStaLineLossFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbStaLineLossFactor.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbStaLineLossFactor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbStaLineLossFactor.Items.AddRange(New Object() {"Line Loss Factor", "Line Loss (dB)"})
		Me.cmbStaLineLossFactor.Location = New System.Drawing.Point(23, 54)
		Me.cmbStaLineLossFactor.Name = "cmbStaLineLossFactor"
		Me.cmbStaLineLossFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbStaLineLossFactor.Size = New System.Drawing.Size(161, 22)
		Me.cmbStaLineLossFactor.TabIndex = 32
		'
		'txt_l_Line_R
		'
		Me.txt_l_Line_R.AcceptsReturn = True
		Me.txt_l_Line_R.BackColor = System.Drawing.SystemColors.Window
		Me.txt_l_Line_R.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_l_Line_R.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txt_l_Line_R.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_l_Line_R.Location = New System.Drawing.Point(190, 54)
		Me.txt_l_Line_R.MaxLength = 0
		Me.txt_l_Line_R.Name = "txt_l_Line_R"
		Me.txt_l_Line_R.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_l_Line_R.Size = New System.Drawing.Size(59, 22)
		Me.txt_l_Line_R.TabIndex = 31
		'
		'lblSta
		'
		Me.lblSta.AutoSize = True
		Me.lblSta.BackColor = System.Drawing.SystemColors.Control
		Me.lblSta.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSta.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSta.Location = New System.Drawing.Point(29, 28)
		Me.lblSta.Name = "lblSta"
		Me.lblSta.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSta.Size = New System.Drawing.Size(97, 14)
		Me.lblSta.TabIndex = 54
		Me.lblSta.Text = "Groundstation"
		'
		'lbl_l_Line_R_Units
		'
		Me.lbl_l_Line_R_Units.AutoSize = True
		Me.lbl_l_Line_R_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_l_Line_R_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_l_Line_R_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_l_Line_R_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_l_Line_R_Units.Location = New System.Drawing.Point(252, 59)
		Me.lbl_l_Line_R_Units.Name = "lbl_l_Line_R_Units"
		Me.lbl_l_Line_R_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_l_Line_R_Units.Size = New System.Drawing.Size(23, 14)
		Me.lbl_l_Line_R_Units.TabIndex = 53
		Me.lbl_l_Line_R_Units.Text = "dB"
		'
		'fraTransSat
		'
		Me.fraTransSat.BackColor = System.Drawing.SystemColors.Control
		Me.fraTransSat.Controls.Add(Me.cmbSat)
		Me.fraTransSat.Controls.Add(Me.cmbTransPower)
		Me.fraTransSat.Controls.Add(Me.txtP_T)
		Me.fraTransSat.Controls.Add(Me.cmbSatLineLossFactor)
		Me.fraTransSat.Controls.Add(Me.txt_l_line_T)
		Me.fraTransSat.Controls.Add(Me.fraSatAnt)
		Me.fraTransSat.Controls.Add(Me.lblEIRP_Unit)
		Me.fraTransSat.Controls.Add(Me.lblEIRP)
		Me.fraTransSat.Controls.Add(Me.lblEffIsoRadPow)
		Me.fraTransSat.Controls.Add(Me.lblSat)
		Me.fraTransSat.Controls.Add(Me.lblP_T_Units)
		Me.fraTransSat.Controls.Add(Me.lbl_l_line_T_Units)
		Me.fraTransSat.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraTransSat.ForeColor = System.Drawing.Color.Brown
		Me.fraTransSat.Location = New System.Drawing.Point(21, 44)
		Me.fraTransSat.Name = "fraTransSat"
		Me.fraTransSat.Padding = New System.Windows.Forms.Padding(0)
		Me.fraTransSat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraTransSat.Size = New System.Drawing.Size(314, 671)
		Me.fraTransSat.TabIndex = 5
		Me.fraTransSat.TabStop = False
		Me.fraTransSat.Text = "Transmitting Satellite"
		'
		'cmbSat
		'
		Me.cmbSat.BackColor = System.Drawing.SystemColors.Window
		Me.cmbSat.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbSat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbSat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbSat.Location = New System.Drawing.Point(116, 25)
		Me.cmbSat.Name = "cmbSat"
		Me.cmbSat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbSat.Size = New System.Drawing.Size(141, 22)
		Me.cmbSat.TabIndex = 26
		'
		'cmbTransPower
		'
		Me.cmbTransPower.BackColor = System.Drawing.SystemColors.Window
		Me.cmbTransPower.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbTransPower.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTransPower.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbTransPower.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbTransPower.Items.AddRange(New Object() {"Transmitter Power", "Transmitter Power (dBW)"})
		Me.cmbTransPower.Location = New System.Drawing.Point(16, 64)
		Me.cmbTransPower.Name = "cmbTransPower"
		Me.cmbTransPower.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbTransPower.Size = New System.Drawing.Size(192, 22)
		Me.cmbTransPower.TabIndex = 25
		'
		'txtP_T
		'
		Me.txtP_T.AcceptsReturn = True
		Me.txtP_T.BackColor = System.Drawing.SystemColors.Window
		Me.txtP_T.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtP_T.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtP_T.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtP_T.Location = New System.Drawing.Point(214, 65)
		Me.txtP_T.MaxLength = 0
		Me.txtP_T.Name = "txtP_T"
		Me.txtP_T.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtP_T.Size = New System.Drawing.Size(58, 22)
		Me.txtP_T.TabIndex = 24
		'
		'cmbSatLineLossFactor
		'
		Me.cmbSatLineLossFactor.BackColor = System.Drawing.SystemColors.Window
		Me.cmbSatLineLossFactor.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbSatLineLossFactor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSatLineLossFactor.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbSatLineLossFactor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbSatLineLossFactor.Items.AddRange(New Object() {"Line Loss Factor", "Line Loss (dB)"})
		Me.cmbSatLineLossFactor.Location = New System.Drawing.Point(16, 96)
		Me.cmbSatLineLossFactor.Name = "cmbSatLineLossFactor"
		Me.cmbSatLineLossFactor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbSatLineLossFactor.Size = New System.Drawing.Size(192, 22)
		Me.cmbSatLineLossFactor.TabIndex = 23
		'
		'txt_l_line_T
		'
		Me.txt_l_line_T.AcceptsReturn = True
		Me.txt_l_line_T.BackColor = System.Drawing.SystemColors.Window
		Me.txt_l_line_T.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_l_line_T.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txt_l_line_T.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_l_line_T.Location = New System.Drawing.Point(214, 96)
		Me.txt_l_line_T.MaxLength = 0
		Me.txt_l_line_T.Name = "txt_l_line_T"
		Me.txt_l_line_T.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_l_line_T.Size = New System.Drawing.Size(58, 22)
		Me.txt_l_line_T.TabIndex = 22
		'
		'fraSatAnt
		'
		Me.fraSatAnt.BackColor = System.Drawing.SystemColors.Control
		Me.fraSatAnt.Controls.Add(Me.z_frm_0)
		Me.fraSatAnt.Controls.Add(Me.txtG_T)
		Me.fraSatAnt.Controls.Add(Me.txtPhi_3dB_T)
		Me.fraSatAnt.Controls.Add(Me.cmbSatAnt)
		Me.fraSatAnt.Controls.Add(Me.txtD_Ant_T)
		Me.fraSatAnt.Controls.Add(Me.txt_n_T)
		Me.fraSatAnt.Controls.Add(Me.fraSatAntAttitude)
		Me.fraSatAnt.Controls.Add(Me.lblAntType)
		Me.fraSatAnt.Controls.Add(Me.lblSatDia)
		Me.fraSatAnt.Controls.Add(Me.lblD_T_Units)
		Me.fraSatAnt.Controls.Add(Me.lblSatAntEfficiency)
		Me.fraSatAnt.Controls.Add(Me.lbl_n_T_Units)
		Me.fraSatAnt.Controls.Add(Me.lblSatAngBeamwidth)
		Me.fraSatAnt.Controls.Add(Me.lblPhi_3dB_T_Units)
		Me.fraSatAnt.Controls.Add(Me.lblSatAntGain)
		Me.fraSatAnt.Controls.Add(Me.lblG_T_Units)
		Me.fraSatAnt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.fraSatAnt.ForeColor = System.Drawing.Color.Brown
		Me.fraSatAnt.Location = New System.Drawing.Point(16, 160)
		Me.fraSatAnt.Name = "fraSatAnt"
		Me.fraSatAnt.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSatAnt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSatAnt.Size = New System.Drawing.Size(279, 498)
		Me.fraSatAnt.TabIndex = 6
		Me.fraSatAnt.TabStop = False
		Me.fraSatAnt.Text = "Satellite Antenna"
		'
		'z_frm_0
		'
		Me.z_frm_0.BackColor = System.Drawing.SystemColors.Control
		Me.z_frm_0.Controls.Add(Me.cmdSatAntPattern)
		Me.z_frm_0.Controls.Add(Me.imgSatAntType)
		Me.z_frm_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.z_frm_0.ForeColor = System.Drawing.Color.Brown
		Me.z_frm_0.Location = New System.Drawing.Point(8, 110)
		Me.z_frm_0.Name = "z_frm_0"
		Me.z_frm_0.Padding = New System.Windows.Forms.Padding(0)
		Me.z_frm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.z_frm_0.Size = New System.Drawing.Size(253, 149)
		Me.z_frm_0.TabIndex = 126
		Me.z_frm_0.TabStop = False
		Me.z_frm_0.Text = "Pattern"
		'
		'cmdSatAntPattern
		'
		Me.cmdSatAntPattern.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSatAntPattern.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSatAntPattern.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSatAntPattern.Location = New System.Drawing.Point(92, 52)
		Me.cmdSatAntPattern.Name = "cmdSatAntPattern"
		Me.cmdSatAntPattern.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSatAntPattern.Size = New System.Drawing.Size(57, 33)
		Me.cmdSatAntPattern.TabIndex = 127
		Me.cmdSatAntPattern.Text = "Show"
		Me.cmdSatAntPattern.UseVisualStyleBackColor = False
		Me.cmdSatAntPattern.Visible = False
		'
		'imgSatAntType
		'
		Me.imgSatAntType.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgSatAntType.Location = New System.Drawing.Point(8, 16)
		Me.imgSatAntType.Name = "imgSatAntType"
		Me.imgSatAntType.Size = New System.Drawing.Size(235, 125)
		Me.imgSatAntType.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.imgSatAntType.TabIndex = 128
		Me.imgSatAntType.TabStop = False
		'
		'txtG_T
		'
		Me.txtG_T.AcceptsReturn = True
		Me.txtG_T.BackColor = System.Drawing.SystemColors.Window
		Me.txtG_T.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtG_T.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtG_T.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtG_T.Location = New System.Drawing.Point(144, 296)
		Me.txtG_T.MaxLength = 0
		Me.txtG_T.Name = "txtG_T"
		Me.txtG_T.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtG_T.Size = New System.Drawing.Size(65, 22)
		Me.txtG_T.TabIndex = 107
		Me.txtG_T.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'txtPhi_3dB_T
		'
		Me.txtPhi_3dB_T.AcceptsReturn = True
		Me.txtPhi_3dB_T.BackColor = System.Drawing.SystemColors.Window
		Me.txtPhi_3dB_T.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPhi_3dB_T.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPhi_3dB_T.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPhi_3dB_T.Location = New System.Drawing.Point(144, 265)
		Me.txtPhi_3dB_T.MaxLength = 0
		Me.txtPhi_3dB_T.Name = "txtPhi_3dB_T"
		Me.txtPhi_3dB_T.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPhi_3dB_T.Size = New System.Drawing.Size(65, 22)
		Me.txtPhi_3dB_T.TabIndex = 106
		Me.txtPhi_3dB_T.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmbSatAnt
		'
		Me.cmbSatAnt.BackColor = System.Drawing.SystemColors.Window
		Me.cmbSatAnt.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbSatAnt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSatAnt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbSatAnt.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbSatAnt.Items.AddRange(New Object() {"Circular Parabolic", "Horn", "Helix", "Dipole 1/2 Wave", "Vertical Whip 1/4 Wave", "Patch", "Manual", "Yagi"})
		Me.cmbSatAnt.Location = New System.Drawing.Point(81, 24)
		Me.cmbSatAnt.Name = "cmbSatAnt"
		Me.cmbSatAnt.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbSatAnt.Size = New System.Drawing.Size(180, 22)
		Me.cmbSatAnt.TabIndex = 12
		'
		'txtD_Ant_T
		'
		Me.txtD_Ant_T.AcceptsReturn = True
		Me.txtD_Ant_T.BackColor = System.Drawing.SystemColors.Window
		Me.txtD_Ant_T.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtD_Ant_T.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtD_Ant_T.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtD_Ant_T.Location = New System.Drawing.Point(81, 52)
		Me.txtD_Ant_T.MaxLength = 0
		Me.txtD_Ant_T.Name = "txtD_Ant_T"
		Me.txtD_Ant_T.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtD_Ant_T.Size = New System.Drawing.Size(81, 22)
		Me.txtD_Ant_T.TabIndex = 11
		'
		'txt_n_T
		'
		Me.txt_n_T.AcceptsReturn = True
		Me.txt_n_T.BackColor = System.Drawing.SystemColors.Window
		Me.txt_n_T.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_n_T.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txt_n_T.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_n_T.Location = New System.Drawing.Point(81, 80)
		Me.txt_n_T.MaxLength = 0
		Me.txt_n_T.Name = "txt_n_T"
		Me.txt_n_T.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_n_T.Size = New System.Drawing.Size(81, 22)
		Me.txt_n_T.TabIndex = 10
		'
		'fraSatAntAttitude
		'
		Me.fraSatAntAttitude.BackColor = System.Drawing.SystemColors.Control
		Me.fraSatAntAttitude.Controls.Add(Me.cmdMount)
		Me.fraSatAntAttitude.Controls.Add(Me.optSatAntAttitude_2)
		Me.fraSatAntAttitude.Controls.Add(Me.optSatAntAttitude_1)
		Me.fraSatAntAttitude.Controls.Add(Me.optSatAntAttitude_0)
		Me.fraSatAntAttitude.Controls.Add(Me.cmbSatDepError)
		Me.fraSatAntAttitude.Controls.Add(Me.txtSatDepError)
		Me.fraSatAntAttitude.Controls.Add(Me.lblSatDepError_Units)
		Me.fraSatAntAttitude.ForeColor = System.Drawing.Color.Brown
		Me.fraSatAntAttitude.Location = New System.Drawing.Point(12, 324)
		Me.fraSatAntAttitude.Name = "fraSatAntAttitude"
		Me.fraSatAntAttitude.Padding = New System.Windows.Forms.Padding(0)
		Me.fraSatAntAttitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraSatAntAttitude.Size = New System.Drawing.Size(249, 163)
		Me.fraSatAntAttitude.TabIndex = 7
		Me.fraSatAntAttitude.TabStop = False
		Me.fraSatAntAttitude.Text = "Antenna pointing"
		'
		'cmdMount
		'
		Me.cmdMount.BackColor = System.Drawing.SystemColors.Control
		Me.cmdMount.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdMount.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdMount.Location = New System.Drawing.Point(36, 124)
		Me.cmdMount.Name = "cmdMount"
		Me.cmdMount.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdMount.Size = New System.Drawing.Size(168, 29)
		Me.cmdMount.TabIndex = 135
		Me.cmdMount.Text = "Mount Antenna"
		Me.cmdMount.UseVisualStyleBackColor = False
		'
		'optSatAntAttitude_2
		'
		Me.optSatAntAttitude_2.BackColor = System.Drawing.SystemColors.Control
		Me.optSatAntAttitude_2.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSatAntAttitude_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSatAntAttitude_2.Location = New System.Drawing.Point(21, 67)
		Me.optSatAntAttitude_2.Name = "optSatAntAttitude_2"
		Me.optSatAntAttitude_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSatAntAttitude_2.Size = New System.Drawing.Size(195, 18)
		Me.optSatAntAttitude_2.TabIndex = 134
		Me.optSatAntAttitude_2.TabStop = True
		Me.optSatAntAttitude_2.Text = "Towards Groundstation"
		Me.optSatAntAttitude_2.UseVisualStyleBackColor = False
		'
		'optSatAntAttitude_1
		'
		Me.optSatAntAttitude_1.BackColor = System.Drawing.SystemColors.Control
		Me.optSatAntAttitude_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSatAntAttitude_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSatAntAttitude_1.Location = New System.Drawing.Point(21, 44)
		Me.optSatAntAttitude_1.Name = "optSatAntAttitude_1"
		Me.optSatAntAttitude_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSatAntAttitude_1.Size = New System.Drawing.Size(208, 20)
		Me.optSatAntAttitude_1.TabIndex = 133
		Me.optSatAntAttitude_1.TabStop = True
		Me.optSatAntAttitude_1.Text = "Towards Earth Center"
		Me.optSatAntAttitude_1.UseVisualStyleBackColor = False
		'
		'optSatAntAttitude_0
		'
		Me.optSatAntAttitude_0.BackColor = System.Drawing.SystemColors.Control
		Me.optSatAntAttitude_0.Checked = True
		Me.optSatAntAttitude_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.optSatAntAttitude_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optSatAntAttitude_0.Location = New System.Drawing.Point(21, 21)
		Me.optSatAntAttitude_0.Name = "optSatAntAttitude_0"
		Me.optSatAntAttitude_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.optSatAntAttitude_0.Size = New System.Drawing.Size(208, 21)
		Me.optSatAntAttitude_0.TabIndex = 132
		Me.optSatAntAttitude_0.TabStop = True
		Me.optSatAntAttitude_0.Text = "Fixed relative to Satellite"
		Me.optSatAntAttitude_0.UseVisualStyleBackColor = False
		'
		'cmbSatDepError
		'
		Me.cmbSatDepError.BackColor = System.Drawing.SystemColors.Window
		Me.cmbSatDepError.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbSatDepError.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbSatDepError.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmbSatDepError.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbSatDepError.Items.AddRange(New Object() {"Depointing Error", "Depointing Loss"})
		Me.cmbSatDepError.Location = New System.Drawing.Point(13, 91)
		Me.cmbSatDepError.Name = "cmbSatDepError"
		Me.cmbSatDepError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbSatDepError.Size = New System.Drawing.Size(113, 22)
		Me.cmbSatDepError.TabIndex = 110
		Me.cmbSatDepError.Visible = False
		'
		'txtSatDepError
		'
		Me.txtSatDepError.AcceptsReturn = True
		Me.txtSatDepError.BackColor = System.Drawing.SystemColors.Window
		Me.txtSatDepError.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSatDepError.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSatDepError.Location = New System.Drawing.Point(132, 91)
		Me.txtSatDepError.MaxLength = 0
		Me.txtSatDepError.Name = "txtSatDepError"
		Me.txtSatDepError.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSatDepError.Size = New System.Drawing.Size(72, 23)
		Me.txtSatDepError.TabIndex = 8
		Me.txtSatDepError.Visible = False
		'
		'lblSatDepError_Units
		'
		Me.lblSatDepError_Units.AutoSize = True
		Me.lblSatDepError_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblSatDepError_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSatDepError_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSatDepError_Units.Location = New System.Drawing.Point(207, 94)
		Me.lblSatDepError_Units.Name = "lblSatDepError_Units"
		Me.lblSatDepError_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSatDepError_Units.Size = New System.Drawing.Size(32, 16)
		Me.lblSatDepError_Units.TabIndex = 9
		Me.lblSatDepError_Units.Text = "deg"
		Me.lblSatDepError_Units.Visible = False
		'
		'lblAntType
		'
		Me.lblAntType.AutoSize = True
		Me.lblAntType.BackColor = System.Drawing.SystemColors.Control
		Me.lblAntType.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAntType.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAntType.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAntType.Location = New System.Drawing.Point(38, 27)
		Me.lblAntType.Name = "lblAntType"
		Me.lblAntType.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAntType.Size = New System.Drawing.Size(37, 14)
		Me.lblAntType.TabIndex = 21
		Me.lblAntType.Text = "Type"
		Me.lblAntType.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblSatDia
		'
		Me.lblSatDia.BackColor = System.Drawing.SystemColors.Control
		Me.lblSatDia.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSatDia.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSatDia.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSatDia.Location = New System.Drawing.Point(11, 55)
		Me.lblSatDia.Name = "lblSatDia"
		Me.lblSatDia.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSatDia.Size = New System.Drawing.Size(64, 14)
		Me.lblSatDia.TabIndex = 20
		Me.lblSatDia.Text = "Diameter"
		Me.lblSatDia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lblD_T_Units
		'
		Me.lblD_T_Units.AutoSize = True
		Me.lblD_T_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblD_T_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblD_T_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblD_T_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblD_T_Units.Location = New System.Drawing.Point(168, 55)
		Me.lblD_T_Units.Name = "lblD_T_Units"
		Me.lblD_T_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblD_T_Units.Size = New System.Drawing.Size(18, 14)
		Me.lblD_T_Units.TabIndex = 19
		Me.lblD_T_Units.Text = "m"
		'
		'lblSatAntEfficiency
		'
		Me.lblSatAntEfficiency.BackColor = System.Drawing.SystemColors.Control
		Me.lblSatAntEfficiency.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSatAntEfficiency.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSatAntEfficiency.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSatAntEfficiency.Location = New System.Drawing.Point(11, 83)
		Me.lblSatAntEfficiency.Name = "lblSatAntEfficiency"
		Me.lblSatAntEfficiency.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSatAntEfficiency.Size = New System.Drawing.Size(64, 14)
		Me.lblSatAntEfficiency.TabIndex = 18
		Me.lblSatAntEfficiency.Text = "Efficiency"
		Me.lblSatAntEfficiency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lbl_n_T_Units
		'
		Me.lbl_n_T_Units.AutoSize = True
		Me.lbl_n_T_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_n_T_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_n_T_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_n_T_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_n_T_Units.Location = New System.Drawing.Point(168, 85)
		Me.lbl_n_T_Units.Name = "lbl_n_T_Units"
		Me.lbl_n_T_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_n_T_Units.Size = New System.Drawing.Size(18, 14)
		Me.lbl_n_T_Units.TabIndex = 17
		Me.lbl_n_T_Units.Text = "m"
		'
		'lblSatAngBeamwidth
		'
		Me.lblSatAngBeamwidth.AutoSize = True
		Me.lblSatAngBeamwidth.BackColor = System.Drawing.SystemColors.Control
		Me.lblSatAngBeamwidth.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSatAngBeamwidth.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSatAngBeamwidth.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSatAngBeamwidth.Location = New System.Drawing.Point(9, 269)
		Me.lblSatAngBeamwidth.Name = "lblSatAngBeamwidth"
		Me.lblSatAngBeamwidth.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSatAngBeamwidth.Size = New System.Drawing.Size(129, 14)
		Me.lblSatAngBeamwidth.TabIndex = 16
		Me.lblSatAngBeamwidth.Text = "Angular Beamwidth"
		'
		'lblPhi_3dB_T_Units
		'
		Me.lblPhi_3dB_T_Units.AutoSize = True
		Me.lblPhi_3dB_T_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblPhi_3dB_T_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPhi_3dB_T_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPhi_3dB_T_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPhi_3dB_T_Units.Location = New System.Drawing.Point(215, 270)
		Me.lblPhi_3dB_T_Units.Name = "lblPhi_3dB_T_Units"
		Me.lblPhi_3dB_T_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPhi_3dB_T_Units.Size = New System.Drawing.Size(31, 14)
		Me.lblPhi_3dB_T_Units.TabIndex = 15
		Me.lblPhi_3dB_T_Units.Text = "deg"
		'
		'lblSatAntGain
		'
		Me.lblSatAntGain.AutoSize = True
		Me.lblSatAntGain.BackColor = System.Drawing.SystemColors.Control
		Me.lblSatAntGain.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSatAntGain.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSatAntGain.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSatAntGain.Location = New System.Drawing.Point(45, 299)
		Me.lblSatAntGain.Name = "lblSatAntGain"
		Me.lblSatAntGain.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSatAntGain.Size = New System.Drawing.Size(92, 14)
		Me.lblSatAntGain.TabIndex = 14
		Me.lblSatAntGain.Text = "Antenna Gain"
		'
		'lblG_T_Units
		'
		Me.lblG_T_Units.AutoSize = True
		Me.lblG_T_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblG_T_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblG_T_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblG_T_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblG_T_Units.Location = New System.Drawing.Point(218, 299)
		Me.lblG_T_Units.Name = "lblG_T_Units"
		Me.lblG_T_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblG_T_Units.Size = New System.Drawing.Size(23, 14)
		Me.lblG_T_Units.TabIndex = 13
		Me.lblG_T_Units.Text = "dB"
		'
		'lblEIRP_Unit
		'
		Me.lblEIRP_Unit.BackColor = System.Drawing.SystemColors.Control
		Me.lblEIRP_Unit.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEIRP_Unit.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEIRP_Unit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEIRP_Unit.Location = New System.Drawing.Point(275, 129)
		Me.lblEIRP_Unit.Name = "lblEIRP_Unit"
		Me.lblEIRP_Unit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEIRP_Unit.Size = New System.Drawing.Size(34, 25)
		Me.lblEIRP_Unit.TabIndex = 86
		Me.lblEIRP_Unit.Text = "dBW"
		'
		'lblEIRP
		'
		Me.lblEIRP.BackColor = System.Drawing.SystemColors.Control
		Me.lblEIRP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblEIRP.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEIRP.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEIRP.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEIRP.Location = New System.Drawing.Point(214, 128)
		Me.lblEIRP.Name = "lblEIRP"
		Me.lblEIRP.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEIRP.Size = New System.Drawing.Size(58, 21)
		Me.lblEIRP.TabIndex = 85
		'
		'lblEffIsoRadPow
		'
		Me.lblEffIsoRadPow.AutoSize = True
		Me.lblEffIsoRadPow.BackColor = System.Drawing.SystemColors.Control
		Me.lblEffIsoRadPow.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblEffIsoRadPow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblEffIsoRadPow.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblEffIsoRadPow.Location = New System.Drawing.Point(172, 129)
		Me.lblEffIsoRadPow.Name = "lblEffIsoRadPow"
		Me.lblEffIsoRadPow.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblEffIsoRadPow.Size = New System.Drawing.Size(36, 14)
		Me.lblEffIsoRadPow.TabIndex = 84
		Me.lblEffIsoRadPow.Text = "EIRP"
		'
		'lblSat
		'
		Me.lblSat.AutoSize = True
		Me.lblSat.BackColor = System.Drawing.SystemColors.Control
		Me.lblSat.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSat.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblSat.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSat.Location = New System.Drawing.Point(42, 28)
		Me.lblSat.Name = "lblSat"
		Me.lblSat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSat.Size = New System.Drawing.Size(58, 14)
		Me.lblSat.TabIndex = 29
		Me.lblSat.Text = "Satellite"
		'
		'lblP_T_Units
		'
		Me.lblP_T_Units.AutoSize = True
		Me.lblP_T_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lblP_T_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblP_T_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblP_T_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblP_T_Units.Location = New System.Drawing.Point(275, 68)
		Me.lblP_T_Units.Name = "lblP_T_Units"
		Me.lblP_T_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblP_T_Units.Size = New System.Drawing.Size(20, 14)
		Me.lblP_T_Units.TabIndex = 28
		Me.lblP_T_Units.Text = "W"
		'
		'lbl_l_line_T_Units
		'
		Me.lbl_l_line_T_Units.AutoSize = True
		Me.lbl_l_line_T_Units.BackColor = System.Drawing.SystemColors.Control
		Me.lbl_l_line_T_Units.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl_l_line_T_Units.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_l_line_T_Units.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl_l_line_T_Units.Location = New System.Drawing.Point(275, 101)
		Me.lbl_l_line_T_Units.Name = "lbl_l_line_T_Units"
		Me.lbl_l_line_T_Units.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl_l_line_T_Units.Size = New System.Drawing.Size(23, 14)
		Me.lbl_l_line_T_Units.TabIndex = 27
		Me.lbl_l_line_T_Units.Text = "dB"
		'
		'btnOK
		'
		Me.btnOK.BackColor = System.Drawing.SystemColors.Control
		Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnOK.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnOK.Location = New System.Drawing.Point(427, 722)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnOK.Size = New System.Drawing.Size(65, 32)
		Me.btnOK.TabIndex = 0
		Me.btnOK.Text = "&OK"
		Me.btnOK.UseVisualStyleBackColor = False
		'
		'zbl_0
		'
		Me.zbl_0.AutoSize = True
		Me.zbl_0.BackColor = System.Drawing.Color.Transparent
		Me.zbl_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.zbl_0.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.zbl_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zbl_0.Location = New System.Drawing.Point(18, 12)
		Me.zbl_0.Name = "zbl_0"
		Me.zbl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zbl_0.Size = New System.Drawing.Size(305, 18)
		Me.zbl_0.TabIndex = 136
		Me.zbl_0.Text = " Downlink satellite to groundstation"
		Me.zbl_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblName
		'
		Me.lblName.AutoSize = True
		Me.lblName.BackColor = System.Drawing.SystemColors.Control
		Me.lblName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblName.Location = New System.Drawing.Point(347, 11)
		Me.lblName.Name = "lblName"
		Me.lblName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblName.Size = New System.Drawing.Size(55, 18)
		Me.lblName.TabIndex = 4
		Me.lblName.Text = "Name"
		Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblLinkName
		'
		Me.lblLinkName.BackColor = System.Drawing.SystemColors.Control
		Me.lblLinkName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblLinkName.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLinkName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLinkName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLinkName.Location = New System.Drawing.Point(408, 11)
		Me.lblLinkName.Name = "lblLinkName"
		Me.lblLinkName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLinkName.Size = New System.Drawing.Size(215, 21)
		Me.lblLinkName.TabIndex = 3
		Me.lblLinkName.Text = "Link_1"
		'
		'btnCancel
		'
		Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
		Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnCancel.Font = New System.Drawing.Font("Verdana", 9.75!)
		Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnCancel.Location = New System.Drawing.Point(512, 722)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnCancel.Size = New System.Drawing.Size(65, 32)
		Me.btnCancel.TabIndex = 137
		Me.btnCancel.Text = "&Cancel"
		Me.btnCancel.UseVisualStyleBackColor = False
		'
		'frmRFDownlink
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(986, 764)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.fraSystemLoss)
		Me.Controls.Add(Me.fraPropMedium)
		Me.Controls.Add(Me.fraCarrier)
		Me.Controls.Add(Me.fraRecSta)
		Me.Controls.Add(Me.fraTransSat)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.zbl_0)
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.lblLinkName)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmRFDownlink"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Create a new Downlink"
		Me.fraSystemLoss.ResumeLayout(False)
		Me.fraSystemLoss.PerformLayout()
		Me.fraPropMedium.ResumeLayout(False)
		Me.fraPropMedium.PerformLayout()
		Me.fraWeather.ResumeLayout(False)
		Me.fraWeather.PerformLayout()
		Me.fraCarrier.ResumeLayout(False)
		Me.fraCarrier.PerformLayout()
		Me.fraRecSta.ResumeLayout(False)
		Me.fraRecSta.PerformLayout()
		Me.fraStaNoise.ResumeLayout(False)
		Me.fraStaNoise.PerformLayout()
		Me.fraStaAnt.ResumeLayout(False)
		Me.fraStaAnt.PerformLayout()
		Me.z_frm_1.ResumeLayout(False)
		CType(Me.imgStaAntType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraStaAntAttitude.ResumeLayout(False)
		Me.fraStaAntAttitude.PerformLayout()
		Me.fraTransSat.ResumeLayout(False)
		Me.fraTransSat.PerformLayout()
		Me.fraSatAnt.ResumeLayout(False)
		Me.fraSatAnt.PerformLayout()
		Me.z_frm_0.ResumeLayout(False)
		CType(Me.imgSatAntType, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fraSatAntAttitude.ResumeLayout(False)
		Me.fraSatAntAttitude.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
