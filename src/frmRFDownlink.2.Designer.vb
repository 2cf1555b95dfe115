Partial Class frmRFDownlink
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public WithEvents cmbStaAnt As System.Windows.Forms.ComboBox
    Public WithEvents txtD_Ant_R As System.Windows.Forms.TextBox
    Public WithEvents txt_n_R As System.Windows.Forms.TextBox
    Public WithEvents lblStaAntType As System.Windows.Forms.Label
    Public WithEvents lblStaDia As System.Windows.Forms.Label
    Public WithEvents lblD_Ant_R_Units As System.Windows.Forms.Label
    Public WithEvents lblStaAntEfficiency As System.Windows.Forms.Label
    Public WithEvents lbl_n_R_Units As System.Windows.Forms.Label
    Public WithEvents lblStaAngBeamwidth As System.Windows.Forms.Label
    Public WithEvents lblPhi_3dB_R_Units As System.Windows.Forms.Label
    Public WithEvents lblStaAntGain As System.Windows.Forms.Label
    Public WithEvents lblG_R_Units As System.Windows.Forms.Label
    Public WithEvents fraStaAnt As System.Windows.Forms.GroupBox
    Public WithEvents cmbStaLineLossFactor As System.Windows.Forms.ComboBox
    Public WithEvents txt_l_Line_R As System.Windows.Forms.TextBox
    Public WithEvents lblSta As System.Windows.Forms.Label
    Public WithEvents lbl_l_Line_R_Units As System.Windows.Forms.Label
    Public WithEvents fraRecSta As System.Windows.Forms.GroupBox
    Public WithEvents cmbSat As System.Windows.Forms.ComboBox
    Public WithEvents cmbTransPower As System.Windows.Forms.ComboBox
    Public WithEvents txtP_T As System.Windows.Forms.TextBox
    Public WithEvents cmbSatLineLossFactor As System.Windows.Forms.ComboBox
    Public WithEvents txt_l_line_T As System.Windows.Forms.TextBox
    Public WithEvents cmdSatAntPattern As System.Windows.Forms.Button
    Public WithEvents imgSatAntType As System.Windows.Forms.PictureBox
    Public WithEvents z_frm_0 As System.Windows.Forms.GroupBox
    Public WithEvents txtG_T As System.Windows.Forms.TextBox
    Public WithEvents txtPhi_3dB_T As System.Windows.Forms.TextBox
    Public WithEvents cmbSatAnt As System.Windows.Forms.ComboBox
    Public WithEvents txtD_Ant_T As System.Windows.Forms.TextBox
    Public WithEvents txt_n_T As System.Windows.Forms.TextBox
    Public WithEvents cmdMount As System.Windows.Forms.Button
    Public WithEvents optSatAntAttitude_2 As System.Windows.Forms.RadioButton
    Public WithEvents optSatAntAttitude_1 As System.Windows.Forms.RadioButton
    Public WithEvents optSatAntAttitude_0 As System.Windows.Forms.RadioButton
    Public WithEvents cmbSatDepError As System.Windows.Forms.ComboBox
    Public WithEvents txtSatDepError As System.Windows.Forms.TextBox
    Public WithEvents lblSatDepError_Units As System.Windows.Forms.Label
    Public WithEvents fraSatAntAttitude As System.Windows.Forms.GroupBox
    Public WithEvents lblAntType As System.Windows.Forms.Label
    Public WithEvents lblSatDia As System.Windows.Forms.Label
    Public WithEvents lblD_T_Units As System.Windows.Forms.Label
    Public WithEvents lblSatAntEfficiency As System.Windows.Forms.Label
    Public WithEvents lbl_n_T_Units As System.Windows.Forms.Label
    Public WithEvents lblSatAngBeamwidth As System.Windows.Forms.Label
    Public WithEvents lblPhi_3dB_T_Units As System.Windows.Forms.Label
    Public WithEvents lblSatAntGain As System.Windows.Forms.Label
    Public WithEvents lblG_T_Units As System.Windows.Forms.Label
    Public WithEvents fraSatAnt As System.Windows.Forms.GroupBox
    Public WithEvents lblEIRP_Unit As System.Windows.Forms.Label
    Public WithEvents lblEIRP As System.Windows.Forms.Label
    Public WithEvents lblEffIsoRadPow As System.Windows.Forms.Label
    Public WithEvents lblSat As System.Windows.Forms.Label
    Public WithEvents lblP_T_Units As System.Windows.Forms.Label
    Public WithEvents lbl_l_line_T_Units As System.Windows.Forms.Label
    Public WithEvents fraTransSat As System.Windows.Forms.GroupBox
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents zbl_0 As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblLinkName As System.Windows.Forms.Label

#End Region
End Class
