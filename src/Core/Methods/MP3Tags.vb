' Builds a destination name for an audio file from its ID3 tags. ProcessItem reads the file into
' one shared UltraID3 reader and fills the placeholders of Settings.NameMask with the tag values.
' It falls back to the catch-all directory when the validated result is empty. Initialise must run
' before ProcessItem, because the reader exists only between Initialise and Finalise.
' MP3TagsSettings holds the mask and the catch-all name, and its Load and Save move them to and
' from an XML file named after its Name field.
Imports BiQubic.Suite.FileSystem.File.General
Imports FileSieve.Collections
Imports FileSieve.Common
Imports HundredMilesSoftware.UltraID3Lib
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Namespace Core.Methods
Public Class MP3Tags

#Region "Initialisation"
    ''' <summary>
    ''' Created by Initialise and set back to Nothing by Finalise, so calling ProcessItem outside
    ''' that window fails with a null reference.
    ''' </summary>
    Private Shared UltraID As UltraID3
    Friend Shared Name As String = "MP3 Tags"

    Friend Shared Settings As MP3TagsSettings = New MP3TagsSettings

    Public Shared Sub Initialise()
        UltraID = New UltraID3
    End Sub

    Public Shared Sub Finalise()
        UltraID = Nothing
    End Sub

#End Region

    Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
        ' Placeholders are replaced with case-sensitive String.Replace, so "%Album%" stays as
        ' typed. For example, the mask "%artist% - %album%" with artist "X" and album "Y" becomes
        ' "X - Y" before validation.
        Dim ReturnLocation As String = Settings.NameMask

        UltraID.Read(pItem.PathAndFile)

        ReturnLocation = ReturnLocation.Replace("%title%", UltraID.Title)
        ReturnLocation = ReturnLocation.Replace("%album%", UltraID.Album)
        ReturnLocation = ReturnLocation.Replace("%artist%", UltraID.Artist)
        ReturnLocation = ReturnLocation.Replace("%genre%", UltraID.Genre)
        ReturnLocation = ReturnLocation.Replace("%year%", UltraID.Year.ToString)
        ReturnLocation = ReturnLocation.Replace("%track%", UltraID.TrackNum.ToString)
        ReturnLocation = ReturnLocation.Replace("%totaltracks%", UltraID.TrackCount.ToString)

        ReturnLocation = ValidateFileName(ReturnLocation)
        ' An empty result from ValidateFileName is replaced by the catch-all directory name.
        If ReturnLocation.Length = 0 Then
            ReturnLocation = Settings._catchAllDirectory
        End If
        Return ReturnLocation
    End Function

End Class

Public Class MP3TagsSettings
    Public Name As String = "MP3Tags"

    ''' <summary>
    ''' ProcessItem reads this field directly. The property setter passes a non-empty value through
    ''' ValidateFileName and turns an empty one into "_Misc".
    ''' </summary>
    Public _catchAllDirectory As String = "_Misc"
    <System.ComponentModel.Category("Destination")> _
    <System.ComponentModel.Description("If a file cannot be processed, it will be placed into this directory.")> _
    <System.ComponentModel.DefaultValue("_Misc")> _
    <System.ComponentModel.Browsable(True)> _
    Public Property CatchAllDirectory() As String
        Get
            Return _catchAllDirectory
        End Get
        Set(ByVal Value As String)
            If Value.Length > 0 Then
                _catchAllDirectory = ValidateFileName(Value)
            Else
                _catchAllDirectory = "_Misc"
            End If
        End Set
    End Property

    ''' <summary>
    ''' Setting an empty mask through the property stores "%album%" instead.
    ''' </summary>
    Public _NameMask As String = "%album%"
    <System.ComponentModel.Category("Settings")> _
    <System.ComponentModel.DefaultValue("%album%")> _
    <System.ComponentModel.Browsable(True)> _
   <System.ComponentModel.Description("The naming mask to use.")> _
    Public Property NameMask() As String
        Get
            Return _NameMask
        End Get
        Set(ByVal Value As String)
            If Value.Length > 0 Then
                _NameMask = Value
            Else
                _NameMask = "%album%"
            End If
        End Set
    End Property

#Region "Save / Load"
    ''' <summary>
    ''' Replaces the shared MP3Tags.Settings with a newly deserialized object rather than filling
    ''' this instance. A missing file leaves the settings as they are, and a deserialization error
    ''' is discarded with the same result.
    ''' </summary>
    Public Sub Load()
        'Load settings from Settings\method.xml into MP3Tags.Settings
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        If Not File.Exists(MethodSettingsFile) Then Exit Sub
        Dim MySettingsReader As XmlTextReader = New XmlTextReader(MethodSettingsFile)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(MP3TagsSettings))

        Try
            MP3Tags.Settings = CType(MySerializer.Deserialize(MySettingsReader), MP3TagsSettings)
        Catch ex As Exception
        Finally
            MySettingsReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes this instance as tab-indented UTF-8 XML over the settings file. The writer is created
    ''' outside the Try, so a failure to open the file reaches the caller, while serialization
    ''' errors are discarded.
    ''' </summary>
    Public Sub Save()
        'Save MP3Tags.Settings to Settings\method.xml
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        Dim SettingsWriter As XmlTextWriter = New XmlTextWriter(MethodSettingsFile, Encoding.UTF8)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(MP3TagsSettings))

        SettingsWriter.Formatting = Formatting.Indented
        SettingsWriter.Indentation = 1
        SettingsWriter.IndentChar = ControlChars.Tab

        Try
            MySerializer.Serialize(SettingsWriter, Me)
        Catch ex As Exception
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
