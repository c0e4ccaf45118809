Imports FileSieve
Imports FileSieve.Common

''' <summary>
''' Checks what start-up, run once by Program's shared constructor, built: the per-user folders and
''' the main window set from the Settings.ini that constructor wrote.
''' </summary>
Public Class StartupTests
    <Fact>
    Public Sub StartUpBuildsTheMainWindowFromSettingsAndProfiles()
        Dim main = Program.Main
        Assert.True(Directory.Exists(Locations.Path.Profiles))
        Assert.True(Directory.Exists(Locations.Path.MethodSettings))
        Assert.True(Directory.Exists(Locations.Path.SourceLists))
        Assert.Equal(14, Core.MethodPool.List.Count)
        Assert.Equal("[Profile - Default]", Program.UI(Function() main.cboProfiles.Text))
        Assert.Equal("Standard A-Z", Program.UI(Function() main.labMethod.Text))
        ' "Priority=3" in the written settings selects index 3, and the runtime priority is
        ' expected to be AboveNormal.
        Assert.Equal(3, Program.UI(Function() main.cboThreadPriority.SelectedIndex))
        Assert.Equal(Threading.ThreadPriority.AboveNormal, Core.RuntimeSettings.ThreadPriority)
        ' Size and location come from the "Window Metrics" entries written before start-up.
        Assert.Equal(New Drawing.Size(720, 320), Program.UI(Function() main.Size))
        Assert.Equal(New Drawing.Point(40, 30), Program.UI(Function() main.Location))
    End Sub
End Class
