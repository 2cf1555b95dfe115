Imports Satorb2012
Imports System.IO

Public Class ProjectTests
    Private Shared Sub Invoke(ByVal name As String)
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(main, New Object() {main, EventArgs.Empty})
    End Sub

    Private Shared Function Vec(ByVal x As Double, ByVal y As Double, ByVal z As Double) As CVector
        Dim v As New CVector
        v.SetCoords(x, y, z)
        Return v
    End Function

    ''' <summary>A project with one of everything the file holds: two satellites (one in a constellation, one pointing at the station), their orbits, a downlink and an inter-satellite link, an accessory and a maneuver.</summary>
    Private Shared Sub BuildProject()
        Dim cons As New CConstellation
        cons.construct("RoundCons", getNewConsID())
        addConstellation(cons)
        Dim sta As New CGroundstation
        Dim pos As tLonLat
        pos.lon = 1.5 : pos.lat = 43.25 : pos.alt = 150
        sta.construct("RoundSta", getNewStaID(), pos, 5, 90, 255, 3000, True)
        addStation(sta)
        Dim sats(1) As CSatellite
        For i As Integer = 0 To 1
            sats(i) = New CSatellite
            sats(i).construct("RoundSat" & i, getNewSatID(), If(i = 0, cons, Nothing), "Kepler", 65280 + i, 48, 24, i = 0)
            addSatellite(sats(i))
            Dim orb As New COrbit
            orb.construct(getNewOrbitID(), sats(i), 7000.5 + i, 0.0125, 51.5, 30.25, 120.75, 45.5, dblSimulationStart, "", 0.001, 0.0002, 0.00003)
            addOrbit(orb)
        Next
        cons.addSat(sats(0))
        sats(1).primaryAxis = "-z" : sats(1).primaryDir = "station" : sats(1).primarySta = sta : sats(1).secondaryAxis = "x" : sats(1).secondaryDir = "velocity"
        sats(0).primaryAxis = "z" : sats(0).primaryDir = "satellite" : sats(0).primarySat = sats(1) : sats(0).secondaryAxis = "x" : sats(0).secondaryDir = "nadir"
        Dim acc As New CAntenna
        acc.antennaType = "Solar Panel" : acc.Pos = Vec(0.5, 0, 1) : acc.dirOriginal = Vec(0, 0, 1) : acc.dirAntenna = Vec(0, 1, 0)
        acc.upOriginal = Vec(1, 0, 0) : acc.up = Vec(0, 0, 1) : acc.maxRotHor = 90 : acc.horAngle = 12.5 : acc.rollAngle = 3
        sats(0).addAccessory(acc, "Solar Panel_1")
        Dim links(1) As CLink
        For i As Integer = 0 To 1
            links(i) = New CLink
            With links(i)
                .id = getNewLinkID() : .name = "RoundLink" & i : .linkType = If(i = 0, "Downlink", "ISL")
                .sat = sats(0) : .IDSat = sats(0).satid : .frequency = 2200000000.0 + i : .dataRate = 9600 : .modulation = "BPSK"
                .transPower = 10 : .weather = "good" : .optattenuation = "auto" : .optNoise = "auto" : .method = 1
                .transAntenna.antennaType = "Circular Parabolic" : .transAntenna.diameter = 1.25 : .transAntenna.gain = 27.5 : .transAntenna.dirAntenna = Vec(1, 0, 0) : .transAntenna.Attitude = "FixedRelToSat"
                .recvAntenna.antennaType = "Helix" : .recvAntenna.ang3dB = 35.5 : .recvAntenna.dirAntenna = Vec(0, 0, -1) : .recvAntenna.Attitude = "FixedRelToSat"
                If i = 0 Then
                    .Sta = sta : .IDsta = sta.staid
                    sats(0).addAntenna(.transAntenna, CStr(.id))
                Else
                    .Sat2 = sats(1) : .IDSat2 = sats(1).satid : .ISLtype = 1
                    sats(0).addAntenna(.transAntenna, .id & "t")
                    sats(1).addAntenna(.recvAntenna, .id & "r")
                End If
            End With
            addLink(links(i))
        Next
        Dim man As New CManeuver
        man.construct(sats(1), Vec(0.01, -0.02, 0.5), dblSimulationStart + 0.5)
        addManeuver(man)
        refreshLists()
    End Sub

    ''' <summary>
    ''' Save writes the project to XML; Open of that file gives back every object, linked to the
    ''' same others, so saving it again writes the very same file; the main window lists them.
    ''' </summary>
    Public Sub SaveThenOpenGivesBackTheSameProject()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.NewProject()
        dblSimulationStart = (New Date(2026, 3, 25, 12, 0, 0) - New Date(1950, 1, 1)).TotalDays
        BuildProject()
        Dim first As String = Path.Combine(Path.GetTempPath(), "RoundTrip.xml")
        Dim second As String = Path.Combine(Path.GetTempPath(), "RoundTrip2.xml")
        ' what cmdSave_Click does once its dialog returns OK
        sProjectName = extractProjectName(first)
        saveDatabase(first)
        ' New and Open under a month-first culture read their dates day first, as they are written.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            main.NewProject()
            TestRunner.Check(main.txt_date_debut.Value = Date.Today, "New starts on " & main.txt_date_debut.Value)
            ' what cmdOpen_Click does once its dialog returns OK
            main.filename = first
            main.OpenProject(False)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        TestRunner.Check(main.txt_date_debut.Value = New Date(2026, 3, 25, 12, 0, 0), "opened start " & main.txt_date_debut.Value)
        TestRunner.Check(TestRunner.Messages.Count = 0, "message shown: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(UBound(SATELLITES) = 1 And UBound(ORBITS) = 1 And UBound(STATIONS) = 0 And UBound(CONSTELLATIONS) = 0 And UBound(LINKS) = 1 And UBound(MANEUVERS) = 0, "counts")
        TestRunner.Check(SATELLITES(0).satCons Is CONSTELLATIONS(0) And CONSTELLATIONS(0).getSats.Length = 1, "constellation member")
        TestRunner.Check(SATELLITES(1).primarySta Is STATIONS(0) And SATELLITES(0).primarySat Is SATELLITES(1), "attitude targets")
        TestRunner.Check(LINKS(0).Sta Is STATIONS(0) And LINKS(1).Sat2 Is SATELLITES(1) And SATELLITES(0).getAntennaCount = 2 And SATELLITES(1).getAntennaCount = 1, "link ends and antennas")
        TestRunner.Check(SATELLITES(0).getAccessoryCount = 1 And MANEUVERS(0).ManSat Is SATELLITES(1), "accessory and maneuver owners")
        TestRunner.Check(main.lstSat.Items.Count = 2 And main.lstLink.Items.Count = 2 And main.lstSta.Items.Count = 1 And main.lstCons.Items.Count = 1, "lists")
        TestRunner.Check(main.Text.EndsWith("RoundTrip"), "title " & main.Text)
        saveDatabase(second)
        TestRunner.Check(File.ReadAllText(first) = File.ReadAllText(second), "second save differs from the first")
        main.NewProject()
        ' A file with a bad number in an orbit says which section is corrupted, and keeps none of it.
        Dim doc As New Xml.XmlDocument
        doc.Load(first)
        doc.DocumentElement.GetElementsByTagName("Orbits")(0).ChildNodes(0).ChildNodes(0).Attributes("altitude").Value = "high"
        doc.Save(second)
        TestRunner.FileAnswer = second
        main.cmdOpen_Click(main.cmdOpen, EventArgs.Empty)
        TestRunner.Check(TestRunner.Messages.Exists(Function(m) m.Contains("An error with the orbits has occured.")), "messages: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(SATELLITES(0) Is Nothing And main.lstSat.Items.Count = 0, "satellites kept without their orbits")
        Dim shown As String = main.lblDate.Text
        main.cmdOneFwd.PerformClick()
        TestRunner.Check(main.lblDate.Text <> shown, "a step after it redraws nothing")
        main.NewProject()
    End Sub

    ''' <summary>New asks to save a project that is not new, then starts an empty one, stepping 60 s as its step box shows.</summary>
    Public Sub NewAsksToSaveThenEmptiesTheProject()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        BuildProject()
        basProject.IsNew = False
        main.updwTimeStep.SelectedIndex = 0
        Invoke("cmdNew_Click")
        Dim t As Double = dblSimulationTime
        main.cmdOneFwd.PerformClick()
        TestRunner.Check(main.updwTimeStep.Text = "60 s" And Math.Abs((dblSimulationTime - t) * 86400 - 60) < 0.001, "step box " & main.updwTimeStep.Text)
        TestRunner.Check(TestRunner.Messages.Count = 1 AndAlso TestRunner.Messages(0).Contains("Do you want to save it first?"), "prompt: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(SATELLITES(0) Is Nothing And STATIONS(0) Is Nothing And LINKS(0) Is Nothing And main.lstSat.Items.Count = 0, "project not emptied")
        TestRunner.Check(main.Text = "SatOrb -  Project1", "title " & main.Text)
    End Sub

    ''' <summary>
    ''' New's "save it first?" Yes on a project never saved nor opened asks for a file through
    ''' the Save dialog; the name and folder come from the file's path, as the title shows after
    ''' Open; after Save as another file, Yes, then OK, saves to that one without asking for one.
    ''' </summary>
    Public Sub YesSavesToTheLastFileOrThroughTheSaveDialog()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        Dim dir As String = Path.Combine(Path.GetTempPath(), "SaveDir") & "/"
        Directory.CreateDirectory(dir)
        For Each f As String In Directory.GetFiles(dir)
            IO.File.Delete(f)
        Next
        main.filename = Nothing
        BuildProject()
        basProject.IsNew = False
        TestRunner.Answers.Enqueue(DialogResult.Yes)
        TestRunner.FileAnswer = dir & "proj1.xml"
        Invoke("cmdNew_Click")
        TestRunner.Check(TestRunner.Messages.Contains("Save Satorb project as") AndAlso IO.File.Exists(dir & "proj1.xml"), "not saved through the dialog: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(SATELLITES(0) Is Nothing, "project not emptied")
        TestRunner.FileAnswer = dir & "proj1.xml"
        main.cmdOpen_Click(main.cmdOpen, EventArgs.Empty)
        TestRunner.Check(main.Text = "SatOrb 2012 -  proj1" And sProjectPath = dir And SATELLITES.Length = 2, "opened as " & main.Text & " in " & sProjectPath)

        TestRunner.FileAnswer = dir & "proj2.xml"
        main.cmdSave_Click(main.cmdSave, EventArgs.Empty)
        removeSatellite(SATELLITES(1).satid)
        TestRunner.Messages.Clear()
        TestRunner.Answers.Enqueue(DialogResult.Yes)
        TestRunner.Answers.Enqueue(DialogResult.OK)
        Invoke("cmdNew_Click")
        TestRunner.Check(TestRunner.Messages.Count = 2 AndAlso TestRunner.Messages(1).Contains(dir & "proj2.xml"), "prompts: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(Not IO.File.ReadAllText(dir & "proj2.xml").Contains("RoundSat1"), "not saved to the last file")
    End Sub

    ''' <summary>Quit asks to save first; Cancel keeps the main window open, also while the simulation runs.</summary>
    Public Sub QuitAsksToSaveAndCancelKeepsTheWindow()
        TestRunner.StartProgram()
        Dim main = Satorb2012.My.MyProject.Forms.frmMain
        main.cmdQuit_Click(main.cmdQuit, EventArgs.Empty)
        TestRunner.Check(TestRunner.Messages.Count = 1, "prompts: " & String.Join(" | ", TestRunner.Messages))
        TestRunner.Check(TestRunner.Messages(0).Contains("Do you want to save it first?"), "prompt: " & TestRunner.Messages(0))
        TestRunner.Check(main.Visible And Not main.IsDisposed, "main window closed")
        ' Quit while running, then pause the simulation that Cancel runs on.
        Dim quit As New Timer With {.Interval = 200}, pause As New Timer With {.Interval = 800}
        AddHandler quit.Tick, Sub()
                                  quit.Stop()
                                  main.cmdQuit_Click(main.cmdQuit, EventArgs.Empty)
                              End Sub
        AddHandler pause.Tick, Sub()
                                   pause.Stop()
                                   main.cmdPause_Click(main.cmdPause, EventArgs.Empty)
                               End Sub
        quit.Start()
        pause.Start()
        Invoke("cmdFwd_Click")
        TestRunner.Check(TestRunner.Messages.Count = 2 And main.Visible And Not main.IsDisposed, "main window closed while running")
    End Sub
End Class
