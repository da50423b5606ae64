''' <summary>
''' Value type carrying one public Integer, appIndex; it defaults to zero.
''' </summary>
Public Structure EndTimeNowEventArgs
	Dim appIndex As Integer
End Structure
