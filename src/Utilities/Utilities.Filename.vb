' Wraps System.IO.Path extension handling so that a trailing segment that contains a space counts
' as part of the name, not as an extension.
Namespace Utilities
Class Filename
    ''' <summary>
    ''' "Report v1.2 final" with "txt" gives "Report v1.2 final.txt" and does not replace ".2
    ''' final".
    ''' </summary>
    Friend Shared Function ChangeExtension(ByVal path As String, ByVal extension As String) As String

        Dim original = System.IO.Path.GetExtension(path)

        If extension.StartsWith(".") = False Then extension = "." & extension
        If original.Contains(" ") = False Then
            Return System.IO.Path.ChangeExtension(path, extension)
        Else
            Return path & extension
        End If

    End Function
    Friend Shared Function GetExtension(ByVal path As String) As String
        Dim original = System.IO.Path.GetExtension(path)

        If original.Contains(" ") Then
            Return ""
        Else
            Return original
        End If
    End Function
    ''' <summary>
    ''' Returns only the file name, without its directory: "photo.jpg" with "(2)" becomes "photo
    ''' (2).jpg".
    ''' </summary>
    Friend Shared Function RenameViaAppend(ByVal Filename As String, ByVal Append As String) As String

        Dim sFile As String = System.IO.Path.GetFileNameWithoutExtension(Filename) & " ?"
        sFile &= System.IO.Path.GetExtension(Filename)
        Return sFile.Replace("?", Append)

    End Function
End Class
End Namespace
