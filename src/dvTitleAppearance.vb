Public Enum dvTitleAppearance
	' Options for Daily view when Layout to Time Only is selected
	Flat = 0  ' Make the Time Heading Labels Flat
	ThreeD = 1  ' Make the Time Heading Labels 3-D looking
End Enum
