' Accepts every item unconditionally, setting its destination to its File value directly under
' DestinationRoot and returning an empty string, so the item's source folder plays no part in
' where it goes. Its settings class carries only the Name used for the XML file name, and Load and
' Save follow the same pattern as the other methods.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports BiQubic.Suite
Imports BiQubic.Suite.FileSystem
Imports FileSieve.Common
Imports FileSieve.Collections

Namespace Core.Methods
#Region "Consolidate"
    Public Class Consolidate
        Friend Shared Name As String = "Consolidate"
        Friend Shared Settings As New ConsolidateSettings

        Public Shared Sub Initialise()
        End Sub
        Public Shared Sub Finalise()
        End Sub

        ''' <summary>
        ''' Two items with the same File value map to the same DestinationFilename; nothing here
        ''' distinguishes them.
        ''' </summary>
        Public Shared Function ProcessItem(ByRef PItem As ProcessItem) As String
            PItem.DestinationFilename = IO.Path.Combine(PItem.DestinationRoot, PItem.File)
            Return ""
        End Function


    End Class
#End Region

#Region "Settings"
    Public Class ConsolidateSettings

        Public Name As String = "Consolidate"
        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor, which this empty one provides.
        ''' </summary>
        Sub New()
        End Sub

        Public Sub Load()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xReader As XmlTextReader
            Dim xSerial As XmlSerializer
            If Not IO.File.Exists(file) Then Exit Sub
            xReader = New XmlTextReader(file)
            xSerial = New XmlSerializer(GetType(ConsolidateSettings))
            Try
                ' A failed read leaves the previous shared Settings in place.
                Consolidate.Settings = xSerial.Deserialize(xReader)
            Catch ex As Exception
            Finally
                xReader.Close()
            End Try
        End Sub

        Public Sub Save()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xWriter As New XmlTextWriter(file, System.Text.Encoding.UTF8)
            Dim xSerial As New XmlSerializer(GetType(ConsolidateSettings))
            xWriter.Formatting = Formatting.Indented
            xWriter.Indentation = 1
            xWriter.IndentChar = ControlChars.Tab
            Try
                xSerial.Serialize(xWriter, Me)
            Catch ex As Exception
            Finally
                xWriter.Flush()
                xWriter.Close()
            End Try
        End Sub

    End Class

#End Region

End Namespace
