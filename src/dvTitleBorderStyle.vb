Public Enum dvTitleBorderStyle
	None = 0
	FixedSingle = 1
End Enum
