' Names a destination after the Windows owner of a file. ProcessItem asks GetFileOwner for the
' item's owner and fills %domain% and %account% in the stored mask. OwnerSettings holds that mask
' and saves or loads it as XML, and its Load replaces the shared Owner.Settings object.
Imports FileSieve.Common
Imports FileSieve.Collections
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.IO
Imports BiQubic.Suite.FileSystem.System.Owner
Namespace Core.Methods
Public Class Owner
#Region "Initialisation"
    Friend Shared Name As String = "Owner"
    Friend Shared Settings As OwnerSettings = New OwnerSettings

    Public Shared Sub Initialise()

    End Sub

    Public Shared Sub Finalise()

    End Sub
#End Region

    ''' <summary>
    ''' Reads the _NameMask field directly, so a mask stored straight into the field skips the
    ''' property's empty check. For example, the mask "%domain% - %account%" with domain "WORK" and
    ''' account "user1" returns "WORK - user1". The result is returned as it is, with no file-name
    ''' validation and no catch-all fallback.
    ''' </summary>
    Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
        Dim ReturnLocation As String = ""
        Dim Owner As OwnerInformation
        Owner = GetFileOwner(pItem.PathAndFile, "unknown", "unknown")

        ReturnLocation = Settings._NameMask.Replace("%domain%", Owner.Domain)
        ReturnLocation = ReturnLocation.Replace("%account%", Owner.Account)

        Return ReturnLocation
    End Function
End Class

Public Class OwnerSettings
    Public Name As String = "Owner"

    ''' <summary>
    ''' Setting an empty mask through the property stores "%domain% - %account%", not this field's
    ''' starting value "%account%".
    ''' </summary>
    Public _NameMask As String = "%account%"
    <Description("The naming mask to use. Entering %account% will have it substituted with the Windows account name, and %domain% will be substituted with the Domain name.")> _
    <DefaultValue("%account%")> _
    <Category("Settings")> _
    <Browsable(True)> _
    Public Property NameMask() As String
        Get
            Return _NameMask
        End Get
        Set(ByVal value As String)
            If value.Length > 0 Then
                _NameMask = value
            Else
                _NameMask = "%domain% - %account%"
            End If
        End Set
    End Property

#Region "Save / Load"
    ''' <summary>
    ''' A missing file leaves Owner.Settings as it is. Otherwise Owner.Settings is replaced by a
    ''' newly deserialized object, and any deserialization error is discarded.
    ''' </summary>
    Public Sub Load()
        'Load settings from Settings\method.xml into Owner.Settings
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        If Not File.Exists(MethodSettingsFile) Then Exit Sub
        Dim MySettingsReader As XmlTextReader = New XmlTextReader(MethodSettingsFile)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(OwnerSettings))

        Try
            Owner.Settings = CType(MySerializer.Deserialize(MySettingsReader), OwnerSettings)
        Catch ex As Exception
        Finally
            MySettingsReader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Serializes this instance, which need not be the shared Owner.Settings, to tab-indented UTF-8
    ''' XML. A serialization error is discarded.
    ''' </summary>
    Public Sub Save()
        'Save Owner.Settings to Settings\method.xml
        Dim MethodSettingsFile As String = Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
        Dim SettingsWriter As XmlTextWriter = New XmlTextWriter(MethodSettingsFile, System.Text.Encoding.UTF8)
        Dim MySerializer As XmlSerializer = New XmlSerializer(GetType(OwnerSettings))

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
