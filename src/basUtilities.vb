''' <summary>
''' Shared helpers for path trimming, range checks and clamping, clipping a segment to a rectangle,
''' keystroke filters for numeric text boxes, number formatting, message boxes, a culture override
''' and a wait that keeps forms painting. The keystroke filters return the character code to keep,
''' or 0 to drop the key. parseTBnumeric depends on DecimalSeparator being set first. askFor, notify
''' and askForSave all go through the private dialog wrapper, and WithinLimits builds its message
''' with rangeCheck.
''' </summary>
Module basUtilities

    Private sDecimalSeparator As String  'IFR System determined at launch; used in parseTBnumeric()
    Public Property DecimalSeparator() As String
        Get
            Return sDecimalSeparator
        End Get
        Set(value As String)
            sDecimalSeparator = value
        End Set
    End Property

	'Module-level Sub/Functions
    Function extractProjectName(ByRef Y As String) As String

        Dim i As Integer
        Dim Z As String

        ' Returns the last path segment with everything from its first dot removed, e.g.
        ' "C:\proj\my.sat.xml" gives "my"; Y itself is not changed.
        Z = Trim(Y)
        If Z = "" Then
            extractProjectName = ""
            Exit Function
        End If

        ' Drops everything up to each backslash or slash in turn, so only the last path segment
        ' remains. The last character is never tested, so a trailing separator stays.
        i = 1
        Do
            If Mid(Z, i, 1) = "\" Or Mid(Z, i, 1) = "/" Then
                Z = Right(Z, Len(Z) - i)
                i = 1
            Else
                i = i + 1
            End If
        Loop While (i < Len(Z))

        ' Scanning back from the end, each dot found cuts the string there, so the surviving cut
        ' is at the first dot; position 1 is never tested, so ".abc" stays whole.
        i = Len(Z)
        Do
            If Mid(Z, i, 1) = "." Then
                Z = Left(Z, i - 1)
            Else
                i = i - 1
            End If
        Loop While (i > 1)
        extractProjectName = Z

    End Function

    ''' <summary>
    ''' Reads Err.Description, so call it while the error being reported is still current, before
    ''' Err.Clear or another failing call replaces it.
    ''' </summary>
    Public Sub ShowError()

        Dim m As String

        m = "An error occured : " & vbCrLf & vbCrLf & Err.Description & vbCrLf

        Beep()
        MsgBox(m, vbCritical, "Error!")

    End Sub

	Function WithinLimits(ByRef variableName As String, ByRef X As Double, ByRef min As Double, ByRef max As Double) As Boolean

        Dim Y As String

        Dim r As tRange

        r.min = min : r.max = max
        Y = rangeCheck(variableName, X, r)

        If Y <> "" Then
            MsgBox(Y, vbCritical, "Error!")
            WithinLimits = False
        Else
            WithinLimits = True
        End If

    End Function
	
	''' <summary>
	''' Bounds are inclusive and "" means in range; v = 12 with range 0 to 10 gives "Value 12 is too
	''' big for 'x', the valid range is from 0 to 10."
	''' </summary>
	Function rangeCheck(ByRef valueName As String, ByRef v As Double, ByRef r As tRange) As String
        rangeCheck = ""
        If v >= r.min And v <= r.max Then Exit Function

        If v < r.min Then
			rangeCheck = "Value " & v & " is too small for '" & valueName & "'"
		Else
			rangeCheck = "Value " & v & " is too big for '" & valueName & "'"
		End If
        rangeCheck = rangeCheck & ", the valid range is from " & r.min & " to " & r.max & "."
    End Function

    Function rangeClamp(ByRef v As Double, ByRef r As tRange) As Double
        rangeClamp = v
        ' v = 12 with range 0 to 10 gives 10, v = -3 gives 0, and v = 5 is returned unchanged.
        If v < r.min Then rangeClamp = r.min Else If v > r.max Then rangeClamp = r.max
    End Function

    ''' <summary>
    ''' Finds where the segment from PointIn, inside the rectangle, to PointOut, outside it, meets
    ''' the border; lu holds the smaller X and Y, rl the larger. Y is clipped first and X found by
    ''' similar triangles; if that X is still outside, X is clipped and Y recomputed. Example: box 0
    ''' to 10, PointIn (5, 5), PointOut (25, 15): Y clips to 10 giving X = 15, so X clips to 10 and
    ''' Y = 5 + (5/20)*10 = 7.5.
    ''' </summary>
    Public Function PointInBorder(ByRef PointIn As tSngPos, ByRef PointOut As tSngPos, ByRef lu As tSngPos, ByRef rl As tSngPos) As tSngPos

        Dim p As tSngPos

        If (PointOut.Y < lu.Y Or PointOut.Y > rl.Y) Then
            If (PointOut.Y < lu.Y) Then p.Y = lu.Y
            If (PointOut.Y > rl.Y) Then p.Y = rl.Y
            p.X = PointIn.X + ((Math.Abs(PointIn.Y - p.Y) / Math.Abs(PointIn.Y - PointOut.Y)) * (PointOut.X - PointIn.X))
            If (p.X < lu.X Or p.X > rl.X) Then
                If (p.X < lu.X) Then p.X = lu.X
                If (p.X > rl.X) Then p.X = rl.X
                p.Y = PointIn.Y + ((Math.Abs(PointIn.X - p.X) / Math.Abs(PointIn.X - PointOut.X)) * (PointOut.Y - PointIn.Y))
            End If
        Else
            If (PointOut.X < lu.X) Then p.X = lu.X
            If (PointOut.X > rl.X) Then p.X = rl.X
            p.Y = PointIn.Y + ((Math.Abs(PointIn.X - p.X) / Math.Abs(PointIn.X - PointOut.X)) * (PointOut.Y - PointIn.Y))
        End If

        PointInBorder = p

    End Function


	''' <summary>
	''' Fills list with the satid of each satellite of the constellation and sets numberSats to
	''' their count; list must already have room for that many entries.
	''' </summary>
	Public Sub Get_ListSatCons(ByRef IDCons As Short, ByRef list() As Short, ByRef numberSats As Short)

        Dim SatList() As CSatellite
        Dim i As Short

        SatList = getCon(IDCons).getSats
		numberSats = UBound(SatList) + 1

		If (numberSats = 0) Then Exit Sub
		For i = 0 To numberSats - 1 Step 1
            list(i) = SatList(i).satid
		Next i

	End Sub

	Public Function StringToLonLat(ByRef LonLatString As String, ByRef lonlat1 As tLonLat, ByRef lonlat2 As tLonLat) As Boolean


		' Fixed 14-character columns: first point's lon and lat at 1 and 15, second point's at 29
		' and 43; the second pair is read only when column 29 is non-blank.
		lonlat1.lon = Val(Mid(LonLatString, 1, 14))
		lonlat1.lat = Val(Mid(LonLatString, 15, 14))

		If Trim(Mid(LonLatString, 29, 14)) <> "" Then
			lonlat2.lon = Val(Mid(LonLatString, 29, 14))
			lonlat2.lat = Val(Mid(LonLatString, 43, 14))
		Else
			Return True
		End If

    End Function
    Public Sub Select_Text(ByRef box As TextBox)

        With box
            .SelectionStart = 0
            .SelectionLength = Len(.Text)
        End With

    End Sub
    Function IntegerOnly(ByRef theascii As Short) As Short

        IntegerOnly = 1
        If theascii < 48 Or theascii > 57 Then
            IntegerOnly = 0
            If theascii = 8 Then IntegerOnly = 1
            Exit Function
        End If
    End Function

	Public Function RealOnly(ByRef theascii As Short, ByRef Text As String) As Short

		RealOnly = 1
        If theascii < 48 Or theascii > 57 Then
            RealOnly = 0
            If theascii = 8 Then RealOnly = 1
            If theascii = 46 And InStr(Text, ".") = 0 Then RealOnly = 1
            If theascii = 45 And InStr(Text, "-") = 0 Then RealOnly = 1
            Exit Function
        End If
    End Function

    Public Function nice(ByRef value As Double, Optional ByRef nod As Short = 0) As String

		Dim i As Short

        ' nod > 0 builds "###0." plus nod "#" signs, so at most nod decimals show and trailing
        ' zeros drop; otherwise up to two decimals.
        If nod Then
            TmpStr = "###0."
            For i = 1 To nod Step 1
                TmpStr = TmpStr & "#"
            Next i
            nice = Format(value, TmpStr)
        Else
            nice = Format(value, "###0.##")
		End If

		If Right(nice, 1) = "," Or Right(nice, 1) = "." Then
			nice = Left(nice, Len(nice) - 1)
		End If


	End Function

	Public Function niceFixed(ByRef value As Double, ByRef noc As Short, Optional ByRef nod As Short = 0) As String

		Dim Y As String
		Dim i As Short

        If nod Then
            Dim d As Short = nod
            ' Negative values get one decimal fewer so the minus sign keeps the width: nod = 3
            ' formats 1.5 as "1.500" and -1.5 as "-1.50", five characters each. Results are then
            ' left-padded to noc characters, never shortened.
            If value < 0 Then d = d - 1
            TmpStr = "###0."
            For i = 1 To d Step 1
                TmpStr = TmpStr & "0"
            Next i
            Y = Format(value, TmpStr)
        Else
            Y = Format(value, "###0.##")
        End If

        If Right(Y, 1) = "," Or Right(Y, 1) = "." Then Y = Left(Y, Len(Y) - 1)
        If noc > Len(Y) Then Y = Space(noc - Len(Y)) & Y
        niceFixed = Y

    End Function


	''' <summary>
	''' KeyPress filter returning the code to insert, or 0 to drop the key. Digits and backspace
	''' pass; "-" passes once; "." or "," becomes the first character of DecimalSeparator unless
	''' that separator is already present; "e" or "E" becomes "E" only with bAllowE, non-empty text
	''' and no "E" yet. With "," as separator, typing "." yields ",".
	''' </summary>
	Public Function parseTBnumeric(ByRef tb As TextBox, ByRef ascii As Short, Optional ByRef bAllowE As Boolean = True) As Short

        If ascii < 58 Then
            If ascii < 48 Then
                If ascii = 8 Then parseTBnumeric = ascii
                If ascii = 45 And InStr(tb.Text, "-") = 0 Then parseTBnumeric = ascii
                If (ascii = 46 Or ascii = 44) And InStr(tb.Text, sDecimalSeparator) = 0 Then parseTBnumeric = Asc(sDecimalSeparator)
            Else
                parseTBnumeric = ascii
            End If
        ElseIf bAllowE And (ascii = 69 Or ascii = 101) Then
            If InStr(tb.Text, "E") = 0 And Len(tb.Text) > 0 Then parseTBnumeric = 69 '"E" or "e"
        End If

    End Function

    Public Function FileExists(ByRef file As String) As Boolean
        ' returns true if the given file exists and false otherwise
        On Error Resume Next
        Dim tmpVal As Integer
        ' GetAttr raises for a missing path, which On Error Resume Next leaves in Err.Number; &H10
        ' is the directory attribute, so folders report False. An empty name returns False without
        ' a call.
        If Len(file) > 0 Then
            tmpVal = GetAttr(file) 'Test existance of the file
            FileExists = (Err.Number = 0) And ((tmpVal And &H10) = 0)
            Err.Clear()
        End If
    End Function

    Private Function dialog(ByRef reason As String, ByRef dlgCaption As String, ByRef dlgControls As Short) As Short

        Dim iRetVal As Short

        iRetVal = -1
        iRetVal = MsgBox(reason, dlgControls, dlgCaption)
        dialog = iRetVal

    End Function

    Public Function askFor(ByRef reason As String, Optional ByRef dlgCaption As String = "Question...", Optional ByRef dlgCtrlButtons As Short = MsgBoxStyle.YesNo, Optional ByRef dlgCtrlIcon As Short = MsgBoxStyle.Question, Optional ByRef disable As Boolean = False) As Boolean

        ' With disable set no box appears and the result is False; any answer but Yes, such as
        ' Cancel when those buttons are passed, also gives False.
        If disable Then Exit Function

        Select Case dialog(reason, dlgCaption, dlgCtrlButtons Or dlgCtrlIcon)

            Case MsgBoxResult.Yes : askFor = True
            Case MsgBoxResult.No : askFor = False

        End Select

    End Function

    Public Function notify(ByRef reason As String, Optional ByRef dlgCaption As String = "Message...", Optional ByRef dlgCtrlButtons As Short = MsgBoxStyle.OKOnly, Optional ByRef dlgCtrlIcon As Short = MsgBoxStyle.Exclamation, Optional ByRef disable As Boolean = False) As Boolean
        If disable Then Exit Function
        dialog(reason, dlgCaption, dlgCtrlButtons Or dlgCtrlIcon)
        notify = True
    End Function

    Public Function askForSave(ByRef reason As String, Optional ByRef dlgCaption As String = "Save?") As Boolean

        Dim Y = reason + vbCrLf + "Do you want to save your data?"
        Return askFor(Y, dlgCaption)

    End Function

    ''' <summary>
    ''' Makes "." the decimal separator of this program's culture, whatever the system's.
    ''' </summary>
    Public Sub ForceDotForCurrentApplication()
        ' The current culture may be read-only, so a clone is edited and installed; only this
        ' thread's culture changes, and group separators are left alone.
        Dim culture As Globalization.CultureInfo = CType(Threading.Thread.CurrentThread.CurrentCulture.Clone(), Globalization.CultureInfo)
        culture.NumberFormat.NumberDecimalSeparator = "."
        culture.NumberFormat.CurrencyDecimalSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture = culture
    End Sub

    ''' <summary>
    ''' Waits ms milliseconds while the forms keep painting.
    ''' </summary>
    Public Sub hbwait(ByVal ms As Integer)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        ' DoEvents lets queued messages, including user event handlers, run during the wait; the
        ' 10 ms sleep avoids a busy spin, so the wait can run slightly past ms.
        Do While watch.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

End Module
