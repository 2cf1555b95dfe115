Partial Class frmRFUplink
    Inherits System.Windows.Forms.Form

    Public WithEvents cmbSta As System.Windows.Forms.ComboBox
    Public WithEvents lbl_l_line_T_Units As System.Windows.Forms.Label
    Public WithEvents lblP_T_Units As System.Windows.Forms.Label
    Public WithEvents lblSta As System.Windows.Forms.Label
    Public WithEvents lblEffIsoRadPow As System.Windows.Forms.Label
    Public WithEvents lblEIRP As System.Windows.Forms.Label
    Public WithEvents lblEIRP_Unit As System.Windows.Forms.Label
    Public WithEvents fraTransSta As System.Windows.Forms.GroupBox
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents lblLinkName As System.Windows.Forms.Label
    Public WithEvents lblName As System.Windows.Forms.Label
    Public WithEvents lblLinkType As System.Windows.Forms.Label
End Class
