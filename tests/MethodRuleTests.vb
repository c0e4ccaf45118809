Imports FileSieve
Imports FileSieve.Collections
Imports FileSieve.Core.Methods
Imports DelimitMode = FileSieve.Core.Methods.DelimiterSettings.DelimitMode
Imports ModeFlag = FileSieve.Core.Methods.DateStampSettings.ModeFlag

''' <summary>
''' The branches of each method's ProcessItem, called as the engine calls it, on real temp files.
''' Every test puts the shared settings object back to a new (default) one.
''' </summary>
Public Class MethodRuleTests
    ''' <summary>
    ''' Shared by every Item call that gives no folder. Item writes a file only when it is absent,
    ''' so theory cases that reuse a name also reuse the first file written.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Program.NewFolder("rules")
    ''' <summary>
    ''' Destination root given to every item. Tests that expect a file to be kept compare
    ''' DestinationFilename with Path.Combine(Destination, name).
    ''' </summary>
    Private Shared ReadOnly Destination As String = Program.NewFolder("rules-dest")

    ''' <summary>An item for the named file in the folder, written if it isn't there.</summary>
    Private Shared Function Item(name As String, Optional dir As String = Nothing) As ProcessItem
        ' A Nothing dir falls back to the shared Folder.
        Dim file = Path.Combine(If(dir, Folder), name)
        ' The file's content is its own name. A file written beforehand (as the choose and mp3
        ' tests do) is left untouched, so its size and tags survive.
        If Not IO.File.Exists(file) Then IO.File.WriteAllText(file, name)
        ' DestinationFilename starts as "", so a test can see whether ProcessItem set it. The
        ' third argument is the bare file name.
        Return New ProcessItem(file, Path.GetDirectoryName(file), name) With {.DestinationRoot = Destination, .DestinationFilename = ""}
    End Function

    ''' <summary>
    ''' Cases show that a leading letter gives its upper case ("apple.txt" gives "A") and a leading
    ''' digit gives "#". Any other first character gives "_Misc", unless Dynamic is on, in which
    ''' case the character itself is the result.
    ''' </summary>
    <Theory>
    <InlineData("apple.txt", False, "A")>
    <InlineData("7up.txt", False, "#")>
    <InlineData("0x.txt", False, "#")>
    <InlineData("_x.txt", False, "_Misc")>
    <InlineData("_x.txt", True, "_")>
    <InlineData("+x.txt", True, "+")>
    Public Sub StandardAtoZ_LettersDigitsAndOthers(name As String, dynamic As Boolean, expected As String)
        ' Settings is shared state on the method. It is replaced in Finally, so a failing assert
        ' still leaves defaults for the next test.
        StandardAtoZ.Settings = New StandardAtoZSettings With {.Dynamic = dynamic}
        Try
            Assert.Equal(expected, StandardAtoZ.ProcessItem(Item(name)))
        Finally
            StandardAtoZ.Settings = New StandardAtoZSettings
        End Try
    End Sub

    ''' <summary>
    ''' Only the last extension counts ("a.tar.gz" gives "gz"), and its case is kept. A name with no
    ''' extension, or ending in a bare full stop, gives "_Misc".
    ''' </summary>
    <Theory>
    <InlineData("a.txt", False, "txt")>
    <InlineData("a.txt", True, ".txt")>
    <InlineData("a.tar.gz", False, "gz")>
    <InlineData("B.TXT", False, "TXT")>
    <InlineData("README", False, "_Misc")>
    <InlineData("ends.", True, "_Misc")>
    Public Sub Extension_FullStopAndNoExtension(name As String, fullStop As Boolean, expected As String)
        Extension.Settings = New ExtensionSettings With {.IncludeFullStop = fullStop}
        Try
            Assert.Equal(expected, Extension.ProcessItem(Item(name)))
        Finally
            Extension.Settings = New ExtensionSettings
        End Try
    End Sub

    ''' <summary>
    ''' Trace of "a-b-c" with StartFrom 3: the search starts at "b", finds the "-" at position 4,
    ''' and reads "a-b" before it or "c" after it. A CountTo of 2 stops before the "-" at position 4
    ''' of "abc-d", so no delimiter is found and the result is "_Misc". The spaced "ab - cd" gives a
    ''' bare "ab". An empty part, as in "-abc", gives "_Misc". A CountTo of 10 on the 3-character
    ''' "a-b" also gives "_Misc".
    ''' </summary>
    <Theory>
    <InlineData("ab-cd.txt", DelimitMode.ReadToDelimiter, False, 1, 0, "ab")>
    <InlineData("ab-cd.txt", DelimitMode.ReadToDelimiter, True, 1, 0, "ab-")>
    <InlineData("ab-cd.txt", DelimitMode.ReadFromDelimiter, False, 1, 0, "cd")>
    <InlineData("ab-cd.txt", DelimitMode.ReadFromDelimiter, True, 1, 0, "-cd")>
    <InlineData("ab - cd.txt", DelimitMode.ReadToDelimiter, False, 1, 0, "ab")>
    <InlineData("abcd.txt", DelimitMode.ReadToDelimiter, False, 1, 0, "_Misc")>
    <InlineData("-abc.txt", DelimitMode.ReadToDelimiter, False, 1, 0, "_Misc")>
    <InlineData("a-b-c.txt", DelimitMode.ReadToDelimiter, False, 3, 0, "a-b")>
    <InlineData("a-b-c.txt", DelimitMode.ReadFromDelimiter, False, 3, 0, "c")>
    <InlineData("abc-d.txt", DelimitMode.ReadToDelimiter, False, 1, 2, "_Misc")>
    <InlineData("abc-d.txt", DelimitMode.ReadToDelimiter, False, 1, 4, "abc")>
    <InlineData("a-b.txt", DelimitMode.ReadToDelimiter, False, 1, 10, "_Misc")>
    <InlineData("ab--cd.txt", DelimitMode.ReadToDelimiter, True, 1, 0, "ab--", "--")>
    <InlineData("ab--cd.txt", DelimitMode.ReadFromDelimiter, False, 1, 0, "cd", "--")>
    Public Sub Delimiter_ModesAndWindows(name As String, mode As DelimitMode, include As Boolean, startFrom As Integer, countTo As Integer, expected As String, Optional delimit As String = "-")
        ' DelimitString is set last from the optional parameter, which is "-" unless a case passes
        ' "--".
        Delimiter.Settings = New DelimiterSettings With {.Mode = mode, .IncludeDelimiter = include, .StartFrom = startFrom, .CountTo = countTo, .DelimitString = delimit}
        Try
            Assert.Equal(expected, Delimiter.ProcessItem(Item(name)))
        Finally
            Delimiter.Settings = New DelimiterSettings
        End Try
    End Sub

    ''' <summary>
    ''' StartIndex is 1-based: "report" from 3 for 2 gives "po". A start past the end (10 on 6
    ''' characters) gives the last Length characters, "ort". A window from 5 for 3 runs one past the
    ''' end and gives the whole "report". With IncludeExtension, position 7 of "report.txt" is the
    ''' full stop.
    ''' </summary>
    <Theory>
    <InlineData("report.txt", 1, 3, False, "rep")>
    <InlineData("report.txt", 3, 2, False, "po")>
    <InlineData("report.txt", 10, 3, False, "ort")>
    <InlineData("report.txt", 5, 3, False, "report")>
    <InlineData("ab.txt", 1, 3, False, "ab")>
    <InlineData("report.txt", 7, 4, True, ".txt")>
    Public Sub Substring_Windows(name As String, start As Integer, length As Integer, includeExtension As Boolean, expected As String)
        Substring.Settings = New SubstringSettings With {.StartIndex = start, .Length = length, .IncludeExtension = includeExtension}
        Try
            Assert.Equal(expected, Substring.ProcessItem(Item(name)))
        Finally
            Substring.Settings = New SubstringSettings
        End Try
    End Sub

    ''' <summary>
    ''' Words are split at spaces, and a lone "-" counts as one ("Beatles -"). With
    ''' IncludeExtension, "jpg" is the fourth word. A total running past the last word gives what
    ''' remains ("Paris 2009"). No word at FirstWord, as in "one.txt" or "....txt", gives "_Misc".
    ''' </summary>
    <Theory>
    <InlineData("Holiday Paris 2009.jpg", 1, 1, "", False, "Holiday")>
    <InlineData("Holiday Paris 2009.jpg", 2, 1, "", False, "Paris")>
    <InlineData("Holiday Paris 2009.jpg", 1, 2, "", False, "Holiday Paris")>
    <InlineData("Holiday Paris 2009.jpg", 2, 5, "", False, "Paris 2009")>
    <InlineData("The Beatles - Help.mp3", 2, 2, "", False, "Beatles -")>
    <InlineData("Holiday Paris 2009.jpg", 4, 1, "", True, "jpg")>
    <InlineData("(Draft), notes.txt", 1, 1, "()", False, "Draft")>
    <InlineData("one.txt", 2, 1, "", False, "_Misc")>
    <InlineData("....txt", 1, 1, "", False, "_Misc")>
    Public Sub Words_Ranges(name As String, first As Integer, total As Integer, trim As String, includeExtension As Boolean, expected As String)
        ' TrimSpaces is off in every case. TrimCharacters "()" strips the brackets, so "(Draft),"
        ' yields "Draft" with no comma.
        Words.Settings = New WordsSettings With {.FirstWord = first, .TotalWords = total, .TrimCharacters = trim, .IncludeExtension = includeExtension, .TrimSpaces = False}
        Try
            Assert.Equal(expected, Words.ProcessItem(Item(name)))
        Finally
            Words.Settings = New WordsSettings
        End Try
    End Sub

    ' Against TargetDate 5 March 2010; "" keeps the file under its own name, Nothing leaves it out.
    <Theory>
    <InlineData(ModeFlag.ProcessIfOlder, "2010-03-04 10:30", "")>
    <InlineData(ModeFlag.ProcessIfOlder, "2010-03-05 10:30", Nothing)>
    <InlineData(ModeFlag.ProcessIfNewer, "2010-03-05 10:30", "")>
    <InlineData(ModeFlag.ProcessIfNewer, "2010-03-04 10:30", Nothing)>
    <InlineData(ModeFlag.ProcessIfExact, "2010-03-05 10:30", "")>
    <InlineData(ModeFlag.ProcessIfExact, "2010-03-04 10:30", Nothing)>
    <InlineData(ModeFlag.Standard, "2010-03-04 10:30", "2010 03")>
    Public Sub DateStamp_ModesAgainstTheTargetDate(mode As ModeFlag, stamp As String, expected As String)
        ' Every case uses the same dated.txt. Its write time is set anew each time, so the order
        ' of cases does not matter.
        Dim pItem = Item("dated.txt")
        ' The invariant culture makes "yyyy-MM-dd HH:mm" parse the same on any machine.
        IO.File.SetLastWriteTime(pItem.PathAndFile, Date.ParseExact(stamp, "yyyy-MM-dd HH:mm", Globalization.CultureInfo.InvariantCulture))
        ' The target is midnight of 5 March 2010, so a 10:30 stamp on that day is kept by
        ' ProcessIfExact and ProcessIfNewer and left out by ProcessIfOlder. Standard mode instead
        ' formats the date with NameMask, giving "2010 03".
        DateStamp.Settings = New DateStampSettings With {.Mode = mode, .DateField = DateStampSettings.DateFieldFlag.LastWriteTime,
                                                         .TargetDate = #3/5/2010#, .NameMask = "yyyy MM"}
        Try
            Assert.Equal(expected, DateStamp.ProcessItem(pItem))
            ' Only a kept file in a filtering mode is checked for its destination: root plus its
            ' own name. Standard returns a folder name instead.
            If mode <> ModeFlag.Standard AndAlso expected IsNot Nothing Then Assert.Equal(Path.Combine(Destination, "dated.txt"), pItem.DestinationFilename)
        Finally
            DateStamp.Settings = New DateStampSettings
        End Try
    End Sub

    ' In one folder: clip.avi 300 bytes, big.jpg 200, small.jpg 50, notes.txt 10. The chosen file
    ' gives "" (and its new name), every other file Nothing.
    <Theory>
    <InlineData("Biggest", "*.*", "clip.avi", "clip.avi")>
    <InlineData("Biggest", "*.jpg", "big.jpg", "big.jpg")>
    <InlineData("Smallest", "*.*", "notes.txt", "notes.txt")>
    <InlineData("Smallest", "*.jpg", "small.jpg", "small.jpg")>
    <InlineData("ParentRename", "*.*", "clip.avi", "Holiday.avi")>
    <InlineData("ParentRename", "*.jpg", "big.jpg", "Holiday.jpg")>
    <InlineData("ParentRename off", "*.*", Nothing, Nothing)>
    Public Sub BiggestSmallestParentRename_ChooseOneFile(method As String, extension As String, chosen As String, newName As String)
        ' The leaf folder is named "Holiday", so ParentRename's new names start with "Holiday". A
        ' fresh parent per case keeps earlier files out.
        Dim dir = Path.Combine(Program.NewFolder("choose"), "Holiday")
        Directory.CreateDirectory(dir)
        ' All sizes differ, so each Extension filter has exactly one biggest and one smallest
        ' file.
        Dim sizes = New Dictionary(Of String, Integer) From {{"clip.avi", 300}, {"big.jpg", 200}, {"small.jpg", 50}, {"notes.txt", 10}}
        For Each pair In sizes
            ' New Byte(n - 1) holds n bytes, so clip.avi is 300 bytes. These files exist before
            ' Item runs, so Item leaves them as they are.
            IO.File.WriteAllBytes(Path.Combine(dir, pair.Key), New Byte(pair.Value - 1) {})
        Next
        Biggest.Settings = New BiggestSettings With {.Extension = extension}
        Smallest.Settings = New SmallestSettings With {.Extension = extension}
        ' ProcessBiggest is True only for "ParentRename". The "ParentRename off" case expects
        ' every file to be left out.
        ParentRename.Settings = New ParentRenameSettings With {.Extension = extension, .ProcessBiggest = (method = "ParentRename")}
        Try
            For Each name In sizes.Keys
                Dim pItem = Item(name, dir)
                ' Any method string other than Biggest or Smallest goes to ParentRename, including
                ' "ParentRename off".
                Dim result = If(method = "Biggest", Biggest.ProcessItem(pItem),
                             If(method = "Smallest", Smallest.ProcessItem(pItem), ParentRename.ProcessItem(pItem)))
                ' In the off case chosen is Nothing, and VB compares it as "", so no file name
                ' matches and every file takes the Null branch.
                If name = chosen Then
                    Assert.Equal("", result)
                    ' Biggest and Smallest keep the file's own name. ParentRename joins the folder
                    ' name to the chosen file's extension: with "*.jpg", big.jpg (200 bytes)
                    ' becomes Holiday.jpg.
                    Assert.Equal(newName, Path.GetFileName(pItem.DestinationFilename))
                Else
                    Assert.Null(result)
                End If
            Next
        Finally
            Biggest.Settings = New BiggestSettings
            Smallest.Settings = New SmallestSettings
            ParentRename.Settings = New ParentRenameSettings
        End Try
    End Sub

    ' Under Mono a plain file is Normal, a dot-file Hidden, a read-only file ReadOnly. Any set
    ' attribute not allowed leaves the file out; an allowed one keeps it under its own name.
    <Theory>
    <InlineData("plain.txt", False, Nothing, False)>
    <InlineData("plain.txt", False, "ProcessNormal", True)>
    <InlineData("locked.txt", True, Nothing, False)>
    <InlineData("locked.txt", True, "ProcessNormal", False)>
    <InlineData("locked.txt", True, "ProcessReadOnly", True)>
    <InlineData(".hidden", False, Nothing, False)>
    <InlineData(".hidden", False, "ProcessHidden", True)>
    <InlineData(".locked", True, "ProcessHidden", False)>
    Public Sub Attributes_LeavesOutFilesWithAnAttributeNotAllowed(name As String, [readOnly] As Boolean, allow As String, kept As Boolean)
        ' A new folder per case keeps one case's read-only or hidden file from affecting another.
        Dim pItem = Item(name, Program.NewFolder("attr"))
        ' SetAttributes replaces all attributes, so the file is ReadOnly alone.
        If [readOnly] Then IO.File.SetAttributes(pItem.PathAndFile, FileAttributes.ReadOnly)
        ' CallByName sets the Boolean property named by allow on the current settings. With
        ' Nothing every flag keeps its default, and those cases expect the file left out.
        ' ".locked" is both Hidden and ReadOnly, so allowing only Hidden still leaves it out.
        If allow IsNot Nothing Then CallByName(Attributes.Settings, allow, CallType.Let, True)
        Try
            Dim result = Attributes.ProcessItem(pItem)
            If kept Then
                Assert.Equal("", result)
                Assert.Equal(Path.Combine(Destination, name), pItem.DestinationFilename)
            Else
                Assert.Null(result)
            End If
        Finally
            Attributes.Settings = New AttributesSettings
            ' Clearing ReadOnly lets the file be rewritten or deleted later.
            IO.File.SetAttributes(pItem.PathAndFile, FileAttributes.Normal)
        End Try
    End Sub

    <Fact>
    Public Sub MP3Tags_MaskTakesEachTagAndDropsCharactersNotAllowedInNames()
        ' The album "Live: 1/2" holds ':' and '/', which the mask result must drop.
        Dim file = Path.Combine(Program.NewFolder("mp3"), "song.mp3")
        MethodTests.Mp3(file, "Live: 1/2", "Ann", 2001, 3)
        MP3Tags.Settings = New MP3TagsSettings With {.NameMask = "%artist% - %album% (%year%) %track%"}
        ' Initialise comes before ProcessItem and Finalise in Finally, pairing the two calls
        ' around it as the test needs.
        MP3Tags.Initialise()
        Try
            ' Each %name% is replaced by its tag: "Live: 1/2" becomes "Live 12", year 2001 and
            ' track 3. The file already exists, so Item does not overwrite it.
            Assert.Equal("Ann - Live 12 (2001) 3", MP3Tags.ProcessItem(Item("song.mp3", Path.GetDirectoryName(file))))
        Finally
            MP3Tags.Finalise()
            MP3Tags.Settings = New MP3TagsSettings
        End Try
    End Sub
End Class
