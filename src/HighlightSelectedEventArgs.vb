''' <summary>
''' Value type pairing two public Dates, startTime and endTime; nothing orders them.
''' </summary>
Public Structure HighlightSelectedEventArgs
	Dim startTime As Date
	Dim endTime As Date
End Structure
