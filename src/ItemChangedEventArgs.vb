''' <summary>
''' Value type with two public Integers, appField and appIndex, both defaulting to zero.
''' </summary>
Public Structure ItemChangedEventArgs
	Dim appField As Integer
	Dim appIndex As Integer
End Structure
