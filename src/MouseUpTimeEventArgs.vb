''' <summary>
''' Value type holding a Date, appTime, plus Integer button and shift.
''' </summary>
Public Structure MouseUpTimeEventArgs
	Dim appTime As Date
	Dim button As Integer
	Dim shift As Integer
End Structure
