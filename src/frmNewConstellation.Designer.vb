Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmNewConstellation
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		' frmModifyConstellation's constructor builds all of the controls.
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.SuspendLayout()
		'
		'frmNewConstellation
		'
		Me.Name = "frmNewConstellation"
		Me.Text = "New constellation"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
