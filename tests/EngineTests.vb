Imports FileSieve
Imports FileSieve.Core
Imports FileSieve.Core.Enumerations

''' <summary>
''' Each test drives a whole run through the one main window held in Program.Main and then checks
''' the files on disk, the log text and the window's labels. The window, the chosen method and
''' Program.Recurse are shared by all tests, so whatever a test changes is put back in a Finally.
''' </summary>
Public Class EngineTests
    ''' <summary>
    ''' This is the same form instance for every test, and its controls are read only through
    ''' Program.UI.
    ''' </summary>
    Private ReadOnly main As FileSieve.Forms.Main = Program.Main

    <Fact>
    Public Sub MoveRunEmptiesTheSource()
        ' With "Standard A-Z" each file is expected under a folder named by its first letter, so
        ' apple.txt becomes A/apple.txt. After a Move run the source tree must hold nothing.
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt", "berry.txt")
        Dim destination = Program.NewFolder("dest")
        Program.Run("Standard A-Z", destination, CopyMode.Move, source)
        Assert.Equal({"A/apple.txt", "B/berry.txt"}, Program.Tree(destination))
        Assert.Empty(Program.Tree(source))
    End Sub

    <Fact>
    Public Sub AnExistingTargetIsCountedAsSkippedAndLeftAsItWas()
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt", "berry.txt")
        Dim destination = Program.NewFolder("dest")
        ' A target with the text "old" is placed before the run, so the copy of apple.txt finds
        ' its name already taken.
        Directory.CreateDirectory(Path.Combine(destination, "A"))
        IO.File.WriteAllText(Path.Combine(destination, "A", "apple.txt"), "old")
        Program.Run("Standard A-Z", destination, CopyMode.Copy, source)
        Assert.Equal({"A/apple.txt", "B/berry.txt"}, Program.Tree(destination))
        ' The unchanged text shows the target was not overwritten. A Skipped count of "1" shows
        ' that only apple collided and berry was still copied.
        Assert.Equal("old", IO.File.ReadAllText(Path.Combine(destination, "A", "apple.txt")))
        Assert.Equal("1", Program.UI(Function() main.labStatistics_Skipped.Text))
    End Sub

    <Fact>
    Public Sub SimulationTouchesNoFileAndShowsOldAndNewPathsSideBySide()
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt", "berry.txt")
        Dim destination = Program.NewFolder("dest")
        ' In Simulation mode the log carries a notice and the simulation window opens on its own,
        ' so WaitFor polls until that window is visible.
        Dim log = Program.Run("Standard A-Z", destination, CopyMode.Simulation, source)
        Assert.Contains("Simulation mode is enabled.", log)
        Program.WaitFor(Function() Program.UI(Function() Common.Forms.Simulation IsNot Nothing AndAlso Common.Forms.Simulation.Visible))
        Try
            Assert.Empty(Program.Tree(destination))
            Assert.Equal(2, Program.Tree(source).Length)
            ' The old and new list views are zipped row by row into "old>new" strings. They are
            ' sorted before comparing, because the test does not fix the order of the rows.
            Dim pairs = Program.UI(Function() Common.Forms.Simulation.lvwOld.Items.Cast(Of ListViewItem).Zip(
                Common.Forms.Simulation.lvwNew.Items.Cast(Of ListViewItem), Function(o, n) o.Text & ">" & n.Text).ToArray)
            Assert.Equal({Path.Combine(source, "apple.txt") & ">" & Path.Combine(destination, "A", "apple.txt"),
                          Path.Combine(source, "berry.txt") & ">" & Path.Combine(destination, "B", "berry.txt")}, pairs.OrderBy(Function(p) p).ToArray)
            ' Selecting a row in one list selects the same row in the other.
            Program.UI(Sub() Common.Forms.Simulation.lvwOld.Items(1).Selected = True)
            ' Row 1 of lvwNew must become selected only because row 1 of lvwOld was selected.
            Assert.True(Program.UI(Function() Common.Forms.Simulation.lvwNew.Items(1).Selected))
        Finally
            ' The window is closed in the Finally, so a failed assertion cannot leave it open for
            ' a later test that waits on Visible.
            Program.UI(Sub() Common.Forms.Simulation.Close())
        End Try
    End Sub

    <Fact>
    Public Sub AnUnwritableDestinationAbortsTheRun()
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt")
        ' The destination lies under a "missing" folder that was never created. The run must stop
        ' at the writeable check, before "Counting files" is logged, and Back and Finish must be
        ' enabled again.
        Dim log = Program.Run("Standard A-Z", Path.Combine(Program.Root, "missing", "dest"), CopyMode.Copy, source)
        Assert.Contains("The destination does not appear to be writeable!", log)
        Assert.DoesNotContain("Counting files", log)
        Assert.True(Program.UI(Function() main.cmdBack.Enabled AndAlso main.cmdFinish.Enabled))
    End Sub

    <Fact>
    Public Sub ASourceThatCannotBeReadIsLoggedAndAddsNothing()
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt", "berry.txt")
        Dim missing = Path.Combine(Program.Root, "no such folder")
        Dim destination = Program.NewFolder("dest")
        ' The unreadable folder is given after a readable one. The log must name it under
        ' "Couldn't find…" and then report "2 found.", which counts only the two files of the
        ' readable folder.
        Dim log = Program.Run("Standard A-Z", destination, CopyMode.Copy, source, missing)
        Assert.Contains("Couldn't find the following directories..." & vbCrLf & vbTab & missing, log)
        Assert.Contains(missing & vbCrLf & "2 found.", log)
        ' A missing folder adds nothing, not even to the skipped count.
        Assert.Equal("0", Program.UI(Function() main.labStatistics_Skipped.Text))
    End Sub

    <Fact>
    Public Sub RecurseTakesTheFilesOfSubfoldersAndFilesAloneDoesNot()
        ' "deep/berry.txt" puts berry.txt one folder below the source root.
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt", "deep/berry.txt")
        Dim flat = Program.NewFolder("dest")
        Program.Run("Standard A-Z", flat, CopyMode.Copy, source)
        ' Without Recurse, only the top-level apple.txt is taken.
        Assert.Equal({"A/apple.txt"}, Program.Tree(flat))
        Dim deep = Program.NewFolder("dest")
        ' Program.Recurse is shared state, so it is reset in the Finally and later runs stay flat.
        Program.Recurse = True
        Try
            Program.Run("Standard A-Z", deep, CopyMode.Copy, source)
        Finally
            Program.Recurse = False
        End Try
        Assert.Equal({"A/apple.txt", "B/berry.txt"}, Program.Tree(deep))
    End Sub

    <Fact>
    Public Sub PauseHoldsTheRunAndStopEndsIt()
        ' Smallest looks through the whole folder for every file, so this run lasts long enough.
        Dim source = Program.NewFolder("src")
        ' Four hundred files give the "Smallest" method enough work to be paused part-way through.
        Program.Files(source, Enumerable.Range(1, 400).Select(Function(i) "file" & i & ".txt").ToArray)
        ' The run is started by hand through the window (Back, a fresh source list, Copy, the
        ' method, then Button2). This returns at once, so the test can act while the run is still
        ' going.
        Program.UI(Sub()
                       main.cmdBack.PerformClick()
                       main.lvwSource.Items.Clear()
                       Steps.Source.AddDirectory(source)
                       main.txtDestination.Text = Program.NewFolder("dest")
                       main.optCopyMode_Copy.Checked = True
                       Profiles.IO.SelectMethodViaName("Smallest")
                       main.graMain.Button2.PerformClick()
                   End Sub)
        ' The test waits until at least one file is done, so the pause lands mid-run rather than
        ' before the run starts.
        Program.WaitFor(Function() RuntimeSettings.InterfaceFileProgress > 0)
        Dim held As Integer
        Try
            Program.UI(Sub() main.cmdPause.PerformClick())
            Assert.Equal("Resume", Program.UI(Function() main.cmdPause.Text))
            ' The file in hand is finished before the run waits.
            Threading.Thread.Sleep(200)
            ' Progress is read once the file in hand has settled. It must not move during a
            ' further 300 ms.
            held = RuntimeSettings.InterfaceFileProgress
            Threading.Thread.Sleep(300)
            Assert.Equal(held, RuntimeSettings.InterfaceFileProgress)
        Finally
            ' Stop sits in the Finally because a paused worker would otherwise never end. The test
            ' waits for "Processing complete." before it changes any settings.
            Program.UI(Sub() main.cmdProcessingStop.PerformClick())
            Program.WaitFor(Function() Program.UI(Function() main.txtLog.Text).Contains("Processing complete."))
            ' Stop leaves the button reading "Resume".
            Program.UI(Sub()
                           ' The caption and the method are put back so later tests see the
                           ' start-up state.
                           main.cmdPause.Text = "Pause"
                           Profiles.IO.SelectMethodViaName("Standard A-Z")
                       End Sub)
        End Try
        Assert.Contains("Processing stopped by user.", Program.UI(Function() main.txtLog.Text))
        ' A progress below 400 shows the run ended early. The first space-separated word of the
        ' progress label must equal the held count.
        Assert.True(held < 400)
        Assert.Equal(held.ToString, Program.UI(Function() main.labStatistics_FileProgress.Text).Split(" "c)(0))
    End Sub

    <Fact>
    Public Sub StopPressedWhileFilesAreCountedEndsTheRunBeforeAnyFile()
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt", "berry.txt")
        Dim destination = Program.NewFolder("dest")
        ' Pressed as the log shows the count starting, while the worker waits on that line.
        Dim pressStop As EventHandler = Sub() If main.txtLog.Text.EndsWith("Counting files... ") Then main.cmdProcessingStop.PerformClick()
        Program.UI(Sub() AddHandler main.txtLog.TextChanged, pressStop)
        Dim log As String
        Try
            log = Program.Run("Standard A-Z", destination, CopyMode.Copy, source)
        Finally
            ' The handler is removed in the Finally, so the log changes of later runs cannot press
            ' Stop.
            Program.UI(Sub() RemoveHandler main.txtLog.TextChanged, pressStop)
        End Try
        Assert.Contains("Processing stopped by user.", log)
        ' Stopping during the count must leave the destination empty.
        Assert.Empty(Program.Tree(destination))
    End Sub

    <Fact>
    Public Sub FileSizesShowInKilobytesUpTo10MegabytesThenInMegabytes()
        Dim folder = Program.NewFolder("sizes")
        ' The lambda sets only the file's length, writing no content, and returns the file's full
        ' path.
        Dim sized = Function(name As String, length As Long)
                        Using f = IO.File.Create(Path.Combine(folder, name))
                            f.SetLength(length)
                        End Using
                        Return Path.Combine(folder, name)
                    End Function
        ' The shared source list is saved here and restored in the Finally.
        Dim saved = RuntimeSettings.SourceFiles
        Try
            ' Each case pairs file lengths with the label it expects. 1023 bytes gives "0 KB", so
            ' the division truncates. 10,485,760 bytes, exactly 10 MB, still reads "10,240 KB".
            ' One KB more reads "10 MB". 5,000,000 / 1024 = 4882.8 reads "4,882 KB".
            For Each c In {({0L}, "0 KB"), ({1023L}, "0 KB"), ({10240L * 1024}, "10,240 KB"), ({10240L * 1024, 1024L}, "10 MB"), ({5000000L}, "4,882 KB")}
                RuntimeSettings.SourceFiles = c.Item1.Select(Function(length, i) sized("f" & i, length)).ToList
                ' CalculateFilesizes reads RuntimeSettings.SourceFiles and fills
                ' InterfaceProcessedMaximum with the label compared below.
                Engine.CalculateFilesizes()
                Assert.Equal(c.Item2, RuntimeSettings.InterfaceProcessedMaximum)
            Next
        Finally
            RuntimeSettings.SourceFiles = saved
        End Try
    End Sub
End Class
