Public Enum dvAppTitle
	aptNone = 0
	aptTitleString = 1
	aptTextLine1 = 2
End Enum
