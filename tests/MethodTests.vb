Imports FileSieve
Imports FileSieve.Common
Imports FileSieve.Core
Imports FileSieve.Core.Enumerations
Imports FileSieve.Core.Methods

''' <summary>
''' One copy run per sort method, from the main window through the engine, checking where each
''' file lands. Settings a test changes are set back to new (default) objects afterwards.
''' </summary>
Public Class MethodTests
    ''' <summary>
    ''' Ordinal order puts upper case and '_' before lower case: "Smith/…" sorts before "red/…", and
    ''' "_Misc/…" before "doc/…". The InlineData lists can then be written in any order.
    ''' </summary>
    Private Shared Function Sorted(names() As String) As String()
        Return names.OrderBy(Function(f) f, StringComparer.Ordinal).ToArray
    End Function

    ''' <summary>
    ''' Each run copies into its own new folder, so the returned tree holds only that run's output.
    ''' The method is passed by its shown name.
    ''' </summary>
    Private Shared Function CopyRun(method As String, ParamArray sources() As String) As String()
        Dim destination = Program.NewFolder("dest")
        Program.Run(method, destination, CopyMode.Copy, sources)
        Return Program.Tree(destination)
    End Function

    ' The methods that go by the name alone, with their default settings, on one set of files.
    <Theory>
    <InlineData("Consolidate", "README", "Smith - Holiday Notes.txt", "red-car.doc")>
    <InlineData("Extension", "_Misc/README", "doc/red-car.doc", "txt/Smith - Holiday Notes.txt")>
    <InlineData("Delimiter", "_Misc/README", "Smith/Smith - Holiday Notes.txt", "red/red-car.doc")>
    <InlineData("Substring", "REA/README", "Smi/Smith - Holiday Notes.txt", "red/red-car.doc")>
    <InlineData("Words", "README/README", "Smith/Smith - Holiday Notes.txt", "red-car/red-car.doc")>
    Public Sub NameMethodsSortByTheirPartOfTheName(method As String, ParamArray expected() As String)
        ' README has no extension, "Smith - Holiday Notes" splits at a spaced hyphen, and
        ' "red-car" at a bare one. Delimiter thus gives "Smith", "red" and "_Misc". Substring
        ' takes the first three characters. Words treats "red-car" as one word.
        Dim source = Program.Files(Program.NewFolder("src"), "Smith - Holiday Notes.txt", "red-car.doc", "README")
        Assert.Equal(Sorted(expected), CopyRun(method, source))
    End Sub

    ' Each source folder keeps one file (file sizes follow the name lengths).
    <Theory>
    <InlineData("Biggest", "bb.txt", "long.txt")>
    <InlineData("Smallest", "a.txt", "c.txt")>
    Public Sub BiggestAndSmallestKeepOneFilePerFolder(method As String, ParamArray expected() As String)
        ' Files hold their own names, so size follows name length. In source1 long.txt (8) beats
        ' a.txt (5); in source2 bb.txt (6) beats c.txt (5). Each folder keeps one file, and both
        ' land in the root.
        Dim source1 = Program.Files(Program.NewFolder("src"), "a.txt", "long.txt")
        Dim source2 = Program.Files(Program.NewFolder("src"), "bb.txt", "c.txt")
        Assert.Equal(expected, CopyRun(method, source1, source2))
    End Sub

    <Fact>
    Public Sub ParentRenameNamesTheBiggestFileAfterItsFolder()
        ' clip-long.avi and cake.jpg are the longer, so bigger, files of their folders. Each
        ' becomes its folder's name with its own extension.
        Dim root = Program.Files(Program.NewFolder("src"), "Holiday/a.jpg", "Holiday/clip-long.avi", "Party/b.png", "Party/cake.jpg")
        Assert.Equal({"Holiday.avi", "Party.jpg"}, CopyRun("Parent Rename", Path.Combine(root, "Holiday"), Path.Combine(root, "Party")))
    End Sub

    <Fact>
    Public Sub DateStampSortsIntoFoldersNamedAfterTheDay()
        ' Under Mono, CreationTime gives the last write time and can't be set on its own.
        Dim source = Program.Files(Program.NewFolder("src"), "a.txt", "b.txt", "c.txt")
        ' a.txt and c.txt share a day at different times, so both go into one folder. c.txt's
        ' 11:59 PM still falls on 5 March.
        IO.File.SetLastWriteTime(Path.Combine(source, "a.txt"), #3/5/2009 10:30:00 AM#)
        IO.File.SetLastWriteTime(Path.Combine(source, "b.txt"), #11/17/2010 8:00:00 AM#)
        IO.File.SetLastWriteTime(Path.Combine(source, "c.txt"), #3/5/2009 11:59:00 PM#)
        DateStamp.Settings = New DateStampSettings With {.DateField = DateStampSettings.DateFieldFlag.LastWriteTime}
        Try
            ' The default folder mask shows day-month-year, so 5 March 2009 becomes "05-03-2009".
            Assert.Equal({"05-03-2009/a.txt", "05-03-2009/c.txt", "17-11-2010/b.txt"}, CopyRun("Date Stamp", source))
        Finally
            DateStamp.Settings = New DateStampSettings
        End Try
    End Sub

    <Fact>
    Public Sub AttributesCopiesTheAllowedFilesToTheRoot()
        ' Under Mono a plain file is Normal (not Archive), a dot-file Hidden.
        Dim source = Program.Files(Program.NewFolder("src"), "a.txt", "b.txt", ".hidden", "locked.txt")
        Dim locked = Path.Combine(source, "locked.txt")
        IO.File.SetAttributes(locked, FileAttributes.ReadOnly)
        ' Only ProcessNormal is allowed, so the Hidden dot-file and the ReadOnly file are left
        ' out. The kept files go straight into the root.
        Attributes.Settings = New AttributesSettings With {.ProcessNormal = True}
        Try
            Assert.Equal({"a.txt", "b.txt"}, CopyRun("Attributes", source))
        Finally
            Attributes.Settings = New AttributesSettings
            ' Clearing ReadOnly lets the source folder be cleaned up later.
            IO.File.SetAttributes(locked, FileAttributes.Normal)
        End Try
    End Sub

    <Fact>
    Public Sub OwnerSortsIntoTheOwningAccount()
        Dim source = Program.Files(Program.NewFolder("src"), "a.txt", "b.txt")
        ' The test process creates the files, so they belong to the current account.
        Dim user = Environment.UserName
        Assert.Equal({user & "/a.txt", user & "/b.txt"}, CopyRun("Owner", source))
    End Sub

    <Fact>
    Public Sub MP3TagsSortsByTheMaskAndUntaggedFilesGoToTheCatchAll()
        ' notes.txt has no tags, so it goes to the catch-all folder.
        Dim source = Program.Files(Program.NewFolder("src"), "notes.txt")
        ' The same album with different artists means only %artist% can tell the two files apart.
        Mp3(Path.Combine(source, "one.mp3"), "Blue", "Ann")
        Mp3(Path.Combine(source, "two.mp3"), "Blue", "Bob")
        MP3Tags.Settings = New MP3TagsSettings With {.NameMask = "%artist%"}
        Try
            Assert.Equal({"Ann/one.mp3", "Bob/two.mp3", "_Misc/notes.txt"}, CopyRun("MP3 Tags", source))
        Finally
            MP3Tags.Settings = New MP3TagsSettings
        End Try
    End Sub

    ''' <summary>A few silent MPEG-1 Layer III frames (128 kbit/s, 44.1 kHz) with an ID3 tag.</summary>
    Friend Shared Sub Mp3(file As String, album As String, artist As String, Optional year As Integer = 0, Optional track As Integer = 0)
        ' An unpadded 128 kbit/s, 44.1 kHz Layer III frame is 144 × 128000 / 44100 = 417.96, so
        ' 417 bytes; bound 416 gives 417 elements. The header FF FB 90 means MPEG-1 Layer III with
        ' no CRC, bitrate index 9 and sample-rate index 0. All other bytes stay zero.
        Dim frame(416) As Byte
        frame(0) = &HFF : frame(1) = &HFB : frame(2) = &H90
        Using stream = IO.File.Create(file)
            For i = 1 To 4
                stream.Write(frame, 0, frame.Length)
            Next
        End Using
        ' TagLib opens the file only after the write stream is closed. A year or track of 0 is
        ' passed through as CUInt(0). A negative value would throw OverflowException.
        Using tagged = TagLib.File.Create(file)
            tagged.Tag.Album = album
            tagged.Tag.Performers = {artist}
            tagged.Tag.Year = CUInt(year)
            tagged.Tag.Track = CUInt(track)
            tagged.Save()
        End Using
    End Sub

    ' The method dialog saves the shown settings object; start-up loads each method's file.
    <Fact>
    Public Sub SavedMethodSettingsComeBackOnLoad()
        ' The three paths are built before Try, so Finally can delete them even if an assert
        ' fails. Each method saves to "<name>.xml" under the method settings folder.
        Dim files = {"Extension", "DateStamp", "Words"}.Select(Function(n) Path.Combine(Locations.Path.MethodSettings, n & ".xml"))
        Try
            ' Every value is a non-default one, such as CatchAllDirectory "none", so the asserts
            ' can tell a loaded value from a default.
            Extension.Settings = New ExtensionSettings With {.IncludeFullStop = True, .CatchAllDirectory = "none"}
            DateStamp.Settings = New DateStampSettings With {.Mode = DateStampSettings.ModeFlag.ProcessIfExact, .TargetDate = #3/5/2010#}
            Words.Settings = New WordsSettings With {.FirstWord = 2, .TrimCharacters = "()"}
            Extension.Settings.Save()
            DateStamp.Settings.Save()
            Words.Settings.Save()
            ' New default objects replace the saved ones before Load, so the asserts pass only if
            ' the values came back from the files.
            Extension.Settings = New ExtensionSettings
            DateStamp.Settings = New DateStampSettings
            Words.Settings = New WordsSettings
            Extension.Settings.Load()
            DateStamp.Settings.Load()
            Words.Settings.Load()
            Assert.True(Extension.Settings.IncludeFullStop)
            Assert.Equal("none", Extension.Settings.CatchAllDirectory)
            Assert.Equal(DateStampSettings.ModeFlag.ProcessIfExact, DateStamp.Settings.Mode)
            Assert.Equal(#3/5/2010#, DateStamp.Settings.TargetDate)
            Assert.Equal(2, Words.Settings.FirstWord)
            Assert.Equal("()", Words.Settings.TrimCharacters)
        Finally
            For Each file In files
                ' File.Delete does not throw for a missing file, so a save that never happened
                ' does not hide the real failure.
                IO.File.Delete(file)
            Next
            Extension.Settings = New ExtensionSettings
            DateStamp.Settings = New DateStampSettings
            Words.Settings = New WordsSettings
        End Try
    End Sub
End Class
