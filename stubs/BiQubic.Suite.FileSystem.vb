' Stand-in for the BiQubic.Suite.FileSystem library, which can't be had: INI files, file and
' folder helpers, attribute tests and the file owner, with only the members FileSieve calls.
' A namespace named System sits inside this one, so System here must be written Global.System.
Imports IniParser
Imports IniParser.Model

Namespace BiQubic.Suite.FileSystem

    ''' <summary>Windows-style INI files: names are case-insensitive, a missing file, section or key reads as the default.</summary>
    Public Class INI

        Private Shared Function NewParser() As FileIniDataParser
            Dim parser As New FileIniDataParser()
            With parser.Parser.Configuration
                .CaseInsensitive = True
                .AssigmentSpacer = ""
                .AllowDuplicateKeys = True
                .OverrideDuplicateKeys = True
                .AllowDuplicateSections = True
            End With
            Return parser
        End Function

        Private Shared Function Load(ByVal file As String) As IniData
            Dim parser As FileIniDataParser = NewParser()
            If Not IO.File.Exists(file) Then Return parser.Parser.Parse("")
            Return parser.ReadFile(file, Encoding.UTF8)
        End Function

        Public Shared Function ReadString(ByVal section As String, ByVal key As String, ByVal [default] As String, ByVal file As String) As String
            Dim keys As KeyDataCollection = Load(file).Sections(section)
            If keys Is Nothing OrElse Not keys.ContainsKey(key) Then Return [default]
            Return keys(key)
        End Function

        Public Shared Function ReadInteger(ByVal section As String, ByVal key As String, ByVal [default] As Integer, ByVal file As String) As Integer
            Dim value As Integer
            If Integer.TryParse(ReadString(section, key, Nothing, file), value) Then Return value
            Return [default]
        End Function

        Public Shared Function ReadBoolean(ByVal section As String, ByVal key As String, ByVal [default] As Boolean, ByVal file As String) As Boolean
            Dim text As String = ReadString(section, key, Nothing, file)
            Dim value As Boolean, number As Integer
            If Boolean.TryParse(text, value) Then Return value
            If Integer.TryParse(text, number) Then Return number <> 0
            Return [default]
        End Function

        Public Shared Sub Write(ByVal section As String, ByVal key As String, ByVal value As String, ByVal file As String)
            Dim data As IniData = Load(file)
            If Not data.Sections.ContainsSection(section) Then data.Sections.AddSection(section)
            data.Sections(section)(key) = value
            NewParser().WriteFile(file, data, New UTF8Encoding(False))
        End Sub

        Public Shared Sub Write(ByVal section As String, ByVal key As String, ByVal value As Integer, ByVal file As String)
            Write(section, key, value.ToString(Globalization.CultureInfo.InvariantCulture), file)
        End Sub

        Public Shared Sub Write(ByVal section As String, ByVal key As String, ByVal value As Boolean, ByVal file As String)
            Write(section, key, value.ToString(), file)
        End Sub

        Public Shared Sub DeleteSection(ByVal section As String, ByVal file As String)
            If Not IO.File.Exists(file) Then Exit Sub
            Dim data As IniData = Load(file)
            If data.Sections.RemoveSection(section) Then NewParser().WriteFile(file, data, New UTF8Encoding(False))
        End Sub
    End Class

    Public Class General
        ''' <summary>Opens the address in the system's browser, through xdg-open (Mono can't hand an address to an opener itself).</summary>
        Public Shared Sub LaunchBrowser(ByVal url As String)
            Process.Start("xdg-open", url)
        End Sub
    End Class

    Public Class File

        Public Class General
            ''' <summary>Drops the characters a Windows file name can't hold.</summary>
            Public Shared Function ValidateFileName(ByVal name As String) As String
                Dim result As New StringBuilder()
                For Each c As Char In name
                    If "\/:*?""<>|".IndexOf(c) < 0 AndAlso Not Char.IsControl(c) Then result.Append(c)
                Next
                Return result.ToString()
            End Function

            Public Shared Function Exists(ByVal path As String) As Boolean
                Return IO.File.Exists(path)
            End Function

            Public Shared Sub Delete(ByVal path As String)
                IO.File.Delete(path)
            End Sub

            Public Shared Sub Move(ByVal source As String, ByVal target As String)
                IO.File.Move(source, target)
            End Sub
        End Class

        Public Class Output
            ''' <summary>Writes the text to the file; False, without a throw, when it can't.</summary>
            Public Shared Function StringToFile(ByVal path As String, ByVal text As String) As Boolean
                Try
                    IO.File.WriteAllText(path, text)
                    Return True
                Catch
                    Return False
                End Try
            End Function
        End Class

        Public Class Properties
            ''' <summary>The file's attributes; 0 when they can't be read.</summary>
            Public Shared Function GetAttributes(ByVal path As String) As IO.FileAttributes
                Try
                    Return IO.File.GetAttributes(path)
                Catch
                    Return 0
                End Try
            End Function
        End Class
    End Class

    Public Module FileAttributeTests
        <Extension()> Public Function IsArchive(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.Archive) <> 0
        End Function
        <Extension()> Public Function IsCompressed(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.Compressed) <> 0
        End Function
        <Extension()> Public Function IsEncrypted(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.Encrypted) <> 0
        End Function
        <Extension()> Public Function IsHidden(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.Hidden) <> 0
        End Function
        <Extension()> Public Function IsNormal(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.Normal) <> 0
        End Function
        <Extension()> Public Function IsOffline(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.Offline) <> 0
        End Function
        <Extension()> Public Function IsReadOnly(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.ReadOnly) <> 0
        End Function
        <Extension()> Public Function IsSparse(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.SparseFile) <> 0
        End Function
        <Extension()> Public Function IsSystem(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.System) <> 0
        End Function
        <Extension()> Public Function IsTemporary(ByVal a As IO.FileAttributes) As Boolean
            Return (a And IO.FileAttributes.Temporary) <> 0
        End Function
    End Module

    Public Class Path
        ''' <summary>Full paths (or, with fullPaths False, the names) of the files in the folder matching the pattern.</summary>
        Public Shared Function GetFiles(ByVal folder As String, ByVal pattern As String, ByVal fullPaths As Boolean, ByVal options As IO.SearchOption) As List(Of String)
            Dim files As New List(Of String)(IO.Directory.GetFiles(folder, pattern, options))
            If Not fullPaths Then files = files.ConvertAll(Function(f) IO.Path.GetFileName(f))
            Return files
        End Function

        ''' <summary>Adds the full path of every file under the folder and its subfolders to files (a new list when Nothing).</summary>
        Public Shared Function RecurseDirectory(ByVal folder As String, ByVal files As List(Of String)) As List(Of String)
            If files Is Nothing Then files = New List(Of String)
            files.AddRange(IO.Directory.GetFiles(folder, "*", IO.SearchOption.AllDirectories))
            Return files
        End Function

        ''' <summary>The last folder name of the path: "C:\Videos\Holiday" gives "Holiday".</summary>
        Public Shared Function GetLastPath(ByVal path As String) As String
            Dim trimmed As String = path.TrimEnd("\"c, "/"c)
            Return trimmed.Substring(trimmed.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Function

        Public Shared Function Combine(ByVal path1 As String, ByVal path2 As String) As String
            Return IO.Path.Combine(path1, path2)
        End Function
    End Class

    Namespace System

        Public Class Owner

            Public Class OwnerInformation
                Public Property Domain As String
                Public Property Account As String
            End Class

            ''' <summary>The file's owning user on this machine; the defaults when it can't be read.</summary>
            Public Shared Function GetFileOwner(ByVal path As String, ByVal defaultDomain As String, ByVal defaultAccount As String) As OwnerInformation
                Dim owner As New OwnerInformation With {.Domain = defaultDomain, .Account = defaultAccount}
                Try
                    Dim account As String = New Mono.Unix.UnixFileInfo(path).OwnerUser.UserName
                    owner.Domain = Global.System.Environment.MachineName
                    owner.Account = account
                Catch
                End Try
                Return owner
            End Function
        End Class
    End Namespace

End Namespace
