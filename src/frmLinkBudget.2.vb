' When a link is picked in the link combo, this form loads that link from the project's link list
' and retitles the window. It then sets the loss and pointing check boxes by link type and works
' out the transmitter and receiver names, types and constellations. Those details go into the
' shared EMETTEUR_* and RECEPTEUR_* variables. The text boxes, the two constellation combos and
' the constellation report and plot buttons all read those variables, so getInfosFromLink must run
' before the refresh calls. The close button shuts the form.
Option Strict Off
Option Explicit On

Imports Tao.OpenGl
Imports VB = Microsoft.VisualBasic
Partial Class frmLinkBudget
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Declared WithEvents so that Handles clauses can bind to them; the constellation combos, info
	''' text boxes and the report and plot buttons are the controls the routines below update.
	''' </summary>
	Public WithEvents cmbConstTrans As System.Windows.Forms.ComboBox
	Public WithEvents btnFromConstReport As System.Windows.Forms.Button
    Public WithEvents btnToConstReport As System.Windows.Forms.Button
	Public WithEvents gbTransmitterInfos As System.Windows.Forms.GroupBox
	Public WithEvents txtInfosTransmitter_Type As System.Windows.Forms.TextBox
	Public WithEvents lblInfosTransmitter_Type As System.Windows.Forms.Label
	Public WithEvents txtInfosTransmitter_ConsName As System.Windows.Forms.TextBox
	Public WithEvents txtInfosTransmitter_Name As System.Windows.Forms.TextBox
	Public WithEvents lblInfosTransmitter_ConstelName As System.Windows.Forms.Label
	Public WithEvents lblInfosTransmitter_Name As System.Windows.Forms.Label
	Public WithEvents gbReceiverInfos As System.Windows.Forms.GroupBox
	Public WithEvents txtReceiverInfos_Type As System.Windows.Forms.TextBox
	Public WithEvents lblReceiverInfos_Type As System.Windows.Forms.Label
	Public WithEvents txtReceiverInfos_ConstelName As System.Windows.Forms.TextBox
	Public WithEvents txtReceiverInfos_Name As System.Windows.Forms.TextBox
	Public WithEvents lblReceiverInfos_ConstelName As System.Windows.Forms.Label
	Public WithEvents lblReceiverInfos_Name As System.Windows.Forms.Label
	Public WithEvents cmbConstRecv As System.Windows.Forms.ComboBox
	Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents btnPrestoplot_LinkBudgetSingle As System.Windows.Forms.Button
	Public WithEvents btnPrestoplotConstRecv As System.Windows.Forms.Button
	Public WithEvents btnPrestoplotConstTrans As System.Windows.Forms.Button
#End Region 

#Region "Private members"

#End Region

#Region "Window form events"
    Private Sub cmbLink_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmbLink.SelectedIndexChanged
        ' While the project is initializing, the link lookup, title and check box setup are
        ' skipped, but the refresh calls after the If still run with whatever Link already holds.
        If Not basProject.bInitialization Then
            'Update Link variable with respect to the selected index from cmbLink combo
            Link = basProject.LINKS(Me.cmbLink.SelectedIndex)
            'Initialize link budget variable
			strLinkName = Link.name
			With Me
				' Example: a link named "A" with id 7 at combo index 2 gives the title "Report for
				' 'A' 7 2".
				.Text = "Report for '" & strLinkName & "' " & basProject.LINKS(Me.cmbLink.SelectedIndex).id
				.Text = .Text & " " & Me.cmbLink.SelectedIndex
			End With
            'checkBoxes management for different link types
			If Link.linkType = "ISL" Then
				' This only warns; the link stays selected and the check box setup below still
				' runs.
				If Link.satsSharePosition Then
					Call notify("The satellites in the link you selected ('" & Link.name & "') have the same position." & vbCrLf & "Any link budget calculations are senseless with this setup!" & vbCrLf & "Please change the link setup.", "Message...", 0, MsgBoxStyle.Exclamation, False)
				End If
				' Earth warmth loss is enabled here without touching its check state, whereas
				' atmospheric loss and depointing are reset to unchecked before being enabled.
				Me.chkEarthWarmthLoss.Enabled = True
				Me.chkAtmosphericLoss.CheckState = System.Windows.Forms.CheckState.Unchecked
				Me.chkAtmosphericLoss.Enabled = True
				Me.chkDepointingError.CheckState = System.Windows.Forms.CheckState.Unchecked
				Me.chkDepointingError.Enabled = True
				' Lead-ahead is offered only for ISLtype 1; any other ISL type clears and locks
				' it.
				If Link.ISLtype = 1 Then
					Me.chkISLleadAhead.CheckState = System.Windows.Forms.CheckState.Unchecked
					Me.chkISLleadAhead.Enabled = True
				Else
					Me.chkISLleadAhead.CheckState = System.Windows.Forms.CheckState.Unchecked
					Me.chkISLleadAhead.Enabled = False
				End If
			Else
				' For every non-ISL link, all four ISL-related options are cleared and disabled,
				' so no stale ticks carry over from a previous ISL selection.
				Me.chkEarthWarmthLoss.CheckState = System.Windows.Forms.CheckState.Unchecked
				Me.chkEarthWarmthLoss.Enabled = False
				Me.chkISLleadAhead.CheckState = System.Windows.Forms.CheckState.Unchecked
				Me.chkISLleadAhead.Enabled = False

				Me.chkAtmosphericLoss.CheckState = System.Windows.Forms.CheckState.Unchecked
				Me.chkAtmosphericLoss.Enabled = False
				Me.chkDepointingError.CheckState = System.Windows.Forms.CheckState.Unchecked
				Me.chkDepointingError.Enabled = False
			End If
		End If

        getInfosFromLink(Link)

        IHM_refreshTransmitterInfos(EMETTEUR_NAME, EMETTEUR_TYPE, EMETTEUR_CONSTEL)

        IHM_refreshReceiverInfos(RECEPTEUR_NAME, RECEPTEUR_TYPE, RECEPTEUR_CONSTEL)

        IHM_majComboConstTrans(EMETTEUR_CONSTEL)
        IHM_majComboConstRecv(RECEPTEUR_CONSTEL)

        IHM_refreshBtnsConstFromTo(Link)

    End Sub

    ''' <summary>
    ''' All four buttons start disabled, and only the matching link type can re-enable them. ISL
    ''' handles each side on its own, Downlink only the transmitter side and Uplink only the
    ''' receiver side. An unknown type leaves all four off. Example: a Downlink whose satellite has
    ''' no constellation leaves everything disabled.
    ''' </summary>
    Sub IHM_refreshBtnsConstFromTo(ByRef aLink As CLink)
        btnFromConstReport.Enabled = False
        btnToConstReport.Enabled = False
        btnPrestoplotConstTrans.Enabled = False
        btnPrestoplotConstRecv.Enabled = False

        ' The buttons depend on EMETTEUR_CONSTEL and RECEPTEUR_CONSTEL, so getInfosFromLink must
        ' have filled them for this link first.
        If aLink.linkType = "ISL" Then

            If EMETTEUR_CONSTEL = "" Then

                btnFromConstReport.Enabled = False
                btnPrestoplotConstTrans.Enabled = False
            Else
                btnFromConstReport.Enabled = True
                btnPrestoplotConstTrans.Enabled = True
            End If

            If RECEPTEUR_CONSTEL = "" Then
                btnToConstReport.Enabled = False
                btnPrestoplotConstRecv.Enabled = False
            Else
                btnToConstReport.Enabled = True
                btnPrestoplotConstRecv.Enabled = True
            End If


        End If

        If aLink.linkType = "Downlink" Then
            btnToConstReport.Enabled = False
            btnPrestoplotConstRecv.Enabled = False

            If EMETTEUR_CONSTEL = "" Then
                btnFromConstReport.Enabled = False
                btnPrestoplotConstTrans.Enabled = False
            Else
                btnFromConstReport.Enabled = True
                btnPrestoplotConstTrans.Enabled = True
            End If

        End If


        If aLink.linkType = "Uplink" Then
            btnFromConstReport.Enabled = False
            btnPrestoplotConstTrans.Enabled = False

            If RECEPTEUR_CONSTEL = "" Then
                btnToConstReport.Enabled = False
                btnPrestoplotConstRecv.Enabled = False
            Else
                btnToConstReport.Enabled = True
                btnPrestoplotConstRecv.Enabled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' An IDsta of -1 means there is no ground station, and the link is read as
    ''' satellite-to-satellite through sat and Sat2. Otherwise the station is the transmitter for
    ''' Uplink and the receiver for Downlink. With a station and any other link type, nothing is
    ''' written and the previous values remain.
    ''' </summary>
    Sub getInfosFromLink(ByRef aLink As CLink)
        'Update components params
        If Not aLink.IDsta = -1 Then
            If aLink.linkType = "Uplink" Then
                EMETTEUR_TYPE = "GroundSation"
                EMETTEUR_NAME = aLink.Sta.StaName

                ' A ground station belongs to no constellation, so its side always gets an empty
                ' name, which later keeps its report and plot buttons disabled.
                EMETTEUR_CONSTEL = ""

                RECEPTEUR_TYPE = "Satellite"
                RECEPTEUR_NAME = aLink.sat.SatName

                ' A satellite without a constellation object gets an empty name rather than
                ' failing on ConName.
                If aLink.sat.satCons Is Nothing Then
                    RECEPTEUR_CONSTEL = ""
                Else
                    RECEPTEUR_CONSTEL = aLink.sat.satCons.ConName
                End If


            ElseIf aLink.linkType = "Downlink" Then

                EMETTEUR_TYPE = "Satellite"
                EMETTEUR_NAME = aLink.sat.SatName

                If aLink.sat.satCons Is Nothing Then
                    EMETTEUR_CONSTEL = ""
                Else
                    EMETTEUR_CONSTEL = aLink.sat.satCons.ConName
                End If


                RECEPTEUR_TYPE = "GroundSation"
                RECEPTEUR_NAME = aLink.Sta.StaName

                RECEPTEUR_CONSTEL = ""
            End If
        Else
            EMETTEUR_TYPE = "Satellite"
            EMETTEUR_NAME = aLink.sat.SatName

            If aLink.sat.satCons Is Nothing Then
                EMETTEUR_CONSTEL = ""
            Else
                EMETTEUR_CONSTEL = aLink.sat.satCons.ConName
            End If

            ' The type text must match what IHM_refreshTransmitterInfos and
            ' IHM_refreshReceiverInfos display.
            RECEPTEUR_TYPE = "Satellite"
            RECEPTEUR_NAME = aLink.Sat2.SatName
            If aLink.Sat2.satCons Is Nothing Then
                RECEPTEUR_CONSTEL = ""
            Else
                RECEPTEUR_CONSTEL = aLink.Sat2.satCons.ConName
            End If


        End If


    End Sub

    ''' <summary>
    ''' The selection is cleared first, so a name missing from the list leaves nothing selected.
    ''' Every item is compared, so with duplicate entries the last match wins. An empty name such as
    ''' a ground station's normally matches nothing.
    ''' </summary>
    Sub IHM_majComboConstTrans(ByRef sConstelName As String)
        Dim nIndex As Integer


        Me.cmbConstTrans.SelectedIndex = -1

        If Me.cmbConstTrans.Items.Count > 0 Then
            ' The counter is 1-based and converted to the 0-based item index on each access.
            For nIndex = 1 To Me.cmbConstTrans.Items.Count

                'If the constellation name is a member of the combo list then it is selected
                If sConstelName = Me.cmbConstTrans.Items(nIndex - 1) Then
                    Me.cmbConstTrans.SelectedIndex = nIndex - 1
                End If
            Next
        Else
            ' With no items there is nothing to select, so any typed text is cleared instead.
            Me.cmbConstTrans.SelectedText = ""
        End If
    End Sub

    ''' <summary>
    ''' Same matching rules as the transmitter combo, applied to the receiver constellation.
    ''' </summary>
    Sub IHM_majComboConstRecv(ByRef sConstelName As String)
        Dim nIndex As Integer

        Me.cmbConstRecv.SelectedIndex = -1

        If Me.cmbConstRecv.Items.Count > 0 Then
            For nIndex = 1 To Me.cmbConstRecv.Items.Count

                'If the constellation name is a member of the combo list then it is selected
                If sConstelName = Me.cmbConstRecv.Items(nIndex - 1) Then
                    Me.cmbConstRecv.SelectedIndex = nIndex - 1
                End If
            Next
        Else
            Me.cmbConstRecv.SelectedText = ""
        End If
    End Sub

    ''' <summary>
    ''' Copies the values into the text boxes exactly as given, so empty constellation names show as
    ''' blank fields.
    ''' </summary>
    Sub IHM_refreshTransmitterInfos(ByRef sName As String, ByRef sType As String, ByRef sConstelName As String)

        Me.txtInfosTransmitter_Name.Text = sName
        Me.txtInfosTransmitter_Type.Text = sType
        Me.txtInfosTransmitter_ConsName.Text = sConstelName
    End Sub

    Sub IHM_refreshReceiverInfos(ByRef sName As String, ByRef sType As String, ByRef sConstelName As String)

        Me.txtReceiverInfos_Name.Text = sName
        Me.txtReceiverInfos_Type.Text = sType
        Me.txtReceiverInfos_ConstelName.Text = sConstelName
    End Sub

#End Region

#Region "Window form events"
    ''' <summary>
    ''' DoEvents lets pending window messages be processed right after the form closes.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        Me.Close()
        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region

End Class
