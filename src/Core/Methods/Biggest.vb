' Accepts an item only when it is the largest file, by byte length, among the files matching the
' Extension pattern under the item's own folder. ProcessItem lists and measures those files again
' on every call, so the work for each item grows with the size of its folder. The settings class
' holds the pattern and persists it as XML in the same way as the other method settings.
Imports System.IO
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports BiQubic.Suite
Imports BiQubic.Suite.FileSystem
Imports FileSieve.Common
Imports FileSieve.Collections

Namespace Core.Methods
    Public Class Biggest
        Friend Shared Name As String = "Biggest"
        Friend Shared Settings As New BiggestSettings

        Public Shared Sub Initialise()
        End Sub
        Public Shared Sub Finalise()
        End Sub

        Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
            Dim sBiggest As String = ""
            Dim sFiles() As String
            Dim SizeBiggest As Long
            ' Uses the field directly, so the empty-string fallback applies only to values set
            ' through the Extension property; the pattern is passed with
            ' SearchOption.AllDirectories.
            sFiles = BiQubic.Suite.FileSystem.Path.GetFiles(pItem.Path, Settings._Extension, True, SearchOption.AllDirectories).ToArray
            If sFiles.Length > 0 Then
                For Each sFile As String In sFiles
                    With New IO.FileInfo(sFile)
                        ' The strict comparison means the first file listed wins a size tie, and
                        ' zero-length files never win because SizeBiggest starts at 0. Example:
                        ' sizes 10, 40, 40 select the first 40-byte file.
                        If .Length > SizeBiggest Then
                            sBiggest = sFile
                            SizeBiggest = .Length
                        End If
                    End With
                Next
                ' When no file matched, or every match was empty, sBiggest stays empty. The item
                ' is then accepted with an empty result, but no DestinationFilename is set.
                If sBiggest.Length > 0 Then
                    ' Paths are compared, so a same-named file in another subfolder of the
                    ' largest one's tree does not match.
                    If IO.Path.Combine(pItem.Path, pItem.File) = sBiggest Then
                        pItem.DestinationFilename = IO.Path.Combine(pItem.DestinationRoot, pItem.File)
                    Else
                        Return Nothing
                    End If
                End If
            End If
            Return ""
        End Function
    End Class

    Public Class BiggestSettings
        Public Name As String = "Biggest"
        Public _Extension As String = "*.*"

        <Browsable(True),
        DefaultValue("*.*"),
        Category("Settings"),
        Description("Only process an item if it matches this specified file extension.")> _
        Public Property Extension() As String
            Get
                Return _Extension
            End Get
            Set(ByVal value As String)
                If value.Length > 0 Then
                    _Extension = value
                Else
                    _Extension = "*.*"
                End If
            End Set
        End Property

        ''' <summary>
        ''' Replaces the shared Biggest.Settings on success; a missing file or a deserialisation
        ''' error leaves it as it was.
        ''' </summary>
        Public Sub Load()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xReader As XmlTextReader
            Dim xSerial As XmlSerializer
            If Not IO.File.Exists(file) Then Exit Sub
            xReader = New XmlTextReader(file)
            xSerial = New XmlSerializer(GetType(BiggestSettings))
            Try
                Biggest.Settings = xSerial.Deserialize(xReader)
            Catch ex As Exception
            Finally
                xReader.Close()
            End Try
        End Sub

        Public Sub Save()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xWriter As New XmlTextWriter(file, System.Text.Encoding.UTF8)
            Dim xSerial As New XmlSerializer(GetType(BiggestSettings))
            xWriter.Formatting = Formatting.Indented
            xWriter.Indentation = 1
            xWriter.IndentChar = ControlChars.Tab
            Try
                xSerial.Serialize(xWriter, Me)
            Catch ex As Exception
            Finally
                xWriter.Flush()
                xWriter.Close()
            End Try
        End Sub

    End Class
End Namespace
