Partial Class frmAttitudeAnalysis
#Region "Windows Form Designer generated code "
	Inherits System.Windows.Forms.Form
	Public WithEvents CancelButton_Renamed As System.Windows.Forms.Button
#End Region
End Class
