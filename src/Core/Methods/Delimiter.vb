Imports System.IO
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports BiQubic.Suite
Imports BiQubic.Suite.FileSystem
Imports FileSieve.Common
Imports FileSieve.Collections

Namespace Core.Methods
    ''' <summary>
    ''' Each file's destination folder name comes from the shared Settings object, so every
    ''' ProcessItem call uses whatever Settings holds at that moment, including a replacement
    ''' assigned by DelimiterSettings.Load.
    ''' </summary>
    Public Class Delimiter
        Friend Shared Name As String = "Delimiter"
        ''' <summary>
        ''' All calls share this object. DelimiterSettings.Load assigns a newly deserialized object
        ''' here rather than updating this one, so references taken earlier keep the old values.
        ''' </summary>
        Friend Shared Settings As New DelimiterSettings

        Public Shared Sub Initialise()
        End Sub
        Public Shared Sub Finalise()
        End Sub

        ''' <summary>
        ''' Takes the part of the name before or after the first DelimitString found within the
        ''' StartFrom/CountTo window, and returns it as the folder name.
        ''' </summary>
        Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String

            ' If Mode matches neither Select case, this stays empty and the item goes to
            ' CatchAllDirectory at the end.
            Dim processedDir As String = ""
            Dim iCountTo As Integer

            Dim processedString As String
            Dim iDelimiterAt As Integer = 0

            iCountTo = Settings.CountTo
            ' Without IncludeExtension, the directory and extension are removed, so "ab-cd.txt" is
            ' searched as "ab-cd". With IncludeExtension, pItem.File is searched exactly as given.
            processedString = IO.Path.GetFileNameWithoutExtension(pItem.File)
            If Settings.IncludeExtension Then processedString = pItem.File
            ' CountTo 0 means the rest of the string from StartFrom. For "abc-def" with StartFrom
            ' 1, the count is 7.
            If Settings.CountTo = 0 Then iCountTo = processedString.Length - (Settings.StartFrom - 1)
            ' StartFrom - 1 plus the count must not exceed the string's length, or IndexOf throws
            ' ArgumentOutOfRangeException. For example, CountTo 10 on a 7-character name throws,
            ' and such an item goes to CatchAllDirectory.
            ' The string overload compares using the current culture.
            Try
                ' IndexOf returns a position counted from the start of the whole string, not from
                ' StartFrom, so the Substring calls below need no offset. For example, take
                ' "x-ab-cd" with StartFrom 3 and CountTo 0. The search starts at index 2 and
                ' covers 5 characters. It returns 4, skipping the dash at index 1, so
                ' ReadToDelimiter yields "x-ab".
                iDelimiterAt = processedString.IndexOf( _
                                Settings.DelimitString, _
                                Settings.StartFrom - 1, _
                                iCountTo)
            Catch ex As ArgumentOutOfRangeException
                Return Settings.CatchAllDirectory
            End Try
            ' This also covers a delimiter that appears only before StartFrom or after the counted
            ' window.
            If iDelimiterAt = -1 Then Return Settings.CatchAllDirectory
            ' Moves the cut point past the delimiter to include or exclude it. For "ab-cd":
            ' ReadToDelimiter gives "ab" or "ab-", and ReadFromDelimiter gives "cd" or "-cd".
            If Not Settings.IncludeDelimiter Then
                If Settings.Mode = DelimiterSettings.DelimitMode.ReadFromDelimiter AndAlso iDelimiterAt < processedString.Length Then
                    ' The whole delimiter is skipped, however long it is. For example, "ab--cd"
                    ' with delimiter "--" moves the cut from 2 to 4, so the result is "cd".
                    iDelimiterAt += Settings.DelimitString.Length
                End If
            Else
                If Settings.Mode = DelimiterSettings.DelimitMode.ReadToDelimiter AndAlso iDelimiterAt < processedString.Length Then
                    iDelimiterAt += Settings.DelimitString.Length
                End If
            End If
            Select Case Settings.Mode
                Case DelimiterSettings.DelimitMode.ReadToDelimiter
                    ' The cut point is used as a length, so a match at index 2 in "ab-cd" keeps
                    ' the two characters "ab".
                    processedDir = processedString.Substring(0, iDelimiterAt)
                Case DelimiterSettings.DelimitMode.ReadFromDelimiter
                    ' This takes everything from the cut point to the end of the string and
                    ' ignores CountTo, so the result can run past the searched window.
                    processedDir = processedString.Substring(iDelimiterAt)
            End Select

            ' An empty result goes to CatchAllDirectory, for example a leading delimiter in
            ' ReadToDelimiter mode. This check runs after trimming.
            If Settings.TrimSpaces Then processedDir = processedDir.Trim
            If processedDir.Length = 0 Then processedDir = Settings.CatchAllDirectory
            Return processedDir
        End Function

    End Class

    ''' <summary>
    ''' Holds the options read by Delimiter.ProcessItem. The ComponentModel attributes describe each
    ''' property for display in a property grid. The underscore fields are public, so XmlSerializer
    ''' writes them as well as the properties. XmlSerializer also leaves out property values that
    ''' equal their DefaultValue.
    ''' </summary>
    Public Class DelimiterSettings
        Public Enum DelimitMode
            ReadToDelimiter = 0
            ReadFromDelimiter = 1
        End Enum

        ''' <summary>
        ''' This is the base of the settings file name, so Load and Save both use "Delimiter.xml" in
        ''' the method settings folder.
        ''' </summary>
        Public Name As String = "Delimiter"
        Public _DelimitString As String = "-"
        Public _Mode As DelimitMode = DelimitMode.ReadToDelimiter
        Public _StartFrom As Integer = 1
        Public _CountTo As Integer = 0
        Public _IncludeDelimiter As Boolean = False
        Public _IncludeExtension As Boolean = False
        Public _TrimSpaces As Boolean = True
        Public _CatchAllDirectory As String = "_Misc"

        <Category("Settings"), _
        Browsable(True), _
        DefaultValue("-"), _
        Description("This is the sub-string that should be matched and delimited from (or to, depending on which other options are set). In other words, this is the delimiter.")> _
        Public Property DelimitString() As String
            Get
                Return _DelimitString
            End Get
            Set(ByVal Value As String)
                ' An empty delimiter would make IndexOf match at the start position itself, so it
                ' is replaced by the default "-".
                If Value.Length = 0 Then
                    Value = "-"
                End If
                _DelimitString = Value
            End Set
        End Property

        <Category("Settings"), _
        Browsable(True), _
        DefaultValue(GetType(DelimitMode), "ReadToDelimiter"), _
        Description("Indicates wether reading should be done from the start upto the delimiter, or from the delimiter to the end.")> _
        Public Property Mode() As DelimitMode
            Get
                Return _Mode
            End Get
            Set(ByVal Value As DelimitMode)
                _Mode = Value
            End Set
        End Property

        <Category("Settings"), _
        Browsable(True), _
        DefaultValue(0), _
        Description("The first character of the filename to start reading from. This is indexed from 1 to string_length.")> _
        Public Property StartFrom() As Integer
            Get
                Return _StartFrom
            End Get
            Set(ByVal Value As Integer)
                ' StartFrom is 1-based, matching the grid text; values below 1 become 1.
                If Value <= 0 Then Value = 1
                If Value > Int32.MaxValue Then Value = Int32.MaxValue
                _StartFrom = Value
            End Set
        End Property

        <Category("Settings"), _
        Browsable(True), _
        DefaultValue(0), _
        Description("Set to 0 to process the entire filename, otherwise this is the number of characters to process.")> _
        Public Property CountTo() As Integer
            Get
                Return _CountTo
            End Get
            Set(ByVal Value As Integer)
                ' Negative counts become 0, which means process the whole remainder.
                If Value < 0 Then Value = 0
                If Value > Int32.MaxValue Then Value = Int32.MaxValue
                _CountTo = Value
            End Set
        End Property

        <Category("Settings"), _
        Browsable(True), _
        DefaultValue(False), _
        Description("If True, the delimiter string will be included in the matched string.")> _
        Public Property IncludeDelimiter() As Boolean
            Get
                Return _IncludeDelimiter
            End Get
            Set(ByVal Value As Boolean)
                _IncludeDelimiter = Value
            End Set
        End Property

        <Category("Settings"), _
        Browsable(True), _
        DefaultValue(False), _
        Description("If True, the extension will be taken into account when processed.")> _
        Public Property IncludeExtension() As Boolean
            Get
                Return _IncludeExtension
            End Get
            Set(ByVal Value As Boolean)
                _IncludeExtension = Value
            End Set
        End Property

        <Category("Settings"), _
        Browsable(True), _
        DefaultValue(True), _
        Description("If True, any white spaces at the start and end of the processed item will be removed.")> _
        Public Property TrimSpaces() As Boolean
            Get
                Return _TrimSpaces
            End Get
            Set(ByVal Value As Boolean)
                _TrimSpaces = Value
            End Set
        End Property

        <Category("Destination"), _
        Browsable(True), _
        DefaultValue("_Misc"), _
        Description("If an item doesn't have the specified delimiter in it or processing failed, it will be placed into this directory.")> _
        Public Property CatchAllDirectory() As String
            Get
                Return _CatchAllDirectory
            End Get
            Set(ByVal Value As String)
                ' The value is stored without any check, so an empty string here gives an empty
                ' catch-all name.
                _CatchAllDirectory = Value
            End Set
        End Property

        ''' <summary>
        ''' Replaces Delimiter.Settings with the contents of the XML file rather than filling in
        ''' this instance. A missing file leaves Settings unchanged. So does any deserialization
        ''' error, because it is caught and discarded.
        ''' </summary>
        Public Sub Load()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xReader As XmlTextReader
            Dim xSerial As XmlSerializer
            If IO.File.Exists(file) = False Then Exit Sub
            xReader = New XmlTextReader(file)
            xSerial = New XmlSerializer(GetType(DelimiterSettings))
            Try
                Delimiter.Settings = xSerial.Deserialize(xReader)
            Catch ex As Exception
            Finally
                ' This runs on success and on failure, so the file is released either way.
                xReader.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Writes this instance, which need not be Delimiter.Settings, to the same file Load reads,
        ''' overwriting it as tab-indented UTF-8. Serialization errors are discarded. The writer is
        ''' opened before the Try, so a failure to create the file reaches the caller.
        ''' </summary>
        Public Sub Save()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xWriter As New XmlTextWriter(file, System.Text.Encoding.UTF8)
            Dim xSerial As New XmlSerializer(GetType(DelimiterSettings))
            xWriter.Formatting = Formatting.Indented
            xWriter.Indentation = 1
            xWriter.IndentChar = ControlChars.Tab
            Try
                xSerial.Serialize(xWriter, Me)
            Catch ex As Exception
            Finally
                If Not xWriter Is Nothing Then
                    ' If Serialize fails part way, whatever was already written is still flushed,
                    ' so a partial file can remain.
                    xWriter.Flush()
                    xWriter.Close()
                End If
            End Try
        End Sub

    End Class
End Namespace
