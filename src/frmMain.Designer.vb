Partial Class frmMain
	Inherits System.Windows.Forms.Form

	Public WithEvents cmdRemove_Sat As System.Windows.Forms.Button
	Public WithEvents cmdModify_Sat As System.Windows.Forms.Button
	Public WithEvents cmdSat_New As System.Windows.Forms.Button
	Public WithEvents lstSat As System.Windows.Forms.ListBox
	Public WithEvents fraSat As System.Windows.Forms.GroupBox
End Class
