' Carries one file through processing: its full path, separate folder and name, a destination, and
' an overwrite rule that defaults to Rename.
Imports FileSieve.Core.Enumerations

Namespace Collections
	Public Class ProcessItem
		Public PathAndFile As String
		Public Path, File As String
		Public DestinationRoot, DestinationFilename As String
		Public OverwriteRule As OverwriteRule = OverwriteRule.Rename
		Public Sub New()
		End Sub
		Public Sub New(ByVal pathAndFile As String, ByVal path As String, ByVal file As String)
			Me.PathAndFile = pathAndFile
			Me.Path = path
			Me.File = file
		End Sub
	End Class
End Namespace
