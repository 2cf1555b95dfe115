' Shows the maneuvers of the satellite picked in intSelectedSat in a grid and lets the user delete
' them or open a form to create one. Load finds the satellite's name in the shared SATELLITES
' array, puts it in the title and calls ShowManeuvers. ShowManeuvers rebuilds the grid from the
' shared MANEUVERS array and totals the delta-v magnitudes. Deletion reads maneuver ids from the
' row Tags, passes each to removeManeuver and then redraws the grid.
Option Strict Off
Option Explicit On

Imports Satorb2012.basDeclaration
Imports Satorb2012.basProject
Imports Satorb2012.basTime
Friend Class frmManeuver
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set in Load and used by ShowManeuvers in its label text; it stays unset if no satellite id
    ''' matches.
    ''' </summary>
    Dim strSatName As String

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
        System.Windows.Forms.Application.DoEvents()
    End Sub


    Private Sub cmdNew_Maneuver_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew_Maneuver.Click
        frmCreateManeuver.Show()
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Me.Close()
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub cmdRemove_Maneuver_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRemove_Maneuver.Click
        Dim j As Short
        Dim satManId As Short

        If Me.DataManeuver.RowCount = 0 OrElse Me.DataManeuver.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        ' The order of the first two selected rows tells which way SelectedRows is ordered, so
        ' both branches visit the selected rows from the highest grid index down to the lowest.
        j = Me.DataManeuver.SelectedRows.Count
        If j > 1 Then
            If Me.DataManeuver.SelectedRows(0).Index < Me.DataManeuver.SelectedRows(1).Index Then
                For j = j - 1 To 0 Step -1
                    satManId = CShort(Me.DataManeuver.SelectedRows.Item(j).Tag)
                    removeManeuver(satManId)
                Next
            Else
                For j = 0 To Me.DataManeuver.SelectedRows.Count - 1
                    satManId = CShort(Me.DataManeuver.SelectedRows.Item(j).Tag)
                    removeManeuver(satManId)
                Next
            End If
        Else
            satManId = CShort(Me.DataManeuver.SelectedRows.Item(0).Tag)
            removeManeuver(satManId)
        End If
        ' The grid still shows the deleted rows until it is rebuilt from MANEUVERS.
        Call ShowManeuvers(intSelectedSat)
    End Sub

    Private Sub frmManeuver_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim UBoundSat As Short
        UBoundSat = UBound(SATELLITES)
        For i = 0 To UBoundSat
            ' The loop does not stop at a match, so if ids repeat, the last match gives the name.
            If SATELLITES(i).satid = intSelectedSat Then
                strSatName = SATELLITES(i).SatName
            End If
        Next

        Text = "Maneuver Tool for " & strSatName & " satellite"

        Call ShowManeuvers(intSelectedSat)

    End Sub
    Sub ShowManeuvers(ByVal IDSat As Short)
        Dim i As Short
        Dim cnt As Short
        Dim total As Double
        Dim bNoManeuver As Boolean

        cnt = 0
        total = 0
        bNoManeuver = True
        Me.DataManeuver.Rows.Clear()
        ' Only element 0 is checked for Nothing, so the later entries are assumed to be filled
        ' whenever the first one is.
        If MANEUVERS(0) IsNot Nothing Then
            For i = 0 To UBound(MANEUVERS)
                If MANEUVERS(i).satid = IDSat Then
                    bNoManeuver = False
                    cnt = cnt + 1

                    Dim VectorDelta As CVector = MANEUVERS(i).ManDeltaV

                    ' The first column is a running count from 1 for this satellite. The real
                    ' maneuver id is kept only in the row Tag, which removal reads.
                    Dim rowIndex As Integer = Me.DataManeuver.Rows.Add(cnt, _
                                             GetDate(MANEUVERS(i).ManEpoch), _
                                             Format(VectorDelta.X, "#0.000000"), _
                                             Format(VectorDelta.Y, "#0.000000"), _
                                             Format(VectorDelta.Z, "#0.000000"))
                    Me.DataManeuver.Rows(rowIndex).Tag = MANEUVERS(i).manid
                    ' Adds the length of each delta-v vector, so (0.003, 0.004, 0) adds 0.005. The
                    ' total is a sum of lengths, not the length of the summed vectors.
                    total = total + Math.Sqrt(VectorDelta.X * VectorDelta.X + VectorDelta.Y * VectorDelta.Y + VectorDelta.Z * VectorDelta.Z)
                End If
            Next
        End If

        If bNoManeuver Then
            Me.lblManeuvers.Text = "No maneuvers programmed for " & strSatName & " satellite"
        Else
            Me.lblManeuvers.Text = "Maneuvers programmed for " & strSatName & " satellite"
        End If

        Me.txtTotal.Text = Format(total, "#0.00000")
    End Sub



End Class
