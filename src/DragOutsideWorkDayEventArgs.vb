''' <summary>
''' Value type carrying one public Integer, appIndex; it defaults to zero.
''' </summary>
Public Structure DragOutsideWorkDayEventArgs
	Dim appIndex As Integer
End Structure
