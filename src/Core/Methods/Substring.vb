Imports FileSieve.Common
Imports FileSieve.Collections
Imports System.ComponentModel
Imports System.IO
Imports BiQubic.Suite.Core
Imports System.Xml
Imports System.Xml.Serialization
Namespace Core.Methods
Public Class Substring

#Region "Initialisation"
    Friend Shared Name As String = "Substring"
    Friend Shared Settings As SubstringSettings = New SubstringSettings

    Public Shared Sub Initialise()

    End Sub

    Public Shared Sub Finalise()

    End Sub
#End Region

    Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
        Dim workingString As String
        Dim pLength As Integer
        Dim ReturnLocation As String = ""

        workingString = pItem.File 'we start grabbing the substring from this string data.
        ' Converts the 1-based setting to a 0-based index, so a StartIndex of 1 reads from the
        ' first character.
        Dim pStart As Integer = Settings._StartIndex - 1
        pLength = Settings._Length
        ' With the extension left out, "Holiday.avi" becomes "Holiday", which the examples below
        ' use.
        If Settings._IncludeExtension = False Then workingString = Path.GetFileNameWithoutExtension(pItem.File)

        ' StartIndex 20 and Length 3 on "Holiday" give pStart 19, which is reset to 7 - 3 = 4 and
        ' reads "day". A start exactly one past the end is not caught here; the whole-string rule
        ' below handles it.
        If pStart > workingString.Length Then
            'The starting position is larger than the length of the string
            pStart = workingString.Length - pLength             'reset the starting position so that the last pLength characters are included
            If pStart > workingString.Length Then pStart = workingString.Length - 1     'if pStart > workingString.Length, then reset the start value to the last character
        End If

        ' Handles a name shorter than Length after the reset above: "ab" with StartIndex 10 and
        ' Length 3 gives -1, which becomes 0. It also handles a StartIndex of 0 or less stored
        ' directly in the public field.
        If pStart < 0 Then pStart = 0    'if pStart < 0, then reset the start value to the first character

        ' A slice that would run past the end is replaced by the whole string, not shortened.
        ' StartIndex 6 and Length 3 on "Holiday" give pStart 5, and since 5 + 3 > 7 the result is
        ' "Holiday". StartIndex 1 and Length 3 give "Hol".
        If pStart + pLength > workingString.Length Then
            'The start plus the length is longer than the string length
            pStart = 0
            pLength = workingString.Length
        End If

        ' An empty name gives an empty result, which goes to CatchAllDirectory.
        ReturnLocation = workingString.Substring(pStart, pLength)
        If ReturnLocation.Length = 0 Then ReturnLocation = Settings._CatchAllDirectory
        ' DestinationRoot is changed in the caller through ByRef, and the slice is added with no
        ' separator, so "Out\" becomes "Out\Hol". Each call on the same item appends again.
        pItem.DestinationRoot &= ReturnLocation
        Return ReturnLocation
    End Function

End Class

Public Class SubstringSettings
    Public Name As String = "Substring"

    ''' <summary>
    ''' The property setter turns 0 or less into 1, but the field itself is not checked.
    ''' </summary>
    Public _StartIndex As Integer = 1
    <Description("The position to start reading the substring from. This is indexed from 1 to string_length.")> _
    <DefaultValue(1)> _
    <Category("Settings")> _
    <Browsable(True)> _
    Public Property StartIndex() As Integer
        Get
            Return _StartIndex
        End Get
        Set(ByVal Value As Integer)
            If Value <= 0 Then
                _StartIndex = 1
            Else
                _StartIndex = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Values of 0 or less set through the property become 1.
    ''' </summary>
    Public _Length As Integer = 3
    <Description("The number of characters to read from the StartIndex. Example: Set StartIndex to 1 and Length to 5 to read the first five characters of a filename.")> _
    <Category("Settings")> _
    <Browsable(True)> _
    <DefaultValue(3)> _
    Public Property Length() As Integer
        Get
            Return _Length
        End Get
        Set(ByVal Value As Integer)
            If Value <= 0 Then
                _Length = 1
            Else
                _Length = Value
            End If
        End Set
    End Property

    Public _IncludeExtension As Boolean = False
    <Description("If set to True, the extension will be included in the substring test.")> _
    <Category("Settings")> _
    <Browsable(True)> _
    <DefaultValue(False)> _
    Public Property IncludeExtension() As Boolean
        Get
            Return _IncludeExtension
        End Get
        Set(ByVal Value As Boolean)
            _IncludeExtension = Value
        End Set
    End Property
    Public _CatchAllDirectory As String = "_Misc"
    <Description("If an empty substring is returned when processing an item, the item will be placed into this directory.")> _
    <Category("Destination")> _
    <Browsable(True)> _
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
    ''' A missing file leaves Substring.Settings unchanged. Otherwise a newly deserialized object
    ''' replaces it, and errors are discarded.
    ''' </summary>
    Public Sub Load()
        'Load settings from Settings\method.xml into Substring.Settings
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        If Not File.Exists(MethodSettingsFile) Then Exit Sub
        Dim MySettingsReader As XmlTextReader = New XmlTextReader(MethodSettingsFile)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(SubstringSettings))

        Try
            Substring.Settings = CType(MySerializer.Deserialize(MySettingsReader), SubstringSettings)
        Catch ex As Exception
        Finally
            MySettingsReader.Close()
        End Try
    End Sub

    Public Sub Save()
        'Save Substring.Settings to Settings\method.xml
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        Dim SettingsWriter As XmlTextWriter = New XmlTextWriter(MethodSettingsFile, System.Text.Encoding.UTF8)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(SubstringSettings))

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
