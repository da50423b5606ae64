Imports System.Exception

''' <summary>
''' Holds one Exception reference in ex, which is Nothing until assigned.
''' </summary>
Public Structure ErrorRaisedEventArgs
	Dim ex As Exception
End Structure
