' Filters items by their file-system attributes against one shared settings object that holds an
' on/off flag per attribute and a fallback directory name. ProcessItem reads the item's attribute
' value and returns the fallback name when that value is zero. It returns Nothing when any
' attribute it tests is set but switched off, and otherwise sets DestinationFilename under
' DestinationRoot and returns an empty string. The settings class exposes its flags to a property
' grid through ComponentModel attributes and is stored as tab-indented XML named after its Name
' field in the method-settings folder. Load replaces the shared Settings instance rather than
' filling in the one it is called on.
Imports System.IO
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports BiQubic.Suite
Imports BiQubic.Suite.FileSystem
Imports FileSieve.Common

Namespace Core.Methods
    Public Class Attributes
        Friend Shared Name As String = "Attributes"
        ''' <summary>
        ''' Every ProcessItem call reads this one instance. Load assigns a new object here, so any
        ''' reference taken before loading keeps the old values.
        ''' </summary>
        Friend Shared Settings As New AttributesSettings

        Public Shared Sub Initialise()
        End Sub
        Public Shared Sub Finalise()
        End Sub

        Public Shared Function ProcessItem(ByRef pItem As Collections.ProcessItem) As String
            Dim Attrib As FileAttributes = BiQubic.Suite.FileSystem.File.Properties.GetAttributes(pItem.PathAndFile)
            ' Nothing for an enum is its zero value, so this is true when no attribute bit at all
            ' is set. Such an item is routed to the catch-all directory rather than run through
            ' the flag tests.
            If Attrib = Nothing Then Return Settings.CatchAllDirectory
            ' Any single test that holds while its Process flag is off rejects the item, whatever
            ' the other flags allow. Example: an item for which IsArchive and IsHidden both hold,
            ' with ProcessArchive True and ProcessHidden False, fails the Hidden test and returns
            ' Nothing.
            If (Attrib.IsEncrypted AndAlso Not Settings.ProcessEncrypted) OrElse _
                (Attrib.IsArchive AndAlso Not Settings.ProcessArchive) OrElse _
                (Attrib.IsCompressed AndAlso Not Settings.ProcessCompressed) OrElse _
                (Attrib.IsHidden AndAlso Not Settings.ProcessHidden) OrElse _
                (Attrib.IsNormal AndAlso Not Settings.ProcessNormal) OrElse _
                (Attrib.IsOffline AndAlso Not Settings.ProcessOffline) OrElse _
                (Attrib.IsReadOnly AndAlso Not Settings.ProcessReadOnly) OrElse _
                (Attrib.IsSparse AndAlso Not Settings.ProcessSparse) OrElse _
                (Attrib.IsSystem AndAlso Not Settings.ProcessSystem) OrElse _
                (Attrib.IsTemporary AndAlso Not Settings.ProcessTemporary) Then Return Nothing
            pItem.DestinationFilename = FileSystem.Path.Combine(pItem.DestinationRoot, pItem.File)
            Return ""
        End Function

    End Class

    ''' <summary>
    ''' Both the underscore fields and the properties over them are public, so XmlSerializer writes
    ''' and reads each setting through both; ProcessItem reads the properties.
    ''' </summary>
    <Serializable()> Public Class AttributesSettings
        Public Name As String = "Attributes"
        Public _ProcessHidden As Boolean = False
        Public _ProcessArchive As Boolean = True
        Public _ProcessReadOnly As Boolean = False
        Public _ProcessNormal As Boolean = False
        Public _ProcessSystem As Boolean = False
        ''' <summary>
        ''' Fields without an initialiser start False, matching the DefaultValue(False) on their
        ''' properties.
        ''' </summary>
        Public _ProcessSparse As Boolean
        Public _ProcessTemporary As Boolean
        Public _ProcessCompressed As Boolean
        Public _ProcessOffline As Boolean
        Public _ProcessEncrypted As Boolean
        Public _CatchAllDirectory As String = "_Misc"

        ''' <summary>
        ''' DefaultValue should agree with the field initialiser. The property grid compares against
        ''' it to show a value as changed and to reset it, and XmlSerializer leaves out a property
        ''' equal to it.
        ''' </summary>
        <Browsable(True),
        DefaultValue(GetType(Boolean), "False"),
        Category("Settings"),
        Description("Process hidden items.")> _
        Public Property ProcessHidden() As Boolean
            Get
                Return _ProcessHidden
            End Get
            Set(ByVal value As Boolean)
                _ProcessHidden = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(GetType(Boolean), "True"),
        Category("Settings"),
        Description("Process archived items.")> _
        Public Property ProcessArchive() As Boolean
            Get
                Return _ProcessArchive
            End Get
            Set(ByVal value As Boolean)
                _ProcessArchive = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(GetType(Boolean), "False"),
        Category("Settings"),
        Description("Process read-only items.")> _
        Public Property ProcessReadOnly() As Boolean
            Get
                Return _ProcessReadOnly
            End Get
            Set(ByVal value As Boolean)
                _ProcessReadOnly = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(GetType(Boolean), "False"),
        Category("Settings"),
        Description("Process normal items. Normal items are items that do not have any other attributes set.")> _
        Public Property ProcessNormal() As Boolean
            Get
                Return _ProcessNormal
            End Get
            Set(ByVal value As Boolean)
                _ProcessNormal = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(GetType(Boolean), "False"),
        Category("Settings"),
        Description("Process system items. System items are items that have the System attribute set.")> _
        Public Property ProcessSystem() As Boolean
            Get
                Return _ProcessSystem
            End Get
            Set(ByVal value As Boolean)
                _ProcessSystem = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(False),
        Category("Settings"),
        Description("Process sparse items. Sparse items are items that have the Sparse attribute set.")> _
        Public Property ProcessSparse() As Boolean
            Get
                Return _ProcessSparse
            End Get
            Set(ByVal value As Boolean)
                _ProcessSparse = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(False),
        Category("Settings"),
        Description("Process temporary items. Temporary items are items that have the Temporary attribute set.")> _
        Public Property ProcessTemporary() As Boolean
            Get
                Return _ProcessTemporary
            End Get
            Set(ByVal value As Boolean)
                _ProcessTemporary = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(False),
        Category("Settings"),
        Description("Process compressed items. Compressed items are items that have the Compressed attribute set.")> _
        Public Property ProcessCompressed() As Boolean
            Get
                Return _ProcessCompressed
            End Get
            Set(ByVal value As Boolean)
                _ProcessCompressed = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(False),
        Category("Settings"),
        Description("Process offline items. Offline items are items that have the Offline attribute set.")> _
        Public Property ProcessOffline() As Boolean
            Get
                Return _ProcessOffline
            End Get
            Set(ByVal value As Boolean)
                _ProcessOffline = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue(False),
        Category("Settings"),
        Description("Process encrypted items. Encrypted items are items that are encrypted by the Windows file system.")> _
        Public Property ProcessEncrypted() As Boolean
            Get
                Return _ProcessEncrypted
            End Get
            Set(ByVal value As Boolean)
                _ProcessEncrypted = value
            End Set
        End Property

        <Browsable(True),
        DefaultValue("_Misc"),
        Category("Destination"),
        Description("If it was not possible to obtain attribute information from an item, it will be placed into this directory.")> _
        Public Property CatchAllDirectory() As String
            Get
                Return _CatchAllDirectory
            End Get
            Set(ByVal value As String)
                ' An empty name falls back to _Misc, since ProcessItem's callers could not tell an
                ' empty catch-all result from the empty accepted result. A Nothing value throws on
                ' Length.
                If value.Length > 0 Then
                    _CatchAllDirectory = value
                Else
                    _CatchAllDirectory = "_Misc"
                End If
            End Set
        End Property

        ''' <summary>
        ''' A missing file leaves the current Settings as they are, and a deserialisation error is
        ''' swallowed with the same effect. The result is assigned to the shared
        ''' Attributes.Settings, not to Me.
        ''' </summary>
        Public Sub Load()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xReader As XmlTextReader
            Dim xSerial As XmlSerializer
            If Not IO.File.Exists(file) Then Exit Sub
            xReader = New XmlTextReader(file)
            xSerial = New XmlSerializer(GetType(AttributesSettings))
            Try
                Attributes.Settings = xSerial.Deserialize(xReader)
            Catch ex As Exception
            Finally
                ' Closed in Finally so the reader's file handle is released even when
                ' deserialisation throws.
                xReader.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Saves Me, which need not be the shared Settings, overwriting the file. Errors during
        ''' serialisation are swallowed, but the XmlTextWriter constructor runs before the Try, so a
        ''' failure to create the file reaches the caller.
        ''' </summary>
        Public Sub Save()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xWriter As New XmlTextWriter(file, System.Text.Encoding.UTF8)
            Dim xSerial As New XmlSerializer(GetType(AttributesSettings))
            xWriter.Formatting = Formatting.Indented
            xWriter.Indentation = 1
            xWriter.IndentChar = ControlChars.Tab
            Try
                xSerial.Serialize(xWriter, Me)
            Catch ex As Exception
            Finally
                If Not xWriter Is Nothing Then
                    xWriter.Flush()
                    xWriter.Close()
                End If
            End Try
        End Sub

    End Class
End Namespace
