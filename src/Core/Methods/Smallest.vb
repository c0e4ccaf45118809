' Keeps only the smallest file under an item's directory. ProcessItem lists the files matching
' Settings._Extension in pItem.Path and its subdirectories, and finds the smallest by length. When
' the item is that file, its destination becomes the destination root plus its own name. The
' method returns Nothing for every other item when a smallest file exists, and "" otherwise.
' SmallestSettings holds the extension filter and loads or saves it as XML.
Imports FileSieve.Common
Imports FileSieve.Collections
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.IO
Namespace Core.Methods
Public Class Smallest
#Region "Initialisation"
    Friend Shared Name As String = "Smallest"
    Friend Shared Settings As SmallestSettings = New SmallestSettings

    Public Shared Sub Initialise()

    End Sub

    Public Shared Sub Finalise()

    End Sub
#End Region

    Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
        ' Starts at Integer.MaxValue, so a file of 2,147,483,647 bytes or more can never be
        ' chosen. The CType below cannot overflow, because it runs only for lengths under that
        ' limit.
        Dim SmallestSize As Integer = Integer.MaxValue
        Dim SmallestFile As String
        SmallestFile = ""

        Dim FileList() As String = BiQubic.Suite.FileSystem.Path.GetFiles(pItem.Path, Settings._Extension, True, SearchOption.AllDirectories).ToArray
        If FileList.Length > 0 Then
            For Each file As String In FileList
                Dim fInfo As New System.IO.FileInfo(file)
                ' Strict less-than keeps the first of equally small files in list order. For
                ' example, a.txt at 10 bytes and b.txt at 4 bytes selects b.txt.
                If fInfo.Length < SmallestSize Then
                    SmallestFile = file
                    SmallestSize = CType(fInfo.Length, Integer)
                End If
                fInfo = Nothing
            Next
            If SmallestFile.Length > 0 Then
                ' Paths are compared, so a same-named file in a subdirectory does not count.
                If Path.Combine(pItem.Path, pItem.File) = SmallestFile Then
                    ' Reached only on an exact, case-sensitive match, so GetFiles must return
                    ' paths in the same form that Path.Combine builds.
                    pItem.DestinationFilename = Path.Combine(pItem.DestinationRoot, pItem.File)
                Else
                    Return Nothing
                End If
            End If
        End If
        ' Also returned when no file matches the filter, and when every matching file is too large
        ' to be chosen.
        Return ""
    End Function

End Class

Public Class SmallestSettings
    Public Name As String = "Smallest"

    Public _Extension As String = "*.*"
    <Category("Settings")> _
    <Description("Only process an item if it matches this specified file extension.")> _
    <Browsable(True)> _
    <DefaultValue("*.*")> _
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

#Region "Save / Load"
    ''' <summary>
    ''' A missing file leaves Smallest.Settings unchanged. Otherwise a newly deserialized object
    ''' replaces it, and errors are discarded.
    ''' </summary>
    Public Sub Load()
        'Load settings from Settings\method.xml into Smallest.Settings
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        If Not File.Exists(MethodSettingsFile) Then Exit Sub
        Dim MySettingsReader As XmlTextReader = New XmlTextReader(MethodSettingsFile)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(SmallestSettings))

        Try
            Smallest.Settings = CType(MySerializer.Deserialize(MySettingsReader), SmallestSettings)
        Catch ex As Exception
        Finally
            MySettingsReader.Close()
        End Try
    End Sub

    Public Sub Save()
        'Save Smallest.Settings to Settings\method.xml
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        Dim SettingsWriter As XmlTextWriter = New XmlTextWriter(MethodSettingsFile, System.Text.Encoding.UTF8)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(SmallestSettings))

        SettingsWriter.Formatting = Formatting.Indented
        SettingsWriter.Indentation = 1
        SettingsWriter.IndentChar = ControlChars.Tab

        Try
            MySerializer.Serialize(SettingsWriter, Me)
        Catch ex As Exception
        Finally
            SettingsWriter.Flush()
            SettingsWriter.Close()
        End Try
    End Sub
#End Region

End Class
End Namespace
