''' <summary>
''' Value type carrying one public Integer, scrollValue; it defaults to zero.
''' </summary>
Public Structure ScrollValueChangedEventArgs
	Dim scrollValue As Integer
End Structure
