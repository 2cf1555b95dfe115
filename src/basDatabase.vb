Imports System.Xml
''' <summary>
''' Saves the in-memory project, held in module-level collections such as SATELLITES, STATIONS,
''' LINKS and ORBITS, as an XML document with one section per entity kind, and rebuilds it from that
''' XML or from a Jet database whose tables are read by column ordinal. saveDatabase builds nine
''' section elements in the shared xmlFile document, has one helper fill each section (saveAntennas
''' once per link end), then attaches them under a SatOrb root and writes the file. Both loaders
''' clear the selection indexes, set sProjectPath and call init, then read entities in dependency
''' order so that getCon, getsat and getSta can resolve IDs stored in later records: constellations
''' before satellites, satellites before orbits, and satellites and stations before links and
''' accessories. loadAntennaXml reads from the same xmlFile, so it only works while loadDatabaseXML
''' holds the loaded document. A failure while reading starts a new project through
''' frmMain.NewProject and shows a message naming the stage reached.
''' </summary>
Module basDatabase
    'pure database
    Private xmlFile As XmlDocument
    ''' <summary>
    ''' Backing field for FileName. saveDatabase and both loaders take their path as a parameter and
    ''' neither read nor update this field, so it holds only what a caller assigns.
    ''' </summary>
    Private sFileName As String
    ''' <summary>
    ''' Plain pass-through property over sFileName with no checks. Until something assigns it, Get
    ''' returns Nothing.
    ''' </summary>
    Public Property FileName() As String
        Get
            ' Assigning to the property name sets the Get's return value, the same as Return
            ' sFileName.
            FileName = sFileName
        End Get
        Set(ByVal value As String)
            ' Stored exactly as given. No trimming, existence check or path normalisation happens
            ' here.
            sFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the whole project to filename as indented XML under a SatOrb root, removing any
    ''' existing file first. A collection whose slot 0 is Nothing is treated as empty.
    ''' </summary>
    Public Sub saveDatabase(ByRef filename As String)
        ' Each save starts from a fresh document held in the module field, and every helper
        ' creates its nodes through xmlFile. A node can only be appended into a tree of the
        ' document that created it; a node from another XmlDocument raises an ArgumentException.
        xmlFile = New XmlDocument
        ' i is used only as the link index in the antenna loop below.
        Dim i As Integer
        Dim XmlTextWriter As XmlTextWriter
        Dim xmlTables() As XmlElement
        Dim upperbound As Integer
        ' linkID, ant and trans are staged in locals because saveAntennas takes all four of its
        ' arguments ByRef.
        Dim linkID As Short
        Dim ant As CAntenna
        Dim trans As Boolean
        ' The delete runs before anything is built. There is no Try in this routine, so an
        ' exception from the delete, a helper or the write passes straight to the caller.
        If My.Computer.FileSystem.FileExists(filename) Then
            My.Computer.FileSystem.DeleteFile(filename)
        End If

        'initialise the main branches
        ReDim xmlTables(8)
        ' The slot numbers are a contract with the helpers: saveProject fills slot 0,
        ' saveSatellites 1, saveGroundStations 2, saveConstellations 3, saveManeuvers 4, saveLinks
        ' 5, saveAntennas 6, saveAccessories 7 and saveOrbits 8. The file lists sections in slot
        ' order, but the loaders find each section by tag name and do not depend on that order.
        xmlTables(0) = xmlFile.CreateElement("Project")
        xmlTables(1) = xmlFile.CreateElement("Satellites")
        xmlTables(2) = xmlFile.CreateElement("GroundStations")
        xmlTables(3) = xmlFile.CreateElement("Constellations")
        xmlTables(4) = xmlFile.CreateElement("Maneuvers")
        xmlTables(5) = xmlFile.CreateElement("Links")
        xmlTables(6) = xmlFile.CreateElement("Antennas")
        xmlTables(7) = xmlFile.CreateElement("Accessories")
        xmlTables(8) = xmlFile.CreateElement("Orbits")

        ' Each helper appends only to its own slot, so the order of these calls does not change
        ' what any section contains.
        Call saveProject(xmlTables)
        Call saveSatellites(xmlTables)
        Call saveGroundStations(xmlTables)
        Call saveConstellations(xmlTables)
        Call saveManeuvers(xmlTables)
        Call saveLinks(xmlTables)

        ' Each link writes two antenna nodes: the transmitter first, then the receiver, both
        ' tagged with the link ID. On reload they are found by IDLink plus the transmitter flag,
        ' not by position. When LINKS is empty (slot 0 Nothing), the Antennas section stays empty.
        If Not LINKS(0) Is Nothing Then
            ' With k links this loop writes 2k antenna nodes, always in LINKS order. For example,
            ' 3 links give 6 nodes.
            For i = 0 To UBound(LINKS)
                ' Both halves of an iteration tag their node with the same link ID. Only the
                ' antenna object and the flag change.
                linkID = LINKS(i).id
                ant = LINKS(i).transAntenna
                trans = True
                ' Passed ByRef, so saveAntennas receives the link's own transmitting antenna
                ' object. It only reads it and never assigns the parameter.
                Call saveAntennas(xmlTables, linkID, ant, trans)

                linkID = LINKS(i).id
                ant = LINKS(i).recvAntenna
                trans = False
                ' The receiver call mirrors the transmitter call with the flag False.
                ' loadAntennaXml tells the two nodes apart by that flag.
                Call saveAntennas(xmlTables, linkID, ant, trans)
            Next
        End If
        ' Accessories come from each satellite and orbits from ORBITS, not from links, so neither
        ' depends on the antenna loop.
        Call saveAccessories(xmlTables)
        Call saveOrbits(xmlTables)

        'loading all the data in the database
        xmlFile.LoadXml("<SatOrb></SatOrb>")
        ' Empty sections are attached as well. A project with no satellites therefore writes an
        ' empty Satellites element, and the loader's loop over ChildNodes.Count - 1 = -1 runs zero
        ' times.
        For upperbound = 0 To xmlTables.Length - 1
            ' The section elements were created before LoadXml reset the document, but they still
            ' belong to xmlFile, so they can be appended under the new SatOrb root. Counting from
            ' 0 to Length - 1 attaches all nine sections in slot order.
            xmlFile.DocumentElement.AppendChild(xmlTables(upperbound))
        Next

        ' With Nothing as the encoding, XmlTextWriter writes UTF-8. The file is opened for writing
        ' at this point.
        XmlTextWriter = New XmlTextWriter(filename, Nothing)
        ' Indentation adds only whitespace between elements. The loaders index children by
        ' position, and that still works because XmlDocument.Load discards the whitespace.
        XmlTextWriter.Formatting = Formatting.Indented
        ' Save streams the SatOrb tree through the writer, so the indentation setting applies to
        ' the output.
        xmlFile.Save(XmlTextWriter)
        ' Close flushes and releases the file. It is not reached if Save throws, because nothing
        ' here catches the exception.
        XmlTextWriter.Close()

    End Sub

    ''' <summary>
    ''' Loads a project from a Jet/Access file. Each table is read with SELECT * and its fields are
    ''' taken by ordinal, so column order is part of the format. check names the table being read
    ''' for the message in OpenErr.
    ''' </summary>
    Public Sub loadDatabase(ByRef filename As String)
        ' One command object is reused for every table. Each stage only swaps its CommandText.
        Dim myOleDbCommand As OleDb.OleDbCommand
        ' The reader variable is reused too. Each reader is closed before the next ExecuteReader,
        ' because the same command cannot run another reader while one is open.
        Dim myOleDbDataReader As OleDb.OleDbDataReader
        Dim tempstring As String
        Dim opstring As String
        Dim tempCons As CConstellation
        Dim tempOrbit As COrbit
        Dim tempSat As CSatellite
        Dim tempStation As CGroundstation
        Dim tempLink As CLink
        Dim tempLink2 As New CLink
        Dim tempManeuver As New CManeuver
        Dim tempAntenna As CAntenna
        ' check records the table being read: 1 project, 2 constellations, 3 satellites, 4 orbits,
        ' 5 ground stations, 6 links with their antennas, 7 accessories. The numbers name tables,
        ' not reading order. Stations (5) are read before satellites (3).
        Dim check As Integer = 0
        Dim tempMessage As String
        Dim semi, ecc, inclin, epoch, dec1, dec2, angPerigee, meanAnomaly, raan, bstar As Double
        Dim index As Short
        ' pos holds a character position in the path, so Short is enough.
        Dim pos As Short

        ' Selections are reset before init and before the file is opened, so they are cleared even
        ' when the load fails.
        intSelectedSta = -1
        intSelectedSat = -1
        intSelectedLink = -1

        ' sProjectPath keeps the trailing backslash or slash, so dir\a.mdb gives dir\. A bare file
        ' name gives "".
        pos = Math.Max(InStrRev(filename, "\"), InStrRev(filename, "/"))
        If pos <> 0 Then
            sProjectPath = Left(filename, pos)
        Else
            sProjectPath = ""
        End If
        ' init runs before the file is opened, so it takes effect even when opening fails.
        Call init()

        ' Mode=Read opens the Jet file read-only.
        opstring = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & filename & ";Mode=Read;Persist Security Info=False"
        ' Any error from here on jumps to OpenErr. check tells it which table was being read.
        On Error GoTo OpenErr
        ' Using disposes the connection when control leaves the block.
        Using myOleDbConnection As New OleDb.OleDbConnection(opstring)
            myOleDbCommand = myOleDbConnection.CreateCommand()
            ' Open fails on a missing or unreadable file. Under On Error that failure also goes to
            ' OpenErr.
            myOleDbConnection.Open()

            check = 1
            tempstring = "SELECT * FROM Project"
            myOleDbCommand.CommandText = tempstring
            myOleDbDataReader = myOleDbCommand.ExecuteReader
            ' The result of Read is not tested, and only the first row is used. If the Project
            ' table is empty, the first Item access raises and the failure is reported as a
            ' project error.
            myOleDbDataReader.Read()

            ' Ordinal 0 is skipped as well. Ordinals 1 to 6 and 8 map, in order, to the sun trace
            ' flag, earth image, ECI string, project name, attitude flag, simulation start and
            ' simulation time.
            SunTrace = CBool(myOleDbDataReader.Item(1))
            sEarthImage = CStr(myOleDbDataReader.Item(2))
            strECI = CStr(myOleDbDataReader.Item(3))
            sProjectName = CStr(myOleDbDataReader.Item(4))
            bAttitude = CBool(myOleDbDataReader.Item(5))
            dblSimulationStart = CDbl(myOleDbDataReader.Item(6))
            ' Ordinal 7 of the Project table is not read.
            dblSimulationTime = CDbl(myOleDbDataReader.Item(8))
            myOleDbDataReader.Close()

            check = 2
            tempstring = "SELECT * FROM Constellations"
            myOleDbCommand.CommandText = tempstring
            ' Every constellation row is added. Duplicate IDs are not checked here.
            myOleDbDataReader = myOleDbCommand.ExecuteReader

            While myOleDbDataReader.Read()
                tempCons = New CConstellation
                ' construct takes the name from ordinal 1 and the ID from ordinal 0. CInt raises
                ' on a null or non-numeric ID, which is reported as a constellation error.
                Call tempCons.construct(CStr(myOleDbDataReader.Item(1)), CInt(myOleDbDataReader.Item(0)))
                Call addConstellation(tempCons)
            End While
            myOleDbDataReader.Close()

            ' Stations come before satellites, whose attitude may point at one.
            check = 5
            tempstring = "SELECT * FROM GroundStations"
            myOleDbCommand.CommandText = tempstring
            myOleDbDataReader = myOleDbCommand.ExecuteReader

            While myOleDbDataReader.Read()
                tempStation = New CGroundstation
                ' These locals are declared inside the loop, and VB keeps a block local's value
                ' across iterations. Every field is reassigned below, so nothing carries over from
                ' the previous row.
                Dim Location As tLonLat
                Dim staName As String
                Dim staID As Short
                Dim staMinElevation As Double
                Dim staMaxElevation As Double
                Dim staMaxRange As Double
                Dim staColor As Integer
                Dim staPlot As Boolean
                ' Ordinals do not follow construct's parameter order: altitude 0, plot flag 1,
                ' colour 2, ID 3, latitude 4, longitude 5, maximum elevation 6, maximum range 7,
                ' minimum elevation 8 and name 9.
                Location.alt = CDbl(myOleDbDataReader.Item(0))
                Location.lat = CDbl(myOleDbDataReader.Item(4))
                Location.lon = CDbl(myOleDbDataReader.Item(5))
                staName = CStr(myOleDbDataReader.Item(9))
                staID = CShort(myOleDbDataReader.Item(3))
                staMinElevation = CDbl(myOleDbDataReader.Item(8))
                staMaxElevation = CDbl(myOleDbDataReader.Item(6))
                staColor = CInt(myOleDbDataReader.Item(2))
                staMaxRange = CDbl(myOleDbDataReader.Item(7))
                staPlot = CBool(myOleDbDataReader.Item(1))
                ' construct takes colour, then maximum range, then the plot flag last.
                ' loadDatabaseXML passes the same order.
                Call tempStation.construct(staName, staID, Location, staMinElevation, staMaxElevation, staColor, staMaxRange, staPlot)
                Call addStation(tempStation)
            End While
            myOleDbDataReader.Close()

            ' Satellites come after constellations because getCon and addSat need the
            ' constellations already added.
            check = 3
            tempstring = "SELECT * FROM Satellites"
            myOleDbCommand.CommandText = tempstring
            myOleDbDataReader = myOleDbCommand.ExecuteReader

            While myOleDbDataReader.Read()
                tempSat = New CSatellite
                ' Arguments by ordinal: name 12, ID 5, constellation from getCon on ordinal 4,
                ' propagator string 13, colour 2, forward track size 3, back track size 0 and
                ' footprint flag 1. IDs and track sizes pass through CInt and then CShort, so
                ' values outside the Short range raise.
                Call tempSat.construct(CStr(myOleDbDataReader.Item(12)), CShort(CInt(myOleDbDataReader.Item(5))), getCon(CShort(CInt(myOleDbDataReader.Item(4)))), CStr(myOleDbDataReader.Item(13)), CInt(myOleDbDataReader.Item(2)), CShort(CInt(myOleDbDataReader.Item(3))), CShort(CInt(myOleDbDataReader.Item(0))), CBool(myOleDbDataReader.Item(1)))
                ' Ordinal 4 is the constellation ID. -1 means none, so no addSat is made.
                If Not CInt(myOleDbDataReader.Item(4)) = -1 Then
                    ' A second getCon call fetches the same constellation so that addSat can
                    ' register the satellite with it.
                    tempCons = getCon(CShort(CInt(myOleDbDataReader.Item(4))))
                    Call tempCons.addSat(tempSat)
                End If
                ' Attitude directions are compared as exact strings. Only "satellite" and
                ' "station" make ordinal 8 a target ID, and any other direction leaves the target
                ' unset.
                tempSat.primaryAxis = CStr(myOleDbDataReader.Item(6))
                tempSat.primaryDir = CStr(myOleDbDataReader.Item(7))
                If tempSat.primaryDir = "satellite" Then
                    ' Targets are resolved in this same pass, before this row reaches
                    ' addSatellite. loadDatabaseXML instead resolves them in a later pass, once
                    ' every satellite and station is loaded.
                    tempSat.primarySat = getsat(CShort(myOleDbDataReader.Item(8)))
                End If
                If tempSat.primaryDir = "station" Then
                    tempSat.primarySta = getSta(CShort(myOleDbDataReader.Item(8)))
                End If
                ' The secondary axis follows the same rules, with ordinal 11 as the target ID.
                tempSat.secondaryAxis = CStr(myOleDbDataReader.Item(9))
                tempSat.secondaryDir = CStr(myOleDbDataReader.Item(10))
                If tempSat.secondaryDir = "satellite" Then
                    tempSat.secondarySat = getsat(CShort(myOleDbDataReader.Item(11)))
                End If
                If tempSat.secondaryDir = "station" Then
                    tempSat.secondarySta = getSta(CShort(myOleDbDataReader.Item(11)))
                End If
                ' The satellite is added to the global list only after its constellation and
                ' attitude are set, so a failure on this row keeps it out of the list.
                Call addSatellite(tempSat)
            End While
            myOleDbDataReader.Close()

            ' Orbits come after satellites so that getsat finds the owner. A missing owner raises
            ' an error, which is reported as an orbit error.
            check = 4
            tempstring = "SELECT * FROM OrbitData"
            myOleDbCommand.CommandText = tempstring
            myOleDbDataReader = myOleDbCommand.ExecuteReader

            While myOleDbDataReader.Read()
                tempOrbit = New COrbit
                ' Ordinal 8 is the owning satellite's ID. CInt then CShort means an ID outside the
                ' Short range raises before the lookup.
                tempSat = getsat(CShort(CInt(myOleDbDataReader.Item(8))))
                If tempSat Is Nothing Then Err.Raise(vbObjectError + 513, "loadDatabase", "Could not find satellite to associate orbit with")
                ' Ordinal map: epoch 0, dec1 1, inclin 3, semi 4, ecc 5, meanAnomaly 6, angPerigee
                ' 7, bstar 9, dec2 10 and raan 11. Ordinal 2 is not read.
                epoch = CDbl(myOleDbDataReader.Item(0))
                ecc = CDbl(myOleDbDataReader.Item(5))
                angPerigee = CDbl(myOleDbDataReader.Item(7))
                raan = CDbl(myOleDbDataReader.Item(11))
                bstar = CDbl(myOleDbDataReader.Item(9))
                dec2 = CDbl((myOleDbDataReader.Item(10)))
                meanAnomaly = CDbl(myOleDbDataReader.Item(6))
                inclin = CDbl(myOleDbDataReader.Item(3))
                semi = CDbl(myOleDbDataReader.Item(4))
                dec1 = CDbl(myOleDbDataReader.Item(1))
                ' Stored orbit IDs are not read. Each orbit gets a new ID from getNewOrbitID and
                ' an empty coordinate-system string.
                Call tempOrbit.construct(getNewOrbitID, tempSat, semi, ecc, inclin, angPerigee, raan, meanAnomaly, epoch, "", dec1, dec2, bstar)
                ' addOrbit runs only after the owner check has passed, so every orbit added here
                ' has a satellite.
                Call addOrbit(tempOrbit)
            End While
            myOleDbDataReader.Close()

            ' Links come after satellites and stations because they resolve both by ID.
            check = 6
            tempstring = "SELECT * FROM Links"
            myOleDbCommand.CommandText = tempstring
            myOleDbDataReader = myOleDbCommand.ExecuteReader

            While myOleDbDataReader.Read()
                tempLink = New CLink
                ' Each link field is read by its own ordinal, from 0 for addLoss up to 35 for
                ' rOpticDetRes. The ordinals follow neither the XML order nor any grouping of the
                ' fields.
                tempLink.id = CShort(myOleDbDataReader.Item(6))
                tempLink.linkType = CStr(myOleDbDataReader.Item(10))
                tempLink.name = CStr(myOleDbDataReader.Item(13))
                tempLink.IDSat = CShort(myOleDbDataReader.Item(7))
                tempLink.IDSat2 = CShort(myOleDbDataReader.Item(9))
                tempLink.IDsta = CShort(myOleDbDataReader.Item(8))
                tempLink.frequency = CDbl(myOleDbDataReader.Item(5))
                tempLink.bandwidth = CDbl(myOleDbDataReader.Item(3))
                tempLink.dataRate = CDbl(myOleDbDataReader.Item(4))
                tempLink.specUtil = CDbl(myOleDbDataReader.Item(25))
                tempLink.modulation = CStr(myOleDbDataReader.Item(12))
                tempLink.minDigSigStrength = CDbl(myOleDbDataReader.Item(11))
                tempLink.polarization = CDbl(myOleDbDataReader.Item(16))
                tempLink.radome = CDbl(myOleDbDataReader.Item(17))
                tempLink.addLoss = CDbl(myOleDbDataReader.Item(0))
                tempLink.attLossTotal = CDbl(myOleDbDataReader.Item(2))
                tempLink.optattenuation = CStr(myOleDbDataReader.Item(14))
                tempLink.weather = CStr(myOleDbDataReader.Item(28))
                'maximum rain attenuation
                tempLink.rainAttenuation = CDbl(myOleDbDataReader.Item(18))
                'maximum rain rate
                tempLink.rainRate = CDbl(myOleDbDataReader.Item(20))
                tempLink.rainGamma = CDbl(myOleDbDataReader.Item(19))
                tempLink.atmoLoss = CDbl(myOleDbDataReader.Item(1))
                'transmitter database properties
                tempLink.transPower = CDbl(myOleDbDataReader.Item(27))
                tempLink.transLineLoss = CDbl(myOleDbDataReader.Item(26))
                tempLink.optNoise = CStr(myOleDbDataReader.Item(15))
                tempLink.recvAntTemp = CDbl(myOleDbDataReader.Item(21))
                tempLink.recvTemp = CDbl(myOleDbDataReader.Item(24))
                tempLink.recvLineLoss = CDbl(myOleDbDataReader.Item(22))
                tempLink.recvSysTemp = CDbl(myOleDbDataReader.Item(23))
                ' method, ISLpreset, ISLtype and rOpticDetType are narrowed to Short. A value
                ' beyond the Short range raises and is reported as a links error.
                tempLink.method = CShort(myOleDbDataReader.Item(29))
                tempLink.ISLpreset = CShort(myOleDbDataReader.Item(30))
                tempLink.ISLtype = CShort(myOleDbDataReader.Item(31))
                tempLink.tOpticNiaConst = CDbl(myOleDbDataReader.Item(32))
                tempLink.rOpticQeff = CDbl(myOleDbDataReader.Item(33))
                tempLink.rOpticDetType = CShort(myOleDbDataReader.Item(34))
                tempLink.rOpticDetRes = CDbl(myOleDbDataReader.Item(35))
                ' Both antenna objects already exist inside tempLink. loadAntenna fills them
                ' through a separate command on the same open connection while the Links reader
                ' stays on this row.
                Call loadAntenna(myOleDbConnection, tempLink.id, tempLink.transAntenna, True)
                Call loadAntenna(myOleDbConnection, tempLink.id, tempLink.recvAntenna, False)
                ' getsat resolves IDSat against the satellites loaded in the earlier stage.
                tempLink.sat = getsat(tempLink.IDSat)
                If Not tempLink.linkType = "ISL" Then
                    ' For every type other than "ISL", including Uplink and Downlink, the station
                    ' is resolved and IDSat2 is left unused.
                    tempLink.Sta = getSta(tempLink.IDsta)
                Else
                    tempLink.Sat2 = getsat(tempLink.IDSat2)
                End If

                ' The key passed to addAntenna is the link ID as text. Link 4 gives "4" for an
                ' uplink or downlink, and for an ISL "4t" on the first satellite and "4r" on the
                ' second.
                Select Case tempLink.linkType
                    Case "Uplink"
                        tempLink.sat.addAntenna(tempLink.recvAntenna, CStr(tempLink.id))
                    Case "Downlink"
                        tempLink.sat.addAntenna(tempLink.transAntenna, CStr(tempLink.id))
                    Case "ISL"
                        tempLink.sat.addAntenna(tempLink.transAntenna, CStr(tempLink.id) & "t")
                        tempLink.Sat2.addAntenna(tempLink.recvAntenna, CStr(tempLink.id) & "r")
                End Select
                ' addLink runs last, after both antennas are filled and attached to their
                ' satellites.
                Call addLink(tempLink)

            End While
            myOleDbDataReader.Close()

            ' Accessories come last. addAccessory looks up the owning satellite among those
            ' already added.
            check = 7
            tempstring = "SELECT * FROM Accessories"
            myOleDbCommand.CommandText = tempstring
            myOleDbDataReader = myOleDbCommand.ExecuteReader
            ' index counts accessory rows across all satellites, starting at 1, and becomes the
            ' suffix of each accessory's name. For example, the third row is named with its
            ' antennaType followed by _3.
            index = 1
            While myOleDbDataReader.Read()
                tempAntenna = New CAntenna
                Dim sat As Integer
                ' Ordinal 0 holds the owning satellite's ID, which addAccessory matches against
                ' satid.
                sat = CInt(myOleDbDataReader.Item(0))
                ' Remaining ordinals: antennaType 1, dirOriginal 2 to 4, dirAntenna 5 to 7,
                ' horAngle 8, vertAngle 9, Pos 10 to 12, rollAngle 13, upOriginal 14 to 16, up 17
                ' to 19, maxRotHor 20, maxRotVert 21.
                tempAntenna.antennaType = CStr(myOleDbDataReader.Item(1))
                tempAntenna.Pos.X = CDbl(myOleDbDataReader.Item(10))
                tempAntenna.Pos.Y = CDbl(myOleDbDataReader.Item(11))
                tempAntenna.Pos.Z = CDbl(myOleDbDataReader.Item(12))
                tempAntenna.dirAntenna.X = CDbl(myOleDbDataReader.Item(5))
                tempAntenna.dirAntenna.Y = CDbl(myOleDbDataReader.Item(6))
                tempAntenna.dirAntenna.Z = CDbl(myOleDbDataReader.Item(7))
                tempAntenna.dirOriginal.X = CDbl(myOleDbDataReader.Item(2))
                tempAntenna.dirOriginal.Y = CDbl(myOleDbDataReader.Item(3))
                tempAntenna.dirOriginal.Z = CDbl(myOleDbDataReader.Item(4))
                tempAntenna.up.X = CDbl(myOleDbDataReader.Item(17))
                tempAntenna.up.Y = CDbl(myOleDbDataReader.Item(18))
                tempAntenna.up.Z = CDbl(myOleDbDataReader.Item(19))
                tempAntenna.upOriginal.X = CDbl(myOleDbDataReader.Item(14))
                tempAntenna.upOriginal.Y = CDbl(myOleDbDataReader.Item(15))
                tempAntenna.upOriginal.Z = CDbl(myOleDbDataReader.Item(16))
                tempAntenna.maxRotVert = CDbl(myOleDbDataReader.Item(21))
                tempAntenna.maxRotHor = CDbl(myOleDbDataReader.Item(20))
                tempAntenna.rollAngle = CDbl(myOleDbDataReader.Item(13))
                tempAntenna.vertAngle = CDbl(myOleDbDataReader.Item(9))
                tempAntenna.horAngle = CDbl(myOleDbDataReader.Item(8))
                ' addAccessory takes the counter ByRef but never assigns it, so the increment
                ' below is the only change to index.
                Call addAccessory(tempAntenna, sat, index)
                ' CShort narrows the sum. Past 32767 rows the conversion raises and the accessory
                ' stage fails.
                index = CShort(index + 1)
            End While
            myOleDbDataReader.Close()

            ' The connection is closed explicitly before End Using, which would also dispose it.
            myOleDbConnection.Close()
        End Using
        ' Exit Sub keeps the success path out of the error handler below.
        Exit Sub
' On Error GoTo lands here for any error raised after it was set, from opening the connection to
' the last accessory row.
OpenErr:
        ' check picks the message for the table being read. Only the seven values set above have
        ' one.
        Select Case check
            Case 1
                tempMessage = "An error with the project has occured. A new project will be started."
            Case 2
                tempMessage = "An error with the constellations has occured. A new project will be started."
            Case 3
                tempMessage = "An error with the satellites has occured. A new project will be started."
            Case 4
                tempMessage = "An error with the orbits has occured. A new project will be started."
            Case 5
                tempMessage = "An error with the ground stations has occured. A new project will be started."
            Case 6
                tempMessage = "An error with the links has occured. A new project will be started."
            Case 7
                tempMessage = "An error with the accessories has occured. A new project will be started."
        End Select
        ' Entities added before the failing stage are dropped with the new project.
        Call frmMain.NewProject()
        ' IsNew is set after NewProject returns, so it ends up True whatever NewProject left it
        ' as.
        basProject.IsNew = True
        ' The message box comes last, after the project has already been reset.
        MessageBox.Show(tempMessage, "File corrupted !", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' Loads a project saved by saveDatabase. Sections are found by tag name, but everything inside
    ''' them is read by child position and attribute name. i records the stage for the message in
    ''' the Catch.
    ''' </summary>
    Public Sub loadDatabaseXML(ByRef filename As String)
        ' The document is kept in the module field rather than a local because loadAntennaXml
        ' reads its Antennas section during the link stage.
        xmlFile = New XmlDocument
        Dim forwardTrackSize As Integer
        Dim backTrackSize As Integer
        ' i only rises, from 0 up to 8, as each section is reached.
        Dim i As Integer = 0
        Dim tempCons As CConstellation
        Dim tempOrbit As COrbit
        Dim tempSat As CSatellite
        Dim tempStation As CGroundstation
        Dim tempLink As CLink
        Dim tempLink2 As New CLink
        Dim tempManeuver As CManeuver
        Dim tempAntenna As CAntenna
        Dim pos As Short
        Dim tempMessage As String
        Dim semi, ecc, inclin, epoch, dec1, dec2, angPerigee, meanAnomaly, raan, bstar As Double
        ' node is reused for each section. GetElementsByTagName searches every descendant, so
        ' node(0) is the first element with that name in document order. The section names occur
        ' only as children of SatOrb, so node(0) is the section itself. If a section is missing,
        ' node(0) is Nothing and the next access throws, which the Catch handles.
        Dim node As XmlNodeList
        ' index is the loop counter reused by every section loop. The accessory stage also passes
        ' it as the name counter.
        Dim index As Integer

        intSelectedSta = -1
        intSelectedSat = -1
        intSelectedLink = -1

        ' The path split and init are the same as in loadDatabase, and they also happen before
        ' anything is read.
        pos = Math.Max(InStrRev(filename, "\"), InStrRev(filename, "/"))
        If Not pos = 0 Then
            sProjectPath = Left(filename, pos)
        Else
            sProjectPath = ""
        End If
        Call init()

        Try
            ' XmlDocument.Load drops whitespace-only nodes by default, so the indentation written
            ' by saveDatabase never appears in ChildNodes. Every ChildNodes(n) below depends on
            ' that. A comment or processing instruction inside a section would be loaded as a node
            ' and shift the positions.
            xmlFile.Load(filename)
            ' i = 0 means the file itself did not parse. 1 means the Project section was being
            ' read.
            i = 1
            'for new project file
            node = xmlFile.DocumentElement.GetElementsByTagName("Project")
            ' Project children are read by position: 0 sun, 1 earth, 2 time, the order saveProject
            ' appends them in. blnSunImage and Version are written but never read.
            sProjectName = node(0).Attributes("Name").Value ' project name
            ' CBool accepts the "True" and "False" strings that CStr wrote on save.
            SunTrace = CBool(node(0).ChildNodes(0).Attributes("blnSunTrace").Value) ' sun trace enabling
            ' Attributes inside earth are looked up by name, so their order within the element
            ' does not matter. Only the child position of earth does.
            sEarthImage = node(0).ChildNodes(1).Attributes("EarthImage").Value
            strECI = node(0).ChildNodes(1).Attributes("ECI").Value
            bAttitude = CBool(node(0).ChildNodes(1).Attributes("Attitude").Value)
            dblSimulationStart = CDbl(node(0).ChildNodes(2).Attributes("SimulationStart").Value)
            dblSimulationTime = CDbl(node(0).ChildNodes(2).Attributes("SimulationTime").Value)

            'load constellations
            i = 2
            node = xmlFile.DocumentElement.GetElementsByTagName("Constellations")
            Dim tempid As Integer
            Dim tempstring As String
            ' For an empty section, Count - 1 is -1 and the loop body never runs.
            For index = 0 To node(0).ChildNodes.Count - 1
                tempCons = New CConstellation
                ' Only Name and IDCons are read, the same two attributes saveConstellations
                ' writes.
                tempstring = node(0).ChildNodes(index).Attributes("Name").Value
                tempid = CInt(node(0).ChildNodes(index).Attributes("IDCons").Value)
                ' CShort narrows the ID. A value outside the Short range raises and the
                ' constellation stage fails.
                Call tempCons.construct(tempstring, CShort(tempid))
                Call addConstellation(tempCons)
            Next
            'load up satellites
            i = 3
            node = xmlFile.DocumentElement.GetElementsByTagName("Satellites")
            Dim conID As Integer
            For index = 0 To node(0).ChildNodes.Count - 1
                tempSat = New CSatellite
                Dim footprint As Boolean
                Dim conString As String

                tempstring = node(0).ChildNodes(index).Attributes("Name").Value
                ' pos, which held the path position, is reused here for the satellite ID. The path
                ' is already stored in sProjectPath, so nothing is lost.
                pos = CShort(node(0).ChildNodes(index).Attributes("IDSat").Value)
                conID = CInt(node(0).ChildNodes(index).Attributes("IDCons").Value)
                ' Satellite children are read by position: 0 axes (primary, then secondary), 1
                ' propagator, 2 graphics, the order saveSatellites appends them in.
                conString = node(0).ChildNodes(index).ChildNodes(1).Attributes("Name").Value
                ' tempid is reused for the colour now that the constellation loop is done.
                tempid = CInt(node(0).ChildNodes(index).ChildNodes(2).Attributes("Color").Value)
                ' The error stage is kept in i.
                forwardTrackSize = CInt(node(0).ChildNodes(index).ChildNodes(2).Attributes("ForwardTrackSize").Value)
                backTrackSize = CInt(node(0).ChildNodes(index).ChildNodes(2).Attributes("BackTrackSize").Value)
                footprint = CBool(node(0).ChildNodes(index).ChildNodes(2).Attributes("blnFootprint").Value)
                ' The propagator Name goes in as the conString argument. Attitude fields are not
                ' set here. They are read in a later pass, once stations exist.
                Call tempSat.construct(tempstring, pos, getCon(CShort(conID)), conString, tempid, CShort(forwardTrackSize), CShort(backTrackSize), footprint)
                ' IDCons -1 means no constellation. saveSatellites writes -1 when satCons is
                ' Nothing.
                If Not CShort(conID) = -1 Then
                    tempCons = getCon(CShort(conID))
                    Call tempCons.addSat(tempSat)
                End If
                ' If getCon finds no match and returns Nothing, addSat throws before this line, so
                ' that satellite is never added.
                Call addSatellite(tempSat)

            Next
            i = 4
            'load orbits
            node = xmlFile.DocumentElement.GetElementsByTagName("Orbits")

            For index = 0 To node(0).ChildNodes.Count - 1
                tempOrbit = New COrbit
                'find the satellite
                pos = CShort(node(0).ChildNodes(index).Attributes("IDSat").Value)
                tempSat = getsat(pos)
                ' An orbit whose IDSat matches no loaded satellite stops the load here. Satellites
                ' must therefore be read before orbits.
                If tempSat Is Nothing Then Err.Raise(vbObjectError + 513, "loadDatabase", "Could not find satellite to associate orbit with")
                'the orbit details 
                'aei
                semi = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("altitude").Value)
                ' semi comes from altitude, ecc from elevation and inclin from inclinaison, the
                ' names saveOrbits writes them under.
                ecc = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("elevation").Value)
                inclin = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("inclinaison").Value)
                'epoch
                epoch = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("value").Value)
                'derivations
                dec1 = CDbl(node(0).ChildNodes(index).ChildNodes(2).ChildNodes(0).Attributes("value").Value)
                dec2 = CDbl(node(0).ChildNodes(index).ChildNodes(2).ChildNodes(1).Attributes("value").Value)
                'perigee
                angPerigee = CDbl(node(0).ChildNodes(index).ChildNodes(3).Attributes("value").Value)
                'anomaly
                meanAnomaly = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("value").Value)
                ' raan is child 5 and bstar child 6, the order in which saveOrbits appends them.
                raan = CDbl(node(0).ChildNodes(index).ChildNodes(5).Attributes("value").Value)
                bstar = CDbl(node(0).ChildNodes(index).ChildNodes(6).Attributes("value").Value)


                ' As in the Jet loader, the orbit gets a new ID and an empty coordinate-system
                ' string. The CoordSyst child written by saveOrbits is not read.
                Call tempOrbit.construct(getNewOrbitID, tempSat, semi, ecc, inclin, angPerigee, raan, meanAnomaly, epoch, "", dec1, dec2, bstar)
                ' addOrbit runs only after the owner lookup has succeeded, so every orbit added
                ' here has a satellite.
                Call addOrbit(tempOrbit)
            Next

            i = 5
            'load ground stations
            node = xmlFile.DocumentElement.GetElementsByTagName("GroundStations")
            For index = 0 To node(0).ChildNodes.Count - 1
                tempStation = New CGroundstation
                Dim staName As String
                Dim staID As Short
                Dim staMinElevation As Double
                Dim staMaxElevation As Double
                Dim staMaxRange As Double
                Dim staColor As Integer
                Dim staPlot As Boolean
                Dim location As tLonLat

                ' The station Name and IDStation sit on the groundStation node itself, not on a
                ' child.
                staName = node(0).ChildNodes(index).Attributes("Name").Value
                staID = CShort(node(0).ChildNodes(index).Attributes("IDStation").Value)
                ' Station children are read by position: 0 coordinates, 1 elevation (Min, Max,
                ' MaxRange), 2 graphics.
                location.lat = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("Latitude").Value)
                location.lon = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("Longitude").Value)
                location.alt = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("Altitude").Value)
                staMinElevation = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("Min").Value)
                staMaxElevation = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("Max").Value)
                staMaxRange = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("MaxRange").Value)
                staColor = CInt(node(0).ChildNodes(index).ChildNodes(2).Attributes("Color").Value)
                staPlot = CBool(node(0).ChildNodes(index).ChildNodes(2).Attributes("blnPlot").Value)
                ' Same argument order as the Jet loader: colour before maximum range, with the
                ' plot flag last.
                Call tempStation.construct(staName, staID, location, staMinElevation, staMaxElevation, staColor, staMaxRange, staPlot)
                Call addStation(tempStation)
            Next

            ' Attitude targets are read once every satellite and station is loaded.
            node = xmlFile.DocumentElement.GetElementsByTagName("Satellites")
            For index = 0 To node(0).ChildNodes.Count - 1
                ' Each satellite is found again by its IDSat through getsat, not by list position,
                ' so this pass does not depend on how addSatellite orders the list.
                tempSat = getsat(CShort(node(0).ChildNodes(index).Attributes("IDSat").Value))
                ' Axis and Dir are stored as written, even when Dir is neither "satellite" nor
                ' "station".
                tempSat.primaryAxis = node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("Axis").Value
                tempSat.primaryDir = node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("Dir").Value
                If tempSat.primaryDir = "satellite" Then
                    ' The ID attribute is passed as a string and converted implicitly. It is used
                    ' only when Dir is "satellite" or "station", matching the -1 saved for any
                    ' other direction.
                    tempSat.primarySat = getsat(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("ID").Value)
                End If
                If tempSat.primaryDir = "station" Then
                    tempSat.primarySta = getSta(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("ID").Value)
                End If
                ' The secondary axis follows the same rules, using child 1 of axes.
                tempSat.secondaryAxis = node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).Attributes("Axis").Value
                tempSat.secondaryDir = node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).Attributes("Dir").Value
                If tempSat.secondaryDir = "satellite" Then
                    tempSat.secondarySat = getsat(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).Attributes("ID").Value)
                End If
                If tempSat.secondaryDir = "station" Then
                    tempSat.secondarySta = getSta(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).Attributes("ID").Value)
                End If
            Next

            i = 6
            'load links
            node = xmlFile.DocumentElement.GetElementsByTagName("Links")
            For index = 0 To node(0).ChildNodes.Count - 1
                tempLink = New CLink
                ' Link children are read by position, 0 actors through 10 method, in the order of
                ' saveLinks' elements array.
                tempLink.id = CShort(node(0).ChildNodes(index).Attributes("ID").Value)
                ' linkType is kept exactly as written. Its value decides below which counterpart
                ' is resolved and which antennas are attached.
                tempLink.linkType = node(0).ChildNodes(index).Attributes("linkType").Value
                tempLink.name = node(0).ChildNodes(index).Attributes("name").Value
                ' All three actor IDs are read for every link, whatever its type, because
                ' saveLinks always writes all three.
                tempLink.IDSat = CShort(node(0).ChildNodes(index).ChildNodes(0).Attributes("IDSat").Value)
                tempLink.IDSat2 = CShort(node(0).ChildNodes(index).ChildNodes(0).Attributes("IDSat2").Value)
                tempLink.IDsta = CShort(node(0).ChildNodes(index).ChildNodes(0).Attributes("IDSta").Value)
                ' The isl child is also read for every link type, and its Short fields raise on
                ' values outside the Short range.
                tempLink.ISLpreset = CShort(node(0).ChildNodes(index).ChildNodes(1).Attributes("preset").Value)
                tempLink.ISLtype = CShort(node(0).ChildNodes(index).ChildNodes(1).Attributes("ISLtype").Value)
                tempLink.tOpticNiaConst = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("tOpticNiaConst").Value)
                tempLink.rOpticQeff = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("rOpticQeff").Value)
                tempLink.rOpticDetType = CShort(node(0).ChildNodes(index).ChildNodes(1).Attributes("rOpticDetType").Value)
                tempLink.rOpticDetRes = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("rOpticDetRes").Value)
                ' The nine signal attributes are read by name, so their order inside the element
                ' does not matter.
                tempLink.addLoss = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("addLoss").Value)
                tempLink.atmoLoss = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("atmoLoss").Value)
                tempLink.attLossTotal = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("attLossTotal").Value)
                tempLink.bandwidth = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("bandwidth").Value)
                tempLink.dataRate = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("dataRate").Value)
                tempLink.frequency = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("frequency").Value)
                tempLink.minDigSigStrength = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("minDigSigStrength").Value)
                tempLink.modulation = node(0).ChildNodes(index).ChildNodes(2).Attributes("modulation").Value
                tempLink.polarization = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("polarization").Value)
                ' Rain values are looked up by name. The saver writes gamma before rate, which
                ' makes no difference here.
                tempLink.rainAttenuation = CDbl(node(0).ChildNodes(index).ChildNodes(3).Attributes("attenuation").Value)
                tempLink.rainRate = CDbl(node(0).ChildNodes(index).ChildNodes(3).Attributes("rate").Value)
                tempLink.rainGamma = CDbl(node(0).ChildNodes(index).ChildNodes(3).Attributes("gamma").Value)
                tempLink.recvAntTemp = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("recvAntTemp").Value)
                tempLink.recvTemp = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("recvTemp").Value)
                tempLink.recvLineLoss = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("recvLineLoss").Value)
                tempLink.recvSysTemp = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("recvSysTemp").Value)
                'transmitter
                tempLink.transPower = CDbl(node(0).ChildNodes(index).ChildNodes(5).Attributes("power").Value)
                tempLink.transLineLoss = CDbl(node(0).ChildNodes(index).ChildNodes(5).Attributes("lineLoss").Value)

                ' optattenuation and optNoise are kept as strings, with no conversion.
                tempLink.optattenuation = node(0).ChildNodes(index).ChildNodes(6).Attributes("attenuation").Value
                tempLink.optNoise = node(0).ChildNodes(index).ChildNodes(6).Attributes("noise").Value
                tempLink.weather = node(0).ChildNodes(index).ChildNodes(7).Attributes("name").Value
                ' radome, specUtil and method each use a value attribute on their own child, 8, 9
                ' and 10.
                tempLink.radome = CDbl(node(0).ChildNodes(index).ChildNodes(8).Attributes("value").Value)
                tempLink.specUtil = CDbl(node(0).ChildNodes(index).ChildNodes(9).Attributes("value").Value)
                tempLink.method = CShort(node(0).ChildNodes(index).ChildNodes(10).Attributes("value").Value)

                ' Antennas come from the Antennas section of the document already in memory, so it
                ' does not matter that saveDatabase writes that section after Links. Both calls
                ' fill the antenna objects already held by tempLink.
                Call loadAntennaXml(tempLink.transAntenna, CInt(tempLink.id), True)
                Call loadAntennaXml(tempLink.recvAntenna, CInt(tempLink.id), False)
                ' IDSat is resolved for every link type.
                tempLink.sat = getsat(tempLink.IDSat)
                ' Only one counterpart is resolved: a station for non-ISL links, a second
                ' satellite for ISL. The unused ID is kept as saved but points to nothing.
                If Not tempLink.linkType = "ISL" Then
                    tempLink.Sta = getSta(tempLink.IDsta)
                Else
                    tempLink.Sat2 = getsat(tempLink.IDSat2)
                End If

                ' linkType is compared exactly. An uplink gives the satellite the receiving
                ' antenna and a downlink the transmitting one. An ISL puts the transmitter on the
                ' first satellite and the receiver on the second. Any other type attaches no
                ' antenna.
                Select Case tempLink.linkType
                    Case "Uplink"
                        tempLink.sat.addAntenna(tempLink.recvAntenna, CStr(tempLink.id))
                    Case "Downlink"
                        tempLink.sat.addAntenna(tempLink.transAntenna, CStr(tempLink.id))
                    Case "ISL"
                        ' The "t" and "r" suffixes keep the two ISL keys distinct, even when both
                        ' ends are the same satellite.
                        tempLink.sat.addAntenna(tempLink.transAntenna, CStr(tempLink.id) & "t")
                        tempLink.Sat2.addAntenna(tempLink.recvAntenna, CStr(tempLink.id) & "r")

                End Select
                ' addLink runs after both antennas are filled and attached to their satellites.
                Call addLink(tempLink)
            Next

            'load accessories
            i = 7
            node = xmlFile.DocumentElement.GetElementsByTagName("Accessories")
            For index = 0 To node(0).ChildNodes.Count - 1
                tempAntenna = New CAntenna
                ' CInt converts the text, and the result is then narrowed into the Short pos.
                ' addAccessory receives it as an Integer.
                pos = CInt(node(0).ChildNodes(index).Attributes("IDSat").Value)
                tempAntenna.antennaType = node(0).ChildNodes(index).Attributes("type").Value
                ' Accessory children are read by position: 0 direction (original, current), 1
                ' position, 2 up (original, current), 3 rotation, 4 angle.
                tempAntenna.dirOriginal.X = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("x").Value)
                tempAntenna.dirOriginal.Y = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("y").Value)
                tempAntenna.dirOriginal.Z = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("z").Value)
                tempAntenna.dirAntenna.X = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).Attributes("x").Value)
                tempAntenna.dirAntenna.Y = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).Attributes("y").Value)
                tempAntenna.dirAntenna.Z = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).Attributes("z").Value)
                tempAntenna.Pos.X = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("x").Value)
                tempAntenna.Pos.Y = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("y").Value)
                tempAntenna.Pos.Z = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("z").Value)
                tempAntenna.upOriginal.X = CDbl(node(0).ChildNodes(index).ChildNodes(2).ChildNodes(0).Attributes("x").Value)
                tempAntenna.upOriginal.Y = CDbl(node(0).ChildNodes(index).ChildNodes(2).ChildNodes(0).Attributes("y").Value)
                tempAntenna.upOriginal.Z = CDbl(node(0).ChildNodes(index).ChildNodes(2).ChildNodes(0).Attributes("z").Value)
                tempAntenna.up.X = CDbl(node(0).ChildNodes(index).ChildNodes(2).ChildNodes(1).Attributes("x").Value)
                tempAntenna.up.Y = CDbl(node(0).ChildNodes(index).ChildNodes(2).ChildNodes(1).Attributes("y").Value)
                tempAntenna.up.Z = CDbl(node(0).ChildNodes(index).ChildNodes(2).ChildNodes(1).Attributes("z").Value)
                ' maxRotHor and maxRotVert come from rotation (child 3). horAngle, vertAngle and
                ' rollAngle come from angle (child 4).
                tempAntenna.maxRotHor = CDbl(node(0).ChildNodes(index).ChildNodes(3).Attributes("horizontal").Value)
                tempAntenna.maxRotVert = CDbl(node(0).ChildNodes(index).ChildNodes(3).Attributes("vertical").Value)
                tempAntenna.horAngle = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("horizontal").Value)
                tempAntenna.vertAngle = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("vertical").Value)
                tempAntenna.rollAngle = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("roll").Value)

                ' The loop index is the name counter, so accessory names here start at _0 and the
                ' Jet loader's start at _1.
                Call addAccessory(tempAntenna, pos, CShort(index))
            Next

            'load maneuvers
            i = 8
            node = xmlFile.DocumentElement.GetElementsByTagName("Maneuvers")
            ' Maneuvers are read after satellites so that getsat can resolve IDSat.
            For index = 0 To node(0).ChildNodes.Count - 1
                tempManeuver = New CManeuver
                ' The maneuver keeps the satellite object in ManSat, resolved from IDSat. On save,
                ' saveManeuvers writes the maneuver's satid back out.
                tempManeuver.ManSat = getsat(CShort(node(0).ChildNodes(index).Attributes("IDSat").Value))
                ' Epoch sits on the maneuver node. The three delta-v components come from its
                ' coordinates child at position 0.
                tempManeuver.ManEpoch = CDbl(node(0).ChildNodes(index).Attributes("Epoch").Value)
                tempManeuver.ManDeltaV.X = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("x_deltav").Value)
                tempManeuver.ManDeltaV.Y = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("y_deltav").Value)
                tempManeuver.ManDeltaV.Z = CDbl(node(0).ChildNodes(index).ChildNodes(0).Attributes("z_deltav").Value)
                ' addManeuver is the last call of a successful load. After this the Try ends with
                ' no further processing.
                Call addManeuver(tempManeuver)
            Next


        Catch e As Exception
            ' XmlDocument.Load throws for malformed XML while i is still 0. A missing section, node
            ' or attribute, a failed conversion, or the Err.Raise for an orbit without a satellite
            ' is caught at the stage reached, and i names that section in the message. What was read
            ' before it is dropped with the new project, so no satellite is left without its orbit.
            tempMessage = Nothing
            Select Case i
                Case 0, 1
                    ' A parse failure and a Project failure share one message, since either means
                    ' the file is not a usable project.
                    tempMessage = "An error with the project has occured. The specified file is not a SatOrb project, or is corrupted." & vbCrLf & "A new project will be started."
                Case 2
                    tempMessage = "An error with the constellations has occured. A new project will be started."
                Case 3
                    tempMessage = "An error with the satellites has occured. A new project will be started."
                Case 4
                    tempMessage = "An error with the orbits has occured. A new project will be started."
                Case 5
                    tempMessage = "An error with the ground stations has occured. A new project will be started."
                Case 6
                    tempMessage = "An error with the links has occured. A new project will be started."
                Case 7
                    tempMessage = "An error with the accessories has occured. A new project will be started."
                Case 8
                    tempMessage = "An error with the maneuvers has occured. A new project will be started."
            End Select
            ' As in loadDatabase, the project is reset before the flag is set and the message is
            ' shown.
            Call frmMain.NewProject()
            basProject.IsNew = True
            MessageBox.Show(tempMessage, "File corrupted !", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' Attaches acc to the first satellite whose satid equals satid, under the name antennaType
    ''' &amp; "_" &amp; counter. For example, type T with counter 2 gives "T_2". If no satellite
    ''' matches, or the list is empty (slot 0 Nothing), the accessory is dropped without notice.
    ''' </summary>
    Private Sub addAccessory(ByRef acc As CAntenna, ByRef satid As Integer, ByRef counter As Short)
        Dim i As Short
        Dim UpperLimit As Short
        Dim name As String
        ' Nothing in slot 0 is the empty-list convention used throughout this module. The guard
        ' keeps the loop from reading satid on Nothing.
        If satellites(0) Is Nothing Then Exit Sub
        For i = 0 To UBound(satellites)
            ' satid is matched by value and the first match wins, so with duplicate IDs the
            ' accessory goes to the earliest such satellite.
            If satellites(i).satid = satid Then
                name = acc.antennaType & "_" & CStr(counter)
                ' Exit Sub right after adding means an accessory is attached to at most one
                ' satellite.
                satellites(i).addAccessory(acc, name)
                Exit Sub
            End If
        Next

    End Sub
    ''' <summary>
    ''' Writes the Project element with sun, earth and time children, in the order loadDatabaseXML
    ''' reads them by position. blnSunImage is always True and Version is always 2.
    ''' </summary>
    Private Sub saveProject(ByRef xmlTables() As XmlElement)
        Dim i As Integer
        ' Three children, sun, earth and time, are appended below in this index order.
        Dim elements(2) As XmlElement
        Dim xmlAttributes(9) As XmlAttribute
        elements(0) = xmlFile.CreateElement("sun")
        elements(1) = xmlFile.CreateElement("earth")
        elements(2) = xmlFile.CreateElement("time")
        ' Attributes are created once per save, which is enough because saveProject writes exactly
        ' one Project element.
        xmlAttributes(0) = xmlFile.CreateAttribute("Name")
        xmlAttributes(1) = xmlFile.CreateAttribute("Version")
        xmlAttributes(2) = xmlFile.CreateAttribute("blnSunImage")
        xmlAttributes(3) = xmlFile.CreateAttribute("blnSunTrace")
        xmlAttributes(4) = xmlFile.CreateAttribute("EarthImage")
        xmlAttributes(5) = xmlFile.CreateAttribute("ECI")
        xmlAttributes(6) = xmlFile.CreateAttribute("Attitude")
        xmlAttributes(7) = xmlFile.CreateAttribute("SimulationStart")
        xmlAttributes(8) = xmlFile.CreateAttribute("SimulationTime")
        ' sun gets blnSunImage and blnSunTrace, earth gets EarthImage, ECI and Attitude, and time
        ' gets SimulationStart and SimulationTime.
        elements(0).Attributes.Append(xmlAttributes(2))
        elements(0).Attributes.Append(xmlAttributes(3))
        elements(1).Attributes.Append(xmlAttributes(4))
        elements(1).Attributes.Append(xmlAttributes(5))
        elements(1).Attributes.Append(xmlAttributes(6))
        elements(2).Attributes.Append(xmlAttributes(7))
        elements(2).Attributes.Append(xmlAttributes(8))
        ' Values are set by name after the attributes are attached, so each lookup finds the
        ' attribute appended just above.
        elements(0).Attributes("blnSunImage").Value = CStr(True)
        elements(0).Attributes("blnSunTrace").Value = CStr(SunTrace)
        elements(1).Attributes("EarthImage").Value = sEarthImage
        elements(1).Attributes("ECI").Value = strECI
        elements(1).Attributes("Attitude").Value = CStr(bAttitude)
        ' CStr and CDbl use the current culture, so doubles are written and read back with the
        ' local decimal separator. For example, 7000.5 is stored as "7000,5" under a comma culture
        ' and must be parsed under the same setting. Booleans go out as "True" or "False" and come
        ' back through CBool.
        elements(2).Attributes("SimulationStart").Value = CStr(dblSimulationStart)
        elements(2).Attributes("SimulationTime").Value = CStr(dblSimulationTime)


        ' Name and Version go on the Project element itself, which is where loadDatabaseXML reads
        ' Name.
        xmlTables(0).Attributes.Append(xmlAttributes(0))
        xmlTables(0).Attributes.Append(xmlAttributes(1))
        xmlTables(0).Attributes("Name").Value = sProjectName
        xmlTables(0).Attributes("Version").Value = CStr(2)
        ' Appending in index order gives sun, earth and time the child positions 0, 1 and 2 that
        ' the loader reads by.
        For i = 0 To elements.Length - 1
            xmlTables(0).AppendChild(elements(i))
        Next
    End Sub

    ''' <summary>
    ''' Attributes and elements are created anew for each satellite. An XmlAttribute can belong to
    ''' only one element, and appending an already attached node moves it. Axis, Dir and ID appear
    ''' on both primary and secondary as separate objects.
    ''' </summary>
    Private Sub saveSatellites(ByRef xmlTables() As XmlElement)
        Dim conIndex As Integer
        Dim attIndex As Integer
        Dim nodeIndex As Integer
        Dim elements(4) As XmlElement
        Dim xmlNode As XmlElement
        Dim xmlAttributes(13) As XmlAttribute
        ' Nothing in slot 0 means no satellites, and the Satellites section stays empty.
        If Not SATELLITES(0) Is Nothing Then
            For nodeIndex = 0 To UBound(SATELLITES)
                xmlNode = xmlFile.CreateElement("satellite")
                elements(0) = xmlFile.CreateElement("axes")
                elements(1) = xmlFile.CreateElement("primary")
                elements(2) = xmlFile.CreateElement("secondary")
                elements(3) = xmlFile.CreateElement("propagator")
                elements(4) = xmlFile.CreateElement("graphics")
                xmlAttributes(0) = xmlFile.CreateAttribute("Name")
                xmlAttributes(1) = xmlFile.CreateAttribute("IDSat")
                xmlAttributes(2) = xmlFile.CreateAttribute("IDCons")
                xmlAttributes(3) = xmlFile.CreateAttribute("Axis")
                xmlAttributes(4) = xmlFile.CreateAttribute("Dir")
                xmlAttributes(5) = xmlFile.CreateAttribute("ID")
                xmlAttributes(6) = xmlFile.CreateAttribute("Axis")
                xmlAttributes(7) = xmlFile.CreateAttribute("Dir")
                xmlAttributes(8) = xmlFile.CreateAttribute("ID")
                xmlAttributes(9) = xmlFile.CreateAttribute("Name")
                xmlAttributes(10) = xmlFile.CreateAttribute("BackTrackSize")
                xmlAttributes(11) = xmlFile.CreateAttribute("ForwardTrackSize")
                xmlAttributes(12) = xmlFile.CreateAttribute("blnFootprint")
                xmlAttributes(13) = xmlFile.CreateAttribute("Color")

                ' Name, IDSat and IDCons go on the satellite node itself.
                For attIndex = 0 To 2
                    xmlNode.Attributes.Append(xmlAttributes(attIndex))
                Next

                ' Attributes 3 to 5 go on primary, and 6 to 8 on secondary below. Each element
                ' gets its own Axis, Dir and ID objects.
                For attIndex = 3 To 5
                    elements(1).Attributes.Append(xmlAttributes(attIndex))
                Next

                For attIndex = 6 To 8
                    elements(2).Attributes.Append(xmlAttributes(attIndex))
                Next

                ' primary and secondary are nested under axes here, at positions 0 and 1.
                For attIndex = 1 To 2
                    elements(0).AppendChild(elements(attIndex))
                Next

                ' propagator carries only Name.
                elements(3).Attributes.Append(xmlAttributes(9))

                ' graphics carries BackTrackSize, ForwardTrackSize, blnFootprint and Color, which
                ' the loader reads by name.
                For attIndex = 10 To 13
                    elements(4).Attributes.Append(xmlAttributes(attIndex))
                Next

                xmlNode.AppendChild(elements(0))
                ' axes is child 0. This loop adds propagator and graphics as children 1 and 2,
                ' skipping primary and secondary, which already sit under axes.
                For conIndex = 3 To elements.Length - 1
                    xmlNode.AppendChild(elements(conIndex))
                Next

                ' Values are assigned after the subtree is built. They go onto the same attribute
                ' objects either way, so building before filling changes nothing.
                xmlNode.Attributes("Name").Value = SATELLITES(nodeIndex).Satname
                xmlNode.Attributes("IDSat").Value = CStr(SATELLITES(nodeIndex).satid)
                ' Otherwise IDCons is the constellation's conID, which loadDatabaseXML passes to
                ' getCon.
                If Not SATELLITES(nodeIndex).satCons Is Nothing Then
                    xmlNode.Attributes("IDCons").Value = CStr(SATELLITES(nodeIndex).satCons.conID)
                Else
                    xmlNode.Attributes("IDCons").Value = CStr(-1)
                End If

                elements(1).Attributes("Axis").Value = SATELLITES(nodeIndex).primaryAxis
                elements(1).Attributes("Dir").Value = SATELLITES(nodeIndex).primaryDir
                ' ID is the referenced satellite or station, so primarySat or primarySta must be
                ' set whenever Dir names one. Any other direction stores -1.
                If SATELLITES(nodeIndex).primaryDir = "satellite" Then
                    elements(1).Attributes("ID").Value = CStr(SATELLITES(nodeIndex).primarySat.satid)
                ElseIf SATELLITES(nodeIndex).primaryDir = "station" Then
                    elements(1).Attributes("ID").Value = CStr(SATELLITES(nodeIndex).primarySta.Staid)
                Else
                    elements(1).Attributes("ID").Value = CStr(-1)
                End If

                elements(2).Attributes("Axis").Value = SATELLITES(nodeIndex).secondaryAxis
                elements(2).Attributes("Dir").Value = SATELLITES(nodeIndex).secondaryDir
                If SATELLITES(nodeIndex).secondaryDir = "satellite" Then
                    elements(2).Attributes("ID").Value = CStr(SATELLITES(nodeIndex).secondarySat.satid)
                ElseIf SATELLITES(nodeIndex).secondaryDir = "station" Then
                    elements(2).Attributes("ID").Value = CStr(SATELLITES(nodeIndex).secondarySta.Staid)
                Else
                    elements(2).Attributes("ID").Value = CStr(-1)
                End If
                ' satPropagator is written as the propagator Name. The loader passes it to
                ' construct as conString.
                elements(3).Attributes("Name").Value = SATELLITES(nodeIndex).satPropagator

                ' Track sizes and colour are written with CStr. The loader narrows the track sizes
                ' back to Short.
                elements(4).Attributes("BackTrackSize").Value = CStr(SATELLITES(nodeIndex).satBTrackSize)
                elements(4).Attributes("ForwardTrackSize").Value = CStr(SATELLITES(nodeIndex).satFTrackSize)
                elements(4).Attributes("blnFootprint").Value = CStr(SATELLITES(nodeIndex).satFootprint)
                elements(4).Attributes("Color").Value = CStr(SATELLITES(nodeIndex).satColor)

                ' Each satellite node goes into slot 1 in SATELLITES order. Both XML passes walk
                ' that order.
                xmlTables(1).AppendChild(xmlNode)

            Next

        End If
    End Sub

    ''' <summary>
    ''' Writes one groundStation per station, with coordinates, elevation and graphics at child
    ''' positions 0 to 2.
    ''' </summary>
    Private Sub saveGroundStations(ByRef xmlTables() As XmlElement)
        Dim conIndex As Integer
        Dim attIndex As Integer
        Dim nodeIndex As Integer
        Dim elements(2) As XmlElement
        Dim xmlNode As XmlElement
        Dim xmlAttributes(9) As XmlAttribute
        ' Nothing in slot 0 means no stations, and the GroundStations section stays empty.
        If Not STATIONS(0) Is Nothing Then
            For nodeIndex = 0 To UBound(STATIONS)
                xmlNode = xmlFile.CreateElement("groundStation")
                elements(0) = xmlFile.CreateElement("coordinates")
                elements(1) = xmlFile.CreateElement("elevation")
                elements(2) = xmlFile.CreateElement("graphics")

                ' Ten attributes are created fresh for each station, because an attribute can
                ' belong to only one element.
                xmlAttributes(0) = xmlFile.CreateAttribute("Name")
                xmlAttributes(1) = xmlFile.CreateAttribute("IDStation")
                xmlAttributes(2) = xmlFile.CreateAttribute("Latitude")
                xmlAttributes(3) = xmlFile.CreateAttribute("Longitude")
                xmlAttributes(4) = xmlFile.CreateAttribute("Altitude")
                xmlAttributes(5) = xmlFile.CreateAttribute("Min")
                xmlAttributes(6) = xmlFile.CreateAttribute("Max")
                xmlAttributes(7) = xmlFile.CreateAttribute("MaxRange")
                xmlAttributes(8) = xmlFile.CreateAttribute("blnPlot")
                xmlAttributes(9) = xmlFile.CreateAttribute("Color")


                'assign the attributes
                For attIndex = 0 To 1
                    ' Name and IDStation go on the groundStation node.
                    xmlNode.Attributes.Append(xmlAttributes(attIndex))
                Next
                ' Latitude, Longitude and Altitude go on coordinates.
                For attIndex = 2 To 4
                    elements(0).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' Min, Max and MaxRange go on elevation.
                For attIndex = 5 To 7
                    elements(1).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' blnPlot and Color go on graphics.
                For attIndex = 8 To 9
                    elements(2).Attributes.Append(xmlAttributes(attIndex))
                Next


                'assign paths
                For conIndex = 0 To elements.Length - 1
                    ' coordinates, elevation and graphics become children 0, 1 and 2, the
                    ' positions loadDatabaseXML reads.
                    xmlNode.AppendChild(elements(conIndex))
                Next

                'define the values of the attributes
                xmlNode.Attributes("Name").Value = STATIONS(nodeIndex).StaName
                ' staid is written as text. The loader narrows it back to Short.
                xmlNode.Attributes("IDStation").Value = CStr(STATIONS(nodeIndex).staid)
                elements(0).Attributes("Latitude").Value = CStr(STATIONS(nodeIndex).staPos.lat)
                elements(0).Attributes("Longitude").Value = CStr(STATIONS(nodeIndex).staPos.lon)
                elements(0).Attributes("Altitude").Value = CStr(STATIONS(nodeIndex).staPos.alt)
                elements(1).Attributes("Min").Value = CStr(STATIONS(nodeIndex).staMinElevation)
                elements(1).Attributes("Max").Value = CStr(STATIONS(nodeIndex).staMaxElevation)
                elements(1).Attributes("MaxRange").Value = CStr(STATIONS(nodeIndex).staMaxRange)
                ' CStr of the Boolean gives "True" or "False", which CBool reads back.
                elements(2).Attributes("blnPlot").Value = CStr(STATIONS(nodeIndex).staPlot)
                elements(2).Attributes("Color").Value = CStr(STATIONS(nodeIndex).staColor)

                xmlTables(2).AppendChild(xmlNode)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes each constellation's Name and IDCons. Satellites refer to constellations by IDCons.
    ''' </summary>
    Private Sub saveConstellations(ByRef xmlTables() As XmlElement)
        Dim attIndex As Integer
        Dim nodeIndex As Integer
        Dim xmlNode As XmlElement
        Dim xmlAttributes(1) As XmlAttribute
        ' Nothing in slot 0 means no constellations, and the section stays empty.
        If Not CONSTELLATIONS(0) Is Nothing Then
            For nodeIndex = 0 To UBound(CONSTELLATIONS)
                ' One constellation element per entry, with no children.
                xmlNode = xmlFile.CreateElement("constellation")
                xmlAttributes(0) = xmlFile.CreateAttribute("Name")
                xmlAttributes(1) = xmlFile.CreateAttribute("IDCons")
                For attIndex = 0 To 1
                    xmlNode.Attributes.Append(xmlAttributes(attIndex))
                Next
                xmlNode.Attributes("Name").Value = CONSTELLATIONS(nodeIndex).ConName
                ' conID is the key that satellites store in IDCons and that getCon resolves on
                ' load.
                xmlNode.Attributes("IDCons").Value = CStr(CONSTELLATIONS(nodeIndex).conID)
                xmlTables(3).AppendChild(xmlNode)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes each maneuver's IDSat and Epoch. The coordinates child holds the three delta-v
    ''' components.
    ''' </summary>
    Private Sub saveManeuvers(ByRef xmlTables() As XmlElement)
        Dim attIndex As Integer
        Dim nodeIndex As Integer
        Dim xmlAttributes(4) As XmlAttribute
        ' Nothing in slot 0 means no maneuvers, and the section stays empty.
        If Not MANEUVERS(0) Is Nothing Then
            For nodeIndex = 0 To UBound(MANEUVERS)
                ' Declared inside the loop. Each iteration assigns both elements fresh before
                ' using them.
                Dim xmlNode As XmlElement
                Dim xmlElement As XmlElement
                xmlNode = xmlFile.CreateElement("maneuver")
                xmlElement = xmlFile.CreateElement("coordinates")
                xmlAttributes(0) = xmlFile.CreateAttribute("IDSat")
                xmlAttributes(1) = xmlFile.CreateAttribute("Epoch")
                xmlAttributes(2) = xmlFile.CreateAttribute("x_deltav")
                xmlAttributes(3) = xmlFile.CreateAttribute("y_deltav")
                xmlAttributes(4) = xmlFile.CreateAttribute("z_deltav")
                For attIndex = 0 To 1
                    xmlNode.Attributes.Append(xmlAttributes(attIndex))
                Next
                For attIndex = 2 To 4
                    xmlElement.Attributes.Append(xmlAttributes(attIndex))
                Next
                ' coordinates becomes child 0, where loadDatabaseXML reads the delta-v.
                xmlNode.AppendChild(xmlElement)

                ' The maneuver's satid is written. On load, getsat turns it back into ManSat.
                xmlNode.Attributes("IDSat").Value = CStr(MANEUVERS(nodeIndex).satid)
                ' Epoch goes through CStr like the other doubles in this module.
                xmlNode.Attributes("Epoch").Value = CStr(MANEUVERS(nodeIndex).ManEpoch)
                xmlElement.Attributes("x_deltav").Value = CStr(MANEUVERS(nodeIndex).ManDeltaV.X)
                xmlElement.Attributes("y_deltav").Value = CStr(MANEUVERS(nodeIndex).ManDeltaV.Y)
                xmlElement.Attributes("z_deltav").Value = CStr(MANEUVERS(nodeIndex).ManDeltaV.Z)
                xmlTables(4).AppendChild(xmlNode)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes each link with eleven children in fixed order 0 to 10, read back by position. The
    ''' repeated attenuation and value attributes sit on different elements, so no element holds two
    ''' of the same name.
    ''' </summary>
    Private Sub saveLinks(ByRef xmlTables() As XmlElement)
        Dim attIndex As Integer
        Dim conIndex As Integer
        Dim nodeIndex As Integer
        Dim elements(10) As XmlElement
        Dim xmlNode As XmlElement
        Dim xmlAttributes(35) As XmlAttribute
        ' Nothing in slot 0 means no links. saveDatabase applies the same test before writing
        ' antennas, so the Links and Antennas sections are empty together.
        If Not LINKS(0) Is Nothing Then
            For nodeIndex = 0 To UBound(LINKS)
                ' Eleven child elements are created fresh for every link.
                xmlNode = xmlFile.CreateElement("link")
                elements(0) = xmlFile.CreateElement("actors")
                elements(1) = xmlFile.CreateElement("isl")
                elements(2) = xmlFile.CreateElement("signal")
                elements(3) = xmlFile.CreateElement("rain")
                elements(4) = xmlFile.CreateElement("recv")
                elements(5) = xmlFile.CreateElement("trans")
                elements(6) = xmlFile.CreateElement("settings")
                elements(7) = xmlFile.CreateElement("weather")
                elements(8) = xmlFile.CreateElement("radome")
                elements(9) = xmlFile.CreateElement("specUtil")
                elements(10) = xmlFile.CreateElement("method")
                ' Thirty-six attributes, indices 0 to 35, are handed out to the elements by index
                ' range below.
                xmlAttributes(0) = xmlFile.CreateAttribute("name")
                xmlAttributes(1) = xmlFile.CreateAttribute("ID")
                xmlAttributes(2) = xmlFile.CreateAttribute("linkType")
                xmlAttributes(3) = xmlFile.CreateAttribute("IDSat")
                xmlAttributes(4) = xmlFile.CreateAttribute("IDSta")
                xmlAttributes(5) = xmlFile.CreateAttribute("IDSat2")
                xmlAttributes(6) = xmlFile.CreateAttribute("ISLtype")
                xmlAttributes(7) = xmlFile.CreateAttribute("preset")
                xmlAttributes(8) = xmlFile.CreateAttribute("tOpticNiaConst")
                xmlAttributes(9) = xmlFile.CreateAttribute("rOpticQeff")
                xmlAttributes(10) = xmlFile.CreateAttribute("rOpticDetType")
                xmlAttributes(11) = xmlFile.CreateAttribute("rOpticDetRes")
                xmlAttributes(12) = xmlFile.CreateAttribute("addLoss")
                xmlAttributes(13) = xmlFile.CreateAttribute("atmoLoss")
                xmlAttributes(14) = xmlFile.CreateAttribute("attLossTotal")
                xmlAttributes(15) = xmlFile.CreateAttribute("bandwidth")
                xmlAttributes(16) = xmlFile.CreateAttribute("dataRate")
                xmlAttributes(17) = xmlFile.CreateAttribute("frequency")
                xmlAttributes(18) = xmlFile.CreateAttribute("minDigSigStrength")
                xmlAttributes(19) = xmlFile.CreateAttribute("modulation")
                xmlAttributes(20) = xmlFile.CreateAttribute("polarization")
                xmlAttributes(21) = xmlFile.CreateAttribute("attenuation")
                xmlAttributes(22) = xmlFile.CreateAttribute("gamma")
                xmlAttributes(23) = xmlFile.CreateAttribute("rate")
                xmlAttributes(24) = xmlFile.CreateAttribute("recvAntTemp")
                xmlAttributes(25) = xmlFile.CreateAttribute("recvLineLoss")
                xmlAttributes(26) = xmlFile.CreateAttribute("recvSysTemp")
                xmlAttributes(27) = xmlFile.CreateAttribute("recvTemp")
                xmlAttributes(28) = xmlFile.CreateAttribute("lineLoss")
                xmlAttributes(29) = xmlFile.CreateAttribute("power")
                xmlAttributes(30) = xmlFile.CreateAttribute("attenuation")
                xmlAttributes(31) = xmlFile.CreateAttribute("noise")
                xmlAttributes(32) = xmlFile.CreateAttribute("name")
                xmlAttributes(33) = xmlFile.CreateAttribute("value")
                xmlAttributes(34) = xmlFile.CreateAttribute("value")
                xmlAttributes(35) = xmlFile.CreateAttribute("value")
                'assign attributes 
                For attIndex = 0 To 2
                    ' name, ID and linkType go on the link node.
                    xmlNode.Attributes.Append(xmlAttributes(attIndex))
                Next
                ' IDSat, IDSta and IDSat2 go on actors.
                For attIndex = 3 To 5
                    elements(0).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' isl gets ISLtype, preset and the four optic values.
                For attIndex = 6 To 11
                    elements(1).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' signal gets the nine attributes from addLoss to polarization.
                For attIndex = 12 To 20
                    elements(2).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' rain gets attenuation, gamma and rate.
                For attIndex = 21 To 23
                    elements(3).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' recv gets its four temperature and loss values.
                For attIndex = 24 To 27
                    elements(4).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' trans gets lineLoss and power.
                For attIndex = 28 To 29
                    elements(5).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' settings gets its own attenuation and noise.
                For attIndex = 30 To 31
                    elements(6).Attributes.Append(xmlAttributes(attIndex))
                Next
                ' weather, radome, specUtil and method get one attribute each.
                elements(7).Attributes.Append(xmlAttributes(32))
                elements(8).Attributes.Append(xmlAttributes(33))
                elements(9).Attributes.Append(xmlAttributes(34))
                elements(10).Attributes.Append(xmlAttributes(35))

                ' All eleven children go directly under the link node; none is nested.
                For conIndex = 0 To elements.Length - 1
                    xmlNode.AppendChild(elements(conIndex))
                Next
                xmlNode.Attributes("name").Value = LINKS(nodeIndex).name
                ' The link ID written here is the same value saveDatabase passes to saveAntennas,
                ' which ties this node to its two antenna nodes.
                xmlNode.Attributes("ID").Value = CStr(LINKS(nodeIndex).id)
                xmlNode.Attributes("linkType").Value = LINKS(nodeIndex).linkType
                ' All three actor IDs are written whatever the linkType. The loader uses IDSta
                ' only for non-ISL links and IDSat2 only for ISL.
                elements(0).Attributes("IDSat").Value = CStr(LINKS(nodeIndex).IDSat)
                elements(0).Attributes("IDSta").Value = CStr(LINKS(nodeIndex).IDsta)
                elements(0).Attributes("IDSat2").Value = CStr(LINKS(nodeIndex).IDSat2)
                elements(1).Attributes("ISLtype").Value = CStr(LINKS(nodeIndex).ISLtype)
                elements(1).Attributes("preset").Value = CStr(LINKS(nodeIndex).ISLpreset)

                elements(1).Attributes("tOpticNiaConst").Value = CStr(LINKS(nodeIndex).tOpticNiaConst)
                elements(1).Attributes("rOpticQeff").Value = CStr(LINKS(nodeIndex).rOpticQeff)
                elements(1).Attributes("rOpticDetType").Value = CStr(LINKS(nodeIndex).rOpticDetType)
                elements(1).Attributes("rOpticDetRes").Value = CStr(LINKS(nodeIndex).rOpticDetRes)

                elements(2).Attributes("addLoss").Value = CStr(LINKS(nodeIndex).addLoss)
                elements(2).Attributes("atmoLoss").Value = CStr(LINKS(nodeIndex).atmoLoss)
                elements(2).Attributes("attLossTotal").Value = CStr(LINKS(nodeIndex).attLossTotal)
                elements(2).Attributes("bandwidth").Value = CStr(LINKS(nodeIndex).bandwidth)
                elements(2).Attributes("dataRate").Value = CStr(LINKS(nodeIndex).dataRate)
                elements(2).Attributes("frequency").Value = CStr(LINKS(nodeIndex).frequency)
                elements(2).Attributes("minDigSigStrength").Value = CStr(LINKS(nodeIndex).minDigSigStrength)
                ' modulation, optattenuation, optNoise and weather are strings and are written
                ' without CStr.
                elements(2).Attributes("modulation").Value = LINKS(nodeIndex).modulation
                elements(2).Attributes("polarization").Value = CStr(LINKS(nodeIndex).polarization)

                elements(3).Attributes("attenuation").Value = CStr(LINKS(nodeIndex).rainAttenuation)
                elements(3).Attributes("gamma").Value = CStr(LINKS(nodeIndex).rainGamma)
                elements(3).Attributes("rate").Value = CStr(LINKS(nodeIndex).rainRate)


                elements(4).Attributes("recvAntTemp").Value = CStr(LINKS(nodeIndex).recvAntTemp)
                elements(4).Attributes("recvLineLoss").Value = CStr(LINKS(nodeIndex).recvLineLoss)
                elements(4).Attributes("recvSysTemp").Value = CStr(LINKS(nodeIndex).recvSysTemp)
                elements(4).Attributes("recvTemp").Value = CStr(LINKS(nodeIndex).recvTemp)
                'database transmitter properties
                elements(5).Attributes("lineLoss").Value = CStr(LINKS(nodeIndex).transLineLoss)
                elements(5).Attributes("power").Value = CStr(LINKS(nodeIndex).transPower)

                elements(6).Attributes("attenuation").Value = LINKS(nodeIndex).optattenuation
                elements(6).Attributes("noise").Value = LINKS(nodeIndex).optNoise
                elements(7).Attributes("name").Value = LINKS(nodeIndex).weather
                elements(8).Attributes("value").Value = CStr(LINKS(nodeIndex).radome)
                elements(9).Attributes("value").Value = CStr(LINKS(nodeIndex).specUtil)
                elements(10).Attributes("value").Value = CStr(LINKS(nodeIndex).method)


                ' Links go into slot 5 in LINKS order.
                xmlTables(5).AppendChild(xmlNode)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Writes one antenna node. IDLink and the transmitter flag, stored as "True" or "False",
    ''' identify it on reload.
    ''' </summary>
    Private Sub saveAntennas(ByRef xmlTables() As XmlElement, ByRef linkID As Short, ByRef antenna As CAntenna, ByRef blnTransmitter As Boolean)
        Dim attIndex As Integer
        Dim conIndex As Integer
        ' Seventeen elements. Elements 1 to 7 end up nested inside coordinates.
        Dim elements(16) As XmlElement
        Dim xmlNode As XmlElement
        ' Thirty-seven attributes, indices 0 to 36.
        Dim xmlAttributes(36) As XmlAttribute
        xmlNode = xmlFile.CreateElement("antenna")
        elements(0) = xmlFile.CreateElement("coordinates")
        elements(1) = xmlFile.CreateElement("position")
        elements(2) = xmlFile.CreateElement("direction")
        elements(3) = xmlFile.CreateElement("original")
        elements(4) = xmlFile.CreateElement("current")
        elements(5) = xmlFile.CreateElement("up")
        elements(6) = xmlFile.CreateElement("original")
        elements(7) = xmlFile.CreateElement("current")
        elements(8) = xmlFile.CreateElement("temperature")
        ' The tag names setttings and poleLengt are written exactly as spelled. loadAntennaXml
        ' reads children by position and never checks tag names.
        elements(9) = xmlFile.CreateElement("setttings")
        elements(10) = xmlFile.CreateElement("attitude")
        elements(11) = xmlFile.CreateElement("kappa")
        elements(12) = xmlFile.CreateElement("visibility")
        elements(13) = xmlFile.CreateElement("rotation")
        elements(14) = xmlFile.CreateElement("angles")
        elements(15) = xmlFile.CreateElement("poleLengt")
        elements(16) = xmlFile.CreateElement("depError")
        xmlAttributes(0) = xmlFile.CreateAttribute("type")
        xmlAttributes(1) = xmlFile.CreateAttribute("IDType")
        xmlAttributes(2) = xmlFile.CreateAttribute("IDLink")
        xmlAttributes(3) = xmlFile.CreateAttribute("transmitter")
        xmlAttributes(4) = xmlFile.CreateAttribute("x")
        xmlAttributes(5) = xmlFile.CreateAttribute("y")
        xmlAttributes(6) = xmlFile.CreateAttribute("z")
        xmlAttributes(7) = xmlFile.CreateAttribute("x")
        xmlAttributes(8) = xmlFile.CreateAttribute("y")
        xmlAttributes(9) = xmlFile.CreateAttribute("z")
        xmlAttributes(10) = xmlFile.CreateAttribute("x")
        xmlAttributes(11) = xmlFile.CreateAttribute("y")
        xmlAttributes(12) = xmlFile.CreateAttribute("z")
        xmlAttributes(13) = xmlFile.CreateAttribute("x")
        xmlAttributes(14) = xmlFile.CreateAttribute("y")
        xmlAttributes(15) = xmlFile.CreateAttribute("z")
        xmlAttributes(16) = xmlFile.CreateAttribute("x")
        xmlAttributes(17) = xmlFile.CreateAttribute("y")
        xmlAttributes(18) = xmlFile.CreateAttribute("z")
        xmlAttributes(19) = xmlFile.CreateAttribute("base")
        xmlAttributes(20) = xmlFile.CreateAttribute("current")
        xmlAttributes(21) = xmlFile.CreateAttribute("diameter")
        xmlAttributes(22) = xmlFile.CreateAttribute("efficiency")
        xmlAttributes(23) = xmlFile.CreateAttribute("gain")
        xmlAttributes(24) = xmlFile.CreateAttribute("ang3dB")
        xmlAttributes(25) = xmlFile.CreateAttribute("helixLen")
        xmlAttributes(26) = xmlFile.CreateAttribute("name")
        xmlAttributes(27) = xmlFile.CreateAttribute("value")
        xmlAttributes(28) = xmlFile.CreateAttribute("horizontal")
        xmlAttributes(29) = xmlFile.CreateAttribute("vertical")
        xmlAttributes(30) = xmlFile.CreateAttribute("horizontal")
        xmlAttributes(31) = xmlFile.CreateAttribute("vertical")
        xmlAttributes(32) = xmlFile.CreateAttribute("horizontal")
        xmlAttributes(33) = xmlFile.CreateAttribute("vertical")
        xmlAttributes(34) = xmlFile.CreateAttribute("roll")
        xmlAttributes(35) = xmlFile.CreateAttribute("value")
        xmlAttributes(36) = xmlFile.CreateAttribute("value")
        'assign attributes
        For attIndex = 0 To 3
            ' type, IDType, IDLink and transmitter go on the antenna node.
            xmlNode.Attributes.Append(xmlAttributes(attIndex))
        Next
        ' position gets x, y and z. The original and current elements under direction and under up
        ' each get their own x, y, z set, attributes 7 to 18.
        For attIndex = 4 To 6
            elements(1).Attributes.Append(xmlAttributes(attIndex))
        Next
        For attIndex = 7 To 9
            elements(3).Attributes.Append(xmlAttributes(attIndex))
        Next
        For attIndex = 10 To 12
            elements(4).Attributes.Append(xmlAttributes(attIndex))
        Next
        For attIndex = 13 To 15
            elements(6).Attributes.Append(xmlAttributes(attIndex))
        Next
        For attIndex = 16 To 18
            elements(7).Attributes.Append(xmlAttributes(attIndex))
        Next

        ' direction holds original then current, and up holds original then current, at the
        ' positions 0 and 1 that loadAntennaXml reads.
        elements(2).AppendChild(elements(3))
        elements(2).AppendChild(elements(4))
        elements(5).AppendChild(elements(6))
        elements(5).AppendChild(elements(7))

        ' coordinates holds position, direction and up as children 0, 1 and 2.
        elements(0).AppendChild(elements(1))
        elements(0).AppendChild(elements(2))
        elements(0).AppendChild(elements(5))

        ' temperature gets base and current. setttings gets diameter, efficiency, gain, ang3dB and
        ' helixLen.
        For attIndex = 19 To 20
            elements(8).Attributes.Append(xmlAttributes(attIndex))
        Next
        For attIndex = 21 To 25
            elements(9).Attributes.Append(xmlAttributes(attIndex))
        Next
        ' attitude, kappa, poleLengt and depError carry one attribute each. visibility, rotation
        ' and angles carry horizontal and vertical, and angles also carries roll.
        elements(10).Attributes.Append(xmlAttributes(26))
        elements(11).Attributes.Append(xmlAttributes(27))
        For attIndex = 28 To 29
            elements(12).Attributes.Append(xmlAttributes(attIndex))
        Next
        For attIndex = 30 To 31
            elements(13).Attributes.Append(xmlAttributes(attIndex))
        Next
        For attIndex = 32 To 34
            elements(14).Attributes.Append(xmlAttributes(attIndex))
        Next
        elements(15).Attributes.Append(xmlAttributes(35))
        elements(16).Attributes.Append(xmlAttributes(36))

        xmlNode.AppendChild(elements(0))
        ' Elements 1 to 7 are already nested in coordinates. The antenna node's direct children
        ' are therefore coordinates followed by elements 8 to 16, at positions 0 to 9.
        For conIndex = 8 To elements.Length - 1
            xmlNode.AppendChild(elements(conIndex))
        Next
        ' antennaType and Attitude are strings. Every other value goes through CStr.
        xmlNode.Attributes("type").Value = antenna.antennaType
        xmlNode.Attributes("IDType").Value = CStr(antenna.antTypeID)
        xmlNode.Attributes("IDLink").Value = CStr(linkID)
        ' CStr of the Boolean gives "True" or "False", the form loadAntennaXml parses with CBool.
        xmlNode.Attributes("transmitter").Value = CStr(blnTransmitter)
        elements(1).Attributes("x").Value = CStr(antenna.Pos.X)
        elements(1).Attributes("y").Value = CStr(antenna.Pos.Y)
        elements(1).Attributes("z").Value = CStr(antenna.Pos.Z)
        elements(3).Attributes("x").Value = CStr(antenna.dirOriginal.X)
        elements(3).Attributes("y").Value = CStr(antenna.dirOriginal.Y)
        elements(3).Attributes("z").Value = CStr(antenna.dirOriginal.Z)
        elements(4).Attributes("x").Value = CStr(antenna.dirAntenna.X)
        elements(4).Attributes("y").Value = CStr(antenna.dirAntenna.Y)
        elements(4).Attributes("z").Value = CStr(antenna.dirAntenna.Z)
        elements(6).Attributes("x").Value = CStr(antenna.upOriginal.X)
        elements(6).Attributes("y").Value = CStr(antenna.upOriginal.Y)
        elements(6).Attributes("z").Value = CStr(antenna.upOriginal.Z)
        elements(7).Attributes("x").Value = CStr(antenna.up.X)
        elements(7).Attributes("y").Value = CStr(antenna.up.Y)
        elements(7).Attributes("z").Value = CStr(antenna.up.Z)
        elements(8).Attributes("base").Value = CStr(antenna.baseTemperature)
        elements(8).Attributes("current").Value = CStr(antenna.temperature)
        elements(9).Attributes("diameter").Value = CStr(antenna.diameter)
        elements(9).Attributes("efficiency").Value = CStr(antenna.efficiency)
        elements(9).Attributes("gain").Value = CStr(antenna.gain)
        elements(9).Attributes("ang3dB").Value = CStr(antenna.ang3dB)
        elements(9).Attributes("helixLen").Value = CStr(antenna.helixLen)
        elements(10).Attributes("name").Value = antenna.Attitude
        elements(11).Attributes("value").Value = CStr(antenna.kappa)
        elements(12).Attributes("horizontal").Value = CStr(antenna.maxVisHor)
        elements(12).Attributes("vertical").Value = CStr(antenna.maxVisVert)
        elements(13).Attributes("horizontal").Value = CStr(antenna.maxRotHor)
        elements(13).Attributes("vertical").Value = CStr(antenna.maxRotVert)
        elements(14).Attributes("horizontal").Value = CStr(antenna.horAngle)
        elements(14).Attributes("vertical").Value = CStr(antenna.vertAngle)
        elements(14).Attributes("roll").Value = CStr(antenna.rollAngle)
        elements(15).Attributes("value").Value = CStr(antenna.poleLength)
        elements(16).Attributes("value").Value = CStr(antenna.depError)

        ' Each call appends one node to slot 6, so the section holds nodes in call order: link 0
        ' transmitter, link 0 receiver, link 1 transmitter, and so on.
        xmlTables(6).AppendChild(xmlNode)

    End Sub

    ''' <summary>
    ''' Writes every accessory of every satellite. getAccessory is 1-based, from 1 to
    ''' getAccessoryCount, so a satellite with no accessories writes nothing. Each node records the
    ''' owner's satid, which addAccessory matches on load.
    ''' </summary>
    Private Sub saveAccessories(ByRef xmlTables() As XmlElement)
        Dim attIndex As Integer
        Dim nodeIndex As Integer
        Dim satIndex As Integer
        Dim accIndex As Integer
        Dim conIndex As Integer
        Dim accs As CAntenna
        Dim elements(8) As XmlElement
        Dim xmlNode As XmlElement
        Dim xmlAttributes(21) As XmlAttribute
        ' Nothing in slot 0 means no satellites, so no accessories are written.
        If Not satellites(0) Is Nothing Then
            For nodeIndex = 0 To UBound(satellites)
                'for each satellite
                For accIndex = 1 To satellites(nodeIndex).getAccessoryCount
                    ' CShort narrows the loop index for getAccessory.
                    accs = satellites(nodeIndex).getAccessory(CShort(accIndex))
                    'create nodes
                    xmlNode = xmlFile.CreateElement("accessory")
                    elements(0) = xmlFile.CreateElement("direction")
                    elements(1) = xmlFile.CreateElement("original")
                    elements(2) = xmlFile.CreateElement("current")
                    elements(3) = xmlFile.CreateElement("position")
                    elements(4) = xmlFile.CreateElement("up")
                    elements(5) = xmlFile.CreateElement("original")
                    elements(6) = xmlFile.CreateElement("current")
                    elements(7) = xmlFile.CreateElement("rotation")
                    elements(8) = xmlFile.CreateElement("angle")
                    'create attributes
                    xmlAttributes(0) = xmlFile.CreateAttribute("IDSat")
                    xmlAttributes(1) = xmlFile.CreateAttribute("type")
                    xmlAttributes(2) = xmlFile.CreateAttribute("x")
                    xmlAttributes(3) = xmlFile.CreateAttribute("y")
                    xmlAttributes(4) = xmlFile.CreateAttribute("z")
                    xmlAttributes(5) = xmlFile.CreateAttribute("x")
                    xmlAttributes(6) = xmlFile.CreateAttribute("y")
                    xmlAttributes(7) = xmlFile.CreateAttribute("z")
                    xmlAttributes(8) = xmlFile.CreateAttribute("x")
                    xmlAttributes(9) = xmlFile.CreateAttribute("y")
                    xmlAttributes(10) = xmlFile.CreateAttribute("z")
                    xmlAttributes(11) = xmlFile.CreateAttribute("x")
                    xmlAttributes(12) = xmlFile.CreateAttribute("y")
                    xmlAttributes(13) = xmlFile.CreateAttribute("z")
                    xmlAttributes(14) = xmlFile.CreateAttribute("x")
                    xmlAttributes(15) = xmlFile.CreateAttribute("y")
                    xmlAttributes(16) = xmlFile.CreateAttribute("z")
                    xmlAttributes(17) = xmlFile.CreateAttribute("horizontal")
                    xmlAttributes(18) = xmlFile.CreateAttribute("vertical")
                    xmlAttributes(19) = xmlFile.CreateAttribute("horizontal")
                    xmlAttributes(20) = xmlFile.CreateAttribute("vertical")
                    xmlAttributes(21) = xmlFile.CreateAttribute("roll")

                    'assign attributes
                    For attIndex = 0 To 1
                        ' IDSat and type go on the accessory node.
                        xmlNode.Attributes.Append(xmlAttributes(attIndex))
                    Next
                    ' original and current under direction get attributes 2 to 7, position gets 8
                    ' to 10, and original and current under up get 11 to 16.
                    For attIndex = 2 To 4
                        elements(1).Attributes.Append(xmlAttributes(attIndex))
                    Next
                    For attIndex = 5 To 7
                        elements(2).Attributes.Append(xmlAttributes(attIndex))
                    Next
                    For attIndex = 8 To 10
                        elements(3).Attributes.Append(xmlAttributes(attIndex))
                    Next
                    For attIndex = 11 To 13
                        elements(5).Attributes.Append(xmlAttributes(attIndex))
                    Next
                    For attIndex = 14 To 16
                        elements(6).Attributes.Append(xmlAttributes(attIndex))
                    Next
                    ' rotation gets horizontal and vertical. angle gets horizontal, vertical and
                    ' roll.
                    For attIndex = 17 To 18
                        elements(7).Attributes.Append(xmlAttributes(attIndex))
                    Next
                    For attIndex = 19 To 21
                        elements(8).Attributes.Append(xmlAttributes(attIndex))
                    Next
                    ' original and current go under direction at positions 0 and 1, and the same
                    ' pair goes under up.
                    For attIndex = 1 To 2
                        elements(0).AppendChild(elements(attIndex))
                    Next
                    For attIndex = 5 To 6
                        elements(4).AppendChild(elements(attIndex))
                    Next

                    ' Appending direction, position and up, then rotation and angle, gives child
                    ' positions 0 to 4 for loadDatabaseXML.
                    xmlNode.AppendChild(elements(0))
                    xmlNode.AppendChild(elements(3))
                    xmlNode.AppendChild(elements(4))
                    For conIndex = 7 To elements.Length - 1
                        xmlNode.AppendChild(elements(conIndex))
                    Next

                    ' The owner's satid is the only link back to the satellite. Accessories have
                    ' no ID of their own in the file.
                    xmlNode.Attributes("IDSat").Value = CStr(satellites(nodeIndex).satid)
                    xmlNode.Attributes("type").Value = accs.antennaType
                    elements(1).Attributes("x").Value = CStr(accs.dirOriginal.X)
                    elements(1).Attributes("y").Value = CStr(accs.dirOriginal.Y)
                    elements(1).Attributes("z").Value = CStr(accs.dirOriginal.Z)
                    elements(2).Attributes("x").Value = CStr(accs.dirAntenna.X)
                    elements(2).Attributes("y").Value = CStr(accs.dirAntenna.Y)
                    elements(2).Attributes("z").Value = CStr(accs.dirAntenna.Z)
                    elements(3).Attributes("x").Value = CStr(accs.Pos.X)
                    elements(3).Attributes("y").Value = CStr(accs.Pos.Y)
                    elements(3).Attributes("z").Value = CStr(accs.Pos.Z)
                    elements(5).Attributes("x").Value = CStr(accs.upOriginal.X)
                    elements(5).Attributes("y").Value = CStr(accs.upOriginal.Y)
                    elements(5).Attributes("z").Value = CStr(accs.upOriginal.Z)
                    elements(6).Attributes("x").Value = CStr(accs.up.X)
                    elements(6).Attributes("y").Value = CStr(accs.up.Y)
                    elements(6).Attributes("z").Value = CStr(accs.up.Z)
                    elements(7).Attributes("horizontal").Value = CStr(accs.maxRotHor)
                    elements(7).Attributes("vertical").Value = CStr(accs.maxRotVert)
                    elements(8).Attributes("horizontal").Value = CStr(accs.horAngle)
                    elements(8).Attributes("vertical").Value = CStr(accs.vertAngle)
                    elements(8).Attributes("roll").Value = CStr(accs.rollAngle)
                    ' Accessories go into slot 7 satellite by satellite, each satellite's in
                    ' getAccessory order. loadDatabaseXML numbers them by their position in the
                    ' section.
                    xmlTables(7).AppendChild(xmlNode)
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes one orbit node per orbit, keyed only by the owning satellite's ID.
    ''' </summary>
    Private Sub saveOrbits(ByRef xmlTables() As XmlElement)
        Dim attIndex As Integer
        Dim elementIndex As Integer
        Dim nodeIndex As Integer
        Dim elements(9) As XmlElement
        Dim xmlNode As XmlElement
        Dim xmlAttributes(11) As XmlAttribute
        ' Nothing in slot 0 means no orbits, and the Orbits section stays empty.
        If Not ORBITS(0) Is Nothing Then
            For nodeIndex = 0 To UBound(ORBITS)
                ' Ten elements. first and second are nested under derivations.
                xmlNode = xmlFile.CreateElement("orbit")
                elements(0) = xmlFile.CreateElement("aei")
                elements(1) = xmlFile.CreateElement("epoch")
                elements(2) = xmlFile.CreateElement("derivations")
                elements(3) = xmlFile.CreateElement("first")
                elements(4) = xmlFile.CreateElement("second")
                elements(5) = xmlFile.CreateElement("perigee")
                elements(6) = xmlFile.CreateElement("anomaly")
                elements(7) = xmlFile.CreateElement("raan")
                elements(8) = xmlFile.CreateElement("BStar")
                elements(9) = xmlFile.CreateElement("CoordSyst")
                ' IDSat goes on the orbit node and three attributes on aei. The remaining eight
                ' are value attributes, one per element.
                xmlAttributes(0) = xmlFile.CreateAttribute("IDSat")
                xmlAttributes(1) = xmlFile.CreateAttribute("altitude")
                xmlAttributes(2) = xmlFile.CreateAttribute("elevation")
                xmlAttributes(3) = xmlFile.CreateAttribute("inclinaison")
                xmlAttributes(4) = xmlFile.CreateAttribute("value")
                xmlAttributes(5) = xmlFile.CreateAttribute("value")
                xmlAttributes(6) = xmlFile.CreateAttribute("value")
                xmlAttributes(7) = xmlFile.CreateAttribute("value")
                xmlAttributes(8) = xmlFile.CreateAttribute("value")
                xmlAttributes(9) = xmlFile.CreateAttribute("value")
                xmlAttributes(10) = xmlFile.CreateAttribute("value")
                xmlAttributes(11) = xmlFile.CreateAttribute("value")
                'assign attributes
                xmlNode.Attributes.Append(xmlAttributes(0))
                For attIndex = 1 To 3
                    elements(0).Attributes.Append(xmlAttributes(attIndex))
                Next

                ' epoch gets its value here, and first and second get theirs next.
                elements(1).Attributes.Append(xmlAttributes(4))
                elements(3).Attributes.Append(xmlAttributes(5))
                elements(4).Attributes.Append(xmlAttributes(6))
                'assign paths
                For attIndex = 3 To 4
                    ' first and second become children 0 and 1 of derivations.
                    elements(2).AppendChild(elements(attIndex))
                Next
                ' perigee, anomaly, raan, BStar and CoordSyst get one value each.
                elements(5).Attributes.Append(xmlAttributes(7))
                elements(6).Attributes.Append(xmlAttributes(8))
                elements(7).Attributes.Append(xmlAttributes(9))
                elements(8).Attributes.Append(xmlAttributes(10))
                elements(9).Attributes.Append(xmlAttributes(11))

                ' aei, epoch and derivations become the orbit's children 0 to 2.
                For attIndex = 0 To 2
                    xmlNode.AppendChild(elements(attIndex))
                Next
                ' Children 3 and 4 sit under derivations, so the orbit node's direct children are
                ' aei, epoch, derivations, perigee, anomaly, raan, BStar and CoordSyst.
                ' loadDatabaseXML reads them by index 0 to 7.
                For elementIndex = 5 To elements.Length - 1
                    xmlNode.AppendChild(elements(elementIndex))
                Next

                ' Only the owning satellite's ID is written. The orbit's own ID is not saved, and
                ' both loaders assign a fresh one.
                xmlNode.Attributes("IDSat").Value = CStr(ORBITS(nodeIndex).satid)
                ' The aei attribute names do not describe their contents. altitude holds the
                ' semi-major axis, elevation the eccentricity and inclinaison the inclination.
                ' loadDatabaseXML reads them under the same names, so both sides must change
                ' together.
                elements(0).Attributes("altitude").Value = CStr(ORBITS(nodeIndex).orbSemiMajorAxis)
                elements(0).Attributes("elevation").Value = CStr(ORBITS(nodeIndex).orbEccentricity)
                elements(0).Attributes("inclinaison").Value = CStr(ORBITS(nodeIndex).orbInclination)
                elements(1).Attributes("value").Value = CStr(ORBITS(nodeIndex).orbEpoch)
                ' orbDec1 and orbDec2 go on first and second and are read back as derivations
                ' children 0 and 1.
                elements(3).Attributes("value").Value = CStr(ORBITS(nodeIndex).orbDec1)
                elements(4).Attributes("value").Value = CStr(ORBITS(nodeIndex).orbDec2)
                elements(5).Attributes("value").Value = CStr(ORBITS(nodeIndex).orbArgumentPerigee)
                elements(6).Attributes("value").Value = CStr(ORBITS(nodeIndex).orbMeanAnomaly)
                elements(7).Attributes("value").Value = CStr(ORBITS(nodeIndex).orbRAAN)
                elements(8).Attributes("value").Value = CStr(ORBITS(nodeIndex).orbBStar)
                ' orbCoordSyst is a string and is written without CStr.
                elements(9).Attributes("value").Value = ORBITS(nodeIndex).orbCoordSyst
                ' Orbits go into slot 8 in ORBITS order.
                xmlTables(8).AppendChild(xmlNode)

            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills an existing antenna object, for one link and one direction, from the Antennas table of
    ''' the Jet file. Columns are taken by ordinal from SELECT *, so the table's column order is
    ''' part of the format. The object must already exist; nothing is created here.
    ''' </summary>
    Private Sub loadAntenna(ByRef connection As OleDb.OleDbConnection, ByRef linkID As Short, ByRef antenna As CAntenna, ByRef blnTransmitter As Boolean)
        Dim command As OleDb.OleDbCommand
        Dim tempString As String
        Dim datablock As OleDb.OleDbDataReader
        ' A new command is created for each call, so it does not disturb the command whose reader
        ' loadDatabase is iterating.
        command = connection.CreateCommand
        tempString = "SELECT * FROM Antennas WHERE IDLink=? AND blnTransmitter="
        ' The transmitter flag is spliced in as the literal True or False. Only IDLink is bound,
        ' and OLE DB binds ? markers by position, not by parameter name.
        If blnTransmitter Then tempString &= "True" Else tempString &= "False"
        command.CommandText = tempString
        ' The single bound parameter supplies the link ID for the one ? marker.
        command.Parameters.AddWithValue("IDLink", linkID)
        ' ExecuteReader runs on the open connection passed in. Nothing here opens or closes that
        ' connection.
        datablock = command.ExecuteReader
        ' Only the first matching row is used. If no row matches, reading Item raises an error,
        ' which loadDatabase reports as a links error because check is 6 at that point.
        datablock.Read()
        ' Ordinals by field: ang3dB 0, antennaType 1, antTypeID 2, Attitude 3, depError 5,
        ' diameter 6, dirOriginal 7 to 9, dirAntenna 10 to 12, efficiency 13, gain 14, horAngle
        ' 15, maxRotHor 17, maxRotVert 18, maxVisHor 19, maxVisVert 20, poleLength 21, Pos 22 to
        ' 24, rollAngle 25, upOriginal 26 to 28, up 29 to 31, vertAngle 32, helixLen 33,
        ' temperature 34, baseTemperature 35, kappa 36. Ordinals 4 and 16 are not read.
        antenna.antennaType = CStr(datablock.Item(1))
        antenna.antTypeID = CShort(datablock.Item(2))
        antenna.diameter = CDbl(datablock.Item(6))
        antenna.efficiency = CDbl(datablock.Item(13))
        ' ang3dB and poleLength go through CSng, the same as in loadAntennaXml.
        antenna.ang3dB = CSng(datablock.Item(0))
        antenna.gain = CDbl(datablock.Item(14))
        antenna.depError = CDbl(datablock.Item(5))
        antenna.Attitude = CStr(datablock.Item(3))
        antenna.Pos.X = CDbl(datablock.Item(22))
        antenna.Pos.Y = CDbl(datablock.Item(23))
        antenna.Pos.Z = CDbl(datablock.Item(24))
        antenna.dirAntenna.X = CDbl(datablock.Item(10))
        antenna.dirAntenna.Y = CDbl(datablock.Item(11))
        antenna.dirAntenna.Z = CDbl(datablock.Item(12))
        antenna.dirOriginal.X = CDbl(datablock.Item(7))
        antenna.dirOriginal.Y = CDbl(datablock.Item(8))
        antenna.dirOriginal.Z = CDbl(datablock.Item(9))
        antenna.up.X = CDbl(datablock.Item(29))
        antenna.up.Y = CDbl(datablock.Item(30))
        antenna.up.Z = CDbl(datablock.Item(31))
        antenna.upOriginal.X = CDbl(datablock.Item(26))
        antenna.upOriginal.Y = CDbl(datablock.Item(27))
        antenna.upOriginal.Z = CDbl(datablock.Item(28))
        antenna.vertAngle = CDbl(datablock.Item(32))
        antenna.horAngle = CDbl(datablock.Item(15))
        antenna.rollAngle = CDbl(datablock.Item(25))
        antenna.maxRotVert = CDbl(datablock.Item(18))
        antenna.maxRotHor = CDbl(datablock.Item(17))
        antenna.maxVisVert = CDbl(datablock.Item(20))
        antenna.maxVisHor = CDbl(datablock.Item(19))
        antenna.poleLength = CSng(datablock.Item(21))
        antenna.helixLen = CDbl(datablock.Item(33))
        antenna.temperature = CDbl(datablock.Item(34))
        antenna.baseTemperature = CDbl(datablock.Item(35))
        antenna.kappa = CDbl(datablock.Item(36))
    End Sub
    ''' <summary>
    ''' Fills an existing antenna object, for one link and one direction, from the Antennas section
    ''' of the loaded XML.
    ''' </summary>
    Private Sub loadAntennaXml(ByRef antenna As CAntenna, ByRef linkID As Integer, ByRef blnTrans As Boolean)
        Dim node As XmlNodeList
        Dim index As Integer
        ' xmlFile must already hold the loaded project. This routine only works while
        ' loadDatabaseXML is running.
        node = xmlFile.DocumentElement.GetElementsByTagName("Antennas")
        ' The section is looked up by tag on every call, so each link scans the whole Antennas
        ' section twice, once per direction.
        For index = 0 To node(0).ChildNodes.Count - 1
            ' Every antenna node is scanned without stopping. When several match, the last one
            ' wins. When none matches, the antenna keeps whatever values it already had. IDLink is
            ' compared as a number after CDbl, and the transmitter flag as a Boolean parsed from
            ' "True" or "False".
            If blnTrans = CBool(node(0).ChildNodes(index).Attributes("transmitter").Value) And linkID = CDbl(node(0).ChildNodes(index).Attributes("IDLink").Value) Then
                ' type and IDType come from the antenna node's own attributes, not from a child.
                antenna.antennaType = node(0).ChildNodes(index).Attributes("type").Value
                antenna.antTypeID = CShort(node(0).ChildNodes(index).Attributes("IDType").Value)
                ' Children are taken by position: 0 coordinates (position, direction
                ' original/current, up original/current), 1 temperature, 2 setttings, 3 attitude,
                ' 4 kappa, 5 visibility, 6 rotation, 7 angles, 8 poleLengt, 9 depError. Element
                ' names are never checked, so reordering the saver's children changes what is read
                ' here.
                antenna.baseTemperature = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("base").Value)
                antenna.temperature = CDbl(node(0).ChildNodes(index).ChildNodes(1).Attributes("current").Value)
                antenna.Pos.X = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("x").Value)
                antenna.Pos.Y = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("y").Value)
                antenna.Pos.Z = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(0).Attributes("z").Value)
                antenna.dirOriginal.X = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).ChildNodes(0).Attributes("x").Value)
                antenna.dirOriginal.Y = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).ChildNodes(0).Attributes("y").Value)
                antenna.dirOriginal.Z = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).ChildNodes(0).Attributes("z").Value)
                antenna.dirAntenna.X = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).ChildNodes(1).Attributes("x").Value)
                antenna.dirAntenna.Y = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).ChildNodes(1).Attributes("y").Value)
                antenna.dirAntenna.Z = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(1).ChildNodes(1).Attributes("z").Value)
                antenna.upOriginal.X = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(2).ChildNodes(0).Attributes("x").Value)
                antenna.upOriginal.Y = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(2).ChildNodes(0).Attributes("y").Value)
                antenna.upOriginal.Z = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(2).ChildNodes(0).Attributes("z").Value)
                antenna.up.X = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(2).ChildNodes(1).Attributes("x").Value)
                antenna.up.Y = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(2).ChildNodes(1).Attributes("y").Value)
                antenna.up.Z = CDbl(node(0).ChildNodes(index).ChildNodes(0).ChildNodes(2).ChildNodes(1).Attributes("z").Value)
                ' diameter through helixLen share child 2 and are read by attribute name, so their
                ' order inside that element does not matter.
                antenna.diameter = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("diameter").Value)
                antenna.efficiency = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("efficiency").Value)
                antenna.gain = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("gain").Value)
                antenna.ang3dB = CSng(node(0).ChildNodes(index).ChildNodes(2).Attributes("ang3dB").Value)
                antenna.helixLen = CDbl(node(0).ChildNodes(index).ChildNodes(2).Attributes("helixLen").Value)
                ' Attitude is a string and is taken without conversion.
                antenna.Attitude = node(0).ChildNodes(index).ChildNodes(3).Attributes("name").Value
                antenna.kappa = CDbl(node(0).ChildNodes(index).ChildNodes(4).Attributes("value").Value)
                antenna.maxVisHor = CDbl(node(0).ChildNodes(index).ChildNodes(5).Attributes("horizontal").Value)
                antenna.maxVisVert = CDbl(node(0).ChildNodes(index).ChildNodes(5).Attributes("vertical").Value)
                antenna.maxRotHor = CDbl(node(0).ChildNodes(index).ChildNodes(6).Attributes("horizontal").Value)
                antenna.maxRotVert = CDbl(node(0).ChildNodes(index).ChildNodes(6).Attributes("vertical").Value)
                antenna.horAngle = CDbl(node(0).ChildNodes(index).ChildNodes(7).Attributes("horizontal").Value)
                antenna.vertAngle = CDbl(node(0).ChildNodes(index).ChildNodes(7).Attributes("vertical").Value)
                antenna.rollAngle = CDbl(node(0).ChildNodes(index).ChildNodes(7).Attributes("roll").Value)
                ' poleLength is narrowed to Single with CSng, the same as in the Jet loader.
                antenna.poleLength = CSng(node(0).ChildNodes(index).ChildNodes(8).Attributes("value").Value)
                antenna.depError = CDbl(node(0).ChildNodes(index).ChildNodes(9).Attributes("value").Value)

            End If
        Next

    End Sub

End Module
