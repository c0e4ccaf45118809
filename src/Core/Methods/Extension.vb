Imports System.IO
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports BiQubic.Suite
Imports BiQubic.Suite.FileSystem
Imports FileSieve.Common
Imports FileSieve.Collections

Namespace Core.Methods
#Region "Method"
    ''' <summary>
    ''' Uses the file's extension as the destination folder name. Names without one go to
    ''' CatchAllDirectory.
    ''' </summary>
    Public Class Extension
        Friend Shared Name As String = "Extension"
        ''' <summary>
        ''' Every call reads these shared options. ExtensionSettings.Load replaces this object
        ''' outright instead of changing it.
        ''' </summary>
        Friend Shared Settings As New ExtensionSettings

        Public Shared Sub Initialise()
        End Sub
        Public Shared Sub Finalise()
        End Sub

        ''' <summary>
        ''' Only pItem.File is read. The item is not changed, even though it is passed ByRef.
        ''' </summary>
        Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
            ' GetExtension returns the text from the last dot. "a.tar.gz" gives ".gz",
            ' ".gitignore" gives ".gitignore", and a name ending in "." gives "" and so goes to
            ' the catch-all.
            Dim Ext As String = IO.Path.GetExtension(pItem.File)
            Dim sFol As String
            If Ext.Length > 0 Then
                ' IncludeFullStop makes ".txt" into folder ".txt" rather than "txt". Letter case
                ' is kept as it appears in the file name.
                If Settings._includeFullStop Then
                    sFol = Ext
                Else
                    ' A non-empty Ext always begins with the dot, so Substring(1) is the extension
                    ' text alone.
                    sFol = Ext.Substring(1)
                End If
            Else
                sFol = Settings.CatchAllDirectory
            End If
            Return sFol
        End Function
    End Class
#End Region

#Region "Settings"
    ''' <summary>
    ''' Holds the options for Extension.ProcessItem, which are saved to and loaded from
    ''' "Extension.xml". Because _includeFullStop and _catchAllDirectory are public fields,
    ''' XmlSerializer writes them alongside their properties.
    ''' </summary>
    Public Class ExtensionSettings
        Public Name As String = "Extension"
        ''' <summary>
        ''' ProcessItem reads this field directly rather than through IncludeFullStop. It defaults
        ''' to False, so folders are named without the dot.
        ''' </summary>
        Public _includeFullStop As Boolean
        Public _catchAllDirectory As String = "_Misc"

        <Browsable(True), _
        DefaultValue(False), _
        Category("Destination"), _
        Description("If True, the created destination directory will include the fullstop from the start of the extension.")> _
        Public Property IncludeFullStop() As Boolean
            Get
                Return _includeFullStop
            End Get
            Set(ByVal Value As Boolean)
                _includeFullStop = Value
            End Set
        End Property

        <Browsable(True), _
        DefaultValue("_Misc"), _
        Category("Destination"), _
        Description("If a file does not have an extension, it will be placed into this directory.")> _
        Public Property CatchAllDirectory() As String
            Get
                Return _catchAllDirectory
            End Get
            Set(ByVal Value As String)
                If Value.Length > 0 Then
                    ' Only non-empty input is validated; empty input falls back to "_Misc".
                    _catchAllDirectory = BiQubic.Suite.FileSystem.File.General.ValidateFileName(Value)
                Else
                    _catchAllDirectory = "_Misc"
                End If
            End Set
        End Property

        ''' <summary>
        ''' Replaces the shared Extension.Settings with the contents of the file. A missing file, or
        ''' any deserialization error, leaves the current settings in place.
        ''' </summary>
        Public Sub Load()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xReader As XmlTextReader
            Dim xSerial As XmlSerializer
            If Not IO.File.Exists(file) Then Exit Sub
            xReader = New XmlTextReader(file)
            xSerial = New XmlSerializer(GetType(ExtensionSettings))
            Try
                Extension.Settings = xSerial.Deserialize(xReader)
            Catch ex As Exception
            Finally
                xReader.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Serializes this instance over the same file as tab-indented UTF-8. Errors while
        ''' serializing are discarded and can leave a partial file. A failure to open the file
        ''' throws to the caller, because the writer is created before the Try.
        ''' </summary>
        Public Sub Save()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xWriter As New XmlTextWriter(file, System.Text.Encoding.UTF8)
            Dim xSerial As New XmlSerializer(GetType(ExtensionSettings))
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
#End Region

End Namespace
