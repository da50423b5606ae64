''' <summary>
''' Snap steps whose numeric values equal their minute counts, mirroring TimeSnapSize.
''' </summary>
Public Enum MarkerTimeSnapSize
	ap1Minute = 1
	ap5Minutes = 5
	ap10Minutes = 10
	ap15Minutes = 15
	ap30Minutes = 30
	ap60Minutes = 60
End Enum
