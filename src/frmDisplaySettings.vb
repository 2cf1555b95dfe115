' Lets the user change the display options of the attitude sphere owned by frmMain (clouds,
' day/night, traces, satellite fit, earth texture, and principal and optional orientation, id and
' axis) and hands each change to frmMain.attsph, usually followed by a redraw through
' frmMain.Update_Frame. The shared flag bInitialization gates almost every handler, so controls
' set by code during loading push nothing. The combo box handlers for orientation and axis also
' require bIndexChange. Load and Activated call some of these handlers directly to push the stored
' attsph values through the same path a user selection takes. Closing only hides the form, so one
' instance and its control state persist between showings.
Option Strict Off
Option Explicit On
Friend Class frmDisplaySettings
    Inherits System.Windows.Forms.Form
    Private Sub chkClouds_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkClouds.CheckStateChanged

        ' Clouds only mirrors the box once loading is done; a change while bInitialization is True
        ' leaves it untouched.
        If Not bInitialization Then
            With Me.chkClouds
                If .CheckState = System.Windows.Forms.CheckState.Checked Then
                    Clouds = True
                Else
                    Clouds = False
                End If
            End With
        End If
    End Sub


    Private Sub chkDayNight_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkDayNight.CheckStateChanged
        If Not bInitialization Then
            With Me.chkDayNight
                If .CheckState = System.Windows.Forms.CheckState.Checked Then
                    ' Load and Activated write SunTrace back into this box, which raises this
                    ' handler again; it then stores the same value, so the round trip changes
                    ' nothing.
                    SunTrace = True
                Else
                    SunTrace = False
                End If
            End With
        End If
    End Sub

    Private Sub chkFitSat_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFitSat.CheckStateChanged
        If Not bInitialization Then
            ' The check state is not read: any change, on or off, rebuilds the satellite models.
            frmMain.attsph.GLBuildSatelliteModels()
        End If
    End Sub

    Private Sub chkTrMoon_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTrMoon.CheckStateChanged
        If Not bInitialization Then
            ' The box state is not passed on; the attsph method runs on every change in either
            ' direction. The other trace boxes below follow the same pattern.
            frmMain.attsph.mnuTracesMoon_Click()
        End If
    End Sub

    Private Sub chkTrSatX_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTrSatX.CheckStateChanged
        If Not bInitialization Then
            frmMain.attsph.mnuTracesSatX_Click()
        End If
    End Sub

    Private Sub chkTrSatY_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTrSatY.CheckStateChanged
        If Not bInitialization Then
            frmMain.attsph.mnuTracesSatY_Click()
        End If
    End Sub

    Private Sub chkTrSatZ_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTrSatZ.CheckStateChanged
        If Not bInitialization Then
            frmMain.attsph.mnuTracesSatZ_Click()
        End If
    End Sub

    Private Sub chkTrSun_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTrSun.CheckStateChanged

        If Not bInitialization Then
            frmMain.attsph.mnuTracesSun_Click()
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Hiding rather than closing keeps the instance and its selections for the next showing.
        Me.Hide()
    End Sub

    Private Sub frmDisplaySettings_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        ' SunTrace may have been changed elsewhere while the form was hidden, so the box is
        ' resynchronised each time the form is activated.
        If SunTrace = True Then
            Me.chkDayNight.Checked = True
        Else
            Me.chkDayNight.Checked = False
        End If

        ' Emulate double clic on principal
        ' and optional combo boxes to
        ' update vector list in Attitude sphere

        If Not bInitialization Then

            frmMain.attsph.FillVectorList()

            ' The handlers are called directly because no selection change occurs here; they still
            ' act only if bIndexChange is True.
            cmbPrinOrient_SelectedIndexChanged(cmbPrinOrient, New System.EventArgs())

            cmbOptOrient_SelectedIndexChanged(cmbOptOrient, New System.EventArgs())

            Me.Visible = True
        End If
    End Sub

    Private Sub lstStaVectors_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstStaVectors.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

        Dim i As Integer
        Dim nSta As Short

        ' With an empty list nothing is drawn or redrawn.
        If Me.lstStaVectors.Items.Count = 0 Then
            ' mandatory in case
            ' user clic on empty
            ' list
        Else
            With Me.lstStaVectors
                With .SelectedIndices
                    ' Each selected row is taken as a position in STATIONS, so the list order must
                    ' match that array. One setdrawtrace call is made per selected station.
                    For i = 0 To .Count - 1
                        If .Item(i) <> -1 Then
                            nSta = STATIONS(.Item(i)).staid
                            frmMain.attsph.setdrawtrace("sta", nSta)
                        End If
                    Next
                End With
            End With
            ' One redraw after all selected rows are handled, even if none was selected.
            frmMain.Update_Frame()
        End If
    End Sub

    Private Sub lstSatVectors_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles lstSatVectors.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = eventArgs.X
        Dim Y As Single = eventArgs.Y

        Dim nSat As Short
        Dim nSatIndex As Short

        If Me.lstSatVectors.Items.Count = 0 Then
            ' mandatory in case
            ' user clic on empty
            ' list
        Else
            nSatIndex = Me.lstSatVectors.SelectedIndex
            ' Row s of the list is SATELLITES(s), as for the stations above; -1 when none is picked.
            If nSatIndex <> -1 Then
                nSat = SATELLITES(nSatIndex).satid
                frmMain.attsph.setdrawtrace("sat", nSat)
            End If
            ' The frame is redrawn even when no row is selected.
            frmMain.Update_Frame()
        End If
    End Sub

    Private Sub cmbOptAxis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptAxis.SelectedIndexChanged
        ' Both flags are needed, so a selection made by code while loading, or while bIndexChange
        ' is False, is not forwarded.
        If bIndexChange And Not bInitialization Then
            frmMain.attsph.optAxis = Me.cmbOptAxis.Text
            ' The combo box that changed is passed first and the other axis combo second;
            ' cmbPrinAxis passes them in the opposite order.
            frmMain.attsph.ComboBoxAxisChanges(Me.cmbOptAxis, Me.cmbPrinAxis)
            frmMain.Update_Frame()
            ' bIndexChange is set to True after ComboBoxAxisChanges returns, so later selections
            ' are handled again whatever that call left it as.
            bIndexChange = True
        End If
    End Sub

    Private Sub cmbOptID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptID.SelectedIndexChanged
        If Not bInitialization Then
            ' Only bInitialization gates this handler, so it also runs when cmbOptOrient selects a
            ' default id below.
            frmMain.attsph.optId = Me.cmbOptID.Text
            frmMain.Update_Frame()
        End If
    End Sub

    ''' <summary>
    ''' Public because Activated and Load call it directly as well as on a user selection.
    ''' </summary>
    Public Sub cmbOptOrient_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbOptOrient.SelectedIndexChanged
        If bIndexChange And Not bInitialization Then
            frmMain.attsph.optOrient = Me.cmbOptOrient.Text
            ' optId is cleared first. It gets a value again only for "satellite" or "station",
            ' when selecting item 0 raises cmbOptID's handler; any other orientation leaves it
            ' empty.
            frmMain.attsph.optId = ""

            ' Set visible items in optional id combobox

            frmMain.attsph.aktVisibleId(Me.cmbOptOrient, Me.cmbOptID)

            ' select by default first satellite or
            ' first station

            If Me.cmbOptOrient.Text = "satellite" Then
                frmMain.attsph.aktID(Me.cmbOptID, Me.cmbOptOrient.Text)
                ' aktID must leave at least one item, because Items.Item(0) on an empty list
                ' throws ArgumentOutOfRangeException.
                Me.cmbOptID.SelectedItem = Me.cmbOptID.Items.Item(0)
            End If
            If Me.cmbOptOrient.Text = "station" Then
                frmMain.attsph.aktID(Me.cmbOptID, Me.cmbOptOrient.Text)
                Me.cmbOptID.SelectedItem = Me.cmbOptID.Items.Item(0)
            End If

            ' Set axes if needed

            frmMain.attsph.ComboBoxOrientChanges(Me.cmbOptOrient, Me.cmbPrinOrient)
            bIndexChange = True
            frmMain.Update_Frame()
        End If
    End Sub

    Private Sub cmbPrinAxis_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPrinAxis.SelectedIndexChanged
        If bIndexChange And Not bInitialization Then
            frmMain.attsph.prinAxis = Me.cmbPrinAxis.Text
            frmMain.attsph.ComboBoxAxisChanges(Me.cmbPrinAxis, Me.cmbOptAxis)
            frmMain.Update_Frame()
            bIndexChange = True
        End If
    End Sub

    Private Sub cmbPrinID_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPrinID.SelectedIndexChanged
        If Not bInitialization Then
            frmMain.attsph.prinId = Me.cmbPrinID.Text
            frmMain.Update_Frame()
        End If
    End Sub

    Public Sub cmbPrinOrient_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbPrinOrient.SelectedIndexChanged
        If bIndexChange And Not bInitialization Then
            ' This mirrors the optional orientation handler, with prinOrient and prinId and the
            ' two combo boxes swapped.
            frmMain.attsph.prinOrient = Me.cmbPrinOrient.Text
            frmMain.attsph.prinId = ""

            ' Set visible items in principal id
            ' combobox

            frmMain.attsph.aktVisibleId(Me.cmbPrinOrient, Me.cmbPrinID)

            ' select by default first satellite or
            ' first station

            If Me.cmbPrinOrient.Text = "satellite" Then
                frmMain.attsph.aktID(Me.cmbPrinID, Me.cmbPrinOrient.Text)
                ' Selecting item 0 raises cmbPrinID's handler, which stores the item text in
                ' prinId and redraws.
                Me.cmbPrinID.SelectedItem = Me.cmbPrinID.Items.Item(0)
            End If
            If Me.cmbPrinOrient.Text = "station" Then
                frmMain.attsph.aktID(Me.cmbPrinID, Me.cmbPrinOrient.Text)
                Me.cmbPrinID.SelectedItem = Me.cmbPrinID.Items.Item(0)
            End If

            ' Set axes if needed

            frmMain.attsph.ComboBoxOrientChanges(Me.cmbPrinOrient, Me.cmbOptOrient)
            frmMain.Update_Frame()
            bIndexChange = True
        End If
    End Sub

    Private Sub frmDisplaySettings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling the close keeps the form alive; the user sees it hidden instead.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub frmDisplaySettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set before FillVectorList and showing the form, so any handler raised meanwhile returns
        ' without acting.
        bInitialization = True

        frmMain.attsph.FillVectorList()
        Me.Visible = True
        bInitialization = False

        If SunTrace = True Then
            Me.chkDayNight.Checked = True
        Else
            Me.chkDayNight.Checked = False
        End If

        ' Assigning SelectedItem raises the handler only if the index actually changes, so it is
        ' also called explicitly to push the stored value when that item was already selected.
        Me.cmbPrinAxis.SelectedItem = frmMain.attsph.prinAxis
        cmbPrinAxis_SelectedIndexChanged(cmbPrinAxis, New System.EventArgs())
        Me.cmbOptAxis.SelectedItem = frmMain.attsph.optAxis
        cmbOptAxis_SelectedIndexChanged(cmbOptAxis, New System.EventArgs())
        ' The orientations are replayed after the axes, so the axis adjustments made by
        ' ComboBoxOrientChanges come last.
        Me.cmbPrinOrient.SelectedItem = frmMain.attsph.prinOrient
        cmbPrinOrient_SelectedIndexChanged(cmbPrinOrient, New System.EventArgs())
        Me.cmbOptOrient.SelectedItem = frmMain.attsph.optOrient
        cmbOptOrient_SelectedIndexChanged(cmbOptOrient, New System.EventArgs())

    End Sub

    Private Sub optMap_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMap_0.CheckedChanged
        If Not bInitialization Then
            ' CheckedChanged fires on both the button being cleared and the button being set, so
            ' testing Checked makes ChangeEarthTexture run once per switch. sender is late bound
            ' under Option Strict Off.
            If sender.Checked Then
                frmMain.ChangeEarthTexture()
            End If
        End If
    End Sub

    Private Sub optMap_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMap_1.CheckedChanged
        If Not bInitialization Then
            If sender.Checked Then
                frmMain.ChangeEarthTexture()
            End If
        End If
    End Sub

    Private Sub optMap_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMap_2.CheckedChanged
        If Not bInitialization Then
            If sender.Checked Then
                frmMain.ChangeEarthTexture()
            End If
        End If
    End Sub

    Private Sub txtFtpElevation_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFtpElevation.Leave
        If Not bInitialization Then
            ' A CDbl failure on text that is not a number jumps to bad_data. The accepted range is
            ' 0 to 85 inclusive: "45" is kept, while "90" or "-5" become "0".
            On Error GoTo bad_data
            If CDbl(txtFtpElevation.Text) > 85 Or CDbl(txtFtpElevation.Text) < 0 Then
                txtFtpElevation.Text = "0"
            End If
            Exit Sub
        End If
' While bInitialization is True the If block is skipped and control falls through to this label,
' so the text is set to "0" in that case as well.
bad_data:
        txtFtpElevation.Text = "0"
    End Sub
End Class
