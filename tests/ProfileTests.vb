Imports FileSieve
Imports M = FileSieve.Core.RuntimeSettings.Modifiers

Public Class ProfileTests
    ''' <summary>
    ''' On disk this profile is "[Profile - Default].ini". Its leading '[' is what CloseManager
    ''' relies on to keep it.
    ''' </summary>
    Private Const DefaultProfile As String = "[Profile - Default]"

    ''' <summary>What the main window shows of a profile: sources, destination, method, copy mode and process modes.</summary>
    Private Shared Function Shown() As String
        ' "optCopyMode_" is 12 characters, so Substring(12) leaves "Copy", "Move" or "Simulation"
        ' for the checked option. The three process boxes are joined as "True,False,True" and so
        ' on.
        Dim main = Program.Main
        Return Program.UI(Function() String.Join("|", main.lvwSource.Items.Cast(Of ListViewItem).Select(Function(i) i.Text)) & "|" &
                              main.txtDestination.Text & "|" & main.labMethod.Text & "|" &
                              {main.optCopyMode_Copy, main.optCopyMode_Move, main.optCopyMode_Simulation}.First(Function(o) o.Checked).Name.Substring(12) & "|" &
                              String.Join(",", main.chkProcessFiles.Checked, main.chkProcessFolders.Checked, main.chkProcessRecurse.Checked))
    End Function

    Private Shared Sub Choose(profile As String)
        ' A name not in the list gives index -1, which leaves nothing selected.
        Program.UI(Sub() Program.Main.cboProfiles.SelectedIndex = Program.Main.cboProfiles.Items.IndexOf(profile))
    End Sub

    ''' <summary>Back on the default profile with an empty source list, Standard A-Z and no modifiers.</summary>
    Private Shared Sub BackToDefault()
        Program.UI(Sub()
                       ' The list is reloaded before the default is selected, then sources are
                       ' emptied and the method set back to Standard A-Z.
                       Profiles.IO.LoadIndices()
                       Program.Main.cboProfiles.SelectedIndex = Program.Main.cboProfiles.Items.IndexOf(DefaultProfile)
                       Program.Main.lvwSource.Items.Clear()
                       GUI.State.UpdateSources()
                       Profiles.IO.SelectMethodViaName("Standard A-Z")
                   End Sub)
        FormModifiersTests.ResetModifiers()
    End Sub

    <Fact>
    Public Sub ChoosingAProfileShowsItsSettingsAndChoosingTheFirstAgainShowsTheFirstOnes()
        Dim main = Program.Main
        ' Each NewFolder call returns its own folder, so other1 and other2 differ even with the
        ' same name.
        Dim first = Program.NewFolder("first"), other1 = Program.NewFolder("other"), other2 = Program.NewFolder("other")
        Dim dest1 = Program.NewFolder("dest"), dest2 = Program.NewFolder("dest")
        ' A random six-character suffix keeps this profile name apart from any left by another
        ' run.
        Dim other = "Other " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim otherFile = Path.Combine(Common.Locations.Path.Profiles, other & ".ini")
        ' Mode=1 is expected to show as Move, and Path Casing=1 to read back as UpperCase.
        ' Recurse=False is set against the default profile's True.
        File.WriteAllLines(otherFile, {"[Destination]", "Directory=" & dest2, "[Options]", "Method=Extension",
                                       "[Modifiers]", "Path=True", "Path Casing=1", "Filename Force Upper=dvd",
                                       "[CopyMode]", "Mode=1", "[Process Mode]", "Files=True", "Folders=True", "Recurse=False",
                                       "[Sources]", "Total=2", "Entry 0=" & other1, "Entry 1=" & other2})
        Try
            Program.UI(Sub()
                           main.cboProfiles.SelectedIndex = main.cboProfiles.Items.IndexOf(DefaultProfile)
                           main.lvwSource.Items.Clear()
                           Steps.Source.AddDirectory(first)
                           main.txtDestination.Text = dest1
                           main.optCopyMode_Copy.Checked = True
                           main.chkProcessFiles.Checked = True
                           main.chkProcessFolders.Checked = False
                           main.chkProcessRecurse.Checked = True
                           Profiles.IO.SelectMethodViaName("Standard A-Z")
                           ' Path off in the default profile and on in the other shows which
                           ' profile's modifiers are loaded.
                           M.Path = False
                           ' The default is saved, then the list reloaded, so the other profile
                           ' written above becomes selectable.
                           Profiles.IO.Save(DefaultProfile)
                           Profiles.IO.LoadIndices()
                       End Sub)
            Dim settings = Common.Locations.File.Settings

            Choose(other)
            Assert.Equal(other1 & "|" & other2 & "|" & dest2 & "|Extension|Move|True,True,False", Shown())
            Assert.Equal({"True", "UpperCase", "dvd"}, {M.Path.ToString, M.PathCasing.ToString, M.FilenameForceUpper})
            Assert.Equal({other1, other2}, FormTests.SavedSources(otherFile))
            ' Choosing a profile writes its list index to "Last Selected" in the settings file.
            Assert.Equal(Program.UI(Function() main.cboProfiles.SelectedIndex).ToString, FormTests.Ini(settings, "Profiles", "Last Selected"))

            Choose(DefaultProfile)
            Assert.Equal(first & "|" & dest1 & "|Standard A-Z|Copy|True,False,True", Shown())
            Assert.False(M.Path)
            Assert.Equal(Program.UI(Function() main.cboProfiles.Items.IndexOf(DefaultProfile)).ToString, FormTests.Ini(settings, "Profiles", "Last Selected"))
        Finally
            File.Delete(otherFile)
            BackToDefault()
        End Try
    End Sub

    <Fact>
    Public Sub ChoosingAProfileShowsItsModifiersInTheMainWindow()
        Dim other = "Mods " & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim otherFile = Path.Combine(Common.Locations.Path.Profiles, other & ".ini")
        ' With only Path and Filename on, the label joins them as "Path, Filename".
        File.WriteAllLines(otherFile, {"[Modifiers]", "Path=True", "Filename=True"})
        Try
            Program.UI(Sub() Profiles.IO.LoadIndices())
            Choose(other)
            Assert.Equal("Path, Filename", Program.UI(Function() Program.Main.labModifier.Text))
        Finally
            File.Delete(otherFile)
            BackToDefault()
        End Try
    End Sub

    <Fact>
    Public Sub ProfilesManagerListsTheProfileFilesAndClosingReloadsTheMainList()
        Dim main = Program.Main
        ' The manager saves the default and writes Home and Work. The main list is not reloaded
        ' until the dialog is shut, so it still shows only the default.
        Dim dialog = Manager("Home", "Work")
        Try
            Assert.Equal({DefaultProfile, "Home", "Work"}, ListedIn(dialog))
            Assert.Equal({DefaultProfile}, Program.UI(Function() main.cboProfiles.Items.Cast(Of String).ToArray))
            FormTests.Shut(dialog)
            ' The reloaded list is sorted before comparing, since its order is not what this test
            ' checks.
            Assert.Equal({DefaultProfile, "Home", "Work"}, Program.UI(Function() main.cboProfiles.Items.Cast(Of String).OrderBy(Function(t) t).ToArray))
        Finally
            CloseManager(dialog)
        End Try
    End Sub

    ''' <summary>The profiles manager, with the named profiles written (each file holding its own name) and the first selected.</summary>
    Private Shared Function Manager(ParamArray names() As String) As Forms.frmProfiles
        ' The default is saved first, so its file is on disk beside the written ones.
        Program.UI(Sub() Profiles.IO.Save(DefaultProfile))
        For Each name In names
            ' Each file ends with "; name", so the rename, import and export tests can tell whose
            ' content ended up where.
            File.WriteAllLines(Path.Combine(Common.Locations.Path.Profiles, name & ".ini"), {"[Sources]", "Total=0", "; " & name})
        Next
        Dim dialog = FormTests.Open(Of Forms.frmProfiles)()
        ' The first named profile is selected; the rename and export tests act on it.
        Program.UI(Sub() dialog.lvwProfiles.Items.Cast(Of ListViewItem).First(Function(i) i.Text = names(0)).Selected = True)
        Return dialog
    End Function

    Private Shared Function ListedIn(dialog As Forms.frmProfiles) As String()
        Return Program.UI(Function() dialog.lvwProfiles.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(t) t).ToArray)
    End Function

    ''' <summary>Closes the manager and deletes every profile but the default.</summary>
    Private Shared Sub CloseManager(dialog As Forms.frmProfiles)
        FormTests.Shut(dialog)
        ' Deletes every file whose name doesn't start with '[', which keeps "[Profile -
        ' Default].ini".
        For Each file In Directory.GetFiles(Common.Locations.Path.Profiles).Where(Function(f) Not Path.GetFileName(f).StartsWith("["))
            IO.File.Delete(file)
        Next
        BackToDefault()
    End Sub

    <Fact>
    Public Sub ProfilesManagerImportsAProfileAndOneFromItsOwnFolderStaysWhole()
        Dim dialog = Manager("Home")
        Dim home = Path.Combine(Common.Locations.Path.Profiles, "Home.ini")
        Dim trip = Path.Combine(Program.NewFolder("import"), "Trip.ini")
        File.WriteAllLines(trip, {"[Sources]", "Total=0"})
        Try
            ' A profile from outside the profiles folder is imported and listed under its file
            ' name, "Trip".
            FormTests.Answer(dialog.cmdImportProfile, (trip, "Open"))
            Assert.Equal({DefaultProfile, "Home", "Trip"}, ListedIn(dialog))
            ' Importing Home.ini from the profiles folder itself, and answering Yes, must leave
            ' its lines unchanged.
            FormTests.Answer(dialog.cmdImportProfile, (home, "Open"), (Nothing, "Yes"))
            Assert.Equal({"[Sources]", "Total=0", "; Home"}, File.ReadAllLines(home))
        Finally
            CloseManager(dialog)
        End Try
    End Sub

    <Fact>
    Public Sub ProfilesManagerExportsOverAFileTheUserAgreesToReplace()
        Dim dialog = Manager("Work")
        Dim backup = Path.Combine(Program.NewFolder("export"), "Backup.ini")
        File.WriteAllText(backup, "old")
        Try
            ' The existing "old" file is replaced after OK, and it ends up holding the selected
            ' Work profile's lines.
            FormTests.Answer(dialog.cmdExportProfile, (backup, "Save"), (Nothing, "OK"))
            Assert.Equal({"[Sources]", "Total=0", "; Work"}, File.ReadAllLines(backup))
        Finally
            CloseManager(dialog)
        End Try
    End Sub

    <Fact>
    Public Sub ProfilesManagerRenamesAProfileToTheValidPartOfTheName()
        Dim dialog = Manager("Work")
        Try
            ' The brackets and slash are dropped, so "[Ho/me]" becomes "Home". The renamed file
            ' still holds Work's lines.
            FormTests.Answer(dialog.cmdRenameProfile, ("[Ho/me]", "OK"))
            Assert.Equal({DefaultProfile, "Home"}, ListedIn(dialog))
            Assert.Equal({"[Sources]", "Total=0", "; Work"}, File.ReadAllLines(Path.Combine(Common.Locations.Path.Profiles, "Home.ini")))
        Finally
            CloseManager(dialog)
        End Try
    End Sub

    <Fact>
    Public Sub ProfilesManagerClearDeletesEveryProfileButTheDefault()
        Dim dialog = Manager("Home", "Work", "Car", "Trip")
        Try
            Program.UI(Sub() dialog.cmdClearProfiles.PerformClick())
            Assert.Equal({DefaultProfile}, ListedIn(dialog))
            ' Clear removes the other profile files from the folder as well as from the dialog's
            ' list.
            Assert.Equal({DefaultProfile & ".ini"}, Directory.GetFiles(Common.Locations.Path.Profiles).Select(Function(f) Path.GetFileName(f)))
        Finally
            CloseManager(dialog)
        End Try
    End Sub
End Class
