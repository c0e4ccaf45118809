Imports FileSieve
Imports FileSieve.Core
Imports FileSieve.Core.Enumerations

''' <summary>
''' Runs the "Standard A-Z" method in Copy mode over two source folders through the shared Program
''' host, then checks the destination tree, the log and the window's finished state.
''' </summary>
Public Class RunTests
    <Fact>
    Public Sub CopyRunPutsFilesIntoTheFoldersTheMethodNames()
        Dim source1 = Program.Files(Program.NewFolder("src"), "apple.txt", "2go.txt")
        Dim source2 = Program.Files(Program.NewFolder("src"), "Banana.txt", "_x.txt")
        Dim destination = Program.NewFolder("dest")
        Dim log = Program.Run("Standard A-Z", destination, CopyMode.Copy, source1, source2)
        ' The expected tree files each name by its first character: letters under their uppercase
        ' letter, a digit under "#", an underscore under "_Misc".
        Assert.Equal({"#/2go.txt", "A/apple.txt", "B/Banana.txt", "_Misc/_x.txt"}, Program.Tree(destination))
        ' Copy mode leaves both source files in place.
        Assert.Equal(2, Program.Tree(source1).Length)
        Assert.Contains("Compiled ", log)
        Assert.Contains("The selected copy mode is Copy.", log)
        Assert.Contains("4 found.", log)
        Dim main = Program.Main
        ' Four folders, one per folder in the expected tree.
        Assert.Equal("4", Program.UI(Function() main.labStatistics_CreatedDirs.Text))
        Assert.True(Program.UI(Function() main.cmdFinish.Enabled AndAlso main.cmdBack.Enabled AndAlso Not main.cmdPause.Enabled))
        Assert.StartsWith("[100%]", Program.UI(Function() main.Text))
    End Sub
End Class
