''' <summary>
''' Value type whose single public field, appTime, holds one Date.
''' </summary>
Public Structure DblClickEventArgs
	Dim appTime As Date
End Structure
