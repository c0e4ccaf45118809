' Sorts items by one of their file timestamps, chosen by DateField. In Standard mode ProcessItem
' formats the timestamp with the naming mask and returns that text as a directory name, leaving
' DestinationFilename alone. In the comparison modes it compares the timestamp with TargetDate,
' then either sets DestinationFilename under DestinationRoot and returns an empty string, or
' returns Nothing to reject the item. All of this reads the shared Settings instance, which Load
' replaces from the XML file.
Imports System.IO
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.Serialization
Imports BiQubic.Suite
Imports BiQubic.Suite.FileSystem
Imports FileSieve.Common
Imports FileSieve.Collections

Namespace Core.Methods
#Region "DateStampMethod"
    Public Class DateStamp
        Friend Shared Name As String = "DateStamp"
        Friend Shared Settings As New DateStampSettings

        Public Shared Sub Initialise()
        End Sub
        Public Shared Sub Finalise()
        End Sub

        Public Shared Function ProcessItem(ByRef pItem As ProcessItem) As String
            Dim dateStampEffective As Date
            Dim fileInfo As FileInfo

            Dim processedDir As String = ""
            fileInfo = New FileInfo(pItem.PathAndFile)

            ' A DateField value outside the enum matches no case and leaves dateStampEffective at
            ' Date's default value, Date.MinValue.
            Select Case Settings._dateField
				Case DateStampSettings.DateFieldFlag.CreationTime
                    dateStampEffective = fileInfo.CreationTime
				Case DateStampSettings.DateFieldFlag.LastAccessTime
                    dateStampEffective = fileInfo.LastAccessTime
				Case DateStampSettings.DateFieldFlag.LastWriteTime
                    dateStampEffective = fileInfo.LastWriteTime
            End Select

            If Settings._mode = DateStampSettings.ModeFlag.Standard Then  'naming mask

                ' VB's Format accepts .NET custom date codes and named formats such as Short Date.
                ' For a stamp on day 5 of month 3, the default dd-MM-yyyy gives 05-03 followed by
                ' a dash and the four-digit year.
                processedDir = Format(dateStampEffective, Settings._NamingMask)
                ' Catches an empty formatting result; the NameMask setter keeps masks set through
                ' it non-empty, but the public field is not guarded.
                If processedDir.Length = 0 Then processedDir = Settings.CatchAllDirectory

            Else 'move \ copy

                ' A Mode value outside the enum matches no case and returns an empty string
                ' without setting DestinationFilename.
                Select Case Settings._mode
					Case DateStampSettings.ModeFlag.ProcessIfOlder
                        ' The comparison includes the time of day. TargetDate defaults to
                        ' midnight, so a file stamped 10:30 that day counts as newer.
                        If dateStampEffective < Settings._targetDate Then
                            pItem.DestinationFilename = IO.Path.Combine(pItem.DestinationRoot, pItem.File)
                        Else
                            ' Nothing is the reject result, as in the other methods.
                            processedDir = Nothing
                        End If
					Case DateStampSettings.ModeFlag.ProcessIfNewer
                        ' A stamp exactly equal to TargetDate is rejected here and by
                        ' ProcessIfOlder, since both tests are strict.
                        If dateStampEffective > Settings._targetDate Then
                            pItem.DestinationFilename = IO.Path.Combine(pItem.DestinationRoot, pItem.File)
                        Else
                            processedDir = Nothing
                        End If
					Case DateStampSettings.ModeFlag.ProcessIfExact
                        ' TargetDate is a day, so the stamp's day is compared.
                        If dateStampEffective.Date = Settings._targetDate.Date Then
                            pItem.DestinationFilename = IO.Path.Combine(pItem.DestinationRoot, pItem.File)
                        Else
                            processedDir = Nothing
                        End If
                End Select

            End If
            Return processedDir
        End Function

    End Class
#End Region

#Region "Settings"
    Public Class DateStampSettings

        ''' <summary>
        ''' XmlSerializer stores these enums by member name, so renaming a member breaks settings
        ''' files saved with the old name.
        ''' </summary>
        Public Enum ModeFlag
            Standard = 0
            ProcessIfOlder = 1
            ProcessIfNewer = 2
            ProcessIfExact = 3
        End Enum
        Public Enum DateFieldFlag
            CreationTime = 0
            LastAccessTime = 1
            LastWriteTime = 2
        End Enum

        Public Name As String = "DateStamp"
        Public _mode As ModeFlag = ModeFlag.Standard
        Public _dateField As DateFieldFlag = DateFieldFlag.CreationTime
        ''' <summary>
        ''' Evaluated when the instance is built, so without a saved TargetDate the target is
        ''' midnight of the day the settings object was created. Deserialisation builds a new
        ''' instance too, so a file without a TargetDate element gets the day it was loaded.
        ''' </summary>
        Public _targetDate As Date = Date.Now.Date
        Public _NamingMask As String = "dd-MM-yyyy"
        Public _CatchAllDirectory As String = "_Misc"

        'Public Properties, these are the settings that will be displayed in Properties
        <Category("Settings"), _
        Browsable(True), _
        DefaultValue(GetType(ModeFlag), "Standard"), _
        Description("The processing mode of this method. TargetDate is only used when the mode is ProcessIfOlder/Newer/Exact.")> _
        Public Property Mode() As ModeFlag
            Get
				Return _mode
			End Get
			Set(ByVal Value As ModeFlag)
				_mode = Value
			End Set
		End Property

		<DefaultValue(GetType(DateFieldFlag), "CreationTime"), _
		Browsable(True), _
		Category("Settings"), _
		Description("Which date field to act upon when processing items.")> _
		Public Property DateField() As DateFieldFlag
			Get
				Return _dateField
			End Get
			Set(ByVal Value As DateFieldFlag)
				_dateField = Value
			End Set
		End Property

		<Browsable(True), _
		Category("Settings"), _
		Description("If Mode is set to ProcessIfOlder/Newer/Exact, this is the date the item's date stamp is compared against.")> _
		Public Property TargetDate() As Date
			Get
				Return _targetDate
			End Get
			Set(ByVal Value As Date)
				_targetDate = Value
			End Set
		End Property

		<DefaultValue("dd-MM-yyyy"), _
		Browsable(True), _
		Category("Settings"), _
		Description("The naming mask to use. Codes: h, m, s, hh, mm, ss, d, dd, ddd, dddd, M, MM, MMM, MMMM, Short/Long Date/Time. See documentation for further information.")> _
		Public Property NameMask() As String
			Get
				Return _NamingMask
			End Get
			Set(ByVal Value As String)
				' An empty mask falls back to the default; a Nothing value throws on Length.
				If Value.Length = 0 Then
					Value = "dd-MM-yyyy"
				End If
				_NamingMask = Value
			End Set
		End Property

		<DefaultValue("_Misc"), _
		Browsable(True), _
		Category("Destination"), _
		Description("If for some reason the date stamp on a file or directory was not obtainable, then that item will be placed into this directory.")> _
		Public Property CatchAllDirectory() As String
			Get
				Return _CatchAllDirectory
			End Get
			Set(ByVal Value As String)
				Dim newDir As String
				' Unlike AttributesSettings, the value goes through ValidateFileName first, and
				' the _Misc fallback applies when that result is empty.
				newDir = BiQubic.Suite.FileSystem.File.General.ValidateFileName(Value)
				If newDir.Length = 0 Then newDir = "_Misc"
				_CatchAllDirectory = newDir
			End Set
		End Property

        ''' <summary>
        ''' Replaces the shared DateStamp.Settings on success; a missing file or a read error keeps
        ''' the current settings, including their TargetDate.
        ''' </summary>
        Public Sub Load()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xReader As XmlTextReader
            Dim xSerial As XmlSerializer
            If Not IO.File.Exists(file) Then Exit Sub
            xReader = New XmlTextReader(file)
            xSerial = New XmlSerializer(GetType(DateStampSettings))
            Try
                DateStamp.Settings = xSerial.Deserialize(xReader)
            Catch ex As Exception
            Finally
                xReader.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Writes this instance, including TargetDate with its time of day. An error inside
        ''' serialisation is swallowed, and the writer is still flushed and closed.
        ''' </summary>
        Public Sub Save()
            Dim file As String = IO.Path.Combine(Locations.Path.MethodSettings, Name & ".xml")
            Dim xWriter As New XmlTextWriter(file, System.Text.Encoding.UTF8)
            Dim xSerial As New XmlSerializer(GetType(DateStampSettings))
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
