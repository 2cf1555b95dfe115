Imports Satorb2012
Imports Tao.OpenGl

Public Class DisplayTests
    ''' <summary>Draws one frame of the current view and reads it back from the GL context (Mesa keeps the swapped frame in the back buffer).</summary>
    Private Shared Function Frame() As Byte()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.Update_Frame()
        Dim w As Integer = main.picMap.ClientSize.Width, h As Integer = main.picMap.ClientSize.Height
        Dim pixels(w * h * 3 - 1) As Byte
        Gl.glReadBuffer(Gl.GL_BACK)
        Gl.glPixelStorei(Gl.GL_PACK_ALIGNMENT, 1)
        Gl.glReadPixels(0, 0, w, h, Gl.GL_RGB, Gl.GL_UNSIGNED_BYTE, pixels)
        Return pixels
    End Function

    ''' <summary>Share of the pixels that are not the clear colour (black).</summary>
    Private Shared Function Drawn(ByVal pixels As Byte()) As Double
        Dim n As Integer
        For i As Integer = 0 To pixels.Length - 1 Step 3
            If pixels(i) > 8 Or pixels(i + 1) > 8 Or pixels(i + 2) > 8 Then n += 1
        Next
        Return n / (pixels.Length / 3)
    End Function

    ''' <summary>A click as the user makes it (under Mono, setting Checked raises no CheckStateChanged).</summary>
    Private Shared Sub Click(ByVal c As Control)
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function Differs(ByVal a As Byte(), ByVal b As Byte()) As Boolean
        Return Not a.SequenceEqual(b)
    End Function

    ''' <summary>The planisphere, "From space" and "From station" each draw into the main window's GL context.</summary>
    Public Sub ViewsDrawIntoTheGLContext()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.NewProject()
        Dim sta As New CGroundstation
        Dim pos As tLonLat
        pos.lon = 1.5 : pos.lat = 43.5
        sta.construct("ViewSta", getNewStaID(), pos, 5, 90, 255, 3000, True)
        addStation(sta)
        refreshLists()
        main.optView_0.Checked = True
        TestRunner.Check(Drawn(Frame()) > 0.9, "planisphere drew " & Drawn(Frame()))
        main.optView_1.Checked = True
        TestRunner.Check(Drawn(Frame()) > 0.05, "from space drew " & Drawn(Frame()))
        main.optView_2.Checked = True
        TestRunner.Check(Drawn(Frame()) > 0.05, "from station drew " & Drawn(Frame()))
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        main.optView_0.Checked = True
        main.NewProject()
    End Sub

    ''' <summary>
    ''' The display settings change the planisphere: clouds on, day/night off and another map
    ''' each draw a different frame; the footprint elevation keeps 0 to 85 and puts 0 for anything else.
    ''' </summary>
    Public Sub SettingsChangeThePlanisphere()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.NewProject()
        main.optView_0.Checked = True
        main.cmdDisplaySet_Click(main.cmdDisplaySet, EventArgs.Empty)
        Dim ds = Satorb2012.My.MyProject.Forms.frmDisplaySettings
        TestRunner.Check(ds.Visible And ds.chkDayNight.Checked And Not ds.chkClouds.Checked, "settings shown as the project has them")
        Dim before As Byte() = Frame()
        Click(ds.chkClouds)
        TestRunner.Check(basSettings.Clouds And Differs(before, Frame()), "clouds")
        Click(ds.chkClouds)
        Click(ds.chkDayNight)
        TestRunner.Check(Not basSettings.SunTrace And Differs(before, Frame()), "day/night")
        Click(ds.chkDayNight)
        TestRunner.Check(Not Differs(before, Frame()), "settings back, frame not back")
        ds.optMap_2.Checked = True
        TestRunner.Check(Differs(before, Frame()), "night map")
        ds.optMap_0.Checked = True
        TestRunner.Check(Not Differs(before, Frame()), "natural map not back")

        Dim leave = ds.GetType().GetMethod("txtFtpElevation_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each c As String() In {New String() {"12.5", "12.5"}, New String() {"85", "85"}, New String() {"90", "0"}, New String() {"-5", "0"}, New String() {"high", "0"}}
            ds.txtFtpElevation.Text = c(0)
            leave.Invoke(ds, New Object() {ds.txtFtpElevation, EventArgs.Empty})
            TestRunner.Check(ds.txtFtpElevation.Text = c(1), c(0) & " gave " & ds.txtFtpElevation.Text)
        Next
        ds.cmdOK.PerformClick()
        TestRunner.Check(Not ds.Visible, "OK did not hide")
    End Sub

    ''' <summary>A satellite's footprint on the planisphere shrinks as the footprint elevation grows; a wrong character typed in the box doesn't stop the redraw.</summary>
    Public Sub FootprintFollowsElevation()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        Dim ds = Satorb2012.My.MyProject.Forms.frmDisplaySettings
        main.NewProject()
        main.optView_0.Checked = True
        basSettings.SunTrace = False
        Dim plain As Byte() = Frame()
        Dim sat As New CSatellite
        Dim orb As New COrbit
        sat.construct("FootSat", getNewSatID(), Nothing, "Kepler", &HFFFFFF, 0, 0, True)
        orb.construct(getNewOrbitID(), sat, 6378.137 + 1000, 0, 45, 0, 0, 0, dblSimulationStart, "", 0, 0, 0)
        addSatellite(sat)
        addOrbit(orb)
        ds.txtFtpElevation.Text = "0"
        Dim wide As Integer = CountDiff(plain, Frame())
        ds.txtFtpElevation.Text = "40"
        Dim narrow As Integer = CountDiff(plain, Frame())
        TestRunner.Check(narrow > 0 And wide > narrow * 2, "footprint pixels at 0°: " & wide & ", at 40°: " & narrow)
        ' Text being typed is drawn as far as it is a number; leaving the box puts 0 for it.
        ds.txtFtpElevation.Text = "1O"
        TestRunner.Check(CountDiff(plain, Frame()) > narrow, "footprint at 1O")
        ds.GetType().GetMethod("txtFtpElevation_Leave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ds, New Object() {ds.txtFtpElevation, EventArgs.Empty})
        TestRunner.Check(ds.txtFtpElevation.Text = "0", "left as " & ds.txtFtpElevation.Text)
        ds.Hide()
        main.NewProject()
    End Sub

    Private Shared Function CountDiff(ByVal a As Byte(), ByVal b As Byte()) As Integer
        Dim n As Integer
        For i As Integer = 0 To a.Length - 1 Step 3
            If a(i) <> b(i) Or a(i + 1) <> b(i + 1) Or a(i + 2) <> b(i + 2) Then n += 1
        Next
        Return n
    End Function
End Class
