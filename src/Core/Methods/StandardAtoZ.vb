' Sorts items into folders by the first character of the file name. Letters go to their upper-case
' letter and digits go to "#". Any other character goes to the catch-all directory, or, with
' Dynamic on, to a folder named after that character. StandardAtoZSettings holds the Dynamic
' switch and the catch-all name, and loads or saves them as XML.
Imports FileSieve.Common
Imports FileSieve.Collections
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Namespace Core.Methods
Public Class StandardAtoZ

#Region "Initialisation"
    Friend Shared Name As String = "StandardAtoZ"
    Friend Shared Settings As StandardAtoZSettings = New StandardAtoZSettings

    Public Shared Sub Initialise()

    End Sub

    Public Shared Sub Finalise()

    End Sub
#End Region

    Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
        Dim ReturnLocation As String = ""
        Dim LeadingChar As String = ""

        ' pItem.File must hold at least one character, because Substring(0, 1) throws on an empty
        ' name. ToUpper makes "apple.txt" give "A".
        LeadingChar = pItem.File.Substring(0, 1).ToUpper
        If (Asc(LeadingChar) < Asc("A")) Or (Asc(LeadingChar) > Asc("Z")) Then
            'Not in the range of A to Z!
            If LeadingChar = "0" Or (Val(LeadingChar) > 0) Then
                ReturnLocation = "#"
            Else
                ' Here "_x.txt" returns CatchAllDirectory, which is "_Misc" by default, or "_"
                ' when Dynamic is on.
                If Settings._Dynamic = False Then
                    ReturnLocation = Settings.CatchAllDirectory
                Else
                    ReturnLocation = LeadingChar
                End If
            End If
        Else
            'Within the range of A to Z
            ReturnLocation = LeadingChar
        End If
        Return ReturnLocation
    End Function

End Class

Public Class StandardAtoZSettings
    Public Name As String = "StandardAtoZ"

    Public _Dynamic As Boolean = False
    <Description("If an item doesn't start with #, or A to Z, then create a directory named after that item's first character instead of placing that item into the catch-all directory.")> _
    <DefaultValue(False)> _
    <Category("Destination")> _
    <Browsable(True)> _
    Public Property Dynamic() As Boolean
        Get
            Return _Dynamic
        End Get
        Set(ByVal Value As Boolean)
            _Dynamic = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting an empty value through the property stores "_Misc". ProcessItem reads the value
    ''' through the property.
    ''' </summary>
    Public _CatchAllDirectory As String = "_Misc"
    <Category("Destination")> _
    <Browsable(True)> _
    <Description("If any items do not match #, A to Z, then they will be placed into this directory.")> _
    <DefaultValue("_Misc")> _
    Public Property CatchAllDirectory() As String
        Get
            Return _CatchAllDirectory
        End Get
        Set(ByVal Value As String)
            If Value.Length > 0 Then
                _CatchAllDirectory = Value
            Else
                _CatchAllDirectory = "_Misc"
            End If
        End Set
    End Property

#Region "Save / Load"
    ''' <summary>
    ''' A missing file leaves StandardAtoZ.Settings unchanged. Otherwise a newly deserialized object
    ''' replaces it, and errors are discarded.
    ''' </summary>
    Public Sub Load()
        'Load settings from Settings\method.xml into StandardAtoZ.Settings
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        If Not File.Exists(MethodSettingsFile) Then Exit Sub
        Dim MySettingsReader As XmlTextReader = New XmlTextReader(MethodSettingsFile)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(StandardAtoZSettings))

        Try
            StandardAtoZ.Settings = CType(MySerializer.Deserialize(MySettingsReader), StandardAtoZSettings)
        Catch ex As Exception
        Finally
            MySettingsReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes this instance as tab-indented UTF-8 XML over any existing file, and serialization
    ''' errors are discarded.
    ''' </summary>
    Public Sub Save()
        'Save StandardAtoZ.Settings to Settings\method.xml
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        Dim SettingsWriter As XmlTextWriter = New XmlTextWriter(MethodSettingsFile, System.Text.Encoding.UTF8)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(StandardAtoZSettings))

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
