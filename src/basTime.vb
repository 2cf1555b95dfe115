' Converts between a day count whose zero is 1 Jan 1950 00:00 and calendar fields in
' tUniversalTime, then parses and formats date/time strings. The two converters are inverses built
' on the same cumulative month table and 4-year cycle counted from 1900. Under that cycle every
' fourth year from 1900 is a leap year. Update_Date and GetDate run the day count through
' Convert_CNESJulian_Gregorian and DateSerial/TimeSerial to display or return text. cnvDate and
' isTime turn user-entered strings into a tUniversalTime.
Option Strict Off
Option Explicit On
Module basTime
	
	' -------------------------------------------------------------------------------
	' Convert CNES Julian Date to Gregorian Date
	' -------------------------------------------------------------------------------
	Public Sub Convert_CNESJulian_Gregorian(ByRef dblCNESJulian As Double, ByRef udtGregorian As tUniversalTime)
		
		
		Dim daybis As Double
		Dim jour_secondes As Double
		Dim intNumberOf4YearPeriods As Short
		Dim j As Double
		Dim NumberOfLeapYears As Double
		Dim LeftOvers As Double
		
		Dim NumberOfNonLeapYears As Double
		Dim intMonths(13) As Short
		Dim lngDaysSinceNewYear As Double
		
		Dim temp As Double
		
		
		
		' Cumulative days before each month in a common year. Entry 13 closes December and stops
		' the month search.
		intMonths(1) = 0
		intMonths(2) = 31
		intMonths(3) = 59
		intMonths(4) = 90
		intMonths(5) = 120
		intMonths(6) = 151
		intMonths(7) = 181
		intMonths(8) = 212
		intMonths(9) = 243
		intMonths(10) = 273
		intMonths(11) = 304
		intMonths(12) = 334
		intMonths(13) = 365
		
		' 1-based day number counted from 1 Jan 1900 on the 4-year cycle.
		daybis = Int(dblCNESJulian) + 18263 + 1
		' The time of day is taken from the fractional part only, before the date arithmetic.
		udtGregorian.wHour = Int(Frac(dblCNESJulian) * 24)
		udtGregorian.wMinute = Int(Frac(Frac(dblCNESJulian) * 24) * 60)
		udtGregorian.wSecond = Frac(Frac(Frac(dblCNESJulian) * 24) * 60) * 60
		
		' A seconds value of 60 carries into minutes and then hours. The carry stops at the hour
		' field.
		If udtGregorian.wSecond = 60 Then
			udtGregorian.wSecond = 0
			udtGregorian.wMinute = udtGregorian.wMinute + 1
			If udtGregorian.wMinute = 60 Then
				udtGregorian.wMinute = 0
				udtGregorian.wHour = udtGregorian.wHour + 1
			End If
		End If
		
		' Example: input 0.5 gives daybis 18264, year Int(18263/365.25)+1900 = 1950 and hour 12.
		udtGregorian.wYear = Int((daybis - 1) / 365.25) + 1900
		If (udtGregorian.wYear - 1900) Mod 4 <> 0 Then
			' Removes whole 4-year blocks, the common years since the last leap year, and the
			' extra leap day. For 1950: 18264 - 17532 - 730 - 1 = 1, so 1 Jan.
			lngDaysSinceNewYear = daybis - (((udtGregorian.wYear - 1900) \ 4) * 4 * 365.25) - (((udtGregorian.wYear - 1900) Mod 4) * 365) - 1
		Else
			lngDaysSinceNewYear = daybis - (((udtGregorian.wYear - 1900) \ 4) * 4) * 365.25
		End If
		
		udtGregorian.wMonth = 1
		' Advances until the cumulative start of the month reaches the day of year, then steps
		' back one month.
		Do 
			udtGregorian.wMonth = udtGregorian.wMonth + 1
		Loop Until (lngDaysSinceNewYear - intMonths(udtGregorian.wMonth) <= 0 Or udtGregorian.wMonth = 13)
		
		udtGregorian.wMonth = udtGregorian.wMonth - 1
		
		udtGregorian.wDay = Int(lngDaysSinceNewYear - intMonths(udtGregorian.wMonth))
		
		' In a leap year, dates from March on include the extra day, so one is removed. If that
		' lands on day 0, the last day of the previous month is used instead.
		If (((udtGregorian.wYear - &H76C) Mod 4 = 0) And udtGregorian.wMonth >= 3) Then
			udtGregorian.wDay = udtGregorian.wDay - 1
			If udtGregorian.wDay = 0 Then
				udtGregorian.wMonth = udtGregorian.wMonth - 1
				If udtGregorian.wMonth = 2 Then
					udtGregorian.wDay = Int(lngDaysSinceNewYear - intMonths(udtGregorian.wMonth))
				Else
					udtGregorian.wDay = Int(lngDaysSinceNewYear - intMonths(udtGregorian.wMonth)) - 1
				End If
			End If
		End If
		
		' VB Mod keeps the sign, so days before 1950 give values from -6 to 0.
		udtGregorian.wDayOfWeek = Int(dblCNESJulian) Mod 7
		
		
		
	End Sub
	
	' -------------------------------------------------------------------------------
	' Converts Gregorian Date to CNES Julian Date
	' -------------------------------------------------------------------------------
	Public Function Convert_Gregorian_CNESJulian(ByRef udtGregorian As tUniversalTime) As Double
		
		
		Dim NumberOf4YearPeriods As Double
		Dim intMonths(13) As Short
		Dim dblJulianTime As Double
		
		intMonths(1) = 0
		intMonths(2) = 31
		intMonths(3) = 59
		intMonths(4) = 90
		intMonths(5) = 120
		intMonths(6) = 151
		intMonths(7) = 181
		intMonths(8) = 212
		intMonths(9) = 243
		intMonths(10) = 273
		intMonths(11) = 304
		intMonths(12) = 334
		intMonths(13) = 365
		
		
		
		' 1461 days per 4-year block. Within a block, leap years add a day only from March, and
		' later years add the leap day once.
		NumberOf4YearPeriods = ((udtGregorian.wYear - 1900) \ 4)
		dblJulianTime = (1461 * NumberOf4YearPeriods)
		dblJulianTime = dblJulianTime + intMonths(udtGregorian.wMonth)
		dblJulianTime = dblJulianTime + udtGregorian.wDay - 1 - 18263
		
		
		
		If (udtGregorian.wYear - 1900) Mod 4 <> 0 Then
			dblJulianTime = dblJulianTime + 365 * ((udtGregorian.wYear - 1900) Mod 4) + 1
		Else
			If udtGregorian.wMonth >= 3 Then
				dblJulianTime = dblJulianTime + 1
			End If
		End If
		
		' Example: 1 Jan 1950 12:00:00 gives -731 + 730 + 1 = 0 days plus 12/24, which is 0.5, the
		' inverse of the conversion above.
		Convert_Gregorian_CNESJulian = (udtGregorian.wSecond / 60 + udtGregorian.wMinute) / 60 + udtGregorian.wHour
		Convert_Gregorian_CNESJulian = Convert_Gregorian_CNESJulian / 24 + dblJulianTime
		
	End Function
	
	' -------------------------------------------------------------------------------
	' Expects TimeString hh:mm:ss
	' Checks if TimeString is a Gregorian Time
	' -------------------------------------------------------------------------------
	Public Function isTime(ByRef timeString_Renamed As String) As Boolean
		Dim t As Date
		' Any error from TimeValue sends control to the handler, so the result is False rather
		' than an exception.
		On Error GoTo Error_Time
		isTime = True
		t = TimeValue(timeString_Renamed)
		Exit Function
		
Error_Time: 
		isTime = False
	End Function
	
	' -------------------------------------------------------------------------------
	' Expects valid Date and Time Strings hh:mm:ss dd.mm.yyyy or mm/dd/yyyy
	' Converts Date Time String to a tUniversalTime structure
	' -------------------------------------------------------------------------------
	Public Function cnvDate(ByRef dateString_Renamed As String, ByRef timeString_Renamed As String) As tUniversalTime
		
		' dateString is ByRef, so the caller's string is replaced by its normalized CDate text.
		dateString_Renamed = CStr(CDate(dateString_Renamed))
		' Only a message is shown for an invalid time. The CDate calls below still run and raise
		' for an unparseable string.
		If Not isTime(timeString_Renamed) Then
			MsgBox("basISL:cnvDate   --   time input is invalid")
		End If
		
		cnvDate.wDay = DatePart(Microsoft.VisualBasic.DateInterval.Day, CDate(dateString_Renamed))
		cnvDate.wMonth = DatePart(Microsoft.VisualBasic.DateInterval.Month, CDate(dateString_Renamed))
		cnvDate.wYear = DatePart(Microsoft.VisualBasic.DateInterval.Year, CDate(dateString_Renamed))
		cnvDate.wSecond = DatePart(Microsoft.VisualBasic.DateInterval.Second, CDate(timeString_Renamed))
		cnvDate.wMinute = DatePart(Microsoft.VisualBasic.DateInterval.Minute, CDate(timeString_Renamed))
		cnvDate.wHour = DatePart(Microsoft.VisualBasic.DateInterval.Hour, CDate(timeString_Renamed))
		
	End Function
	
	' -------------------------------------------------------------------------------
	' Converts the simulation time (CNES Julian days) to Gregorian Date and Time
	' and shows it on the main form
	' -------------------------------------------------------------------------------
	Public Sub Update_Date(ByRef dblCNESJulianNow As Double)
		Dim d As Date
		Dim t As Date
		Dim udtGregorian As tUniversalTime
		
		' The label text depends on the current culture's Date format through CStr.
		Convert_CNESJulian_Gregorian(dblCNESJulianNow, udtGregorian)
		
		d = DateSerial(udtGregorian.wYear, udtGregorian.wMonth, udtGregorian.wDay)
		t = TimeSerial(udtGregorian.wHour, udtGregorian.wMinute, udtGregorian.wSecond)
		
		frmMain.lblDate.Text = " " & CStr(d) & " " & CStr(t)
		
	End Sub
	
	Public Function GetDate(ByRef dblCNESJulianTime As Double) As String
		Dim d As Date
		Dim t As Date
		Dim udtGregorian As tUniversalTime
		Dim dblCNESJulianNow As Double
		
		' Rounding to 1e-7 day (about 8.6 ms) pulls values lying a hair below a whole second up to
		' it before the fields are split.
		dblCNESJulianNow = System.Math.Round(dblCNESJulianTime, 7)
		
		Convert_CNESJulian_Gregorian(dblCNESJulianNow, udtGregorian)
		
		d = DateSerial(udtGregorian.wYear, udtGregorian.wMonth, udtGregorian.wDay)
		t = TimeSerial(udtGregorian.wHour, udtGregorian.wMinute, udtGregorian.wSecond)
		
		GetDate = CStr(d) & "  " & CStr(t)
	End Function
End Module
