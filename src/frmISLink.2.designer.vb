Partial Class frmISLink
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents txtLPCwave As System.Windows.Forms.TextBox
	Public WithEvents txtLPCfreq As System.Windows.Forms.TextBox
	Public WithEvents txtLPCbw As System.Windows.Forms.TextBox
	Public WithEvents txtLPCdrate As System.Windows.Forms.TextBox
	Public WithEvents txtLPCspec As System.Windows.Forms.TextBox
	Public WithEvents txtLPDMmdssr As System.Windows.Forms.TextBox
	Public WithEvents txtLPDMber As System.Windows.Forms.TextBox
	Public WithEvents cmbLPmod As System.Windows.Forms.ComboBox
	Public WithEvents lblLPCfreq2 As System.Windows.Forms.Label
	Public WithEvents lblLPCwave2 As System.Windows.Forms.Label
	Public WithEvents lblLPCfreq1 As System.Windows.Forms.Label
	Public WithEvents lblLPCwave1 As System.Windows.Forms.Label
	Public WithEvents lblLPCbw1 As System.Windows.Forms.Label
	Public WithEvents lblLP_Hz As System.Windows.Forms.Label
	Public WithEvents lblLPCdrate1 As System.Windows.Forms.Label
	Public WithEvents lblLP_bpspHz As System.Windows.Forms.Label
	Public WithEvents lblLPCspecutil As System.Windows.Forms.Label
	Public WithEvents lblLP_bps As System.Windows.Forms.Label
	Public WithEvents lblLP_db1_0 As System.Windows.Forms.Label
	Public WithEvents lblLPDMber As System.Windows.Forms.Label
	Public WithEvents lblLPDMmdssr As System.Windows.Forms.Label
	Public WithEvents lblLPDMmod_0 As System.Windows.Forms.Label
	Public WithEvents lblLP_perc_0 As System.Windows.Forms.Label
	Public WithEvents zfrm_3 As System.Windows.Forms.GroupBox
	Public WithEvents txtLPbaseAtmoLoss As System.Windows.Forms.TextBox
	Public WithEvents txtLPpolarizationLoss As System.Windows.Forms.TextBox
	Public WithEvents txtLPradomeLoss As System.Windows.Forms.TextBox
	Public WithEvents txtLPaddLoss As System.Windows.Forms.TextBox
	Public WithEvents lblLP_db5 As System.Windows.Forms.Label
	Public WithEvents lblLPbaseAtmoLoss As System.Windows.Forms.Label
	Public WithEvents lblPolarizationLoss_0 As System.Windows.Forms.Label
	Public WithEvents lblLP_db2_0 As System.Windows.Forms.Label
	Public WithEvents lblLP_db3_0 As System.Windows.Forms.Label
	Public WithEvents lblradomeLoss_0 As System.Windows.Forms.Label
	Public WithEvents lblLPaddLoss As System.Windows.Forms.Label
	Public WithEvents lblLP_db4 As System.Windows.Forms.Label
	Public WithEvents fraLP_0 As System.Windows.Forms.GroupBox
	Public WithEvents cmbOK As System.Windows.Forms.Button
	Public WithEvents cmbCancel As System.Windows.Forms.Button
	Public WithEvents txtTconst As System.Windows.Forms.TextBox
	Public WithEvents txtTLline_perc As System.Windows.Forms.TextBox
	Public WithEvents txtTLline_dB As System.Windows.Forms.TextBox
	Public WithEvents txtTOeirp As System.Windows.Forms.TextBox
	Public WithEvents txtTpower_W As System.Windows.Forms.TextBox
#End Region 
End Class
