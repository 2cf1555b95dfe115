' Converts one moment between a calendar date and time, a Julian day, a CNES Julian day, a
' modified Julian day and a NORAD epoch, each shown in its own text box on one form. Each field's
' Leave handler records in type_conversion which field was left last. The Convert button reads
' that code to pick the source field and recomputes every other field from it. All routes pass
' through a CNES Julian day, which is converted to and from the calendar by
' Convert_Gregorian_CNESJulian and Convert_CNESJulian_Gregorian. The form's Load handler chooses
' the starting direction.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class frmDateConversion
	Inherits System.Windows.Forms.Form
	'--- After the program determines the type of conversion to be done.
    Private type_conversion As Short
    Private date_courante As tUniversalTime
    '---

    Private Const julien_vers_date As Double = 0
    Private Const julien50_vers_date As Double = 1
    Private Const date_vers_julien As Double = 2
    Private Const epoch_vers_date As Double = 3
    Private Const mjd_vers_date As Double = 4

    Private Sub cmdConv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConv.Click
        Dim date_courante As tUniversalTime

        ' The date and time boxes must both be valid even when the source is another field,
        ' because these checks run first. An invalid box is replaced by a mask and nothing is
        ' converted.
        If IsDate(txtDate.Text) Then
            If isTime(txtTime.Text) Then
                Select Case type_conversion
                    Case date_vers_julien
                        '--- Date to Julian and to NORAD Epoch.
                        date_courante.wDay = CShort(Mid(DateValue(txtDate.Text), 1, 2))
                        date_courante.wMonth = CShort(Mid(DateValue(txtDate.Text), 4, 2))
                        date_courante.wYear = CShort(Mid(DateValue(txtDate.Text), 7, 4))
                        date_courante.wHour = CShort(Mid(TimeValue(txtTime.Text), 1, 2))
                        date_courante.wMinute = CShort(Mid(TimeValue(txtTime.Text), 4, 2))
                        date_courante.wSecond = CShort(Mid(TimeValue(txtTime.Text), 7, 2))

                        Dim signed_cnes_jd As Double = Convert_Gregorian_CNESJulian(date_courante)
                        txtCNESJD.Text = Format(signed_cnes_jd, "#0.0000000")
                        ' The offsets tie the day counts together: JD = CNES + 2433282.5 and MJD =
                        ' CNES - 18262.5. For example, CNES 18262.5 gives JD 2451545.0 and MJD 0,
                        ' which matches the MJD branch's + 2451545.
                        txtJD.Text = Format(signed_cnes_jd + 2433282.5, "#0.0000000")
                        txtMJD.Text = Format(signed_cnes_jd - 18262.5, "#0.0000000")

                        ' Moving to 1 January at midnight of the same year gives the start of the
                        ' year. The difference plus one is the day of year with its fraction: 1
                        ' February 06:00 gives 31.25 + 1 = 32.25, shown as the two-digit year
                        ' followed by 032.2500000. The string assignments convert implicitly under
                        ' Option Strict Off.
                        date_courante.wDay = "01"
                        date_courante.wMonth = "01"
                        date_courante.wHour = "00"
                        date_courante.wMinute = "00"
                        date_courante.wSecond = "00"
                        txtNORADEpoch.Text = VB.Right(date_courante.wYear, 2) + Format(signed_cnes_jd - Convert_Gregorian_CNESJulian(date_courante) + 1, "000.0000000")
                    Case julien_vers_date
                        If Not IsNumeric(txtJD.Text) Then Beep() : MsgBox("Please enter a correct Julian day", MsgBoxStyle.Exclamation, "Error") : Exit Sub
                        ' The typed JD is left as entered; only the other fields are rewritten.
                        Dim signed_cnes_jd As Double = CDbl(txtJD.Text) - 2433282.5
                        Convert_CNESJulian_Gregorian(signed_cnes_jd, date_courante)
                        txtDate.Text = Format(date_courante.wDay, "00") + "-" + Format(date_courante.wMonth, "00") + "-" + Format(date_courante.wYear, "0000")
                        txtTime.Text = Format(date_courante.wHour, "00") + ":" + Format(date_courante.wMinute, "00") + ":" + Format(date_courante.wSecond, "00")
                        txtCNESJD.Text = Format(signed_cnes_jd, "#0.0000000")

                        txtMJD.Text = Format(signed_cnes_jd - 18262.5, "#0.0000000")
                        ' This reset must come after the date and time boxes are filled, because
                        ' it overwrites the converted structure. Only the year from the conversion
                        ' is kept, and it selects the NORAD year.
                        date_courante.wDay = "01"
                        date_courante.wMonth = "01"
                        date_courante.wHour = "00"
                        date_courante.wMinute = "00"
                        date_courante.wSecond = "00"

                        txtNORADEpoch.Text = VB.Right(date_courante.wYear, 2) + Format(signed_cnes_jd - Convert_Gregorian_CNESJulian(date_courante) + 1, "000.0000000")
                    Case julien50_vers_date
                        If Not IsNumeric(txtCNESJD.Text) Then Beep() : MsgBox("Please enter a correct CNES Julian day", MsgBoxStyle.Exclamation, "Error") : Exit Sub
                        Dim signed_cnes_jd As Double = CDbl(txtCNESJD.Text)
                        Convert_CNESJulian_Gregorian(signed_cnes_jd, date_courante)
                        txtDate.Text = Format(date_courante.wDay, "00") + "-" + Format(date_courante.wMonth, "00") + "-" + Format(date_courante.wYear, "0000")
                        txtTime.Text = Format(date_courante.wHour, "00") + ":" + Format(date_courante.wMinute, "00") + ":" + Format(date_courante.wSecond, "00")
                        txtJD.Text = Format(signed_cnes_jd + 2433282.5, "#0.0000000")
                        date_courante.wDay = "01"
                        date_courante.wMonth = "01"
                        date_courante.wHour = "00"
                        date_courante.wMinute = "00"
                        date_courante.wSecond = "00"

                        txtNORADEpoch.Text = VB.Right(date_courante.wYear, 2) + Format(signed_cnes_jd - Convert_Gregorian_CNESJulian(date_courante) + 1, "000.0000000")

                        txtMJD.Text = Format(signed_cnes_jd - 18262.5, "#0.0000000")
                    Case mjd_vers_date
                        If Not IsNumeric(txtMJD.Text) Then Beep() : MsgBox("Please enter a correct modified Julian day", MsgBoxStyle.Exclamation, "Error") : Exit Sub
                        Dim mjd As Double = CDbl(txtMJD.Text)
                        txtJD.Text = Format(mjd + 2451545, "#0.0000000")
                        txtCNESJD.Text = Format(mjd + 18262.5, "#0.0000000")
                        ' Reading CNES back from the box uses the value rounded to seven decimals,
                        ' so the calendar result matches the figure displayed.
                        Dim signed_cnes_jd As Double = CDbl(txtCNESJD.Text)
                        Convert_CNESJulian_Gregorian(signed_cnes_jd, date_courante)
                        txtDate.Text = Format(date_courante.wDay, "00") + "-" + Format(date_courante.wMonth, "00") + "-" + Format(date_courante.wYear, "0000")
                        txtTime.Text = Format(date_courante.wHour, "00") + ":" + Format(date_courante.wMinute, "00") + ":" + Format(date_courante.wSecond, "00")
                        txtCNESJD.Text = Format(signed_cnes_jd, "#0.0000000")

                        date_courante.wDay = "01"
                        date_courante.wMonth = "01"
                        date_courante.wHour = "00"
                        date_courante.wMinute = "00"
                        date_courante.wSecond = "00"

                        txtNORADEpoch.Text = VB.Right(date_courante.wYear, 2) + Format(signed_cnes_jd - Convert_Gregorian_CNESJulian(date_courante) + 1, "000.0000000")
                    Case epoch_vers_date
                        ' The pattern needs two digits followed by at least one more character,
                        ' and everything after the year must be numeric, as in "24032.5".
                        If Not (txtNORADEpoch.Text Like "##?*" AndAlso IsNumeric(Mid(txtNORADEpoch.Text, 3))) Then Beep() : MsgBox("Please enter a correct NORAD epoch", MsgBoxStyle.Exclamation, "Error") : Exit Sub
                        date_courante.wDay = "01"
                        date_courante.wMonth = "01"
                        Dim temp_date As String
                        temp_date = VB.Left(txtNORADEpoch.Text, 2)
                        ' A two-digit year below 50 maps to 20xx and any other maps to 19xx, so
                        ' "24" becomes 2024 and "98" becomes 1998.
                        If CShort(temp_date) < 50 Then
                            date_courante.wYear = "20" + temp_date
                        Else
                            date_courante.wYear = "19" + temp_date
                        End If
                        date_courante.wHour = "00"
                        date_courante.wMinute = "00"
                        date_courante.wSecond = "00"
                        temp_date = VB.Right(txtNORADEpoch.Text, Len(txtNORADEpoch.Text) - 2)
                        ' Day of year counts from 1, so one is subtracted. "24032.5" therefore
                        ' lands 31.5 days after 1 January 2024, at 1 February 12:00.
                        Dim signed_cnes_jd As Double = Convert_Gregorian_CNESJulian(date_courante) + CDbl(temp_date) - 1
                        Convert_CNESJulian_Gregorian(signed_cnes_jd, date_courante)

                        txtDate.Text = Format(date_courante.wDay, "00") + "-" + Format(date_courante.wMonth, "00") + "-" + Format(date_courante.wYear, "0000")
                        txtTime.Text = Format(date_courante.wHour, "00") + ":" + Format(date_courante.wMinute, "00") + ":" + Format(date_courante.wSecond, "00")
                        txtJD.Text = Format(signed_cnes_jd + 2433282.5, "#0.0000000")
                        txtCNESJD.Text = Format(signed_cnes_jd, "#0.0000000")
                        txtMJD.Text = Format(signed_cnes_jd - 18262.5, "#0.0000000")
                End Select
            Else
                Beep()
                txtTime.Text = "__:__:__"
                MsgBox("Please enter a correct time", MsgBoxStyle.Exclamation, "Error")
            End If
        Else
            Beep()
            txtDate.Text = "__-__-____"
            MsgBox("Please enter a correct date", MsgBoxStyle.Exclamation, "Error")
        End If
    End Sub

    ''' <summary>
    ''' A nonzero simulation time is shown as a CNES Julian day and makes that field the source.
    ''' Otherwise MJD 0 is offered as the source.
    ''' </summary>
    Private Sub frmDateConversion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        '--- Simulated time
        If dblSimulationTime <> 0 Then
            txtCNESJD.Text = Format(dblSimulationTime, "#0.0000000")
            type_conversion = julien50_vers_date
        Else
            txtMJD.Text = CStr(0)
            type_conversion = mjd_vers_date
        End If
    End Sub
    Private Sub txtMJD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMJD.Leave
        ' Leave handlers only record the source. The last field left wins, so tabbing through
        ' several fields makes the final one the source.
        type_conversion = mjd_vers_date
    End Sub
    Private Sub txtTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTime.Leave
        ' An invalid time is reset to midnight and focus is sent back. Leaving still marks the
        ' calendar fields as the source.
        If Not isTime(txtTime.Text) Then
            Beep()
            txtTime.Text = "00:00:00"
            txtTime.Focus()
        End If
        ' From here on, a runtime error writes the current time into the box, and Resume Next
        ' continues with the statement after the failing one.
        On Error GoTo 1
        type_conversion = date_vers_julien
        Exit Sub
1:
        txtTime.Text = VB.DateAndTime.Now
        Resume Next
    End Sub

    Private Sub txtDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDate.Leave
        ' Any runtime error in this handler writes the current date and time into the box. Resume
        ' Next then carries on, so the calendar fields are still marked as the source.
        On Error GoTo 1
        If Not IsDate(txtDate.Text) Then
            Beep()
            ' Assigning Date.Now to the text converts it with the current culture's format. The
            ' refocus keeps the user in the date box.
            txtDate.Text = Date.Now
            txtDate.Focus()
        End If
        type_conversion = date_vers_julien
        Exit Sub
1:
        txtDate.Text = VB.DateAndTime.Now
        Resume Next
    End Sub

    Private Sub txtCNESJD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCNESJD.Leave
        type_conversion = julien50_vers_date
    End Sub

    Private Sub txtJD_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtJD.Leave
        type_conversion = julien_vers_date
    End Sub

    Private Sub txtNORADEpoch_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNORADEpoch.Leave
        type_conversion = epoch_vers_date
    End Sub
End Class
