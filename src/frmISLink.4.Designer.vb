Partial Class frmISLink
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmISLink))
        Me.lblT__ = New System.Windows.Forms.Label
        Me.lblTconst = New System.Windows.Forms.Label
        Me.txtLPname = New System.Windows.Forms.TextBox
        Me.fraPeer_1 = New System.Windows.Forms.GroupBox
        Me.frmRoptic = New System.Windows.Forms.GroupBox
        Me.txtRDQeff = New System.Windows.Forms.TextBox
        Me.txtRDresp_A_W = New System.Windows.Forms.TextBox
        Me.txtRDresp_dB = New System.Windows.Forms.TextBox
        Me.lblR_perc3 = New System.Windows.Forms.Label
        Me.lblRDQEff = New System.Windows.Forms.Label
        Me.lblR_A_W = New System.Windows.Forms.Label
        Me.lblRDresp = New System.Windows.Forms.Label
        Me.lblR_db4 = New System.Windows.Forms.Label
        Me.zfrm_0 = New System.Windows.Forms.GroupBox
        Me.txtRLline_dB = New System.Windows.Forms.TextBox
        Me.txtRLline_perc = New System.Windows.Forms.TextBox
        Me.lblR_perc2 = New System.Windows.Forms.Label
        Me.lblRLline = New System.Windows.Forms.Label
        Me.lblR_dB2 = New System.Windows.Forms.Label
        Me.lblRLlineFactorSmall = New System.Windows.Forms.Label
        Me.zfrm_1 = New System.Windows.Forms.GroupBox
        Me.txtROtsys_NF = New System.Windows.Forms.TextBox
        Me.txtRLtmpr_NF = New System.Windows.Forms.TextBox
        Me.txtRLtmpr_K = New System.Windows.Forms.TextBox
        Me.txtRLtmpa_K = New System.Windows.Forms.TextBox
        Me.txtRLtmpa_NF = New System.Windows.Forms.TextBox
        Me.txtROtsys_K = New System.Windows.Forms.TextBox
        Me.lblR_NF3 = New System.Windows.Forms.Label
        Me.lblR_NF2 = New System.Windows.Forms.Label
        Me.lblRLtmpr = New System.Windows.Forms.Label
        Me.lblR_K2 = New System.Windows.Forms.Label
        Me.lblR_K1 = New System.Windows.Forms.Label
        Me.lblR_NF1 = New System.Windows.Forms.Label
        Me.lblR_K3 = New System.Windows.Forms.Label
        Me.lblROtsys = New System.Windows.Forms.Label
        Me.lblRLtmpAnt = New System.Windows.Forms.Label
        Me.zfrm_2 = New System.Windows.Forms.GroupBox
        Me.picRA = New System.Windows.Forms.PictureBox
        Me.txtRAabw = New System.Windows.Forms.TextBox
        Me.txtRAgain = New System.Windows.Forms.TextBox
        Me.txtRAeff = New System.Windows.Forms.TextBox
        Me.txtRAdia = New System.Windows.Forms.TextBox
        Me.cmbRAtype = New System.Windows.Forms.ComboBox
        Me.frmRatt_1 = New System.Windows.Forms.GroupBox
        Me.cmbRattMethod = New System.Windows.Forms.ComboBox
        Me.cmbRattMount = New System.Windows.Forms.ComboBox
        Me.cmbRcfgAnt = New System.Windows.Forms.Button
        Me.lblRattMethod = New System.Windows.Forms.Label
        Me.lblRattMount = New System.Windows.Forms.Label
        Me.lblR_perc1 = New System.Windows.Forms.Label
        Me.lblR_dB1 = New System.Windows.Forms.Label
        Me.lblRAgain = New System.Windows.Forms.Label
        Me.lblR_m = New System.Windows.Forms.Label
        Me.lblRAtype = New System.Windows.Forms.Label
        Me.lblRAeff_len = New System.Windows.Forms.Label
        Me.lblRAdia = New System.Windows.Forms.Label
        Me.lblR_deg1 = New System.Windows.Forms.Label
        Me.lblRAabw = New System.Windows.Forms.Label
        Me.cmbSat_1 = New System.Windows.Forms.ComboBox
        Me.z_lbl_0 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.cmbLPtype = New System.Windows.Forms.ComboBox
        Me.cmbLPmethod = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblLPmethod = New System.Windows.Forms.Label
        Me.zfrm_3 = New System.Windows.Forms.GroupBox
        Me.txtLPCwave = New System.Windows.Forms.TextBox
        Me.txtLPCfreq = New System.Windows.Forms.TextBox
        Me.txtLPCbw = New System.Windows.Forms.TextBox
        Me.txtLPCdrate = New System.Windows.Forms.TextBox
        Me.txtLPCspec = New System.Windows.Forms.TextBox
        Me.txtLPDMmdssr = New System.Windows.Forms.TextBox
        Me.txtLPDMber = New System.Windows.Forms.TextBox
        Me.cmbLPmod = New System.Windows.Forms.ComboBox
        Me.lblLPCfreq2 = New System.Windows.Forms.Label
        Me.lblLPCwave2 = New System.Windows.Forms.Label
        Me.lblLPCfreq1 = New System.Windows.Forms.Label
        Me.lblLPCwave1 = New System.Windows.Forms.Label
        Me.lblLPCbw1 = New System.Windows.Forms.Label
        Me.lblLP_Hz = New System.Windows.Forms.Label
        Me.lblLPCdrate1 = New System.Windows.Forms.Label
        Me.lblLP_bpspHz = New System.Windows.Forms.Label
        Me.lblLPCspecutil = New System.Windows.Forms.Label
        Me.lblLP_bps = New System.Windows.Forms.Label
        Me.lblLP_db1_0 = New System.Windows.Forms.Label
        Me.lblLPDMber = New System.Windows.Forms.Label
        Me.lblLPDMmdssr = New System.Windows.Forms.Label
        Me.lblLPDMmod_0 = New System.Windows.Forms.Label
        Me.lblLP_perc_0 = New System.Windows.Forms.Label
        Me.fraLP_0 = New System.Windows.Forms.GroupBox
        Me.txtLPbaseAtmoLoss = New System.Windows.Forms.TextBox
        Me.txtLPpolarizationLoss = New System.Windows.Forms.TextBox
        Me.txtLPradomeLoss = New System.Windows.Forms.TextBox
        Me.txtLPaddLoss = New System.Windows.Forms.TextBox
        Me.lblLP_db5 = New System.Windows.Forms.Label
        Me.lblLPbaseAtmoLoss = New System.Windows.Forms.Label
        Me.lblPolarizationLoss_0 = New System.Windows.Forms.Label
        Me.lblLP_db2_0 = New System.Windows.Forms.Label
        Me.lblLP_db3_0 = New System.Windows.Forms.Label
        Me.lblradomeLoss_0 = New System.Windows.Forms.Label
        Me.lblLPaddLoss = New System.Windows.Forms.Label
        Me.lblLP_db4 = New System.Windows.Forms.Label
        Me.cmbOK = New System.Windows.Forms.Button
        Me.cmbCancel = New System.Windows.Forms.Button
        Me.fraPeer_0 = New System.Windows.Forms.GroupBox
        Me.txtTconst = New System.Windows.Forms.TextBox
        Me.txtTLline_perc = New System.Windows.Forms.TextBox
        Me.txtTLline_dB = New System.Windows.Forms.TextBox
        Me.txtTOeirp = New System.Windows.Forms.TextBox
        Me.txtTpower_W = New System.Windows.Forms.TextBox
        Me.txtTpower_dB = New System.Windows.Forms.TextBox
        Me.fraTrans_0 = New System.Windows.Forms.GroupBox
        Me.frmTatt = New System.Windows.Forms.GroupBox
        Me.cmbTattMethod = New System.Windows.Forms.ComboBox
        Me.cmbTattMount = New System.Windows.Forms.ComboBox
        Me.cmbTcfgAnt = New System.Windows.Forms.Button
        Me.lblTattModel = New System.Windows.Forms.Label
        Me.lblTattMount = New System.Windows.Forms.Label
        Me.picTA = New System.Windows.Forms.PictureBox
        Me.cmbTAtype = New System.Windows.Forms.ComboBox
        Me.txtTAdia = New System.Windows.Forms.TextBox
        Me.txtTAeff = New System.Windows.Forms.TextBox
        Me.txtTAgain = New System.Windows.Forms.TextBox
        Me.txtTAabw = New System.Windows.Forms.TextBox
        Me.lblTAabw = New System.Windows.Forms.Label
        Me.lblT_deg1 = New System.Windows.Forms.Label
        Me.lblTAdia = New System.Windows.Forms.Label
        Me.lblTAeff_len = New System.Windows.Forms.Label
        Me.lblTAtype = New System.Windows.Forms.Label
        Me.lblT_m = New System.Windows.Forms.Label
        Me.lblTAgain = New System.Windows.Forms.Label
        Me.lblT_dB1 = New System.Windows.Forms.Label
        Me.lblT_perc1 = New System.Windows.Forms.Label
        Me.cmbSat_0 = New System.Windows.Forms.ComboBox
        Me.lblT_dB2 = New System.Windows.Forms.Label
        Me.lblTLline = New System.Windows.Forms.Label
        Me.lblT_perc2 = New System.Windows.Forms.Label
        Me.lblTLlineFactorSmall = New System.Windows.Forms.Label
        Me.lblT_dBW2_0 = New System.Windows.Forms.Label
        Me.lblTOeirp = New System.Windows.Forms.Label
        Me.lblT_dBW1 = New System.Windows.Forms.Label
        Me.lblTpower = New System.Windows.Forms.Label
        Me.lblT_W = New System.Windows.Forms.Label
        Me.z_lbl_1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblLPname = New System.Windows.Forms.Label
        Me.fraPeer_1.SuspendLayout()
        Me.frmRoptic.SuspendLayout()
        Me.zfrm_0.SuspendLayout()
        Me.zfrm_1.SuspendLayout()
        Me.zfrm_2.SuspendLayout()
        CType(Me.picRA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmRatt_1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.zfrm_3.SuspendLayout()
        Me.fraLP_0.SuspendLayout()
        Me.fraPeer_0.SuspendLayout()
        Me.fraTrans_0.SuspendLayout()
        Me.frmTatt.SuspendLayout()
        CType(Me.picTA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblT__
        '
        Me.lblT__.AutoSize = True
        Me.lblT__.BackColor = System.Drawing.Color.Transparent
        Me.lblT__.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT__.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT__.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblT__.Location = New System.Drawing.Point(255, 184)
        Me.lblT__.Name = "lblT__"
        Me.lblT__.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT__.Size = New System.Drawing.Size(22, 16)
        Me.lblT__.TabIndex = 82
        Me.lblT__.Text = "??"
        '
        'lblTconst
        '
        Me.lblTconst.AutoSize = True
        Me.lblTconst.BackColor = System.Drawing.Color.Transparent
        Me.lblTconst.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTconst.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTconst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTconst.Location = New System.Drawing.Point(22, 184)
        Me.lblTconst.Name = "lblTconst"
        Me.lblTconst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTconst.Size = New System.Drawing.Size(159, 16)
        Me.lblTconst.TabIndex = 80
        Me.lblTconst.Text = "Transmitter's Constant"
        Me.lblTconst.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLPname
        '
        Me.txtLPname.AcceptsReturn = True
        Me.txtLPname.BackColor = System.Drawing.SystemColors.Control
        Me.txtLPname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPname.Enabled = False
        Me.txtLPname.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPname.Location = New System.Drawing.Point(300, 9)
        Me.txtLPname.MaxLength = 0
        Me.txtLPname.Name = "txtLPname"
        Me.txtLPname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPname.Size = New System.Drawing.Size(225, 27)
        Me.txtLPname.TabIndex = 84
        Me.txtLPname.Text = "Text1"
        '
        'fraPeer_1
        '
        Me.fraPeer_1.BackColor = System.Drawing.SystemColors.Control
        Me.fraPeer_1.Controls.Add(Me.frmRoptic)
        Me.fraPeer_1.Controls.Add(Me.zfrm_0)
        Me.fraPeer_1.Controls.Add(Me.zfrm_1)
        Me.fraPeer_1.Controls.Add(Me.zfrm_2)
        Me.fraPeer_1.Controls.Add(Me.cmbSat_1)
        Me.fraPeer_1.Controls.Add(Me.z_lbl_0)
        Me.fraPeer_1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPeer_1.ForeColor = System.Drawing.Color.Brown
        Me.fraPeer_1.Location = New System.Drawing.Point(619, 40)
        Me.fraPeer_1.Name = "fraPeer_1"
        Me.fraPeer_1.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPeer_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPeer_1.Size = New System.Drawing.Size(351, 707)
        Me.fraPeer_1.TabIndex = 5
        Me.fraPeer_1.TabStop = False
        Me.fraPeer_1.Text = "Receiving satellite"
        '
        'frmRoptic
        '
        Me.frmRoptic.BackColor = System.Drawing.SystemColors.Control
        Me.frmRoptic.Controls.Add(Me.txtRDQeff)
        Me.frmRoptic.Controls.Add(Me.txtRDresp_A_W)
        Me.frmRoptic.Controls.Add(Me.txtRDresp_dB)
        Me.frmRoptic.Controls.Add(Me.lblR_perc3)
        Me.frmRoptic.Controls.Add(Me.lblRDQEff)
        Me.frmRoptic.Controls.Add(Me.lblR_A_W)
        Me.frmRoptic.Controls.Add(Me.lblRDresp)
        Me.frmRoptic.Controls.Add(Me.lblR_db4)
        Me.frmRoptic.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmRoptic.ForeColor = System.Drawing.Color.Brown
        Me.frmRoptic.Location = New System.Drawing.Point(13, 214)
        Me.frmRoptic.Name = "frmRoptic"
        Me.frmRoptic.Padding = New System.Windows.Forms.Padding(0)
        Me.frmRoptic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmRoptic.Size = New System.Drawing.Size(324, 74)
        Me.frmRoptic.TabIndex = 109
        Me.frmRoptic.TabStop = False
        Me.frmRoptic.Text = "Detector"
        '
        'txtRDQeff
        '
        Me.txtRDQeff.AcceptsReturn = True
        Me.txtRDQeff.BackColor = System.Drawing.SystemColors.Window
        Me.txtRDQeff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRDQeff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRDQeff.Location = New System.Drawing.Point(148, 19)
        Me.txtRDQeff.MaxLength = 0
        Me.txtRDQeff.Name = "txtRDQeff"
        Me.txtRDQeff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRDQeff.Size = New System.Drawing.Size(65, 23)
        Me.txtRDQeff.TabIndex = 112
        Me.txtRDQeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRDresp_A_W
        '
        Me.txtRDresp_A_W.AcceptsReturn = True
        Me.txtRDresp_A_W.BackColor = System.Drawing.SystemColors.Window
        Me.txtRDresp_A_W.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRDresp_A_W.Enabled = False
        Me.txtRDresp_A_W.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRDresp_A_W.Location = New System.Drawing.Point(101, 46)
        Me.txtRDresp_A_W.MaxLength = 0
        Me.txtRDresp_A_W.Name = "txtRDresp_A_W"
        Me.txtRDresp_A_W.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRDresp_A_W.Size = New System.Drawing.Size(65, 23)
        Me.txtRDresp_A_W.TabIndex = 111
        Me.txtRDresp_A_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRDresp_dB
        '
        Me.txtRDresp_dB.AcceptsReturn = True
        Me.txtRDresp_dB.BackColor = System.Drawing.SystemColors.Window
        Me.txtRDresp_dB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRDresp_dB.Enabled = False
        Me.txtRDresp_dB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRDresp_dB.Location = New System.Drawing.Point(218, 46)
        Me.txtRDresp_dB.MaxLength = 0
        Me.txtRDresp_dB.Name = "txtRDresp_dB"
        Me.txtRDresp_dB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRDresp_dB.Size = New System.Drawing.Size(65, 23)
        Me.txtRDresp_dB.TabIndex = 110
        Me.txtRDresp_dB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblR_perc3
        '
        Me.lblR_perc3.AutoSize = True
        Me.lblR_perc3.BackColor = System.Drawing.Color.Transparent
        Me.lblR_perc3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_perc3.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_perc3.Location = New System.Drawing.Point(219, 22)
        Me.lblR_perc3.Name = "lblR_perc3"
        Me.lblR_perc3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_perc3.Size = New System.Drawing.Size(21, 16)
        Me.lblR_perc3.TabIndex = 117
        Me.lblR_perc3.Text = "%"
        '
        'lblRDQEff
        '
        Me.lblRDQEff.AutoSize = True
        Me.lblRDQEff.BackColor = System.Drawing.SystemColors.Control
        Me.lblRDQEff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRDQEff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRDQEff.Location = New System.Drawing.Point(7, 23)
        Me.lblRDQEff.Name = "lblRDQEff"
        Me.lblRDQEff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRDQEff.Size = New System.Drawing.Size(136, 16)
        Me.lblRDQEff.TabIndex = 116
        Me.lblRDQEff.Text = "Quantum Efficiency"
        Me.lblRDQEff.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblR_A_W
        '
        Me.lblR_A_W.AutoSize = True
        Me.lblR_A_W.BackColor = System.Drawing.Color.Transparent
        Me.lblR_A_W.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_A_W.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_A_W.Location = New System.Drawing.Point(171, 49)
        Me.lblR_A_W.Name = "lblR_A_W"
        Me.lblR_A_W.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_A_W.Size = New System.Drawing.Size(36, 16)
        Me.lblR_A_W.TabIndex = 115
        Me.lblR_A_W.Text = "A/W"
        '
        'lblRDresp
        '
        Me.lblRDresp.AutoSize = True
        Me.lblRDresp.BackColor = System.Drawing.SystemColors.Control
        Me.lblRDresp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRDresp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRDresp.Location = New System.Drawing.Point(6, 49)
        Me.lblRDresp.Name = "lblRDresp"
        Me.lblRDresp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRDresp.Size = New System.Drawing.Size(90, 16)
        Me.lblRDresp.TabIndex = 114
        Me.lblRDresp.Text = "Responsivity"
        Me.lblRDresp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblR_db4
        '
        Me.lblR_db4.AutoSize = True
        Me.lblR_db4.BackColor = System.Drawing.Color.Transparent
        Me.lblR_db4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_db4.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_db4.Location = New System.Drawing.Point(289, 49)
        Me.lblR_db4.Name = "lblR_db4"
        Me.lblR_db4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_db4.Size = New System.Drawing.Size(24, 16)
        Me.lblR_db4.TabIndex = 113
        Me.lblR_db4.Text = "dB"
        '
        'zfrm_0
        '
        Me.zfrm_0.BackColor = System.Drawing.SystemColors.Control
        Me.zfrm_0.Controls.Add(Me.txtRLline_dB)
        Me.zfrm_0.Controls.Add(Me.txtRLline_perc)
        Me.zfrm_0.Controls.Add(Me.lblR_perc2)
        Me.zfrm_0.Controls.Add(Me.lblRLline)
        Me.zfrm_0.Controls.Add(Me.lblR_dB2)
        Me.zfrm_0.Controls.Add(Me.lblRLlineFactorSmall)
        Me.zfrm_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfrm_0.ForeColor = System.Drawing.Color.Brown
        Me.zfrm_0.Location = New System.Drawing.Point(13, 58)
        Me.zfrm_0.Name = "zfrm_0"
        Me.zfrm_0.Padding = New System.Windows.Forms.Padding(0)
        Me.zfrm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfrm_0.Size = New System.Drawing.Size(324, 52)
        Me.zfrm_0.TabIndex = 102
        Me.zfrm_0.TabStop = False
        Me.zfrm_0.Text = "Losses"
        '
        'txtRLline_dB
        '
        Me.txtRLline_dB.AcceptsReturn = True
        Me.txtRLline_dB.BackColor = System.Drawing.SystemColors.Window
        Me.txtRLline_dB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRLline_dB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRLline_dB.Location = New System.Drawing.Point(76, 19)
        Me.txtRLline_dB.MaxLength = 0
        Me.txtRLline_dB.Name = "txtRLline_dB"
        Me.txtRLline_dB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRLline_dB.Size = New System.Drawing.Size(53, 23)
        Me.txtRLline_dB.TabIndex = 104
        Me.txtRLline_dB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRLline_perc
        '
        Me.txtRLline_perc.AcceptsReturn = True
        Me.txtRLline_perc.BackColor = System.Drawing.SystemColors.Window
        Me.txtRLline_perc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRLline_perc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRLline_perc.Location = New System.Drawing.Point(249, 19)
        Me.txtRLline_perc.MaxLength = 0
        Me.txtRLline_perc.Name = "txtRLline_perc"
        Me.txtRLline_perc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRLline_perc.Size = New System.Drawing.Size(45, 23)
        Me.txtRLline_perc.TabIndex = 103
        Me.txtRLline_perc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblR_perc2
        '
        Me.lblR_perc2.AutoSize = True
        Me.lblR_perc2.BackColor = System.Drawing.Color.Transparent
        Me.lblR_perc2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_perc2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_perc2.Location = New System.Drawing.Point(296, 23)
        Me.lblR_perc2.Name = "lblR_perc2"
        Me.lblR_perc2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_perc2.Size = New System.Drawing.Size(21, 16)
        Me.lblR_perc2.TabIndex = 108
        Me.lblR_perc2.Text = "%"
        '
        'lblRLline
        '
        Me.lblRLline.AutoSize = True
        Me.lblRLline.BackColor = System.Drawing.SystemColors.Control
        Me.lblRLline.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLline.Location = New System.Drawing.Point(7, 23)
        Me.lblRLline.Name = "lblRLline"
        Me.lblRLline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRLline.Size = New System.Drawing.Size(68, 16)
        Me.lblRLline.TabIndex = 107
        Me.lblRLline.Text = "Line Loss"
        Me.lblRLline.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblR_dB2
        '
        Me.lblR_dB2.AutoSize = True
        Me.lblR_dB2.BackColor = System.Drawing.SystemColors.Control
        Me.lblR_dB2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_dB2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_dB2.Location = New System.Drawing.Point(132, 22)
        Me.lblR_dB2.Name = "lblR_dB2"
        Me.lblR_dB2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_dB2.Size = New System.Drawing.Size(24, 16)
        Me.lblR_dB2.TabIndex = 106
        Me.lblR_dB2.Text = "dB"
        '
        'lblRLlineFactorSmall
        '
        Me.lblRLlineFactorSmall.AutoSize = True
        Me.lblRLlineFactorSmall.BackColor = System.Drawing.SystemColors.Control
        Me.lblRLlineFactorSmall.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLlineFactorSmall.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRLlineFactorSmall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLlineFactorSmall.Location = New System.Drawing.Point(164, 22)
        Me.lblRLlineFactorSmall.Name = "lblRLlineFactorSmall"
        Me.lblRLlineFactorSmall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRLlineFactorSmall.Size = New System.Drawing.Size(82, 16)
        Me.lblRLlineFactorSmall.TabIndex = 105
        Me.lblRLlineFactorSmall.Text = "Loss factor"
        '
        'zfrm_1
        '
        Me.zfrm_1.BackColor = System.Drawing.SystemColors.Control
        Me.zfrm_1.Controls.Add(Me.txtROtsys_NF)
        Me.zfrm_1.Controls.Add(Me.txtRLtmpr_NF)
        Me.zfrm_1.Controls.Add(Me.txtRLtmpr_K)
        Me.zfrm_1.Controls.Add(Me.txtRLtmpa_K)
        Me.zfrm_1.Controls.Add(Me.txtRLtmpa_NF)
        Me.zfrm_1.Controls.Add(Me.txtROtsys_K)
        Me.zfrm_1.Controls.Add(Me.lblR_NF3)
        Me.zfrm_1.Controls.Add(Me.lblR_NF2)
        Me.zfrm_1.Controls.Add(Me.lblRLtmpr)
        Me.zfrm_1.Controls.Add(Me.lblR_K2)
        Me.zfrm_1.Controls.Add(Me.lblR_K1)
        Me.zfrm_1.Controls.Add(Me.lblR_NF1)
        Me.zfrm_1.Controls.Add(Me.lblR_K3)
        Me.zfrm_1.Controls.Add(Me.lblROtsys)
        Me.zfrm_1.Controls.Add(Me.lblRLtmpAnt)
        Me.zfrm_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfrm_1.ForeColor = System.Drawing.Color.Brown
        Me.zfrm_1.Location = New System.Drawing.Point(15, 112)
        Me.zfrm_1.Name = "zfrm_1"
        Me.zfrm_1.Padding = New System.Windows.Forms.Padding(0)
        Me.zfrm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfrm_1.Size = New System.Drawing.Size(324, 100)
        Me.zfrm_1.TabIndex = 86
        Me.zfrm_1.TabStop = False
        Me.zfrm_1.Text = "Noise temperature"
        '
        'txtROtsys_NF
        '
        Me.txtROtsys_NF.AcceptsReturn = True
        Me.txtROtsys_NF.BackColor = System.Drawing.SystemColors.Menu
        Me.txtROtsys_NF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtROtsys_NF.Enabled = False
        Me.txtROtsys_NF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtROtsys_NF.Location = New System.Drawing.Point(172, 69)
        Me.txtROtsys_NF.MaxLength = 0
        Me.txtROtsys_NF.Name = "txtROtsys_NF"
        Me.txtROtsys_NF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtROtsys_NF.Size = New System.Drawing.Size(65, 23)
        Me.txtROtsys_NF.TabIndex = 92
        Me.txtROtsys_NF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRLtmpr_NF
        '
        Me.txtRLtmpr_NF.AcceptsReturn = True
        Me.txtRLtmpr_NF.BackColor = System.Drawing.SystemColors.Window
        Me.txtRLtmpr_NF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRLtmpr_NF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRLtmpr_NF.Location = New System.Drawing.Point(172, 43)
        Me.txtRLtmpr_NF.MaxLength = 0
        Me.txtRLtmpr_NF.Name = "txtRLtmpr_NF"
        Me.txtRLtmpr_NF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRLtmpr_NF.Size = New System.Drawing.Size(65, 23)
        Me.txtRLtmpr_NF.TabIndex = 91
        Me.txtRLtmpr_NF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRLtmpr_K
        '
        Me.txtRLtmpr_K.AcceptsReturn = True
        Me.txtRLtmpr_K.BackColor = System.Drawing.SystemColors.Window
        Me.txtRLtmpr_K.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRLtmpr_K.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRLtmpr_K.Location = New System.Drawing.Point(76, 43)
        Me.txtRLtmpr_K.MaxLength = 0
        Me.txtRLtmpr_K.Name = "txtRLtmpr_K"
        Me.txtRLtmpr_K.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRLtmpr_K.Size = New System.Drawing.Size(65, 23)
        Me.txtRLtmpr_K.TabIndex = 90
        Me.txtRLtmpr_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRLtmpa_K
        '
        Me.txtRLtmpa_K.AcceptsReturn = True
        Me.txtRLtmpa_K.BackColor = System.Drawing.SystemColors.Window
        Me.txtRLtmpa_K.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRLtmpa_K.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRLtmpa_K.Location = New System.Drawing.Point(76, 17)
        Me.txtRLtmpa_K.MaxLength = 0
        Me.txtRLtmpa_K.Name = "txtRLtmpa_K"
        Me.txtRLtmpa_K.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRLtmpa_K.Size = New System.Drawing.Size(65, 23)
        Me.txtRLtmpa_K.TabIndex = 89
        Me.txtRLtmpa_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRLtmpa_NF
        '
        Me.txtRLtmpa_NF.AcceptsReturn = True
        Me.txtRLtmpa_NF.BackColor = System.Drawing.SystemColors.Window
        Me.txtRLtmpa_NF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRLtmpa_NF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRLtmpa_NF.Location = New System.Drawing.Point(172, 17)
        Me.txtRLtmpa_NF.MaxLength = 0
        Me.txtRLtmpa_NF.Name = "txtRLtmpa_NF"
        Me.txtRLtmpa_NF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRLtmpa_NF.Size = New System.Drawing.Size(65, 23)
        Me.txtRLtmpa_NF.TabIndex = 88
        Me.txtRLtmpa_NF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtROtsys_K
        '
        Me.txtROtsys_K.AcceptsReturn = True
        Me.txtROtsys_K.BackColor = System.Drawing.SystemColors.Menu
        Me.txtROtsys_K.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtROtsys_K.Enabled = False
        Me.txtROtsys_K.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtROtsys_K.Location = New System.Drawing.Point(76, 70)
        Me.txtROtsys_K.MaxLength = 0
        Me.txtROtsys_K.Name = "txtROtsys_K"
        Me.txtROtsys_K.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtROtsys_K.Size = New System.Drawing.Size(65, 23)
        Me.txtROtsys_K.TabIndex = 87
        Me.txtROtsys_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblR_NF3
        '
        Me.lblR_NF3.BackColor = System.Drawing.Color.Transparent
        Me.lblR_NF3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_NF3.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_NF3.Location = New System.Drawing.Point(240, 69)
        Me.lblR_NF3.Name = "lblR_NF3"
        Me.lblR_NF3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_NF3.Size = New System.Drawing.Size(40, 17)
        Me.lblR_NF3.TabIndex = 101
        Me.lblR_NF3.Text = "N.F."
        '
        'lblR_NF2
        '
        Me.lblR_NF2.BackColor = System.Drawing.Color.Transparent
        Me.lblR_NF2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_NF2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_NF2.Location = New System.Drawing.Point(240, 47)
        Me.lblR_NF2.Name = "lblR_NF2"
        Me.lblR_NF2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_NF2.Size = New System.Drawing.Size(40, 17)
        Me.lblR_NF2.TabIndex = 100
        Me.lblR_NF2.Text = "N.F."
        '
        'lblRLtmpr
        '
        Me.lblRLtmpr.BackColor = System.Drawing.SystemColors.Control
        Me.lblRLtmpr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLtmpr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLtmpr.Location = New System.Drawing.Point(4, 47)
        Me.lblRLtmpr.Name = "lblRLtmpr"
        Me.lblRLtmpr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRLtmpr.Size = New System.Drawing.Size(68, 17)
        Me.lblRLtmpr.TabIndex = 99
        Me.lblRLtmpr.Text = "Receiver"
        Me.lblRLtmpr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblR_K2
        '
        Me.lblR_K2.AutoSize = True
        Me.lblR_K2.BackColor = System.Drawing.Color.Transparent
        Me.lblR_K2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_K2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_K2.Location = New System.Drawing.Point(145, 47)
        Me.lblR_K2.Name = "lblR_K2"
        Me.lblR_K2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_K2.Size = New System.Drawing.Size(16, 16)
        Me.lblR_K2.TabIndex = 98
        Me.lblR_K2.Text = "K"
        '
        'lblR_K1
        '
        Me.lblR_K1.AutoSize = True
        Me.lblR_K1.BackColor = System.Drawing.Color.Transparent
        Me.lblR_K1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_K1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_K1.Location = New System.Drawing.Point(145, 21)
        Me.lblR_K1.Name = "lblR_K1"
        Me.lblR_K1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_K1.Size = New System.Drawing.Size(16, 16)
        Me.lblR_K1.TabIndex = 97
        Me.lblR_K1.Text = "K"
        '
        'lblR_NF1
        '
        Me.lblR_NF1.BackColor = System.Drawing.Color.Transparent
        Me.lblR_NF1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_NF1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_NF1.Location = New System.Drawing.Point(240, 21)
        Me.lblR_NF1.Name = "lblR_NF1"
        Me.lblR_NF1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_NF1.Size = New System.Drawing.Size(40, 16)
        Me.lblR_NF1.TabIndex = 96
        Me.lblR_NF1.Text = "N.F."
        '
        'lblR_K3
        '
        Me.lblR_K3.AutoSize = True
        Me.lblR_K3.BackColor = System.Drawing.Color.Transparent
        Me.lblR_K3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_K3.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_K3.Location = New System.Drawing.Point(145, 71)
        Me.lblR_K3.Name = "lblR_K3"
        Me.lblR_K3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_K3.Size = New System.Drawing.Size(16, 16)
        Me.lblR_K3.TabIndex = 95
        Me.lblR_K3.Text = "K"
        '
        'lblROtsys
        '
        Me.lblROtsys.BackColor = System.Drawing.SystemColors.Control
        Me.lblROtsys.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblROtsys.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblROtsys.Location = New System.Drawing.Point(4, 73)
        Me.lblROtsys.Name = "lblROtsys"
        Me.lblROtsys.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblROtsys.Size = New System.Drawing.Size(68, 17)
        Me.lblROtsys.TabIndex = 94
        Me.lblROtsys.Text = "System"
        Me.lblROtsys.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRLtmpAnt
        '
        Me.lblRLtmpAnt.BackColor = System.Drawing.SystemColors.Control
        Me.lblRLtmpAnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRLtmpAnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRLtmpAnt.Location = New System.Drawing.Point(4, 21)
        Me.lblRLtmpAnt.Name = "lblRLtmpAnt"
        Me.lblRLtmpAnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRLtmpAnt.Size = New System.Drawing.Size(68, 17)
        Me.lblRLtmpAnt.TabIndex = 93
        Me.lblRLtmpAnt.Text = "Antenna"
        Me.lblRLtmpAnt.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'zfrm_2
        '
        Me.zfrm_2.BackColor = System.Drawing.SystemColors.Control
        Me.zfrm_2.Controls.Add(Me.picRA)
        Me.zfrm_2.Controls.Add(Me.txtRAabw)
        Me.zfrm_2.Controls.Add(Me.txtRAgain)
        Me.zfrm_2.Controls.Add(Me.txtRAeff)
        Me.zfrm_2.Controls.Add(Me.txtRAdia)
        Me.zfrm_2.Controls.Add(Me.cmbRAtype)
        Me.zfrm_2.Controls.Add(Me.frmRatt_1)
        Me.zfrm_2.Controls.Add(Me.lblR_perc1)
        Me.zfrm_2.Controls.Add(Me.lblR_dB1)
        Me.zfrm_2.Controls.Add(Me.lblRAgain)
        Me.zfrm_2.Controls.Add(Me.lblR_m)
        Me.zfrm_2.Controls.Add(Me.lblRAtype)
        Me.zfrm_2.Controls.Add(Me.lblRAeff_len)
        Me.zfrm_2.Controls.Add(Me.lblRAdia)
        Me.zfrm_2.Controls.Add(Me.lblR_deg1)
        Me.zfrm_2.Controls.Add(Me.lblRAabw)
        Me.zfrm_2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfrm_2.ForeColor = System.Drawing.Color.Brown
        Me.zfrm_2.Location = New System.Drawing.Point(13, 289)
        Me.zfrm_2.Name = "zfrm_2"
        Me.zfrm_2.Padding = New System.Windows.Forms.Padding(0)
        Me.zfrm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfrm_2.Size = New System.Drawing.Size(324, 406)
        Me.zfrm_2.TabIndex = 43
        Me.zfrm_2.TabStop = False
        Me.zfrm_2.Text = "Antenna"
        '
        'picRA
        '
        Me.picRA.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.picRA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picRA.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picRA.Location = New System.Drawing.Point(48, 160)
        Me.picRA.Name = "picRA"
        Me.picRA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRA.Size = New System.Drawing.Size(235, 125)
        Me.picRA.TabIndex = 55
        Me.picRA.TabStop = False
        Me.picRA.Visible = False
        '
        'txtRAabw
        '
        Me.txtRAabw.AcceptsReturn = True
        Me.txtRAabw.BackColor = System.Drawing.SystemColors.Window
        Me.txtRAabw.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRAabw.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRAabw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRAabw.Location = New System.Drawing.Point(163, 102)
        Me.txtRAabw.MaxLength = 0
        Me.txtRAabw.Name = "txtRAabw"
        Me.txtRAabw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRAabw.Size = New System.Drawing.Size(76, 23)
        Me.txtRAabw.TabIndex = 54
        Me.txtRAabw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRAgain
        '
        Me.txtRAgain.AcceptsReturn = True
        Me.txtRAgain.BackColor = System.Drawing.SystemColors.Window
        Me.txtRAgain.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRAgain.Enabled = False
        Me.txtRAgain.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRAgain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRAgain.Location = New System.Drawing.Point(163, 131)
        Me.txtRAgain.MaxLength = 0
        Me.txtRAgain.Name = "txtRAgain"
        Me.txtRAgain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRAgain.Size = New System.Drawing.Size(76, 23)
        Me.txtRAgain.TabIndex = 53
        Me.txtRAgain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRAeff
        '
        Me.txtRAeff.AcceptsReturn = True
        Me.txtRAeff.BackColor = System.Drawing.SystemColors.Window
        Me.txtRAeff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRAeff.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRAeff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRAeff.Location = New System.Drawing.Point(163, 46)
        Me.txtRAeff.MaxLength = 0
        Me.txtRAeff.Name = "txtRAeff"
        Me.txtRAeff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRAeff.Size = New System.Drawing.Size(76, 23)
        Me.txtRAeff.TabIndex = 52
        Me.txtRAeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtRAdia
        '
        Me.txtRAdia.AcceptsReturn = True
        Me.txtRAdia.BackColor = System.Drawing.SystemColors.Window
        Me.txtRAdia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRAdia.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRAdia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRAdia.Location = New System.Drawing.Point(163, 73)
        Me.txtRAdia.MaxLength = 0
        Me.txtRAdia.Name = "txtRAdia"
        Me.txtRAdia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRAdia.Size = New System.Drawing.Size(76, 23)
        Me.txtRAdia.TabIndex = 51
        Me.txtRAdia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbRAtype
        '
        Me.cmbRAtype.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRAtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRAtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRAtype.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbRAtype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRAtype.Location = New System.Drawing.Point(121, 16)
        Me.cmbRAtype.Name = "cmbRAtype"
        Me.cmbRAtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRAtype.Size = New System.Drawing.Size(180, 24)
        Me.cmbRAtype.TabIndex = 50
        '
        'frmRatt_1
        '
        Me.frmRatt_1.BackColor = System.Drawing.SystemColors.Control
        Me.frmRatt_1.Controls.Add(Me.cmbRattMethod)
        Me.frmRatt_1.Controls.Add(Me.cmbRattMount)
        Me.frmRatt_1.Controls.Add(Me.cmbRcfgAnt)
        Me.frmRatt_1.Controls.Add(Me.lblRattMethod)
        Me.frmRatt_1.Controls.Add(Me.lblRattMount)
        Me.frmRatt_1.ForeColor = System.Drawing.Color.Brown
        Me.frmRatt_1.Location = New System.Drawing.Point(10, 287)
        Me.frmRatt_1.Name = "frmRatt_1"
        Me.frmRatt_1.Padding = New System.Windows.Forms.Padding(0)
        Me.frmRatt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmRatt_1.Size = New System.Drawing.Size(303, 109)
        Me.frmRatt_1.TabIndex = 44
        Me.frmRatt_1.TabStop = False
        Me.frmRatt_1.Text = "Geometry"
        '
        'cmbRattMethod
        '
        Me.cmbRattMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRattMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRattMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRattMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRattMethod.Location = New System.Drawing.Point(99, 16)
        Me.cmbRattMethod.Name = "cmbRattMethod"
        Me.cmbRattMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRattMethod.Size = New System.Drawing.Size(185, 24)
        Me.cmbRattMethod.TabIndex = 47
        '
        'cmbRattMount
        '
        Me.cmbRattMount.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRattMount.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRattMount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRattMount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRattMount.Location = New System.Drawing.Point(99, 46)
        Me.cmbRattMount.Name = "cmbRattMount"
        Me.cmbRattMount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRattMount.Size = New System.Drawing.Size(185, 24)
        Me.cmbRattMount.TabIndex = 46
        '
        'cmbRcfgAnt
        '
        Me.cmbRcfgAnt.BackColor = System.Drawing.SystemColors.Control
        Me.cmbRcfgAnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRcfgAnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbRcfgAnt.Location = New System.Drawing.Point(90, 76)
        Me.cmbRcfgAnt.Name = "cmbRcfgAnt"
        Me.cmbRcfgAnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRcfgAnt.Size = New System.Drawing.Size(132, 23)
        Me.cmbRcfgAnt.TabIndex = 45
        Me.cmbRcfgAnt.Text = "Mount antenna"
        Me.cmbRcfgAnt.UseVisualStyleBackColor = False
        '
        'lblRattMethod
        '
        Me.lblRattMethod.AutoSize = True
        Me.lblRattMethod.BackColor = System.Drawing.Color.Transparent
        Me.lblRattMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRattMethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRattMethod.Location = New System.Drawing.Point(35, 19)
        Me.lblRattMethod.Name = "lblRattMethod"
        Me.lblRattMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRattMethod.Size = New System.Drawing.Size(57, 16)
        Me.lblRattMethod.TabIndex = 49
        Me.lblRattMethod.Text = "Method"
        Me.lblRattMethod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRattMount
        '
        Me.lblRattMount.AutoSize = True
        Me.lblRattMount.BackColor = System.Drawing.Color.Transparent
        Me.lblRattMount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRattMount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRattMount.Location = New System.Drawing.Point(10, 49)
        Me.lblRattMount.Name = "lblRattMount"
        Me.lblRattMount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRattMount.Size = New System.Drawing.Size(82, 16)
        Me.lblRattMount.TabIndex = 48
        Me.lblRattMount.Text = "Mountpoint"
        Me.lblRattMount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblR_perc1
        '
        Me.lblR_perc1.AutoSize = True
        Me.lblR_perc1.BackColor = System.Drawing.Color.Transparent
        Me.lblR_perc1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_perc1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR_perc1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_perc1.Location = New System.Drawing.Point(245, 48)
        Me.lblR_perc1.Name = "lblR_perc1"
        Me.lblR_perc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_perc1.Size = New System.Drawing.Size(21, 16)
        Me.lblR_perc1.TabIndex = 64
        Me.lblR_perc1.Text = "%"
        Me.lblR_perc1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblR_dB1
        '
        Me.lblR_dB1.AutoSize = True
        Me.lblR_dB1.BackColor = System.Drawing.Color.Transparent
        Me.lblR_dB1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_dB1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR_dB1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_dB1.Location = New System.Drawing.Point(245, 134)
        Me.lblR_dB1.Name = "lblR_dB1"
        Me.lblR_dB1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_dB1.Size = New System.Drawing.Size(24, 16)
        Me.lblR_dB1.TabIndex = 63
        Me.lblR_dB1.Text = "dB"
        Me.lblR_dB1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRAgain
        '
        Me.lblRAgain.AutoSize = True
        Me.lblRAgain.BackColor = System.Drawing.SystemColors.Control
        Me.lblRAgain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRAgain.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRAgain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRAgain.Location = New System.Drawing.Point(119, 134)
        Me.lblRAgain.Name = "lblRAgain"
        Me.lblRAgain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRAgain.Size = New System.Drawing.Size(36, 16)
        Me.lblRAgain.TabIndex = 62
        Me.lblRAgain.Text = "Gain"
        Me.lblRAgain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblR_m
        '
        Me.lblR_m.AutoSize = True
        Me.lblR_m.BackColor = System.Drawing.Color.Transparent
        Me.lblR_m.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_m.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR_m.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_m.Location = New System.Drawing.Point(245, 76)
        Me.lblR_m.Name = "lblR_m"
        Me.lblR_m.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_m.Size = New System.Drawing.Size(19, 16)
        Me.lblR_m.TabIndex = 61
        Me.lblR_m.Text = "m"
        Me.lblR_m.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRAtype
        '
        Me.lblRAtype.AutoSize = True
        Me.lblRAtype.BackColor = System.Drawing.SystemColors.Control
        Me.lblRAtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRAtype.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRAtype.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRAtype.Location = New System.Drawing.Point(67, 19)
        Me.lblRAtype.Name = "lblRAtype"
        Me.lblRAtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRAtype.Size = New System.Drawing.Size(41, 16)
        Me.lblRAtype.TabIndex = 60
        Me.lblRAtype.Text = "Type"
        Me.lblRAtype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRAeff_len
        '
        Me.lblRAeff_len.BackColor = System.Drawing.SystemColors.Control
        Me.lblRAeff_len.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRAeff_len.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRAeff_len.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRAeff_len.Location = New System.Drawing.Point(76, 48)
        Me.lblRAeff_len.Name = "lblRAeff_len"
        Me.lblRAeff_len.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRAeff_len.Size = New System.Drawing.Size(79, 18)
        Me.lblRAeff_len.TabIndex = 59
        Me.lblRAeff_len.Text = "Efficiency"
        Me.lblRAeff_len.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRAdia
        '
        Me.lblRAdia.BackColor = System.Drawing.SystemColors.Control
        Me.lblRAdia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRAdia.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRAdia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRAdia.Location = New System.Drawing.Point(77, 76)
        Me.lblRAdia.Name = "lblRAdia"
        Me.lblRAdia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRAdia.Size = New System.Drawing.Size(78, 17)
        Me.lblRAdia.TabIndex = 58
        Me.lblRAdia.Text = "Diameter"
        Me.lblRAdia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblR_deg1
        '
        Me.lblR_deg1.AutoSize = True
        Me.lblR_deg1.BackColor = System.Drawing.Color.Transparent
        Me.lblR_deg1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblR_deg1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR_deg1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblR_deg1.Location = New System.Drawing.Point(245, 105)
        Me.lblR_deg1.Name = "lblR_deg1"
        Me.lblR_deg1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblR_deg1.Size = New System.Drawing.Size(32, 16)
        Me.lblR_deg1.TabIndex = 57
        Me.lblR_deg1.Text = "deg"
        Me.lblR_deg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRAabw
        '
        Me.lblRAabw.AutoSize = True
        Me.lblRAabw.BackColor = System.Drawing.SystemColors.Control
        Me.lblRAabw.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRAabw.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRAabw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRAabw.Location = New System.Drawing.Point(22, 105)
        Me.lblRAabw.Name = "lblRAabw"
        Me.lblRAabw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRAabw.Size = New System.Drawing.Size(133, 16)
        Me.lblRAabw.TabIndex = 56
        Me.lblRAabw.Text = "Angular beamwidth"
        Me.lblRAabw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbSat_1
        '
        Me.cmbSat_1.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSat_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSat_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSat_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSat_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSat_1.Location = New System.Drawing.Point(119, 27)
        Me.cmbSat_1.Name = "cmbSat_1"
        Me.cmbSat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSat_1.Size = New System.Drawing.Size(206, 24)
        Me.cmbSat_1.TabIndex = 6
        '
        'z_lbl_0
        '
        Me.z_lbl_0.AutoSize = True
        Me.z_lbl_0.BackColor = System.Drawing.Color.Transparent
        Me.z_lbl_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.z_lbl_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.z_lbl_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.z_lbl_0.Location = New System.Drawing.Point(51, 30)
        Me.z_lbl_0.Name = "z_lbl_0"
        Me.z_lbl_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.z_lbl_0.Size = New System.Drawing.Size(62, 16)
        Me.z_lbl_0.TabIndex = 7
        Me.z_lbl_0.Text = "Satellite"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmbLPtype)
        Me.Frame1.Controls.Add(Me.cmbLPmethod)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.lblLPmethod)
        Me.Frame1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.Color.Brown
        Me.Frame1.Location = New System.Drawing.Point(354, 40)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(249, 99)
        Me.Frame1.TabIndex = 142
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Link general"
        '
        'cmbLPtype
        '
        Me.cmbLPtype.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLPtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLPtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLPtype.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLPtype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLPtype.Location = New System.Drawing.Point(80, 24)
        Me.cmbLPtype.Name = "cmbLPtype"
        Me.cmbLPtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLPtype.Size = New System.Drawing.Size(129, 24)
        Me.cmbLPtype.TabIndex = 144
        '
        'cmbLPmethod
        '
        Me.cmbLPmethod.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLPmethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLPmethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLPmethod.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLPmethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLPmethod.Location = New System.Drawing.Point(80, 60)
        Me.cmbLPmethod.Name = "cmbLPmethod"
        Me.cmbLPmethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLPmethod.Size = New System.Drawing.Size(161, 24)
        Me.cmbLPmethod.TabIndex = 143
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 146
        Me.Label1.Text = "Link type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLPmethod
        '
        Me.lblLPmethod.AutoSize = True
        Me.lblLPmethod.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPmethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPmethod.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPmethod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPmethod.Location = New System.Drawing.Point(20, 62)
        Me.lblLPmethod.Name = "lblLPmethod"
        Me.lblLPmethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPmethod.Size = New System.Drawing.Size(57, 16)
        Me.lblLPmethod.TabIndex = 145
        Me.lblLPmethod.Text = "Method"
        Me.lblLPmethod.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'zfrm_3
        '
        Me.zfrm_3.BackColor = System.Drawing.SystemColors.Control
        Me.zfrm_3.Controls.Add(Me.txtLPCwave)
        Me.zfrm_3.Controls.Add(Me.txtLPCfreq)
        Me.zfrm_3.Controls.Add(Me.txtLPCbw)
        Me.zfrm_3.Controls.Add(Me.txtLPCdrate)
        Me.zfrm_3.Controls.Add(Me.txtLPCspec)
        Me.zfrm_3.Controls.Add(Me.txtLPDMmdssr)
        Me.zfrm_3.Controls.Add(Me.txtLPDMber)
        Me.zfrm_3.Controls.Add(Me.cmbLPmod)
        Me.zfrm_3.Controls.Add(Me.lblLPCfreq2)
        Me.zfrm_3.Controls.Add(Me.lblLPCwave2)
        Me.zfrm_3.Controls.Add(Me.lblLPCfreq1)
        Me.zfrm_3.Controls.Add(Me.lblLPCwave1)
        Me.zfrm_3.Controls.Add(Me.lblLPCbw1)
        Me.zfrm_3.Controls.Add(Me.lblLP_Hz)
        Me.zfrm_3.Controls.Add(Me.lblLPCdrate1)
        Me.zfrm_3.Controls.Add(Me.lblLP_bpspHz)
        Me.zfrm_3.Controls.Add(Me.lblLPCspecutil)
        Me.zfrm_3.Controls.Add(Me.lblLP_bps)
        Me.zfrm_3.Controls.Add(Me.lblLP_db1_0)
        Me.zfrm_3.Controls.Add(Me.lblLPDMber)
        Me.zfrm_3.Controls.Add(Me.lblLPDMmdssr)
        Me.zfrm_3.Controls.Add(Me.lblLPDMmod_0)
        Me.zfrm_3.Controls.Add(Me.lblLP_perc_0)
        Me.zfrm_3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.zfrm_3.ForeColor = System.Drawing.Color.Brown
        Me.zfrm_3.Location = New System.Drawing.Point(354, 145)
        Me.zfrm_3.Name = "zfrm_3"
        Me.zfrm_3.Padding = New System.Windows.Forms.Padding(0)
        Me.zfrm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zfrm_3.Size = New System.Drawing.Size(249, 280)
        Me.zfrm_3.TabIndex = 118
        Me.zfrm_3.TabStop = False
        Me.zfrm_3.Text = "Carrier"
        '
        'txtLPCwave
        '
        Me.txtLPCwave.AcceptsReturn = True
        Me.txtLPCwave.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPCwave.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPCwave.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPCwave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPCwave.Location = New System.Drawing.Point(128, 50)
        Me.txtLPCwave.MaxLength = 0
        Me.txtLPCwave.Name = "txtLPCwave"
        Me.txtLPCwave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPCwave.Size = New System.Drawing.Size(62, 23)
        Me.txtLPCwave.TabIndex = 126
        Me.txtLPCwave.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPCfreq
        '
        Me.txtLPCfreq.AcceptsReturn = True
        Me.txtLPCfreq.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPCfreq.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPCfreq.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPCfreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPCfreq.Location = New System.Drawing.Point(128, 22)
        Me.txtLPCfreq.MaxLength = 0
        Me.txtLPCfreq.Name = "txtLPCfreq"
        Me.txtLPCfreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPCfreq.Size = New System.Drawing.Size(62, 23)
        Me.txtLPCfreq.TabIndex = 125
        Me.txtLPCfreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPCbw
        '
        Me.txtLPCbw.AcceptsReturn = True
        Me.txtLPCbw.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPCbw.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPCbw.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPCbw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPCbw.Location = New System.Drawing.Point(128, 79)
        Me.txtLPCbw.MaxLength = 0
        Me.txtLPCbw.Name = "txtLPCbw"
        Me.txtLPCbw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPCbw.Size = New System.Drawing.Size(62, 23)
        Me.txtLPCbw.TabIndex = 124
        Me.txtLPCbw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPCdrate
        '
        Me.txtLPCdrate.AcceptsReturn = True
        Me.txtLPCdrate.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPCdrate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPCdrate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPCdrate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPCdrate.Location = New System.Drawing.Point(129, 140)
        Me.txtLPCdrate.MaxLength = 0
        Me.txtLPCdrate.Name = "txtLPCdrate"
        Me.txtLPCdrate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPCdrate.Size = New System.Drawing.Size(62, 23)
        Me.txtLPCdrate.TabIndex = 123
        Me.txtLPCdrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPCspec
        '
        Me.txtLPCspec.AcceptsReturn = True
        Me.txtLPCspec.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPCspec.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPCspec.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPCspec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPCspec.Location = New System.Drawing.Point(128, 107)
        Me.txtLPCspec.MaxLength = 0
        Me.txtLPCspec.Name = "txtLPCspec"
        Me.txtLPCspec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPCspec.Size = New System.Drawing.Size(62, 23)
        Me.txtLPCspec.TabIndex = 122
        Me.txtLPCspec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPDMmdssr
        '
        Me.txtLPDMmdssr.AcceptsReturn = True
        Me.txtLPDMmdssr.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPDMmdssr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPDMmdssr.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPDMmdssr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPDMmdssr.Location = New System.Drawing.Point(129, 234)
        Me.txtLPDMmdssr.MaxLength = 0
        Me.txtLPDMmdssr.Name = "txtLPDMmdssr"
        Me.txtLPDMmdssr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPDMmdssr.Size = New System.Drawing.Size(62, 23)
        Me.txtLPDMmdssr.TabIndex = 121
        Me.txtLPDMmdssr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPDMber
        '
        Me.txtLPDMber.AcceptsReturn = True
        Me.txtLPDMber.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPDMber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPDMber.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPDMber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPDMber.Location = New System.Drawing.Point(129, 205)
        Me.txtLPDMber.MaxLength = 0
        Me.txtLPDMber.Name = "txtLPDMber"
        Me.txtLPDMber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPDMber.Size = New System.Drawing.Size(62, 23)
        Me.txtLPDMber.TabIndex = 120
        Me.txtLPDMber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbLPmod
        '
        Me.cmbLPmod.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLPmod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLPmod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLPmod.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLPmod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLPmod.Location = New System.Drawing.Point(129, 175)
        Me.cmbLPmod.Name = "cmbLPmod"
        Me.cmbLPmod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLPmod.Size = New System.Drawing.Size(97, 24)
        Me.cmbLPmod.TabIndex = 119
        '
        'lblLPCfreq2
        '
        Me.lblLPCfreq2.BackColor = System.Drawing.Color.Transparent
        Me.lblLPCfreq2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPCfreq2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPCfreq2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLPCfreq2.Location = New System.Drawing.Point(197, 25)
        Me.lblLPCfreq2.Name = "lblLPCfreq2"
        Me.lblLPCfreq2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPCfreq2.Size = New System.Drawing.Size(41, 16)
        Me.lblLPCfreq2.TabIndex = 141
        Me.lblLPCfreq2.Text = "GHz"
        '
        'lblLPCwave2
        '
        Me.lblLPCwave2.BackColor = System.Drawing.Color.Transparent
        Me.lblLPCwave2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPCwave2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPCwave2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLPCwave2.Location = New System.Drawing.Point(196, 54)
        Me.lblLPCwave2.Name = "lblLPCwave2"
        Me.lblLPCwave2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPCwave2.Size = New System.Drawing.Size(41, 16)
        Me.lblLPCwave2.TabIndex = 140
        Me.lblLPCwave2.Text = "m"
        '
        'lblLPCfreq1
        '
        Me.lblLPCfreq1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPCfreq1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPCfreq1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPCfreq1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPCfreq1.Location = New System.Drawing.Point(35, 24)
        Me.lblLPCfreq1.Name = "lblLPCfreq1"
        Me.lblLPCfreq1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPCfreq1.Size = New System.Drawing.Size(88, 19)
        Me.lblLPCfreq1.TabIndex = 139
        Me.lblLPCfreq1.Text = "Frequency"
        Me.lblLPCfreq1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLPCwave1
        '
        Me.lblLPCwave1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPCwave1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPCwave1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPCwave1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPCwave1.Location = New System.Drawing.Point(35, 52)
        Me.lblLPCwave1.Name = "lblLPCwave1"
        Me.lblLPCwave1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPCwave1.Size = New System.Drawing.Size(88, 24)
        Me.lblLPCwave1.TabIndex = 138
        Me.lblLPCwave1.Text = "Wavelength"
        Me.lblLPCwave1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLPCbw1
        '
        Me.lblLPCbw1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPCbw1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPCbw1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPCbw1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPCbw1.Location = New System.Drawing.Point(44, 81)
        Me.lblLPCbw1.Name = "lblLPCbw1"
        Me.lblLPCbw1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPCbw1.Size = New System.Drawing.Size(79, 24)
        Me.lblLPCbw1.TabIndex = 137
        Me.lblLPCbw1.Text = "Bandwidth"
        Me.lblLPCbw1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLP_Hz
        '
        Me.lblLP_Hz.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_Hz.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_Hz.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_Hz.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_Hz.Location = New System.Drawing.Point(196, 82)
        Me.lblLP_Hz.Name = "lblLP_Hz"
        Me.lblLP_Hz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_Hz.Size = New System.Drawing.Size(41, 14)
        Me.lblLP_Hz.TabIndex = 136
        Me.lblLP_Hz.Text = "Hz"
        '
        'lblLPCdrate1
        '
        Me.lblLPCdrate1.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPCdrate1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPCdrate1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPCdrate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPCdrate1.Location = New System.Drawing.Point(21, 147)
        Me.lblLPCdrate1.Name = "lblLPCdrate1"
        Me.lblLPCdrate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPCdrate1.Size = New System.Drawing.Size(102, 16)
        Me.lblLPCdrate1.TabIndex = 135
        Me.lblLPCdrate1.Text = "Data Rate"
        Me.lblLPCdrate1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLP_bpspHz
        '
        Me.lblLP_bpspHz.AutoSize = True
        Me.lblLP_bpspHz.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_bpspHz.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_bpspHz.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_bpspHz.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_bpspHz.Location = New System.Drawing.Point(192, 110)
        Me.lblLP_bpspHz.Name = "lblLP_bpspHz"
        Me.lblLP_bpspHz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_bpspHz.Size = New System.Drawing.Size(53, 16)
        Me.lblLP_bpspHz.TabIndex = 134
        Me.lblLP_bpspHz.Text = "bps/Hz"
        '
        'lblLPCspecutil
        '
        Me.lblLPCspecutil.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPCspecutil.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPCspecutil.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPCspecutil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPCspecutil.Location = New System.Drawing.Point(16, 103)
        Me.lblLPCspecutil.Name = "lblLPCspecutil"
        Me.lblLPCspecutil.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPCspecutil.Size = New System.Drawing.Size(107, 38)
        Me.lblLPCspecutil.TabIndex = 133
        Me.lblLPCspecutil.Text = "Spectrum utilization"
        Me.lblLPCspecutil.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLP_bps
        '
        Me.lblLP_bps.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_bps.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_bps.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_bps.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_bps.Location = New System.Drawing.Point(199, 140)
        Me.lblLP_bps.Name = "lblLP_bps"
        Me.lblLP_bps.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_bps.Size = New System.Drawing.Size(36, 15)
        Me.lblLP_bps.TabIndex = 132
        Me.lblLP_bps.Text = "bps"
        '
        'lblLP_db1_0
        '
        Me.lblLP_db1_0.AutoSize = True
        Me.lblLP_db1_0.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_db1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_db1_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_db1_0.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_db1_0.Location = New System.Drawing.Point(198, 238)
        Me.lblLP_db1_0.Name = "lblLP_db1_0"
        Me.lblLP_db1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_db1_0.Size = New System.Drawing.Size(24, 16)
        Me.lblLP_db1_0.TabIndex = 131
        Me.lblLP_db1_0.Text = "dB"
        '
        'lblLPDMber
        '
        Me.lblLPDMber.AutoSize = True
        Me.lblLPDMber.BackColor = System.Drawing.Color.Transparent
        Me.lblLPDMber.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPDMber.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPDMber.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPDMber.Location = New System.Drawing.Point(27, 208)
        Me.lblLPDMber.Name = "lblLPDMber"
        Me.lblLPDMber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPDMber.Size = New System.Drawing.Size(96, 16)
        Me.lblLPDMber.TabIndex = 130
        Me.lblLPDMber.Text = "Bit Error Rate"
        Me.lblLPDMber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLPDMmdssr
        '
        Me.lblLPDMmdssr.BackColor = System.Drawing.Color.Transparent
        Me.lblLPDMmdssr.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPDMmdssr.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPDMmdssr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPDMmdssr.Location = New System.Drawing.Point(2, 234)
        Me.lblLPDMmdssr.Name = "lblLPDMmdssr"
        Me.lblLPDMmdssr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPDMmdssr.Size = New System.Drawing.Size(121, 38)
        Me.lblLPDMmdssr.TabIndex = 129
        Me.lblLPDMmdssr.Text = "Minimum digital signal strength"
        Me.lblLPDMmdssr.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLPDMmod_0
        '
        Me.lblLPDMmod_0.AutoSize = True
        Me.lblLPDMmod_0.BackColor = System.Drawing.Color.Transparent
        Me.lblLPDMmod_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPDMmod_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPDMmod_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPDMmod_0.Location = New System.Drawing.Point(9, 177)
        Me.lblLPDMmod_0.Name = "lblLPDMmod_0"
        Me.lblLPDMmod_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPDMmod_0.Size = New System.Drawing.Size(114, 16)
        Me.lblLPDMmod_0.TabIndex = 128
        Me.lblLPDMmod_0.Text = "Modulation type"
        Me.lblLPDMmod_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLP_perc_0
        '
        Me.lblLP_perc_0.AutoSize = True
        Me.lblLP_perc_0.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_perc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_perc_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_perc_0.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_perc_0.Location = New System.Drawing.Point(198, 209)
        Me.lblLP_perc_0.Name = "lblLP_perc_0"
        Me.lblLP_perc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_perc_0.Size = New System.Drawing.Size(21, 16)
        Me.lblLP_perc_0.TabIndex = 127
        Me.lblLP_perc_0.Text = "%"
        '
        'fraLP_0
        '
        Me.fraLP_0.BackColor = System.Drawing.SystemColors.Control
        Me.fraLP_0.Controls.Add(Me.txtLPbaseAtmoLoss)
        Me.fraLP_0.Controls.Add(Me.txtLPpolarizationLoss)
        Me.fraLP_0.Controls.Add(Me.txtLPradomeLoss)
        Me.fraLP_0.Controls.Add(Me.txtLPaddLoss)
        Me.fraLP_0.Controls.Add(Me.lblLP_db5)
        Me.fraLP_0.Controls.Add(Me.lblLPbaseAtmoLoss)
        Me.fraLP_0.Controls.Add(Me.lblPolarizationLoss_0)
        Me.fraLP_0.Controls.Add(Me.lblLP_db2_0)
        Me.fraLP_0.Controls.Add(Me.lblLP_db3_0)
        Me.fraLP_0.Controls.Add(Me.lblradomeLoss_0)
        Me.fraLP_0.Controls.Add(Me.lblLPaddLoss)
        Me.fraLP_0.Controls.Add(Me.lblLP_db4)
        Me.fraLP_0.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraLP_0.ForeColor = System.Drawing.Color.Brown
        Me.fraLP_0.Location = New System.Drawing.Point(354, 434)
        Me.fraLP_0.Name = "fraLP_0"
        Me.fraLP_0.Padding = New System.Windows.Forms.Padding(0)
        Me.fraLP_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraLP_0.Size = New System.Drawing.Size(249, 146)
        Me.fraLP_0.TabIndex = 8
        Me.fraLP_0.TabStop = False
        Me.fraLP_0.Text = "Link losses"
        '
        'txtLPbaseAtmoLoss
        '
        Me.txtLPbaseAtmoLoss.AcceptsReturn = True
        Me.txtLPbaseAtmoLoss.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPbaseAtmoLoss.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPbaseAtmoLoss.Enabled = False
        Me.txtLPbaseAtmoLoss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPbaseAtmoLoss.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPbaseAtmoLoss.Location = New System.Drawing.Point(147, 103)
        Me.txtLPbaseAtmoLoss.MaxLength = 0
        Me.txtLPbaseAtmoLoss.Name = "txtLPbaseAtmoLoss"
        Me.txtLPbaseAtmoLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPbaseAtmoLoss.Size = New System.Drawing.Size(55, 23)
        Me.txtLPbaseAtmoLoss.TabIndex = 18
        Me.txtLPbaseAtmoLoss.Text = "0.0"
        Me.txtLPbaseAtmoLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPpolarizationLoss
        '
        Me.txtLPpolarizationLoss.AcceptsReturn = True
        Me.txtLPpolarizationLoss.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPpolarizationLoss.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPpolarizationLoss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPpolarizationLoss.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPpolarizationLoss.Location = New System.Drawing.Point(147, 18)
        Me.txtLPpolarizationLoss.MaxLength = 0
        Me.txtLPpolarizationLoss.Name = "txtLPpolarizationLoss"
        Me.txtLPpolarizationLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPpolarizationLoss.Size = New System.Drawing.Size(55, 23)
        Me.txtLPpolarizationLoss.TabIndex = 11
        Me.txtLPpolarizationLoss.Text = "0.0"
        Me.txtLPpolarizationLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPradomeLoss
        '
        Me.txtLPradomeLoss.AcceptsReturn = True
        Me.txtLPradomeLoss.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPradomeLoss.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPradomeLoss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPradomeLoss.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPradomeLoss.Location = New System.Drawing.Point(147, 47)
        Me.txtLPradomeLoss.MaxLength = 0
        Me.txtLPradomeLoss.Name = "txtLPradomeLoss"
        Me.txtLPradomeLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPradomeLoss.Size = New System.Drawing.Size(55, 23)
        Me.txtLPradomeLoss.TabIndex = 10
        Me.txtLPradomeLoss.Text = "0.0"
        Me.txtLPradomeLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLPaddLoss
        '
        Me.txtLPaddLoss.AcceptsReturn = True
        Me.txtLPaddLoss.BackColor = System.Drawing.SystemColors.Window
        Me.txtLPaddLoss.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLPaddLoss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLPaddLoss.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLPaddLoss.Location = New System.Drawing.Point(147, 76)
        Me.txtLPaddLoss.MaxLength = 0
        Me.txtLPaddLoss.Name = "txtLPaddLoss"
        Me.txtLPaddLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLPaddLoss.Size = New System.Drawing.Size(55, 23)
        Me.txtLPaddLoss.TabIndex = 9
        Me.txtLPaddLoss.Text = "0.0"
        Me.txtLPaddLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLP_db5
        '
        Me.lblLP_db5.AutoSize = True
        Me.lblLP_db5.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_db5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_db5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_db5.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_db5.Location = New System.Drawing.Point(205, 106)
        Me.lblLP_db5.Name = "lblLP_db5"
        Me.lblLP_db5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_db5.Size = New System.Drawing.Size(24, 16)
        Me.lblLP_db5.TabIndex = 20
        Me.lblLP_db5.Text = "dB"
        '
        'lblLPbaseAtmoLoss
        '
        Me.lblLPbaseAtmoLoss.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPbaseAtmoLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPbaseAtmoLoss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPbaseAtmoLoss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPbaseAtmoLoss.Location = New System.Drawing.Point(10, 102)
        Me.lblLPbaseAtmoLoss.Name = "lblLPbaseAtmoLoss"
        Me.lblLPbaseAtmoLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPbaseAtmoLoss.Size = New System.Drawing.Size(126, 34)
        Me.lblLPbaseAtmoLoss.TabIndex = 19
        Me.lblLPbaseAtmoLoss.Text = "Base for atmospheric loss"
        Me.lblLPbaseAtmoLoss.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPolarizationLoss_0
        '
        Me.lblPolarizationLoss_0.AutoSize = True
        Me.lblPolarizationLoss_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblPolarizationLoss_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPolarizationLoss_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPolarizationLoss_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPolarizationLoss_0.Location = New System.Drawing.Point(53, 22)
        Me.lblPolarizationLoss_0.Name = "lblPolarizationLoss_0"
        Me.lblPolarizationLoss_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPolarizationLoss_0.Size = New System.Drawing.Size(83, 16)
        Me.lblPolarizationLoss_0.TabIndex = 17
        Me.lblPolarizationLoss_0.Text = "Polarization"
        '
        'lblLP_db2_0
        '
        Me.lblLP_db2_0.AutoSize = True
        Me.lblLP_db2_0.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_db2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_db2_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_db2_0.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_db2_0.Location = New System.Drawing.Point(204, 22)
        Me.lblLP_db2_0.Name = "lblLP_db2_0"
        Me.lblLP_db2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_db2_0.Size = New System.Drawing.Size(24, 16)
        Me.lblLP_db2_0.TabIndex = 16
        Me.lblLP_db2_0.Text = "dB"
        '
        'lblLP_db3_0
        '
        Me.lblLP_db3_0.AutoSize = True
        Me.lblLP_db3_0.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_db3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_db3_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_db3_0.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_db3_0.Location = New System.Drawing.Point(204, 52)
        Me.lblLP_db3_0.Name = "lblLP_db3_0"
        Me.lblLP_db3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_db3_0.Size = New System.Drawing.Size(24, 16)
        Me.lblLP_db3_0.TabIndex = 15
        Me.lblLP_db3_0.Text = "dB"
        '
        'lblradomeLoss_0
        '
        Me.lblradomeLoss_0.AutoSize = True
        Me.lblradomeLoss_0.BackColor = System.Drawing.SystemColors.Control
        Me.lblradomeLoss_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblradomeLoss_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblradomeLoss_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblradomeLoss_0.Location = New System.Drawing.Point(77, 50)
        Me.lblradomeLoss_0.Name = "lblradomeLoss_0"
        Me.lblradomeLoss_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblradomeLoss_0.Size = New System.Drawing.Size(59, 16)
        Me.lblradomeLoss_0.TabIndex = 14
        Me.lblradomeLoss_0.Text = "Radome"
        Me.lblradomeLoss_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLPaddLoss
        '
        Me.lblLPaddLoss.AutoSize = True
        Me.lblLPaddLoss.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPaddLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPaddLoss.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPaddLoss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPaddLoss.Location = New System.Drawing.Point(64, 79)
        Me.lblLPaddLoss.Name = "lblLPaddLoss"
        Me.lblLPaddLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPaddLoss.Size = New System.Drawing.Size(72, 16)
        Me.lblLPaddLoss.TabIndex = 13
        Me.lblLPaddLoss.Text = "Additional"
        Me.lblLPaddLoss.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLP_db4
        '
        Me.lblLP_db4.AutoSize = True
        Me.lblLP_db4.BackColor = System.Drawing.Color.Transparent
        Me.lblLP_db4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLP_db4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLP_db4.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblLP_db4.Location = New System.Drawing.Point(204, 81)
        Me.lblLP_db4.Name = "lblLP_db4"
        Me.lblLP_db4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLP_db4.Size = New System.Drawing.Size(24, 16)
        Me.lblLP_db4.TabIndex = 12
        Me.lblLP_db4.Text = "dB"
        '
        'cmbOK
        '
        Me.cmbOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmbOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOK.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbOK.Location = New System.Drawing.Point(394, 700)
        Me.cmbOK.Name = "cmbOK"
        Me.cmbOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOK.Size = New System.Drawing.Size(65, 35)
        Me.cmbOK.TabIndex = 0
        Me.cmbOK.Text = "&OK"
        Me.cmbOK.UseVisualStyleBackColor = False
        '
        'cmbCancel
        '
        Me.cmbCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmbCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCancel.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmbCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbCancel.Location = New System.Drawing.Point(483, 700)
        Me.cmbCancel.Name = "cmbCancel"
        Me.cmbCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCancel.Size = New System.Drawing.Size(65, 35)
        Me.cmbCancel.TabIndex = 1
        Me.cmbCancel.Text = "&Cancel"
        Me.cmbCancel.UseVisualStyleBackColor = False
        '
        'fraPeer_0
        '
        Me.fraPeer_0.BackColor = System.Drawing.SystemColors.Control
        Me.fraPeer_0.Controls.Add(Me.txtTconst)
        Me.fraPeer_0.Controls.Add(Me.txtTLline_perc)
        Me.fraPeer_0.Controls.Add(Me.txtTLline_dB)
        Me.fraPeer_0.Controls.Add(Me.txtTOeirp)
        Me.fraPeer_0.Controls.Add(Me.txtTpower_W)
        Me.fraPeer_0.Controls.Add(Me.txtTpower_dB)
        Me.fraPeer_0.Controls.Add(Me.fraTrans_0)
        Me.fraPeer_0.Controls.Add(Me.cmbSat_0)
        Me.fraPeer_0.Controls.Add(Me.lblT__)
        Me.fraPeer_0.Controls.Add(Me.lblTconst)
        Me.fraPeer_0.Controls.Add(Me.lblT_dB2)
        Me.fraPeer_0.Controls.Add(Me.lblTLline)
        Me.fraPeer_0.Controls.Add(Me.lblT_perc2)
        Me.fraPeer_0.Controls.Add(Me.lblTLlineFactorSmall)
        Me.fraPeer_0.Controls.Add(Me.lblT_dBW2_0)
        Me.fraPeer_0.Controls.Add(Me.lblTOeirp)
        Me.fraPeer_0.Controls.Add(Me.lblT_dBW1)
        Me.fraPeer_0.Controls.Add(Me.lblTpower)
        Me.fraPeer_0.Controls.Add(Me.lblT_W)
        Me.fraPeer_0.Controls.Add(Me.z_lbl_1)
        Me.fraPeer_0.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraPeer_0.ForeColor = System.Drawing.Color.Brown
        Me.fraPeer_0.Location = New System.Drawing.Point(12, 40)
        Me.fraPeer_0.Name = "fraPeer_0"
        Me.fraPeer_0.Padding = New System.Windows.Forms.Padding(0)
        Me.fraPeer_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraPeer_0.Size = New System.Drawing.Size(324, 707)
        Me.fraPeer_0.TabIndex = 0
        Me.fraPeer_0.TabStop = False
        Me.fraPeer_0.Text = "Transmitting satellite"
        '
        'txtTconst
        '
        Me.txtTconst.AcceptsReturn = True
        Me.txtTconst.BackColor = System.Drawing.SystemColors.Window
        Me.txtTconst.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTconst.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTconst.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTconst.Location = New System.Drawing.Point(184, 180)
        Me.txtTconst.MaxLength = 0
        Me.txtTconst.Name = "txtTconst"
        Me.txtTconst.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTconst.Size = New System.Drawing.Size(65, 23)
        Me.txtTconst.TabIndex = 81
        Me.txtTconst.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLline_perc
        '
        Me.txtTLline_perc.AcceptsReturn = True
        Me.txtTLline_perc.BackColor = System.Drawing.SystemColors.Window
        Me.txtTLline_perc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTLline_perc.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTLline_perc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTLline_perc.Location = New System.Drawing.Point(137, 121)
        Me.txtTLline_perc.MaxLength = 0
        Me.txtTLline_perc.Name = "txtTLline_perc"
        Me.txtTLline_perc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTLline_perc.Size = New System.Drawing.Size(59, 23)
        Me.txtTLline_perc.TabIndex = 75
        Me.txtTLline_perc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTLline_dB
        '
        Me.txtTLline_dB.AcceptsReturn = True
        Me.txtTLline_dB.BackColor = System.Drawing.SystemColors.Window
        Me.txtTLline_dB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTLline_dB.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTLline_dB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTLline_dB.Location = New System.Drawing.Point(137, 95)
        Me.txtTLline_dB.MaxLength = 0
        Me.txtTLline_dB.Name = "txtTLline_dB"
        Me.txtTLline_dB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTLline_dB.Size = New System.Drawing.Size(59, 23)
        Me.txtTLline_dB.TabIndex = 74
        Me.txtTLline_dB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTOeirp
        '
        Me.txtTOeirp.AcceptsReturn = True
        Me.txtTOeirp.BackColor = System.Drawing.SystemColors.Window
        Me.txtTOeirp.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTOeirp.Enabled = False
        Me.txtTOeirp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTOeirp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTOeirp.Location = New System.Drawing.Point(137, 147)
        Me.txtTOeirp.MaxLength = 0
        Me.txtTOeirp.Name = "txtTOeirp"
        Me.txtTOeirp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTOeirp.Size = New System.Drawing.Size(59, 23)
        Me.txtTOeirp.TabIndex = 71
        Me.txtTOeirp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTpower_W
        '
        Me.txtTpower_W.AcceptsReturn = True
        Me.txtTpower_W.BackColor = System.Drawing.SystemColors.Window
        Me.txtTpower_W.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTpower_W.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTpower_W.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTpower_W.Location = New System.Drawing.Point(195, 66)
        Me.txtTpower_W.MaxLength = 0
        Me.txtTpower_W.Name = "txtTpower_W"
        Me.txtTpower_W.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTpower_W.Size = New System.Drawing.Size(65, 23)
        Me.txtTpower_W.TabIndex = 67
        Me.txtTpower_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTpower_dB
        '
        Me.txtTpower_dB.AcceptsReturn = True
        Me.txtTpower_dB.BackColor = System.Drawing.SystemColors.Window
        Me.txtTpower_dB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTpower_dB.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTpower_dB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTpower_dB.Location = New System.Drawing.Point(72, 66)
        Me.txtTpower_dB.MaxLength = 0
        Me.txtTpower_dB.Name = "txtTpower_dB"
        Me.txtTpower_dB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTpower_dB.Size = New System.Drawing.Size(65, 23)
        Me.txtTpower_dB.TabIndex = 66
        Me.txtTpower_dB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'fraTrans_0
        '
        Me.fraTrans_0.BackColor = System.Drawing.SystemColors.Control
        Me.fraTrans_0.Controls.Add(Me.frmTatt)
        Me.fraTrans_0.Controls.Add(Me.picTA)
        Me.fraTrans_0.Controls.Add(Me.cmbTAtype)
        Me.fraTrans_0.Controls.Add(Me.txtTAdia)
        Me.fraTrans_0.Controls.Add(Me.txtTAeff)
        Me.fraTrans_0.Controls.Add(Me.txtTAgain)
        Me.fraTrans_0.Controls.Add(Me.txtTAabw)
        Me.fraTrans_0.Controls.Add(Me.lblTAabw)
        Me.fraTrans_0.Controls.Add(Me.lblT_deg1)
        Me.fraTrans_0.Controls.Add(Me.lblTAdia)
        Me.fraTrans_0.Controls.Add(Me.lblTAeff_len)
        Me.fraTrans_0.Controls.Add(Me.lblTAtype)
        Me.fraTrans_0.Controls.Add(Me.lblT_m)
        Me.fraTrans_0.Controls.Add(Me.lblTAgain)
        Me.fraTrans_0.Controls.Add(Me.lblT_dB1)
        Me.fraTrans_0.Controls.Add(Me.lblT_perc1)
        Me.fraTrans_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTrans_0.ForeColor = System.Drawing.Color.Brown
        Me.fraTrans_0.Location = New System.Drawing.Point(10, 220)
        Me.fraTrans_0.Name = "fraTrans_0"
        Me.fraTrans_0.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTrans_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTrans_0.Size = New System.Drawing.Size(298, 465)
        Me.fraTrans_0.TabIndex = 21
        Me.fraTrans_0.TabStop = False
        Me.fraTrans_0.Text = "Antenna"
        '
        'frmTatt
        '
        Me.frmTatt.BackColor = System.Drawing.SystemColors.Control
        Me.frmTatt.Controls.Add(Me.cmbTattMethod)
        Me.frmTatt.Controls.Add(Me.cmbTattMount)
        Me.frmTatt.Controls.Add(Me.cmbTcfgAnt)
        Me.frmTatt.Controls.Add(Me.lblTattModel)
        Me.frmTatt.Controls.Add(Me.lblTattMount)
        Me.frmTatt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmTatt.ForeColor = System.Drawing.Color.Brown
        Me.frmTatt.Location = New System.Drawing.Point(11, 319)
        Me.frmTatt.Name = "frmTatt"
        Me.frmTatt.Padding = New System.Windows.Forms.Padding(0)
        Me.frmTatt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmTatt.Size = New System.Drawing.Size(272, 132)
        Me.frmTatt.TabIndex = 28
        Me.frmTatt.TabStop = False
        Me.frmTatt.Text = "Geometry"
        '
        'cmbTattMethod
        '
        Me.cmbTattMethod.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTattMethod.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTattMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTattMethod.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTattMethod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTattMethod.Location = New System.Drawing.Point(77, 24)
        Me.cmbTattMethod.Name = "cmbTattMethod"
        Me.cmbTattMethod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTattMethod.Size = New System.Drawing.Size(185, 24)
        Me.cmbTattMethod.TabIndex = 31
        '
        'cmbTattMount
        '
        Me.cmbTattMount.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTattMount.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTattMount.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTattMount.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTattMount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTattMount.Location = New System.Drawing.Point(121, 57)
        Me.cmbTattMount.Name = "cmbTattMount"
        Me.cmbTattMount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTattMount.Size = New System.Drawing.Size(141, 24)
        Me.cmbTattMount.TabIndex = 30
        '
        'cmbTcfgAnt
        '
        Me.cmbTcfgAnt.BackColor = System.Drawing.SystemColors.Control
        Me.cmbTcfgAnt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTcfgAnt.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTcfgAnt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbTcfgAnt.Location = New System.Drawing.Point(64, 97)
        Me.cmbTcfgAnt.Name = "cmbTcfgAnt"
        Me.cmbTcfgAnt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTcfgAnt.Size = New System.Drawing.Size(132, 23)
        Me.cmbTcfgAnt.TabIndex = 29
        Me.cmbTcfgAnt.Text = "Mount antenna"
        Me.cmbTcfgAnt.UseVisualStyleBackColor = False
        '
        'lblTattModel
        '
        Me.lblTattModel.AutoSize = True
        Me.lblTattModel.BackColor = System.Drawing.SystemColors.Control
        Me.lblTattModel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTattModel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTattModel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTattModel.Location = New System.Drawing.Point(11, 25)
        Me.lblTattModel.Name = "lblTattModel"
        Me.lblTattModel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTattModel.Size = New System.Drawing.Size(57, 16)
        Me.lblTattModel.TabIndex = 33
        Me.lblTattModel.Text = "Method"
        Me.lblTattModel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTattMount
        '
        Me.lblTattMount.AutoSize = True
        Me.lblTattMount.BackColor = System.Drawing.SystemColors.Control
        Me.lblTattMount.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTattMount.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTattMount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTattMount.Location = New System.Drawing.Point(31, 61)
        Me.lblTattMount.Name = "lblTattMount"
        Me.lblTattMount.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTattMount.Size = New System.Drawing.Size(82, 16)
        Me.lblTattMount.TabIndex = 32
        Me.lblTattMount.Text = "Mountpoint"
        Me.lblTattMount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'picTA
        '
        Me.picTA.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.picTA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTA.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTA.Location = New System.Drawing.Point(32, 175)
        Me.picTA.Name = "picTA"
        Me.picTA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTA.Size = New System.Drawing.Size(235, 125)
        Me.picTA.TabIndex = 27
        Me.picTA.TabStop = False
        '
        'cmbTAtype
        '
        Me.cmbTAtype.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTAtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTAtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTAtype.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTAtype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTAtype.Location = New System.Drawing.Point(75, 25)
        Me.cmbTAtype.Name = "cmbTAtype"
        Me.cmbTAtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTAtype.Size = New System.Drawing.Size(180, 24)
        Me.cmbTAtype.TabIndex = 26
        '
        'txtTAdia
        '
        Me.txtTAdia.AcceptsReturn = True
        Me.txtTAdia.BackColor = System.Drawing.SystemColors.Window
        Me.txtTAdia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTAdia.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAdia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTAdia.Location = New System.Drawing.Point(147, 82)
        Me.txtTAdia.MaxLength = 0
        Me.txtTAdia.Name = "txtTAdia"
        Me.txtTAdia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTAdia.Size = New System.Drawing.Size(65, 23)
        Me.txtTAdia.TabIndex = 25
        Me.txtTAdia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTAeff
        '
        Me.txtTAeff.AcceptsReturn = True
        Me.txtTAeff.BackColor = System.Drawing.SystemColors.Window
        Me.txtTAeff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTAeff.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAeff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTAeff.Location = New System.Drawing.Point(148, 54)
        Me.txtTAeff.MaxLength = 0
        Me.txtTAeff.Name = "txtTAeff"
        Me.txtTAeff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTAeff.Size = New System.Drawing.Size(65, 23)
        Me.txtTAeff.TabIndex = 24
        Me.txtTAeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTAgain
        '
        Me.txtTAgain.AcceptsReturn = True
        Me.txtTAgain.BackColor = System.Drawing.SystemColors.Window
        Me.txtTAgain.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTAgain.Enabled = False
        Me.txtTAgain.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAgain.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTAgain.Location = New System.Drawing.Point(147, 138)
        Me.txtTAgain.MaxLength = 0
        Me.txtTAgain.Name = "txtTAgain"
        Me.txtTAgain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTAgain.Size = New System.Drawing.Size(65, 23)
        Me.txtTAgain.TabIndex = 23
        Me.txtTAgain.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTAabw
        '
        Me.txtTAabw.AcceptsReturn = True
        Me.txtTAabw.BackColor = System.Drawing.SystemColors.Window
        Me.txtTAabw.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTAabw.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAabw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTAabw.Location = New System.Drawing.Point(148, 109)
        Me.txtTAabw.MaxLength = 0
        Me.txtTAabw.Name = "txtTAabw"
        Me.txtTAabw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTAabw.Size = New System.Drawing.Size(65, 23)
        Me.txtTAabw.TabIndex = 22
        Me.txtTAabw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTAabw
        '
        Me.lblTAabw.AutoSize = True
        Me.lblTAabw.BackColor = System.Drawing.SystemColors.Control
        Me.lblTAabw.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTAabw.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAabw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTAabw.Location = New System.Drawing.Point(10, 112)
        Me.lblTAabw.Name = "lblTAabw"
        Me.lblTAabw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTAabw.Size = New System.Drawing.Size(133, 16)
        Me.lblTAabw.TabIndex = 42
        Me.lblTAabw.Text = "Angular Beamwidth"
        Me.lblTAabw.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblT_deg1
        '
        Me.lblT_deg1.AutoSize = True
        Me.lblT_deg1.BackColor = System.Drawing.SystemColors.Control
        Me.lblT_deg1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_deg1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_deg1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblT_deg1.Location = New System.Drawing.Point(219, 117)
        Me.lblT_deg1.Name = "lblT_deg1"
        Me.lblT_deg1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_deg1.Size = New System.Drawing.Size(32, 16)
        Me.lblT_deg1.TabIndex = 41
        Me.lblT_deg1.Text = "deg"
        '
        'lblTAdia
        '
        Me.lblTAdia.BackColor = System.Drawing.SystemColors.Control
        Me.lblTAdia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTAdia.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAdia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTAdia.Location = New System.Drawing.Point(58, 81)
        Me.lblTAdia.Name = "lblTAdia"
        Me.lblTAdia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTAdia.Size = New System.Drawing.Size(85, 24)
        Me.lblTAdia.TabIndex = 40
        Me.lblTAdia.Text = "Diameter"
        Me.lblTAdia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTAeff_len
        '
        Me.lblTAeff_len.BackColor = System.Drawing.SystemColors.Control
        Me.lblTAeff_len.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTAeff_len.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAeff_len.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTAeff_len.Location = New System.Drawing.Point(51, 57)
        Me.lblTAeff_len.Name = "lblTAeff_len"
        Me.lblTAeff_len.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTAeff_len.Size = New System.Drawing.Size(93, 17)
        Me.lblTAeff_len.TabIndex = 39
        Me.lblTAeff_len.Text = "Efficiency"
        Me.lblTAeff_len.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTAtype
        '
        Me.lblTAtype.AutoSize = True
        Me.lblTAtype.BackColor = System.Drawing.SystemColors.Control
        Me.lblTAtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTAtype.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAtype.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTAtype.Location = New System.Drawing.Point(28, 28)
        Me.lblTAtype.Name = "lblTAtype"
        Me.lblTAtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTAtype.Size = New System.Drawing.Size(41, 16)
        Me.lblTAtype.TabIndex = 38
        Me.lblTAtype.Text = "Type"
        Me.lblTAtype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblT_m
        '
        Me.lblT_m.AutoSize = True
        Me.lblT_m.BackColor = System.Drawing.SystemColors.Control
        Me.lblT_m.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_m.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_m.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblT_m.Location = New System.Drawing.Point(219, 89)
        Me.lblT_m.Name = "lblT_m"
        Me.lblT_m.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_m.Size = New System.Drawing.Size(19, 16)
        Me.lblT_m.TabIndex = 37
        Me.lblT_m.Text = "m"
        '
        'lblTAgain
        '
        Me.lblTAgain.AutoSize = True
        Me.lblTAgain.BackColor = System.Drawing.SystemColors.Control
        Me.lblTAgain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTAgain.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAgain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTAgain.Location = New System.Drawing.Point(107, 141)
        Me.lblTAgain.Name = "lblTAgain"
        Me.lblTAgain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTAgain.Size = New System.Drawing.Size(36, 16)
        Me.lblTAgain.TabIndex = 36
        Me.lblTAgain.Text = "Gain"
        Me.lblTAgain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblT_dB1
        '
        Me.lblT_dB1.AutoSize = True
        Me.lblT_dB1.BackColor = System.Drawing.SystemColors.Control
        Me.lblT_dB1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_dB1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_dB1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblT_dB1.Location = New System.Drawing.Point(218, 143)
        Me.lblT_dB1.Name = "lblT_dB1"
        Me.lblT_dB1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_dB1.Size = New System.Drawing.Size(24, 16)
        Me.lblT_dB1.TabIndex = 35
        Me.lblT_dB1.Text = "dB"
        '
        'lblT_perc1
        '
        Me.lblT_perc1.BackColor = System.Drawing.SystemColors.Control
        Me.lblT_perc1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_perc1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_perc1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblT_perc1.Location = New System.Drawing.Point(219, 59)
        Me.lblT_perc1.Name = "lblT_perc1"
        Me.lblT_perc1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_perc1.Size = New System.Drawing.Size(17, 17)
        Me.lblT_perc1.TabIndex = 34
        Me.lblT_perc1.Text = "%"
        '
        'cmbSat_0
        '
        Me.cmbSat_0.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSat_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSat_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSat_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSat_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSat_0.Location = New System.Drawing.Point(81, 28)
        Me.cmbSat_0.Name = "cmbSat_0"
        Me.cmbSat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSat_0.Size = New System.Drawing.Size(206, 24)
        Me.cmbSat_0.TabIndex = 3
        '
        'lblT_dB2
        '
        Me.lblT_dB2.AutoSize = True
        Me.lblT_dB2.BackColor = System.Drawing.Color.Transparent
        Me.lblT_dB2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_dB2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_dB2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblT_dB2.Location = New System.Drawing.Point(201, 97)
        Me.lblT_dB2.Name = "lblT_dB2"
        Me.lblT_dB2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_dB2.Size = New System.Drawing.Size(24, 16)
        Me.lblT_dB2.TabIndex = 79
        Me.lblT_dB2.Text = "dB"
        '
        'lblTLline
        '
        Me.lblTLline.AutoSize = True
        Me.lblTLline.BackColor = System.Drawing.Color.Transparent
        Me.lblTLline.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTLline.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTLline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTLline.Location = New System.Drawing.Point(63, 98)
        Me.lblTLline.Name = "lblTLline"
        Me.lblTLline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTLline.Size = New System.Drawing.Size(68, 16)
        Me.lblTLline.TabIndex = 78
        Me.lblTLline.Text = "Line Loss"
        Me.lblTLline.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblT_perc2
        '
        Me.lblT_perc2.AutoSize = True
        Me.lblT_perc2.BackColor = System.Drawing.Color.Transparent
        Me.lblT_perc2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_perc2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_perc2.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblT_perc2.Location = New System.Drawing.Point(204, 124)
        Me.lblT_perc2.Name = "lblT_perc2"
        Me.lblT_perc2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_perc2.Size = New System.Drawing.Size(21, 16)
        Me.lblT_perc2.TabIndex = 77
        Me.lblT_perc2.Text = "%"
        '
        'lblTLlineFactorSmall
        '
        Me.lblTLlineFactorSmall.AutoSize = True
        Me.lblTLlineFactorSmall.BackColor = System.Drawing.Color.Transparent
        Me.lblTLlineFactorSmall.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTLlineFactorSmall.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTLlineFactorSmall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTLlineFactorSmall.Location = New System.Drawing.Point(46, 124)
        Me.lblTLlineFactorSmall.Name = "lblTLlineFactorSmall"
        Me.lblTLlineFactorSmall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTLlineFactorSmall.Size = New System.Drawing.Size(85, 16)
        Me.lblTLlineFactorSmall.TabIndex = 76
        Me.lblTLlineFactorSmall.Text = "Loss Factor"
        '
        'lblT_dBW2_0
        '
        Me.lblT_dBW2_0.AutoSize = True
        Me.lblT_dBW2_0.BackColor = System.Drawing.Color.Transparent
        Me.lblT_dBW2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_dBW2_0.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_dBW2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblT_dBW2_0.Location = New System.Drawing.Point(201, 150)
        Me.lblT_dBW2_0.Name = "lblT_dBW2_0"
        Me.lblT_dBW2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_dBW2_0.Size = New System.Drawing.Size(37, 16)
        Me.lblT_dBW2_0.TabIndex = 73
        Me.lblT_dBW2_0.Text = "dBW"
        '
        'lblTOeirp
        '
        Me.lblTOeirp.AutoSize = True
        Me.lblTOeirp.BackColor = System.Drawing.Color.Transparent
        Me.lblTOeirp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTOeirp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOeirp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTOeirp.Location = New System.Drawing.Point(94, 150)
        Me.lblTOeirp.Name = "lblTOeirp"
        Me.lblTOeirp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTOeirp.Size = New System.Drawing.Size(37, 16)
        Me.lblTOeirp.TabIndex = 72
        Me.lblTOeirp.Text = "EIRP"
        '
        'lblT_dBW1
        '
        Me.lblT_dBW1.AutoSize = True
        Me.lblT_dBW1.BackColor = System.Drawing.Color.Transparent
        Me.lblT_dBW1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_dBW1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_dBW1.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblT_dBW1.Location = New System.Drawing.Point(139, 70)
        Me.lblT_dBW1.Name = "lblT_dBW1"
        Me.lblT_dBW1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_dBW1.Size = New System.Drawing.Size(37, 16)
        Me.lblT_dBW1.TabIndex = 70
        Me.lblT_dBW1.Text = "dBW"
        '
        'lblTpower
        '
        Me.lblTpower.AutoSize = True
        Me.lblTpower.BackColor = System.Drawing.Color.Transparent
        Me.lblTpower.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTpower.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTpower.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTpower.Location = New System.Drawing.Point(18, 69)
        Me.lblTpower.Name = "lblTpower"
        Me.lblTpower.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTpower.Size = New System.Drawing.Size(48, 16)
        Me.lblTpower.TabIndex = 69
        Me.lblTpower.Text = "Power"
        '
        'lblT_W
        '
        Me.lblT_W.AutoSize = True
        Me.lblT_W.BackColor = System.Drawing.Color.Transparent
        Me.lblT_W.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblT_W.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT_W.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lblT_W.Location = New System.Drawing.Point(263, 70)
        Me.lblT_W.Name = "lblT_W"
        Me.lblT_W.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblT_W.Size = New System.Drawing.Size(21, 16)
        Me.lblT_W.TabIndex = 68
        Me.lblT_W.Text = "W"
        '
        'z_lbl_1
        '
        Me.z_lbl_1.AutoSize = True
        Me.z_lbl_1.BackColor = System.Drawing.Color.Transparent
        Me.z_lbl_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.z_lbl_1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.z_lbl_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.z_lbl_1.Location = New System.Drawing.Point(14, 31)
        Me.z_lbl_1.Name = "z_lbl_1"
        Me.z_lbl_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.z_lbl_1.Size = New System.Drawing.Size(62, 16)
        Me.z_lbl_1.TabIndex = 65
        Me.z_lbl_1.Text = "Satellite"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(166, 18)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "Inter satellites link"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLPname
        '
        Me.lblLPname.BackColor = System.Drawing.SystemColors.Control
        Me.lblLPname.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLPname.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLPname.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLPname.Location = New System.Drawing.Point(236, 10)
        Me.lblLPname.Name = "lblLPname"
        Me.lblLPname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLPname.Size = New System.Drawing.Size(59, 22)
        Me.lblLPname.TabIndex = 85
        Me.lblLPname.Text = "Name"
        Me.lblLPname.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmISLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(982, 756)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txtLPname)
        Me.Controls.Add(Me.zfrm_3)
        Me.Controls.Add(Me.fraPeer_1)
        Me.Controls.Add(Me.fraLP_0)
        Me.Controls.Add(Me.cmbOK)
        Me.Controls.Add(Me.cmbCancel)
        Me.Controls.Add(Me.fraPeer_0)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblLPname)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmISLink"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intersatellite Links"
        Me.fraPeer_1.ResumeLayout(False)
        Me.fraPeer_1.PerformLayout()
        Me.frmRoptic.ResumeLayout(False)
        Me.frmRoptic.PerformLayout()
        Me.zfrm_0.ResumeLayout(False)
        Me.zfrm_0.PerformLayout()
        Me.zfrm_1.ResumeLayout(False)
        Me.zfrm_1.PerformLayout()
        Me.zfrm_2.ResumeLayout(False)
        Me.zfrm_2.PerformLayout()
        CType(Me.picRA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmRatt_1.ResumeLayout(False)
        Me.frmRatt_1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.zfrm_3.ResumeLayout(False)
        Me.zfrm_3.PerformLayout()
        Me.fraLP_0.ResumeLayout(False)
        Me.fraLP_0.PerformLayout()
        Me.fraPeer_0.ResumeLayout(False)
        Me.fraPeer_0.PerformLayout()
        Me.fraTrans_0.ResumeLayout(False)
        Me.fraTrans_0.PerformLayout()
        Me.frmTatt.ResumeLayout(False)
        Me.frmTatt.PerformLayout()
        CType(Me.picTA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
