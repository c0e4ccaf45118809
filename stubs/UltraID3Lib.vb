' Stand-in for the UltraID3Lib tag reader (HundredMilesSoftware.UltraID3Lib), which can't be had:
' only the members FileSieve calls, with the reading handed to TagLibSharp.
Namespace HundredMilesSoftware.UltraID3Lib
    ''' <summary>
    ''' Holds the tag values of the file last read. Year, TrackNum and TrackCount have no value
    ''' (an empty ToString) when the tag has none.
    ''' </summary>
    Public Class UltraID3
        Public Property Title As String = ""
        Public Property Album As String = ""
        Public Property Artist As String = ""
        Public Property Genre As String = ""
        Public Property Year As Integer?
        Public Property TrackNum As Integer?
        Public Property TrackCount As Integer?

        ''' <summary>
        ''' A file with no tag, or that TagLib cannot read as audio, leaves every value empty.
        ''' </summary>
        Public Sub Read(ByVal path As String)
            Title = ""
            Album = ""
            Artist = ""
            Genre = ""
            Year = Nothing
            TrackNum = Nothing
            TrackCount = Nothing
            Try
                Using AudioFile As TagLib.File = TagLib.File.Create(path)
                    Dim Tag As TagLib.Tag = AudioFile.Tag
                    Title = If(Tag.Title, "")
                    Album = If(Tag.Album, "")
                    Artist = If(Tag.JoinedPerformers, "")
                    Genre = If(Tag.JoinedGenres, "")
                    ' TagLib gives 0 for a number the tag lacks.
                    If Tag.Year > 0 Then Year = CInt(Tag.Year)
                    If Tag.Track > 0 Then TrackNum = CInt(Tag.Track)
                    If Tag.TrackCount > 0 Then TrackCount = CInt(Tag.TrackCount)
                End Using
            Catch ex As TagLib.UnsupportedFormatException
            Catch ex As TagLib.CorruptFileException
            End Try
        End Sub
    End Class
End Namespace
