Public Enum dvTitleBorderStyle
	None = 0
	FixedSingle = 1
	Fixed3D = 2
End Enum
