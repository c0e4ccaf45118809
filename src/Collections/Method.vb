' Holds descriptive data for one method: text fields, a MethodPool type, a support flag, a tag and
' timestamps.
Imports FileSieve.Core

Namespace Collections
	Public Class Method
		Public Title As String = ""
		Public Description As String = ""
		Public Type As MethodPool.MethodType
		Public Supported As Boolean = True
		Public Tag As Object
		Public Version As String = ""
		Public Author As String = ""
		Public Created, Modified As DateTime
	End Class
End Namespace
