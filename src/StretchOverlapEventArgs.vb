''' <summary>
''' Value type carrying one public Integer, appIndex; it defaults to zero.
''' </summary>
Public Structure StretchOverlapEventArgs
	Dim appIndex As Integer
End Structure
