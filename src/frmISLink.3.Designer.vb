Partial Class frmISLink
    Inherits System.Windows.Forms.Form

    Public WithEvents txtTpower_dB As System.Windows.Forms.TextBox
    Public WithEvents cmbTattMethod As System.Windows.Forms.ComboBox
    Public WithEvents cmbTattMount As System.Windows.Forms.ComboBox
    Public WithEvents cmbTcfgAnt As System.Windows.Forms.Button
    Public WithEvents lblTattModel As System.Windows.Forms.Label
    Public WithEvents lblTattMount As System.Windows.Forms.Label
    Public WithEvents frmTatt As System.Windows.Forms.GroupBox
    Public WithEvents picTA As System.Windows.Forms.PictureBox
    Public WithEvents cmbTAtype As System.Windows.Forms.ComboBox
    Public WithEvents txtTAdia As System.Windows.Forms.TextBox
    Public WithEvents txtTAeff As System.Windows.Forms.TextBox
    Public WithEvents txtTAgain As System.Windows.Forms.TextBox
    Public WithEvents txtTAabw As System.Windows.Forms.TextBox
    Public WithEvents lblTAabw As System.Windows.Forms.Label
    Public WithEvents lblT_deg1 As System.Windows.Forms.Label
    Public WithEvents lblTAdia As System.Windows.Forms.Label
    Public WithEvents lblTAeff_len As System.Windows.Forms.Label
    Public WithEvents lblTAtype As System.Windows.Forms.Label
    Public WithEvents lblT_m As System.Windows.Forms.Label
    Public WithEvents lblTAgain As System.Windows.Forms.Label
    Public WithEvents lblT_dB1 As System.Windows.Forms.Label
    Public WithEvents lblT_perc1 As System.Windows.Forms.Label
    Public WithEvents fraTrans_0 As System.Windows.Forms.GroupBox
    Public WithEvents cmbSat_0 As System.Windows.Forms.ComboBox
    Public WithEvents lblT__ As System.Windows.Forms.Label
    Public WithEvents lblTconst As System.Windows.Forms.Label
    Public WithEvents lblT_dB2 As System.Windows.Forms.Label
    Public WithEvents lblTLline As System.Windows.Forms.Label
    Public WithEvents lblT_perc2 As System.Windows.Forms.Label
    Public WithEvents lblTLlineFactorSmall As System.Windows.Forms.Label
    Public WithEvents lblT_dBW2_0 As System.Windows.Forms.Label
    Public WithEvents lblTOeirp As System.Windows.Forms.Label
    Public WithEvents lblT_dBW1 As System.Windows.Forms.Label
    Public WithEvents lblTpower As System.Windows.Forms.Label
    Public WithEvents lblT_W As System.Windows.Forms.Label
    Public WithEvents z_lbl_1 As System.Windows.Forms.Label
    Public WithEvents fraPeer_0 As System.Windows.Forms.GroupBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblLPname As System.Windows.Forms.Label
End Class
