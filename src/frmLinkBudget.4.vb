Partial Friend Class frmLinkBudget
    Inherits System.Windows.Forms.Form

    Private Sub frmLinkBudget_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Dim StartDate As String
        Dim StartTime As String
        Dim EndDate As String
        Dim EndTime As String
        Dim i As Short

        'Sauvegarde des variables d'affichage des dates día©but / fin
        StartDate = txtStartDate.Text
        ' The date and time texts are saved before the refresh calls and written back afterwards,
        ' so the period shown on entry survives whatever those calls display.
        StartTime = txtStartTime.Text
        EndDate = txtEndDate.Text
        EndTime = txtEndTime.Text
        'Remplissage des listes de constellations
        cmbConstTrans.Items.Clear()
        'IL FAUT VERIFIER QUE LA CELLULE CONSTELLATIONS(0) EXISTE( <> NOTHING) AVANT DE CONTINUER 
        If Not CONSTELLATIONS(0) Is Nothing Then
            For i = 0 To UBound(CONSTELLATIONS)
                cmbConstTrans.Items.Add(CONSTELLATIONS(i).ConName)
            Next i
            ' The blank entry after the constellations lets the user select no constellation.
            cmbConstTrans.Items.Add("")
        End If

        cmbConstRecv.Items.Clear()
        'IL FAUT VERIFIER QUE LA CELLULE CONSTELLATIONS(0) EXISTE( <> NOTHING) AVANT DE CONTINUER 
        If Not CONSTELLATIONS(0) Is Nothing Then
            For i = 0 To UBound(CONSTELLATIONS)
                cmbConstRecv.Items.Add(CONSTELLATIONS(i).ConName)
            Next i
            cmbConstRecv.Items.Add("")
        End If
        'CouplageIHM avec variables internes
        getInfosFromLink(Link)
        IHM_refreshTransmitterInfos(EMETTEUR_NAME, EMETTEUR_TYPE, EMETTEUR_CONSTEL)
        IHM_refreshReceiverInfos(RECEPTEUR_NAME, RECEPTEUR_TYPE, RECEPTEUR_CONSTEL)
        IHM_majComboConstTrans(EMETTEUR_CONSTEL)
        IHM_majComboConstRecv(RECEPTEUR_CONSTEL)
        IHM_refreshBtnsConstFromTo(Link)
        'Remettre les dates existantes (sauvegardées précédemment) à l'affichage
        txtStartDate.Text = StartDate
        txtStartTime.Text = StartTime
        txtEndDate.Text = EndDate
        txtEndTime.Text = EndTime

        ' Calling the Leave handlers directly recomputes dblReportStart and dblReportEnd from the
        ' restored text. A bad time is left to its box's own Leave, since an error box here would
        ' close, activate the form again and show once more.
        If isTime(txtStartTime.Text) Then txtStartTime_Leave(txtStartTime, New System.EventArgs())
        If isTime(txtEndTime.Text) Then txtEndTime_Leave(txtEndTime, New System.EventArgs())

    End Sub

    Private Sub frmLinkBudget_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        'Initialisation de la liste des liaisons
        Me.cmbLink.Items.Clear()

        'Remplissage de la liste des liaisons
        For i = 0 To UBound(LINKS)
            cmbLink.Items.Add(LINKS(i).name)
            'Si l'intSelectedLink = l'ID en cours alors dans le combo LINK la selected item = nom du link en cours
            If LINKS(i).id = intSelectedLink Then
                cmbLink.SelectedItem = LINKS(i).name
            End If
        Next i

        optReport(0).name_Renamed = "Link Budget"
        optReport(0).unit = "dB"
        optReport(0).axis = False
        optReport(1).name_Renamed = "Link Margin"
        optReport(1).unit = "dB"
        optReport(1).axis = False
        optReport(2).name_Renamed = "Signal/Noise Density"
        optReport(2).unit = "dB"
        optReport(2).axis = False
        optReport(3).name_Renamed = "Atmospheric Loss"
        optReport(3).unit = "dB"
        optReport(3).axis = False
        optReport(4).name_Renamed = "Doppler Shift"
        optReport(4).unit = "kHz"
        optReport(4).axis = True
        optReport(5).name_Renamed = "R System Temp."
        optReport(5).unit = "K"
        optReport(5).axis = True
        optReport(6).name_Renamed = "Depointment Error"
        optReport(6).unit = "deg"
        optReport(6).axis = False
        optReport(7).name_Renamed = "Lead-Ahead Angle"
        optReport(7).unit = "deg"
        optReport(7).axis = False

        ' Link is looked up by the same id used to select the combo entry, so the title and combo
        ' name the same link.
        Link = getLink(intSelectedLink)
        strLinkName = Link.name

        'Affichage du nom de la liaison courante Link dans le titre de la form
        Text = "Link Budget for RF " + Link.linkType + ": " + strLinkName

        ' The default report period is one day from the simulation start. CNES Julian dates count
        ' days, so a start of 22000.0 gives an end of 22001.0, the same time the next day.
        update_period(dblSimulationStart, dblSimulationStart + 1)
        ' No calculation runs at load, so Stop starts disabled.
        Stop_Calcul = False
        cmdStop.Enabled = False

        lblNbSats.Text = ""


    End Sub


    Private Sub update_period(ByRef startperiod As Double, ByRef endperiod As Double)

        Dim dtmSimuStart As Date
        Dim dtmSimuStop As Date
        Dim strGregSimuStart As tUniversalTime
        Dim strGregSimuStop As tUniversalTime

        'Affichage de la date de début et de fin de calcul
        Call Convert_CNESJulian_Gregorian(startperiod, strGregSimuStart)
        ' DateSerial gives a value at midnight, so CStr shows only the date. TimeSerial gives a
        ' value on the first day, so CStr shows only the time. Both use the current culture, which
        ' CDate and TimeValue must read back.
        dtmSimuStart = DateSerial(strGregSimuStart.wYear, strGregSimuStart.wMonth, strGregSimuStart.wDay)
        txtStartDate.Text = CStr(dtmSimuStart)
        dtmSimuStart = TimeSerial(strGregSimuStart.wHour, strGregSimuStart.wMinute, strGregSimuStart.wSecond)
        txtStartTime.Text = CStr(dtmSimuStart)
        ' The Julian value is stored as given, not re-read from the text. A later Leave event
        ' replaces it with the value rebuilt from the displayed fields.
        dblReportStart = startperiod

        Call Convert_CNESJulian_Gregorian(endperiod, strGregSimuStop)
        dtmSimuStop = DateSerial(strGregSimuStop.wYear, strGregSimuStop.wMonth, strGregSimuStop.wDay)
        txtEndDate.Text = CStr(dtmSimuStop)
        dtmSimuStop = TimeSerial(strGregSimuStop.wHour, strGregSimuStop.wMinute, strGregSimuStop.wSecond)
        txtEndTime.Text = CStr(dtmSimuStop)
        dblReportEnd = endperiod

    End Sub

    Function textBoxDateToSatOrbDate(ByRef textBoxDate As String, ByRef textBoxTime As String) As Double
        Dim dtmGregDate As Date
        Dim dtmGregTime As Date
        ' A return of -1 means the date or time text could not be read.
        textBoxDateToSatOrbDate = -1
        'Conversion du date 'date calendaire' en date Julienne du CNES
        Dim utDate As tUniversalTime
        'Conversion de la date de début de la période de report
        If IsDate(textBoxDate) And isTime(textBoxTime) Then
            dtmGregDate = CDate(textBoxDate)
            dtmGregTime = TimeValue(textBoxTime)

            utDate.wYear = Year(dtmGregDate)
            utDate.wMonth = Month(dtmGregDate)
            utDate.wDay = DateAndTime.Day(dtmGregDate)
            utDate.wHour = Hour(dtmGregTime)
            utDate.wMinute = Minute(dtmGregTime)
            utDate.wSecond = Second(dtmGregTime)
            textBoxDateToSatOrbDate = Convert_Gregorian_CNESJulian(utDate)
        End If

    End Function


    Private Sub txtEndDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndDate.Leave
        Dim dtmEndDate As Date
        Dim dtmEndTime As Date
        'Conversion du date 'date calendaire' en date Julienne du CNES
        Dim utDate As tUniversalTime

        'VÚrification de la date de fin de la période de report
        If IsDate(txtEndDate.Text) And isTime((txtEndTime.Text)) Then
            'Conversion de la date en Julienne CNES
            dtmEndDate = CDate(txtEndDate.Text)
            dtmEndTime = TimeValue(txtEndTime.Text)
            utDate.wYear = Year(dtmEndDate)
            utDate.wMonth = Month(dtmEndDate)
            utDate.wDay = DateAndTime.Day(dtmEndDate)
            utDate.wHour = Hour(dtmEndTime)
            utDate.wMinute = Minute(dtmEndTime)
            utDate.wSecond = Second(dtmEndTime)
            dblReportEnd = Convert_Gregorian_CNESJulian(utDate)

            'Remise de la date au format calendaire dans la text box
            txtEndDate.Text = CStr(dtmEndDate)
        Else
            MsgBox("The date entered is not valid", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error!")
            txtEndDate.Focus()
        End If

    End Sub

    Private Sub txtEndTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtEndTime.Leave
        Dim dtmEndDate As Date
        Dim dtmEndTime As Date
        Dim utDate As tUniversalTime
        'Conversion du date 'date calendaire' en date Julienne du CNES


        'VÚrification de la date de fin de la période de report
        If isTime(txtEndTime.Text) Then
            ' A bad date is left to the date box's own Leave.
            If Not IsDate(txtEndDate.Text) Then Exit Sub
            'Conversion de la date en Julienne CNES
            dtmEndDate = CDate(txtEndDate.Text)
            dtmEndTime = TimeValue(txtEndTime.Text)
            utDate.wYear = Year(dtmEndDate)
            utDate.wMonth = Month(dtmEndDate)
            utDate.wDay = DateAndTime.Day(dtmEndDate)
            utDate.wHour = Hour(dtmEndTime)
            utDate.wMinute = Minute(dtmEndTime)
            utDate.wSecond = Second(dtmEndTime)
            dblReportEnd = Convert_Gregorian_CNESJulian(utDate)

            'Remise de l'heure au format calendaire dans la text box
            txtEndTime.Text = CStr(dtmEndTime)

        Else
            MsgBox("The time entered is not valid", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error!")
            txtEndTime.Focus()
        End If

    End Sub

    Private Sub txtGRes_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGRes.Leave

        If Not IsNumeric(txtGRes.Text) Then
            Err.Number = MsgBox("Please enter a number", MsgBoxStyle.Exclamation, "Error")
            ' A non-numeric entry is replaced by 60 and focus returns to the box.
            txtGRes.Text = "60"
            txtGRes.Focus()
        End If
    End Sub

    Private Sub txtStartDate_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartDate.Leave
        Dim dtmStartDate As Date
        Dim dtmStartTime As Date
        Dim utDate As tUniversalTime
        'Conversion du date 'date calendaire' en date Julienne du CNES


        'VÚrification de la date de dtmStartDate de la période de report
        If IsDate(txtStartDate.Text) And isTime((txtStartTime.Text)) Then
            'Conversion de la date en Julienne CNES
            dtmStartDate = CDate(txtStartDate.Text)
            dtmStartTime = TimeValue(txtStartTime.Text)
            utDate.wYear = Year(dtmStartDate)
            utDate.wMonth = Month(dtmStartDate)
            utDate.wDay = DateAndTime.Day(dtmStartDate)
            utDate.wHour = Hour(dtmStartTime)
            utDate.wMinute = Minute(dtmStartTime)
            utDate.wSecond = Second(dtmStartTime)
            dblReportStart = Convert_Gregorian_CNESJulian(utDate)
            txtStartDate.Text = CStr(dtmStartDate)
        Else
            MsgBox("The date entered is not valid", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error!")
            txtStartDate.Focus()
        End If

    End Sub

    Private Sub txtStartTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStartTime.Leave
        Dim dtmStartDate As Date
        Dim dtmStartTime As Date
        Dim utDate As tUniversalTime


        If isTime(txtStartTime.Text) Then
            ' A bad date is left to the date box's own Leave.
            If Not IsDate(txtStartDate.Text) Then Exit Sub

            'Conversion de la date en Julienne CNES
            dtmStartDate = CDate(txtStartDate.Text)
            dtmStartTime = TimeValue(txtStartTime.Text)
            utDate.wYear = Year(dtmStartDate)
            utDate.wMonth = Month(dtmStartDate)
            utDate.wDay = DateAndTime.Day(dtmStartDate)
            utDate.wHour = Hour(dtmStartTime)
            utDate.wMinute = Minute(dtmStartTime)
            utDate.wSecond = Second(dtmStartTime)
            dblReportStart = Convert_Gregorian_CNESJulian(utDate)

            txtStartTime.Text = CStr(dtmStartTime)
        Else
            MsgBox("The time entered is not valid", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error!")
            txtStartTime.Focus()
        End If

    End Sub
End Class
