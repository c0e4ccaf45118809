' Holds the options of the Words sorting method and persists them as XML in a file named after
' Name inside the method settings directory. The public properties are what a property grid shows,
' each backed by a public underscore field, and the setters for FirstWord, TotalWords and
' CatchAllDirectory clamp bad input. Save serializes the current instance to that file. Load
' deserializes it and assigns the result to Words.Settings rather than filling in the instance it
' was called on. Both methods swallow every exception, so failures are silent to the caller.
Namespace Core.Methods
    Public Class WordsSettings
        ''' <summary>
        ''' Used as the file name stem, so the settings live in "Words.xml"; changing it points Load
        ''' and Save at another file.
        ''' </summary>
        Public Name As String = "Words"
        ''' <summary>
        ''' These defaults apply to any instance built with New and match the DefaultValue
        ''' attributes below, which the property grid compares against to mark a value as changed.
        ''' </summary>
        Public _IncludeExtension As Boolean = False
        Public _TrimSpaces As Boolean = True
        Public _TrimCharacters As String = ""
        Public _FirstWord As Integer = 1
        Public _TotalWords As Integer = 1
        Public _CatchAllDirectory As String = "_Misc"

        <ComponentModel.Description("If True, the extension for any file will be taken into account as being a seperate word when the file is processed."), _
        ComponentModel.Category("Settings"), ComponentModel.DefaultValue(False), ComponentModel.Browsable(True)> _
        Public Property IncludeExtension() As Boolean
            Get
                Return _IncludeExtension
            End Get
            Set(ByVal value As Boolean)
                _IncludeExtension = value
            End Set
        End Property

        <ComponentModel.Description("Enabling this option will trim any spaces from the start and end of file and directory names. Do not use TrimCharacters to trim just spaces as it will not work."), _
        ComponentModel.Category("Settings"), ComponentModel.DefaultValue(True), ComponentModel.Browsable(True)> _
        Public Property TrimSpaces() As Boolean
            Get
                Return _TrimSpaces
            End Get
            Set(ByVal value As Boolean)
                _TrimSpaces = value
            End Set
        End Property

        <ComponentModel.Description("Any characters entered here will be trimmed from the start and end of words in an attempt to clean-up directory and file names. Entering nothing will disable trimming."), _
        ComponentModel.Category("Settings"), ComponentModel.DefaultValue(""), ComponentModel.Browsable(True)> _
        Public Property TrimCharacters() As String
            Get
                Return _TrimCharacters
            End Get
            Set(ByVal value As String)
                _TrimCharacters = value
            End Set
        End Property

        <ComponentModel.Description("The word to start from. This value is indexed from 1 to word_count."), _
        ComponentModel.Category("Settings"), ComponentModel.DefaultValue(1), ComponentModel.Browsable(True)> _
        Public Property FirstWord() As Integer
            Get
                Return _FirstWord
            End Get
            Set(ByVal value As Integer)
                ' Zero or negative positions are raised to 1, the first word, since counting
                ' starts at 1; setting -3 stores 1.
                If value <= 0 Then
                    _FirstWord = 1
                Else
                    _FirstWord = value
                End If
            End Set
        End Property

        <ComponentModel.Description("The total words to use."), _
        ComponentModel.Category("Settings"), ComponentModel.DefaultValue(1), ComponentModel.Browsable(True)> _
        Public Property TotalWords() As Integer
            Get
                Return _TotalWords
            End Get
            Set(ByVal value As Integer)
                ' Same clamp as FirstWord: through this setter at least one word is taken, so 0
                ' becomes 1.
                If value <= 0 Then
                    _TotalWords = 1
                Else
                    _TotalWords = value
                End If
            End Set
        End Property

        <ComponentModel.Description("The directory to place the items into if they don't match the words."), _
        ComponentModel.Category("Destination"), ComponentModel.DefaultValue("_Misc"), ComponentModel.Browsable(True)> _
        Public Property CatchAllDirectory() As String
            Get
                Return _CatchAllDirectory
            End Get
            Set(ByVal value As String)
                ' An empty name falls back to "_Misc", so unmatched items still get a directory.
                If value.Length > 0 Then
                    _CatchAllDirectory = value
                Else
                    _CatchAllDirectory = "_Misc"
                End If
            End Set
        End Property

        Public Sub Load()
            Dim settingsFilename As String = IO.Path.Combine(Common.Locations.Path.MethodSettings, Name & ".xml")
            ' With no saved file nothing is read, and Words.Settings keeps whatever it already
            ' holds.
            If Not IO.File.Exists(settingsFilename) Then
                Exit Sub
            End If

            Dim reader As Xml.XmlTextReader = New Xml.XmlTextReader(settingsFilename)
            ' DTDs are refused; a file containing one raises an error during Deserialize, which
            ' the empty Catch below absorbs.
            reader.DtdProcessing = Xml.DtdProcessing.Prohibit
            Dim serialiser As Xml.Serialization.XmlSerializer = New Xml.Serialization.XmlSerializer(GetType(WordsSettings))

            Try
                ' The new object replaces Words.Settings as a whole and Me is left unchanged.
                ' Property setters run as values are read, so the clamps above also apply to
                ' loaded values.
                Words.Settings = CType(serialiser.Deserialize(reader), WordsSettings)
            Catch ex As Exception
            Finally
                ' Closed whether or not deserialization succeeded, which releases the file.
                reader.Close()
            End Try
        End Sub

        Public Sub Save()
            Dim settingsFilename As String = IO.Path.Combine(Common.Locations.Path.MethodSettings, Name & ".xml")
            ' Creating the writer creates or overwrites the file at once, before serialization
            ' starts.
            Dim writer As Xml.XmlTextWriter = New Xml.XmlTextWriter(settingsFilename, System.Text.Encoding.UTF8)
            Dim serialiser As Xml.Serialization.XmlSerializer = New Xml.Serialization.XmlSerializer(GetType(WordsSettings))

            ' Each nesting level in the file is indented with a single tab character.
            writer.Formatting = Xml.Formatting.Indented
            writer.Indentation = 1
            writer.IndentChar = ControlChars.Tab

            Try
                ' Errors are swallowed, so the caller gets no signal about whether the file was
                ' fully written.
                serialiser.Serialize(writer, Me)
            Catch ex As Exception
            Finally
                If writer IsNot Nothing Then
                    writer.Flush()
                    writer.Close()
                End If
            End Try
        End Sub

    End Class
End Namespace
