Partial Public Class CFDataTWraw

	'
	' Definitionen
	'
	Public Const ROW_LENGTH As Integer = 6 + 6 + 1

	'
	' Member-Attribute
	'
    Public Shared dicValuesRaw(,) As Object

	'
	' Member-Methoden
	'

End Class
