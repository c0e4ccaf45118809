' Derives a destination name from an item's file name with a regular expression. ProcessItem
' replaces each match of Settings._RegExMatch with its first captured group, and falls back to the
' catch-all directory when nothing is left. RegularExpressionsSettings holds the patterns and the
' catch-all name. Its Load replaces the shared Settings object from XML, and its Save writes the
' instance.
Imports FileSieve.Common
Imports FileSieve.Collections
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Text.RegularExpressions
Namespace Core.Methods
Public Class RegularExpressions

#Region "Initialisation"
    Friend Shared Name As String = "RegularExpressions"
    Friend Shared Settings As RegularExpressionsSettings = New RegularExpressionsSettings

    Public Shared Sub Initialise()

    End Sub

    Public Shared Sub Finalise()

    End Sub
#End Region

    Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
        ' For example, the pattern "^([^_]+)_.*" turns "show_01.avi" into "show", because the
        ' whole name is one match and it is replaced by group 1. A pattern with no group 1 puts
        ' the literal text "$1" in place of each match.
        Dim ReturnLocation As String = ""

        ' Every match in the file name is replaced by its first captured group, and a name with
        ' no match is returned unchanged. An invalid pattern throws ArgumentException, and a
        ' Nothing pattern throws ArgumentNullException.
        ReturnLocation = Regex.Replace(pItem.File, Settings._RegExMatch, "$1")
        ' Only a completely empty result uses the catch-all. A result made of spaces, or one
        ' holding path characters, is returned as it is.
        If ReturnLocation.Length = 0 Then
            ReturnLocation = Settings._CatchAllDirectory
        End If
        Return ReturnLocation
    End Function

End Class

Public Class RegularExpressionsSettings
    Public Name As String = "RegularExpressions"

    ''' <summary>
    ''' The setter stores any value without checking it, so an error in the pattern shows up only
    ''' when ProcessItem runs.
    ''' </summary>
    Public _RegExMatch As String = ""
    <Description("The regular expression to match.")> _
    <Category("Settings")> _
    <Browsable(True)> _
    <DefaultValue("")> _
    Public Property RegExMatch() As String
        Get
            Return _RegExMatch
        End Get
        Set(ByVal Value As String)
            _RegExMatch = Value
        End Set
    End Property

    Public _RegExRemove As String = ""
    <Description("The regular expression to remove from the matched item name.")> _
    <Category("Settings")> _
<Browsable(True)> _
<DefaultValue("")> _
    Public Property RegExRemove() As String
        Get
            Return _RegExRemove
        End Get
        Set(ByVal Value As String)
            _RegExRemove = Value
        End Set
    End Property

    ''' <summary>
    ''' This setter has no empty check, so an empty catch-all makes an empty replacement result come
    ''' back as "" too.
    ''' </summary>
    Public _CatchAllDirectory As String = "_Misc"
    <Description("To be written.")> _
    <Category("Destination")> _
    <Browsable(True)> _
    <DefaultValue("_Misc")> _
    Public Property CatchAllDirectory() As String
        Get
            Return _CatchAllDirectory
        End Get
        Set(ByVal Value As String)
            _CatchAllDirectory = Value
        End Set
    End Property


#Region "Save / Load"
    ''' <summary>
    ''' A missing file leaves RegularExpressions.Settings as it is. Otherwise a newly deserialized
    ''' object replaces it, and deserialization errors are discarded.
    ''' </summary>
    Public Sub Load()
        'Load settings from Settings\method.xml into RegularExpressions.Settings
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        If Not File.Exists(MethodSettingsFile) Then Exit Sub
        Dim MySettingsReader As XmlTextReader = New XmlTextReader(MethodSettingsFile)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(RegularExpressionsSettings))

        Try
            RegularExpressions.Settings = CType(MySerializer.Deserialize(MySettingsReader), RegularExpressionsSettings)
        Catch ex As Exception
        Finally
            MySettingsReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes this instance as tab-indented UTF-8 XML, and serialization errors are discarded.
    ''' </summary>
    Public Sub Save()
        'Save RegularExpressions.Settings to Settings\method.xml
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        Dim SettingsWriter As XmlTextWriter = New XmlTextWriter(MethodSettingsFile, System.Text.Encoding.UTF8)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(RegularExpressionsSettings))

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
