' Picks the largest file under an item's directory and renames it after that directory.
' ProcessItem searches pItem.Path and its subdirectories for files matching Settings._Extension
' and finds the biggest one. When the item is that file, it sets the item's destination name and
' overwrite rule and returns "". It returns Nothing in every other case. ParentRenameSettings
' holds the extension filter and the ProcessBiggest switch, and loads and saves them as XML.
Imports FileSieve.Common
Imports FileSieve.Collections
Imports FileSieve.Utilities.Filename
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.IO
Namespace Core.Methods
Public Class ParentRename

#Region "Initialisation"
    Friend Shared Name As String = "ParentRename"
    Friend Shared Settings As ParentRenameSettings = New ParentRenameSettings

    Public Shared Sub Initialise()

    End Sub

    Public Shared Sub Finalise()

    End Sub
#End Region

    Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
        ' Starts at 0, so only files longer than 0 bytes can be chosen, and when sizes tie the
        ' file listed first is kept.
        Dim BiggestSize As Long
        Dim BiggestFile As String
        Dim ReturnLocation As String = ""
        BiggestFile = ""

        ' The file list is rebuilt from disk on every call.
        Dim FileList() As String = BiQubic.Suite.FileSystem.Path.GetFiles(pItem.Path, Settings._Extension, True, SearchOption.AllDirectories).ToArray
        If FileList.Length > 0 Then
            Dim DirectoryName As String = BiQubic.Suite.FileSystem.Path.GetLastPath(pItem.Path)

            If Settings._ProcessBiggest Then
                For Each file As String In FileList
                    Dim fInfo As New System.IO.FileInfo(file)
                    If fInfo.Length > BiggestSize Then
                        ' Only the file name is kept, so the later comparison with pItem.File also
                        ' matches a file of the same name in any subdirectory.
                        BiggestFile = Path.GetFileName(file)
                        BiggestSize = fInfo.Length
                    End If
                    fInfo = Nothing
                Next
                If BiggestFile.Length > 0 Then
                    If pItem.File = BiggestFile Then
                        If DirectoryName.Length > 0 Then
                            ' For a directory "Holiday" whose biggest file is "clip.avi", the name
                            ' is built by ChangeExtension from "Holiday" and ".avi". An empty
                            ' DirectoryName leaves DestinationFilename untouched, but the method
                            ' still returns "".
                            pItem.DestinationFilename = ChangeExtension(DirectoryName, Path.GetExtension(BiggestFile))
                        End If

                        pItem.OverwriteRule = Enumerations.OverwriteRule.Ignore
                        Return ""
                    Else
                        Return Nothing
                    End If
                End If
            End If
        End If
        ' Reached when ProcessBiggest is off, when no file matches the filter, or when every
        ' matching file is empty.
        Return Nothing
    End Function

End Class

Public Class ParentRenameSettings
    Public Name As String = "ParentRename"

    Public _Extension As String = "*.*"
    <Description("The file to be renamed will only be renamed if it matches this specified file extension. Only one extension can be entered and only one file will be renamed.")> _
    <Browsable(True)> _
    <Category("Settings")> _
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

    ''' <summary>
    ''' The setter assigns only on a change, which has the same effect as a plain assignment.
    ''' </summary>
    Public _ProcessBiggest As Boolean = True
    <Category("Settings")> _
    <Browsable(True)> _
    <Description("If True, the biggest file in each directory will be renamed upon processing.")> _
    <DefaultValue(True)> _
    Public Property ProcessBiggest() As Boolean
        Get
            Return _ProcessBiggest
        End Get
        Set(ByVal Value As Boolean)
            If Not Value = _ProcessBiggest Then
                _ProcessBiggest = Value
            End If
        End Set
    End Property
#Region "Save / Load"
    ''' <summary>
    ''' A missing file returns at once. A deserialization error is shown with MsgBox and leaves
    ''' ParentRename.Settings unchanged.
    ''' </summary>
    Public Sub Load()
        'Load settings from Settings\method.xml into ParentRename.Settings
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        If Not File.Exists(MethodSettingsFile) Then Exit Sub
        Dim MySettingsReader As XmlTextReader = New XmlTextReader(MethodSettingsFile)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(ParentRenameSettings))

        Try
            ParentRename.Settings = CType(MySerializer.Deserialize(MySettingsReader), ParentRenameSettings)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            MySettingsReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Serialization errors are shown with MsgBox, and the writer is flushed and closed either way.
    ''' </summary>
    Public Sub Save()
        'Save ParentRename.Settings to Settings\method.xml
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        Dim SettingsWriter As XmlTextWriter = New XmlTextWriter(MethodSettingsFile, System.Text.Encoding.UTF8)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(ParentRenameSettings))

        SettingsWriter.Formatting = Formatting.Indented
        SettingsWriter.Indentation = 1
        SettingsWriter.IndentChar = ControlChars.Tab

        Try
            MySerializer.Serialize(SettingsWriter, Me)
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If SettingsWriter IsNot Nothing Then
                SettingsWriter.Flush()
                SettingsWriter.Close()
            End If
        End Try
    End Sub
#End Region

End Class
End Namespace
