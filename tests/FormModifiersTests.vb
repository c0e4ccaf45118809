Imports FileSieve
Imports FileSieve.Core.Enumerations
Imports Flag = FileSieve.Core.Modifiers.ModifierFlag
Imports M = FileSieve.Core.RuntimeSettings.Modifiers

''' <summary>
''' These tests change the shared settings in RuntimeSettings.Modifiers (imported as M), either
''' directly or through the Modifiers dialog. Each test ends with ResetModifiers, so later tests and
''' runs start from unmodified names.
''' </summary>
Public Class FormModifiersTests
    ''' <summary>Puts the modifiers back to their start-up values, in the main window and the current profile too.</summary>
    Friend Shared Sub ResetModifiers()
        ' These are the start-up values: all three parts are off, path and filename use word
        ' capitalisation, the extension uses lower case, and every word list is empty.
        M.Path = False : M.Filename = False : M.Extension = False
        M.PathCasing = Flag.WordCapitalisation : M.FilenameCasing = Flag.WordCapitalisation : M.ExtensionCasing = Flag.LowerCase
        M.PathIgnore = "" : M.PathForceLower = "" : M.PathForceUpper = ""
        M.FilenameIgnore = "" : M.FilenameForceLower = "" : M.FilenameForceUpper = ""
        Program.UI(Sub()
                       ' The values are shown in the main window and saved into the current
                       ' profile, so the profile file does not keep a test's choices.
                       Core.RuntimeSettings.DisplayModifiersInWindow()
                       Profiles.IO.Save(Program.Main.cboProfiles.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ModifiersDialogOkayAppliesTheChoicesAndTheMainWindowShowsThem()
        Dim main = Program.Main
        Dim dialog As Forms.Modifiers = Nothing
        Try
            ' The dialog is shown non-modal, and graBottom.Button2 is its OK button.
            dialog = FormTests.Open(Of Forms.Modifiers)()
            Program.UI(Sub()
                           dialog.chkPath.Checked = True
                           dialog.chkFilename.Checked = True
                           ' Path and filename casings are set by SelectedIndex equal to the
                           ' flag's value, because those lists hold their items in flag order.
                           dialog.cboPath.SelectedIndex = Flag.LowerCase
                           dialog.cboFilename.SelectedIndex = Flag.UpperCase
                           dialog.txtPathIgnore.Text = "of"
                           dialog.txtFilenameIgnore.Text = "a;the"
                           dialog.txtFilenameForceLower.Text = "rip"
                           dialog.txtFilenameForceUpper.Text = "dvd;cd"
                           dialog.graBottom.Button2.PerformClick()
                       End Sub)
            ' The label joins the enabled parts with ", ".
            Assert.Equal("Path, Filename", Program.UI(Function() main.labModifier.Text))
            ' Every value is compared as a string, so Booleans, enum names and word lists fit in
            ' one array.
            Assert.Equal({"True", "True", "False", "LowerCase", "UpperCase", "of", "a;the", "rip", "dvd;cd"},
                         {M.Path, M.Filename, M.Extension, M.PathCasing.ToString, M.FilenameCasing.ToString, M.PathIgnore, M.FilenameIgnore, M.FilenameForceLower, M.FilenameForceUpper}.Select(Function(v) v.ToString))

            ' Opened again it shows the stored choices; with none checked the window shows None.
            dialog = FormTests.Open(Of Forms.Modifiers)()
            ' Reopening shows the stored choice. The "1" is the filename-list index that was set
            ' from Flag.UpperCase.
            Assert.Equal({"True", "1", "dvd;cd"}, Program.UI(Function() {dialog.chkFilename.Checked.ToString, dialog.cboFilename.SelectedIndex.ToString, dialog.txtFilenameForceUpper.Text}))
            Program.UI(Sub()
                           dialog.chkPath.Checked = False
                           dialog.chkFilename.Checked = False
                           dialog.graBottom.Button2.PerformClick()
                       End Sub)
            ' With no part checked, the main window's label reads "None".
            Assert.Equal("None", Program.UI(Function() main.labModifier.Text))
        Finally
            FormTests.Shut(dialog)
            ResetModifiers()
        End Try
    End Sub

    ''' <summary>
    ''' Each row gives the part, its casing, the ignore list, the input and the expected result.
    ''' Nothing as the expected result marks RandomCase, whose letters cannot be predicted. Ignored
    ''' words keep their case, as in "pile OF stuff.txt" becoming "Pile OF Stuff.txt". "v1. FINAL"
    ''' has a space after the dot, so it has no extension to lower.
    ''' </summary>
    <Theory>
    <InlineData("Filename", CInt(Flag.LowerCase), "", "My DVD Rip.AVI", "my dvd rip.AVI")>
    <InlineData("Filename", CInt(Flag.UpperCase), "", "My dvd rip.avi", "MY DVD RIP.avi")>
    <InlineData("Filename", CInt(Flag.InitialCapitalisation), "", "my DVD rip.avi", "My dvd rip.avi")>
    <InlineData("Filename", CInt(Flag.WordCapitalisation), "of", "pile OF stuff.txt", "Pile OF Stuff.txt")>
    <InlineData("Filename", CInt(Flag.AlternateCase), "", "abcd.txt", "AbCd.txt")>
    <InlineData("Filename", CInt(Flag.RandomCase), "", "Some Name.txt", Nothing)>
    <InlineData("Extension", CInt(Flag.LowerCase), "", "Name.TxT", "Name.txt")>
    <InlineData("Extension", CInt(Flag.UpperCase), "", "Name.TxT", "Name.TXT")>
    <InlineData("Extension", CInt(Flag.InitialCapitalisation), "", "n.tXT", "n.Txt")>
    <InlineData("Extension", CInt(Flag.WordCapitalisation), "", "Name.TxT", "Name.TxT")>
    <InlineData("Extension", CInt(Flag.AlternateCase), "", "n.txt", "n.TxT")>
    <InlineData("Extension", CInt(Flag.LowerCase), "", "v1. FINAL", "v1. FINAL")>
    <InlineData("Path", CInt(Flag.LowerCase), "", "My Dir/Sub", "my dir/sub")>
    <InlineData("Path", CInt(Flag.UpperCase), "", "my dir/sub", "MY DIR/SUB")>
    <InlineData("Path", CInt(Flag.InitialCapitalisation), "", "my DIR/sub", "My dir/sub")>
    <InlineData("Path", CInt(Flag.WordCapitalisation), "of", "pile of/stuff", "Pile of/Stuff")>
    <InlineData("Path", CInt(Flag.AlternateCase), "", "abc", "AbC")>
    <InlineData("Path", CInt(Flag.RandomCase), "", "some dir/sub", Nothing)>
    Public Sub EachCasingShapesItsPart(part As String, casing As Integer, ignore As String, name As String, expected As String)
        Try
            Dim result As String
            If part = "Path" Then
                ' The path branch shapes the bare string with ProcessDirectoryItem.
                M.Path = True : M.PathCasing = casing : M.PathIgnore = ignore
                result = Core.Modifiers.ProcessDirectoryItem(name)
            Else
                ' Only the part under test is switched on, so the other part's casing cannot touch
                ' the result.
                M.Filename = (part = "Filename") : M.FilenameCasing = casing : M.FilenameIgnore = ignore
                M.Extension = (part = "Extension") : M.ExtensionCasing = casing
                ' ProcessItem takes a full path, so the name is put under a folder "d". The
                ' expected value gets the same prefix, which requires the folder part to come back
                ' unchanged.
                result = Core.Modifiers.ProcessItem(Path.Combine("d", name))
                name = Path.Combine("d", name)
                If expected IsNot Nothing Then expected = Path.Combine("d", expected)
            End If
            If expected Is Nothing Then
                ' For RandomCase, only the case of the letters may differ from the input.
                Assert.Equal(name, result, ignoreCase:=True)
            Else
                Assert.Equal(expected, result)
            End If
        Finally
            ResetModifiers()
        End Try
    End Sub

    <Fact>
    Public Sub ForcedWordsFollowTheCasingAndTheExtensionCasingFollowsTheFilenameBranch()
        Try
            ' UpperCase turns the name into "MY DVD RIP". "rip" is listed in ForceLower and comes
            ' out lower. "dvd" is in both lists ("Dvd" and "dvd") and comes out upper. The
            ' extension's own UpperCase gives "AVI".
            M.Filename = True : M.FilenameCasing = Flag.UpperCase
            M.FilenameForceLower = "rip;Dvd" : M.FilenameForceUpper = "dvd"
            M.Extension = True : M.ExtensionCasing = Flag.UpperCase
            Assert.Equal(Path.Combine("d", "MY DVD rip.AVI"), Core.Modifiers.ProcessItem(Path.Combine("d", "my dvd rip.avi")))
            ' With Filename, Extension and Path all off, both calls return their input unchanged
            ' even though PathCasing is set. A casing acts only while its part is on.
            M.Filename = False : M.Extension = False : M.PathCasing = Flag.UpperCase
            Assert.Equal(Path.Combine("d", "my dvd rip.avi"), Core.Modifiers.ProcessItem(Path.Combine("d", "my dvd rip.avi")))
            Assert.Equal("my dir", Core.Modifiers.ProcessDirectoryItem("my dir"))
            ' Lower casing makes "dvd rips", then the forced-upper word gives "DVD rips".
            M.Path = True : M.PathCasing = Flag.LowerCase : M.PathForceUpper = "dvd"
            Assert.Equal("DVD rips", Core.Modifiers.ProcessDirectoryItem("Dvd Rips"))
        Finally
            ResetModifiers()
        End Try
    End Sub

    <Theory>
    <InlineData(False, False, False, "None")>
    <InlineData(True, False, False, "Path")>
    <InlineData(False, True, True, "Filename, Extension")>
    <InlineData(True, True, True, "Path, Filename, Extension")>
    Public Sub DisplayStringNamesTheModifiersInUse(usePath As Boolean, useFilename As Boolean, useExtension As Boolean, expected As String)
        Try
            M.Path = usePath : M.Filename = useFilename : M.Extension = useExtension
            ' GetDisplayString names the enabled parts in the fixed order Path, Filename,
            ' Extension, or "None" when no part is enabled.
            Assert.Equal(expected, M.GetDisplayString)
        Finally
            ResetModifiers()
        End Try
    End Sub

    <Fact>
    Public Sub RunTargetNamesAreShapedByTheModifiers()
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt")
        Dim destination = Program.NewFolder("dest")
        Try
            M.Filename = True : M.FilenameCasing = Flag.UpperCase
            Program.Run("Standard A-Z", destination, CopyMode.Copy, source)
            ' The letter folder comes from the method and the upper-cased name from the modifier.
            ' The extension is left alone because its part is off.
            Assert.Equal({"A/APPLE.txt"}, Program.Tree(destination))
        Finally
            ResetModifiers()
        End Try
    End Sub

    ' The extension list leaves out Word Capitalisation, so its items don't stand at their flags' values.
    <Fact>
    Public Sub ExtensionCasingIsStoredAndShownByTheChosenItem()
        Dim source = Program.Files(Program.NewFolder("src"), "apple.txt")
        Dim destination = Program.NewFolder("dest")
        Dim dialog As Forms.Modifiers = Nothing
        ' The choose helper opens the dialog, picks the extension item whose Modifier equals the
        ' flag (not an index), and presses OK.
        Dim choose = Sub(casing As Flag)
                         dialog = FormTests.Open(Of Forms.Modifiers)()
                         Program.UI(Sub()
                                        dialog.chkExtension.Checked = True
                                        dialog.cboExtension.SelectedItem = dialog.cboExtension.Items.Cast(Of Core.Modifiers.ModifierItem).First(Function(i) i.Modifier = casing)
                                        dialog.graBottom.Button2.PerformClick()
                                    End Sub)
                     End Sub
        Try
            M.Filename = True : M.FilenameCasing = Flag.UpperCase
            ' AlternateCase on "txt" gives "TxT", while the filename casing gives "APPLE".
            choose(Flag.AlternateCase)
            Assert.Equal(Flag.AlternateCase, M.ExtensionCasing)
            Program.Run("Standard A-Z", destination, CopyMode.Copy, source)
            Assert.Equal({"A/APPLE.TxT"}, Program.Tree(destination))

            ' The last item: opened again, the dialog shows it.
            choose(Flag.RandomCase)
            ' RandomCase, the last item, is stored as its flag and is read back from the reopened
            ' dialog's SelectedItem.
            Assert.Equal(Flag.RandomCase, M.ExtensionCasing)
            dialog = FormTests.Open(Of Forms.Modifiers)()
            Assert.Equal(Flag.RandomCase, Program.UI(Function() CType(dialog.cboExtension.SelectedItem, Core.Modifiers.ModifierItem).Modifier))
        Finally
            ' Only the last dialog may still be open, because the earlier ones were closed by OK.
            FormTests.Shut(dialog)
            ResetModifiers()
        End Try
    End Sub
End Class
