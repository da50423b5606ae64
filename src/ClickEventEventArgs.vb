''' <summary>
''' Value type whose single public field, appTime, holds one Date.
''' </summary>
Public Structure ClickEventEventArgs
	Dim appTime As Date
End Structure
