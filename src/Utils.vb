''' <summary>
''' Shared helpers that turn dates into compact stamp strings and back, test time-of-day overlap,
''' and snap or round times to a minute step. They also reduce colors, fonts and mouse buttons to
''' plain values. The three snap routines translate TimeSnapSize into minutes the same way, with
''' ap1Minute or any unlisted value falling back to 1, and they compare only the hours and minutes
''' of the time of day. PlaceAppInClipboard and GetAppFromClipboard share one named AppDomain data
''' slot, so a put followed by a get in the same application domain returns the stored appointment.
''' </summary>
Class Utils
	''' <summary>
	''' Builds yyyyMMdd from the first date. When isWithTime is True it appends T, the two-digit
	''' hour, minute and second of the second date, and a literal Z, so a time of 9:05:07 adds
	''' T090507Z. With no As clause, the result comes back as Object.
	''' </summary>
	Friend Overloads Shared Function GetDTStamp(ByVal dSourceForDate As Date, ByVal dSourceForTime As Date, ByVal isWithTime As Boolean) 
		'RETURNS THE PURE STAMP REQUIRED FOR OUTLOOK AS AN OBJECT
		
		Dim DTStamp As String
		Dim tempDT As String
		
        tempDT = dSourceForDate.Year.ToString()
        tempDT = tempDT + (dSourceForDate.Month).ToString("00")
        tempDT = tempDT + dSourceForDate.Day.ToString("00")
        DTStamp = tempDT
        If isWithTime = True Then
            DTStamp = tempDT + "T" + dSourceForTime.Hour.ToString("00") + dSourceForTime.Minute.ToString("00") + dSourceForTime.Second.ToString("00") + "Z"
        End IF
       Return DTStamp
		
	End Function
	
	''' <summary>
	''' Reverses GetDTStamp: the date comes from the first eight characters, and hour, minute and
	''' second from indices 9 to 14 when index 8 is T; anything after that, such as a trailing Z, is
	''' ignored.
	''' </summary>
	Friend Overloads Shared Function GetDateTimeFromDTStamp(ByVal sDTStamp As String) As Date
		
		Dim dtTemp As Date
		' MinValue is returned for input under eight characters, for non-numeric date parts, or
		' for an invalid date such as month 13, whose exception is swallowed by the Catch below.
		dtTemp = Date.MinValue
		
		
		If sDTStamp.Length > 7 Then
			
			Try
                Dim sDay, sMonth, sYear As String
				
				
				sYear = sDTStamp.Substring(0, 4)
				sMonth = sDTStamp.Substring(4, 2)
				sDay = sDTStamp.Substring(6, 2)
				
				If sMonth.Substring(0, 1) = "0" Then
					sMonth = sMonth.Substring(1, 1)
				End If
				
				If sDay.Substring(0, 1) = "0" Then
					sDay = sDay.Substring(1, 1)
				End If
				If IsNumeric(sYear) = True And IsNumeric(sMonth) = True And IsNumeric(sDay) = True Then
					
					dtTemp = New Date(Convert.ToInt32( sYear), Convert.ToInt32( sMonth), Convert.ToInt32( sDay), 0, 0, 0)
					
					' A length above 14 keeps Substring(13, 2) in range.
					If sDTStamp.Length > 14 Then
						If sDTStamp.Substring(8, 1) = "T" Then
                            Dim sHour, sMinute, sSecond As String
							sHour = sDTStamp.Substring(9, 2)
							sMinute = sDTStamp.Substring(11, 2)
							sSecond = sDTStamp.Substring(13, 2)
							
							If sHour.Substring(0, 1) = "0" Then
								sHour = sHour.Substring(1, 1)
							End If
							If sMinute.Substring(0, 1) = "0" Then
								sMinute = sMinute.Substring(1, 1)
							End If
							If sSecond.Substring(0, 1) = "0" Then
								sSecond = sSecond.Substring(1, 1)
							End If
							
							' If any time part is not numeric, the parsed date at midnight is
							' returned.
							If IsNumeric(sHour) = True And IsNumeric(sMinute) = True And IsNumeric(sSecond) = True Then
                                dtTemp = dtTemp.AddHours(Convert.ToInt32(sHour))
                                dtTemp = dtTemp.AddMinutes(Convert.ToInt32(sMinute))
                                dtTemp = dtTemp.AddSeconds(Convert.ToInt32(sSecond))
							End If
							
						End If
					End If
				
				End If
			Catch
			End Try
			
		End If
		
		Return dtTemp
	End Function
	
	
	Friend Shared iMouseY As Integer
	
	Friend Enum AreaCodes
		Control = 0
		DayViewPanel1 = 1
		DayViewPanel2 = 2
	End Enum
	''' <summary>
	''' Compares only TimeOfDay, so date parts are ignored, and ranges are half-open. For example,
	''' 9:00-10:00 against 10:00-11:00 fails every clause and gives False, while 9:30-10:30 against
	''' 10:00-11:00 matches the second clause and gives True.
	''' </summary>
	Friend Overloads Shared Function IsOverlappingTimes(ByVal d1StartTime As Date, ByVal d1EndTime As Date, ByVal d2StartTime As Date, ByVal d2EndTime As Date) As Boolean
		Dim returnBool As Boolean = False
		
		
		If (d1StartTime.TimeOfDay >= d2StartTime.TimeOfDay And d1StartTime.TimeOfDay < d2EndTime.TimeOfDay) Or (d1EndTime.TimeOfDay > d2StartTime.TimeOfDay And d1EndTime.TimeOfDay <= d2EndTime.TimeOfDay) Or (d2StartTime.TimeOfDay >= d1StartTime.TimeOfDay And d2StartTime.TimeOfDay < d1EndTime.TimeOfDay) Or (d2EndTime.TimeOfDay > d1StartTime.TimeOfDay And d2EndTime.TimeOfDay <= d1EndTime.TimeOfDay) Then
			returnBool = True
		End If
		
		Return returnBool
		
	End Function
	
	''' <summary>
	''' Uses a named AppDomain data slot, not the system clipboard, so only code in the same
	''' application domain can read it; each call replaces the previous entry.
	''' </summary>
	Friend Shared Sub PlaceAppInClipboard(ByRef objAppointment As Appointment)
		
		AppDomain.CurrentDomain.SetData("Appointment", objAppointment)
		
	End Sub
	
	Friend Shared Function GetAppFromClipboard() As Appointment
		
		' Returns Nothing until something has been placed; the Object result is implicitly
		' converted to Appointment.
		Return AppDomain.CurrentDomain.GetData("Appointment")
		
	End Function
	
	''' <summary>
	''' A known color gives its name, such as Red. Any other color gives its signed ARGB integer as
	''' text, so opaque red built with FromArgb yields -65536.
	''' </summary>
	Friend Shared Function GetColorName(ByVal colSource As Color) As String
		
		If colSource.IsKnownColor = True Then
			Return colSource.ToKnownColor.ToString()
		Else
			Return colSource.ToArgb.ToString()
		End If
		
	End Function
	
	Friend Shared Function GetButtonValue(ByVal sysButton As MouseButtons) As Integer
		' Left gives 1 and Right gives 2; Middle, None, combined buttons or any other value give
		' 4.
		Return CType(IIf(sysButton = MouseButtons.Left, 1, IIf(sysButton = MouseButtons.Right, 2, 4)), Integer)
	End Function
	
	''' <summary>
	''' Returns False when the two times of day are less than one step apart, with seconds ignored.
	''' With a 15-minute step, 9:10 against 9:20 differs by 10 and gives False, while 9:00 against
	''' 9:15 gives True.
	''' </summary>
	Friend Overloads Shared Function [CheckTimeSnap](ByVal time1 As Date, ByVal time2 As Date, ByVal timeSnap As TimeSnapSize) As Boolean
		Dim returnBool As Boolean
		returnBool = True
		Dim TimeDifference As Integer
		TimeDifference = 1
		
		Dim time1TimeSpan As TimeSpan
		Dim time2TimeSpan As TimeSpan
		
		time1TimeSpan = time1.TimeOfDay
		time2TimeSpan = time2.TimeOfDay
		
		Select Case timeSnap
			Case TimeSnapSize.ap5Minutes
				TimeDifference = 5
			Case TimeSnapSize.ap10Minutes
				TimeDifference = 10
			Case TimeSnapSize.ap15Minutes
				TimeDifference = 15
			Case TimeSnapSize.ap30Minutes
				TimeDifference = 30
			Case TimeSnapSize.ap60Minutes
				TimeDifference = 60
		End Select
		
		If Math.Abs(time1TimeSpan.Hours * 60 + time1TimeSpan.Minutes - time2TimeSpan.Hours * 60 - time2TimeSpan.Minutes) < TimeDifference Then
			returnBool = False
		End If
		
		Return returnBool
		
	End Function
	
	''' <summary>
	''' Moves time1 toward time2 by whole steps, leaving the remainder of their minute difference;
	''' differences smaller than a step return time1 unchanged. With a 15-minute step and time2 at
	''' 9:00, a time1 of 9:37 differs by 37, which is two steps, giving 9:07. A time1 of 8:20
	''' differs by -40, which truncates to -2 steps, giving 8:50.
	''' </summary>
	Friend Overloads Shared Function [SetNewTimeByTimeSnap](ByVal time1 As Date, ByVal time2 As Date, ByVal timeSnap As TimeSnapSize) As Date
		Dim returnDate As Date = time1
		Dim TimeDifference As Integer
		TimeDifference = 1
		
		Dim time1TimeSpan As TimeSpan
		Dim time2TimeSpan As TimeSpan
		
		time1TimeSpan = time1.TimeOfDay
		time2TimeSpan = time2.TimeOfDay
		
		Select Case timeSnap
			Case TimeSnapSize.ap5Minutes
				TimeDifference = 5
			Case TimeSnapSize.ap10Minutes
				TimeDifference = 10
			Case TimeSnapSize.ap15Minutes
				TimeDifference = 15
			Case TimeSnapSize.ap30Minutes
				TimeDifference = 30
			Case TimeSnapSize.ap60Minutes
				TimeDifference = 60
		End Select
		
		If Math.Abs(time1TimeSpan.Hours * 60 + time1TimeSpan.Minutes - time2TimeSpan.Hours * 60 - time2TimeSpan.Minutes) >= TimeDifference Then
			
			Dim iTotal As Integer
			iTotal = CType(Math.Truncate((time1TimeSpan.Hours * 60 + time1TimeSpan.Minutes - time2TimeSpan.Hours * 60 - time2TimeSpan.Minutes) / TimeDifference), Integer)
			
			returnDate = time1.AddMinutes((- iTotal) * TimeDifference)
		End If
		
		Return returnDate
		
	End Function
	
	''' <summary>
	''' Gives the font name, size and style letters B, I, S and U in that order, for example Arial
	''' 10 BI. A plain font leaves a trailing space, and the size follows the current culture's
	''' number format.
	''' </summary>
	Friend Shared Function GetFontInfo(ByVal objFont As Font) As String
		' Font Info to string
		
		Dim NewFontInfo As String
		
		NewFontInfo = ""
		If objFont.Bold = True Then NewFontInfo = "B"
		If objFont.Italic = True Then NewFontInfo = NewFontInfo & "I"
		If objFont.Strikeout = True Then NewFontInfo = NewFontInfo & "S"
		If objFont.Underline = True Then NewFontInfo = NewFontInfo & "U"
		
		Return objFont.Name & " " & objFont.Size.ToString & " " & NewFontInfo
		
	End Function
	
	''' <summary>
	''' Rounds the minute to the nearest step multiple, with exact halves rounding up, and keeps the
	''' seconds. With a 15-minute step, 9:07 has fraction 0.467 and becomes 9:00, and 9:08 becomes
	''' 9:15. A time of 9:53 becomes 10:00 because AddMinutes carries into the hour.
	''' </summary>
	Friend Shared Function RoundTimeToTimeSnap(ByVal time1 As Date, ByVal timeSnap As TimeSnapSize) As Date
		Dim returnDate As Date = time1
		Dim TimeDifference As Integer
		TimeDifference = 1
		
		Dim time1TimeSpan As TimeSpan
		
		time1TimeSpan = time1.TimeOfDay
		
		Dim secondValue As Double
		
		Select Case timeSnap
			Case TimeSnapSize.ap5Minutes
				TimeDifference = 5
			Case TimeSnapSize.ap10Minutes
				TimeDifference = 10
			Case TimeSnapSize.ap15Minutes
				TimeDifference = 15
			Case TimeSnapSize.ap30Minutes
				TimeDifference = 30
			Case TimeSnapSize.ap60Minutes
				TimeDifference = 60
		End Select
		
		' Minutes already on a step boundary leave the time untouched.
		If time1TimeSpan.Minutes / TimeDifference <> Math.Truncate(time1TimeSpan.Minutes / TimeDifference) Then
			
			secondValue = time1TimeSpan.Minutes / TimeDifference - Math.Truncate(time1TimeSpan.Minutes / TimeDifference)
			If secondValue < 0.5 Then
				' Round Down
				returnDate = time1.AddMinutes(- time1.Minute + (Math.Truncate(time1TimeSpan.Minutes / TimeDifference)) * TimeDifference)
			Else
				' Round up
				returnDate = time1.AddMinutes(- time1.Minute + (Math.Truncate(time1TimeSpan.Minutes / TimeDifference) + 1) * TimeDifference)
			End If
		End If
		
		Return returnDate
	End Function
End Class
