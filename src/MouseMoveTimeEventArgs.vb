''' <summary>
''' Value type holding a Date, appTime, plus Integer button and shift.
''' </summary>
Public Structure MouseMoveTimeEventArgs
	Dim appTime As Date
	Dim button As Integer
	Dim shift As Integer
End Structure
