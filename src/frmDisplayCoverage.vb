' Shows an image that a timer keeps reassigning from displaycover, lets the user save it as a
' bitmap, and refuses to close while frmCoverage reports isComputing.
Option Strict Off
Option Explicit On
Friend Class frmDisplayCoverage
	Inherits System.Windows.Forms.Form
	
	Public Sub mnuQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQuit.Click
		' Stop the refresh timer first so no tick reassigns the picture while the form closes.
		rfshPic.Enabled = False
		Me.Close()
        System.Windows.Forms.Application.DoEvents()
	End Sub
	
	Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
		
		On Error GoTo ErrHandler
		
		dlgDisplaySave.OverwritePrompt = True
		dlgDisplaySave.CheckPathExists = False
		dlgDisplaySave.CheckFileExists = False
		dlgDisplaySave.Filter = "Bitmap(*.bmp)|*.bmp"
		dlgDisplaySave.Title = "Save image as"
		dlgDisplaySave.FileName = sProjectPath & Me.Text & ".bmp"
		dlgDisplaySave.InitialDirectory = sProjectPath
		If dlgDisplaySave.ShowDialog = Windows.Forms.DialogResult.OK Then
			picDisplay.Image.Save(dlgDisplaySave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
		End If
		Exit Sub
		
ErrHandler: 
		' Error number 2 is skipped by resuming at the next line; any other error prints its
		' number and shows its description.
		If Err.Number = 2 Then
			Resume Next
		End If
		Debug.Print(CStr(Err.Number))
        MsgBox(Err.Description)
	End Sub
	
    Private Sub rfshPic_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rfshPic.Tick
        ' Each tick reassigns displaycover, so the picture follows whatever image it currently
        ' refers to.
        picDisplay.Image = displaycover
    End Sub

    Private Sub frmDisplayCoverage_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is cancelled during computation, whether from Quit or the window's close button.
        If frmCoverage.isComputing Then
            e.Cancel = True
        End If

    End Sub
End Class
