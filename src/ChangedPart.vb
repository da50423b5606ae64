''' <summary>
''' StartTime (1) and EndTime (2) are separate bits, so StartAndEndTime (3) equals StartTime Or
''' EndTime.
''' </summary>
Public Enum ChangedPart
	StartTime = 1
	EndTime = 2
	StartAndEndTime = 3
End Enum
