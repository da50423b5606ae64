Public Enum dvScrollAppearance
	' Options for Daily view when Layout to Time Only is selected will to TimeScroll Bars are setting something
	sbFlat = 0  ' Make the scroll bars Flat
	sbThreeD = 1  ' Make the scroll areas 3-D looking
End Enum
