Imports FileSieve.Common
Imports FileSieve.Collections
Imports System.IO
Imports BiQubic.Suite.Core
Namespace Core.Methods
Public Class Words

#Region "Initialisation"
    Friend Shared Name As String = "Words"
    Friend Shared Settings As WordsSettings = New WordsSettings

    Public Shared Sub Initialise()

    End Sub

    Public Shared Sub Finalise()

    End Sub
#End Region

    ''' <summary>
    ''' Splits the name on space, comma, period, colon and "!", and drops empty pieces. When the
    ''' extension is included, it becomes a word of its own.
    ''' </summary>
    Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
        Dim ReturnLocation As String = ""
        Dim wFilename As String

        wFilename = Path.GetFileNameWithoutExtension(pItem.File)
        Dim PastTotalWords As Integer
        If Settings._IncludeExtension = True Then wFilename = pItem.File
        Dim singleWords As String() = wFilename.Split(" ,.:!".ToCharArray)
        singleWords = BiQubic.Suite.Core.String.RemoveEmptyElementsFromStringArray(singleWords)
        ' A name with fewer words than FirstWord, or none, goes to the catch-all directory.
        If singleWords.Length < Settings._FirstWord Then Return Settings._CatchAllDirectory

        If Settings._TotalWords = 1 Then
            ReturnLocation = singleWords(Settings._FirstWord - 1)
        Else
            ' TotalWords words from FirstWord on, or the words up to the name's end where fewer are
            ' left: PastTotalWords is the position of the last word used.
            PastTotalWords = Math.Min(Settings._FirstWord - 1 + Settings._TotalWords, singleWords.Length)
            ' Each word is prefixed with a space, and the first one is dropped. For example, "a b c
            ' d" with FirstWord 2 and TotalWords 2 gives "b c".
            For i As Integer = Settings._FirstWord - 1 To PastTotalWords - 1
                ReturnLocation &= " " & singleWords(i)
            Next
            ReturnLocation = ReturnLocation.Substring(1)
        End If

        If Settings._TrimCharacters.Length > 0 Then
            ReturnLocation = ReturnLocation.Trim(Settings._TrimCharacters.ToCharArray)
        End If

        If Settings._TrimSpaces = True Then ReturnLocation = ReturnLocation.Trim
        Return ReturnLocation
    End Function

End Class
End Namespace
