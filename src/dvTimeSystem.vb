Public Enum dvTimeSystem
	Hour24 = 0
	Hour12 = 1
End Enum
