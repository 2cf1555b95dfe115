''' <summary>
''' Dialog that displays the program's version string when it loads and closes when its OK button is
''' clicked.
''' </summary>
Public Class frmAPropos

    Private Sub frmAPropos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersionSatorb.Text = sVersionSatorb
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    ''' <summary>
    ''' This handler carries the Handles clause for the OK button's Click event.
    ''' </summary>
    Private Sub btnOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
