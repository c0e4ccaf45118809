Imports System.Drawing.Drawing2D
Imports System.Reflection
Imports FileSieve

''' <summary>
''' These helpers open, answer and close windows, and read profile .ini files; the Modifiers tests
''' use Open and Shut too. The tests below check the main window's source list, what is saved into
''' the profile, three dialogs, and filename rules.
''' </summary>
Public Class FormTests
    ''' <summary>Shows a new form of the given kind on the UI thread, as the main window's buttons do (but not modal).</summary>
    Friend Shared Function Open(Of T As {Form, New})() As T
        ' The form is created and shown inside Program.UI, so it belongs to the UI thread.
        Return Program.UI(Function()
                              Dim f As New T
                              f.Show()
                              Return f
                          End Function)
    End Function

    Friend Shared Sub Shut(f As Form)
        ' Dialogs that close themselves on OK are already disposed. The IsDisposed check skips
        ' those, so Close is not called on a disposed form.
        If f IsNot Nothing Then Program.UI(Sub() If Not f.IsDisposed Then f.Close())
    End Sub

    ''' <summary>
    ''' Clicks the button as a user does and answers each modal window it opens, in turn: types the
    ''' answer's text (if any) into the window's entry box and presses its named button. Fails, after
    ''' closing what is still open, when a window is missing or the click does not end.
    ''' </summary>
    Friend Shared Sub Answer(button As Button, ParamArray answers() As (Typed As String, Pressed As String))
        ' These are the forms open before the click, so any newly visible form can be taken as a
        ' window the click opened.
        Dim seen As New List(Of Form)(Program.UI(Function() Application.OpenForms.Cast(Of Form).ToArray))
        ' BeginInvoke lets the UI thread run the click, which blocks inside ShowDialog, while this
        ' thread keeps working. click is the handle used to wait on it.
        Dim click = Program.Main.BeginInvoke(New Action(AddressOf button.PerformClick))
        Try
            For Each reply In answers
                Dim modal As Form = Nothing
                Program.WaitFor(Function() Program.UI(Function()
                                                          ' This picks the first visible form not seen yet,
                                                          ' and WaitFor polls until one appears.
                                                          modal = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso Not seen.Contains(f))
                                                          Return modal IsNot Nothing
                                                      End Function), 10)
                ' The window is recorded so the next reply waits for a newer window instead of
                ' finding this one again.
                seen.Add(modal)
                ' Not waited for, as the press may open the next window.
                Program.Main.BeginInvoke(New Action(Sub()
                               ' All nested controls are searched. The entry box is the first
                               ' TextBox or editable DropDown ComboBox. The button is matched with
                               ' "&" removed, so "&OK" matches "OK". First throws if nothing
                               ' matches.
                               Dim controls = All(modal)
                               If reply.Typed IsNot Nothing Then controls.First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = reply.Typed
                               CType(controls.First(Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = reply.Pressed), Button).PerformClick()
                           End Sub))
            Next
            ' If an answer was missing, a window stays open and ShowDialog never returns, so the
            ' wait gives up after 10,000 ms.
            If Not click.AsyncWaitHandle.WaitOne(10000) Then Throw New TimeoutException("The click did not end: a window is still open.")
        Finally
            ' Closing every modal window that is still open frees the UI thread and lets the
            ' pending click finish, even when the test fails.
            Program.UI(Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList.ForEach(Sub(f) f.Close()))
        End Try
        ' EndInvoke rethrows on this thread any exception the click raised.
        Program.Main.EndInvoke(click)
    End Sub

    ''' <summary>
    ''' This walks the tree depth-first, each control followed by all of its descendants.
    ''' </summary>
    Private Shared Function All(parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(All(c))
        Next
        Return found
    End Function

    ''' <summary>A key's value in an .ini file, read as the program reads it; Nothing when missing.</summary>
    Friend Shared Function Ini(file As String, section As String, key As String) As String
        ' The default is Nothing, so a missing key returns Nothing.
        Return BiQubic.Suite.FileSystem.INI.ReadString(section, key, Nothing, file)
    End Function

    ''' <summary>The current profile's .ini file.</summary>
    Friend Shared Function ProfileFile() As String
        ' The profile file is named by the profile combo box's text plus ".ini", inside the
        ' profiles folder.
        Return Path.Combine(Common.Locations.Path.Profiles, Program.UI(Function() Program.Main.cboProfiles.Text) & ".ini")
    End Function

    ''' <summary>The Sources entries saved in a profile file, in order.</summary>
    Friend Shared Function SavedSources(file As String) As String()
        ' The "Total" key gives the count, and the entries are read as "Entry 0" to "Entry
        ' Total-1".
        Return Enumerable.Range(0, CInt(Ini(file, "Sources", "Total"))).Select(Function(i) Ini(file, "Sources", "Entry " & i)).ToArray
    End Function

    Private Shared Function Listed() As String()
        Return Program.UI(Function() Program.Main.lvwSource.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
    End Function

    Private Shared Function SourceButtons() As Boolean()
        Dim main = Program.Main
        Return Program.UI(Function() {main.cmdSourceRemove.Enabled, main.cmdSourceClear.Enabled, main.cmdSourceSaveList.Enabled})
    End Function

    <Fact>
    Public Sub SourceListRefusesDuplicatesAndSavesRemoveAndClearIntoTheProfile()
        Dim main = Program.Main
        Dim a = Program.NewFolder("srcA"), b = Program.NewFolder("srcB"), c = Program.NewFolder("srcC")
        ' AddDirectory returns whether it added the folder. a.ToUpper differs from a only in case
        ' and is refused, so the duplicate check ignores case.
        Dim added = Program.UI(Function()
                                   main.lvwSource.Items.Clear()
                                   GUI.State.UpdateSources()
                                   Return {Steps.Source.AddDirectory(a), Steps.Source.AddDirectory(b), Steps.Source.AddDirectory(a.ToUpper), Steps.Source.AddDirectory(c)}
                               End Function)
        Assert.Equal({True, True, False, True}, added)
        ' The source buttons stay disabled after the adds and turn on only when UpdateSources
        ' runs.
        Assert.Equal({False, False, False}, SourceButtons())
        Program.UI(Sub() GUI.State.UpdateSources())
        Assert.Equal({True, True, True}, SourceButtons())

        Program.UI(Sub()
                       ' Removing row 1 (b) leaves a and c, in the list and in the saved profile
                       ' alike.
                       main.lvwSource.Items(1).Selected = True
                       main.cmdSourceRemove.PerformClick()
                   End Sub)
        Assert.Equal({a, c}, Listed())
        Assert.Equal({a, c}, SavedSources(ProfileFile()))

        ' Clear empties the list, disables the buttons and saves an empty Sources section.
        Program.UI(Sub() main.cmdSourceClear.PerformClick())
        Assert.Empty(Listed())
        Assert.Equal({False, False, False}, SourceButtons())
        Assert.Empty(SavedSources(ProfileFile()))
    End Sub

    <Fact>
    Public Sub SourceListFileHoldsTheFoldersAndLoadingAppendsThem()
        Dim main = Program.Main
        Dim a = Program.NewFolder("srcA"), b = Program.NewFolder("srcB"), c = Program.NewFolder("srcC")
        Dim list = Path.Combine(Program.NewFolder("lists"), "sources.fsl")
        Try
            Program.UI(Sub()
                           main.lvwSource.Items.Clear()
                           Steps.Source.AddDirectory(a)
                           Steps.Source.AddDirectory(b)
                           ' Save writes the list of a and b. The list is then cleared and c
                           ' added, and Load appends the saved folders after c.
                           Core.Lists.Save(list)
                           main.lvwSource.Items.Clear()
                           Steps.Source.AddDirectory(c)
                           Core.Lists.Load(list)
                       End Sub)
            ' The file holds a "FILESIEVE3" header line followed by one folder per line.
            Assert.Equal({"FILESIEVE3", a, b}, File.ReadAllLines(list))
            Assert.Equal({c, a, b}, Listed())
        Finally
            Program.UI(Sub() main.lvwSource.Items.Clear())
        End Try
    End Sub

    <Fact>
    Public Sub CopyAndProcessModeChoicesAreSavedIntoTheProfile()
        Dim main = Program.Main
        Try
            ' Each checkbox change is saved to the profile at once, and Move is stored as "1".
            Program.UI(Sub()
                           main.optCopyMode_Move.Checked = True
                           main.chkProcessFiles.Checked = True
                           main.chkProcessRecurse.Checked = True
                           main.chkProcessFolders.Checked = True
                       End Sub)
            Dim file = ProfileFile()
            Assert.Equal("1", Ini(file, "CopyMode", "Mode"))
            Assert.Equal({"True", "True", "True"}, {Ini(file, "Process Mode", "Files"), Ini(file, "Process Mode", "Folders"), Ini(file, "Process Mode", "Recurse")})

            ' Unchecking Files also unchecks and disables Recurse, and the profile then saves
            ' Recurse as "False".
            Program.UI(Sub() main.chkProcessFiles.Checked = False)
            Assert.False(Program.UI(Function() main.chkProcessRecurse.Checked OrElse main.chkProcessRecurse.Enabled))
            Assert.Equal({"False", "True", "False"}, {Ini(file, "Process Mode", "Files"), Ini(file, "Process Mode", "Folders"), Ini(file, "Process Mode", "Recurse")})
        Finally
            ' Files is checked before Recurse because Recurse is enabled only while Files is
            ' checked.
            Program.UI(Sub()
                           main.optCopyMode_Copy.Checked = True
                           main.chkProcessFolders.Checked = False
                           main.chkProcessFiles.Checked = True
                           main.chkProcessRecurse.Checked = True
                       End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub MethodDialogOkayStoresTheChosenMethodItsSettingsAndTheProfile()
        Dim main = Program.Main
        ' This is the XML file into which the Extension method's settings are saved.
        Dim xml = Path.Combine(Common.Locations.Path.MethodSettings, Core.Methods.Extension.Settings.Name & ".xml")
        Dim dialog As Forms.frmMethods = Nothing
        Try
            ' Starting from "Standard A-Z" means the dialog must open with that method
            ' preselected.
            Program.UI(Sub() Profiles.IO.SelectMethodViaName("Standard A-Z"))
            dialog = Open(Of Forms.frmMethods)()
            Assert.Equal({"Standard A-Z"}, Program.UI(Function() dialog.lvwMethods.SelectedItems.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray))
            Program.UI(Sub()
                           For Each item As ListViewItem In dialog.lvwMethods.Items
                               item.Selected = (item.Text = "Extension")
                           Next
                       End Sub)
            ' The property grid shows the very settings object of the Extension method, not a
            ' copy.
            Assert.Same(Core.Methods.Extension.Settings, Program.UI(Function() dialog.prpGrid.SelectedObject))
            Assert.Equal("Sorts files into directories based on their extension.", Program.UI(Function() dialog.graDescription.TextString))

            ' One press of OK writes the XML, sets the runtime method, updates the main label,
            ' saves the profile key and disposes the dialog.
            Program.UI(Sub() dialog.graBottom.Button2.PerformClick())
            Assert.True(File.Exists(xml))
            Assert.Equal("Extension", Core.RuntimeSettings.Method.Title)
            Assert.Equal("Extension", Program.UI(Function() main.labMethod.Text))
            Assert.Equal("Extension", Ini(ProfileFile(), "Options", "Method"))
            Assert.True(Program.UI(Function() dialog.IsDisposed))
        Finally
            Shut(dialog)
            Program.UI(Sub()
                           ' The method is set back and saved so the profile matches the other
                           ' tests' expectations.
                           Profiles.IO.SelectMethodViaName("Standard A-Z")
                           Profiles.IO.Save(main.cboProfiles.Text)
                       End Sub)
            File.Delete(xml)
        End Try
    End Sub

    <Fact>
    Public Sub SettingsDialogSavesThePriorityAndTheGradientOption()
        Dim main = Program.Main
        Dim settings = Common.Locations.File.Settings
        Dim dialog As Forms.frmSettings = Nothing
        Try
            dialog = Open(Of Forms.frmSettings)()
            Dim label = Program.UI(Function()
                                       ' Trackbar value 1 reads "Below Normal". OK saves "1", sets
                                       ' ThreadPriority.BelowNormal and selects index 1 in the
                                       ' main combo box.
                                       dialog.trkProcessingThread_Priority.Value = 1
                                       dialog.chkRandomiseGradientEndColorAtStartup.Checked = True
                                       Return dialog.labProcessingThreadPriority.Text
                                   End Function)
            Assert.Equal("Below Normal", label)
            Program.UI(Sub() dialog.graBottom.Button2.PerformClick())
            Assert.Equal("1", Ini(settings, "Processing Thread", "Priority"))
            Assert.Equal("True", Ini(settings, "Interface", "Randomise Gradient End Colour At Startup"))
            Assert.Equal(Threading.ThreadPriority.BelowNormal, Core.RuntimeSettings.ThreadPriority)
            Assert.Equal(1, Program.UI(Function() main.cboThreadPriority.SelectedIndex))
        Finally
            Shut(dialog)
            Program.UI(Sub()
                           ' Index 3 pairs with AboveNormal in the same way that 1 pairs with
                           ' BelowNormal.
                           Core.RuntimeSettings.ThreadPriority = Threading.ThreadPriority.AboveNormal
                           Common.Settings.RandomiseGradientEndColourAtStartup = False
                           Common.Settings.Save()
                           main.cboThreadPriority.SelectedIndex = 3
                       End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub AboutDialogShowsTheVersionAndItsDirectionLabelCyclesTheGradient()
        Dim dialog As Forms.frmAbout = Nothing
        Try
            dialog = Open(Of Forms.frmAbout)()
            Assert.Equal("v3.00", Program.UI(Function() dialog.labVersion.Text))
            ' OnClick is protected, so it is called through reflection to raise Click without a
            ' mouse.
            Dim onClick = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim seen = Program.UI(Function()
                                      ' Starting from BackwardDiagonal, four clicks step
                                      ' Horizontal, Vertical, ForwardDiagonal and then wrap back
                                      ' to BackwardDiagonal.
                                      dialog.graPanel.GradientDirection = LinearGradientMode.BackwardDiagonal
                                      Return Enumerable.Range(0, 4).Select(Function(i)
                                                                               onClick.Invoke(dialog.labColourDirection, {EventArgs.Empty})
                                                                               Return dialog.graPanel.GradientDirection
                                                                           End Function).ToArray
                                  End Function)
            Assert.Equal({LinearGradientMode.Horizontal, LinearGradientMode.Vertical, LinearGradientMode.ForwardDiagonal, LinearGradientMode.BackwardDiagonal}, seen)
        Finally
            Shut(dialog)
        End Try
    End Sub

    <Theory>
    <InlineData("a.txt", ".txt", "a.mp3", "a 1.txt")>
    <InlineData("a.b.TXT", ".TXT", "a.b.mp3", "a.b 1.TXT")>
    <InlineData("noext", "", "noext.mp3", "noext 1")>
    <InlineData("v1. final", "", "v1. final.mp3", Nothing)>
    Public Sub FilenameRulesTakeADottedPartWithASpaceForName(name As String, extension As String, changed As String, appended As String)
        ' The extension is taken from the last dot, so "a.b.TXT" gives ".TXT". A dotted part that
        ' contains a space, as in "v1. final", is no extension. ChangeExtension gives the same
        ' result with or without the leading dot. RenameViaAppend puts " 1" before the extension,
        ' and its check is skipped where the row gives Nothing.
        Assert.Equal(extension, Utilities.Filename.GetExtension(name))
        Assert.Equal(changed, Utilities.Filename.ChangeExtension(name, "mp3"))
        Assert.Equal(changed, Utilities.Filename.ChangeExtension(name, ".mp3"))
        If appended IsNot Nothing Then Assert.Equal(appended, Utilities.Filename.RenameViaAppend(name, "1"))
    End Sub
End Class
