' Main window of the program: on load it creates the data folders, loads methods, profile indices
' and settings, and restores the saved window place and thread priority before closing the splash
' screen. Almost every edit on the Source and Options tabs saves the selected profile at once
' through Profiles.IO.Save, so the profile file follows the controls. The Start button swaps to
' the progress panel and hands over to Engine. While Engine runs, tmrStatistics reads the
' RuntimeSettings.Interface values and writes the progress labels, the bar and the title bar.
Imports System.Threading
Imports System.Threading.Thread
Imports System.IO

Imports FileSieve.Common
Imports FileSieve.Core
Imports FileSieve.Profiles
Imports FileSieve.Steps
Imports FileSieve.GUI
Imports BiQubic.Suite.Controls
Imports BiQubic.Suite.FileSystem

Namespace Forms
Public Class Main
#Region " Form Methods "

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registered first, so any later step in this load that reaches the main window through
        ' Common.Forms sees this instance.
        Common.Forms.Main = Me
        ' The designer title is kept here so that cmdBack and the timer can rebuild it after the
        ' timer adds its percentage prefix.
        Settings.Information.MainWindowTitleBar = MyBase.Text
        GUI.Splash.Status("Initialising methods")

        ' Create all the application data directories on first run etc..
        Try
            ' All four checks share one Try, so a failure at any step skips the later ones and
            ' falls to the message box; startup then carries on either way.
            If Not System.IO.Directory.Exists(Locations.Path.ApplicationData) Then
                System.IO.Directory.CreateDirectory(Locations.Path.ApplicationData)
            End If
            If Not System.IO.Directory.Exists(Locations.Path.MethodSettings) Then
                System.IO.Directory.CreateDirectory(Locations.Path.MethodSettings)
            End If
            If Not System.IO.Directory.Exists(Locations.Path.Profiles) Then
                System.IO.Directory.CreateDirectory(Locations.Path.Profiles)
            End If
            If Not System.IO.Directory.Exists(Locations.Path.SourceLists) Then
                System.IO.Directory.CreateDirectory(Locations.Path.SourceLists)
            End If
        Catch ex As Exception
            MessageBox.Show("Couldn't create the following directory:" & _
                                Environment.NewLine & vbTab & Locations.Path.ApplicationData, "Application Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        MethodPool.CreateList()
        Profiles.IO.LoadIndices()

        GUI.Splash.Status("Loading settings")
        Settings.Load()
        GUI.Layout.PopulateGradientEndColors()
        GUI.Layout.SetGradient(graMain)
        GUI.Layout.SetGradient(graProgress)
        RuntimeSettings.DisplayModifiersInWindow()

        cboThreadPriority.Items.Add("Lowest")
        cboThreadPriority.Items.Add("Below Normal")
        cboThreadPriority.Items.Add("Normal")
        cboThreadPriority.Items.Add("Above Normal")
        cboThreadPriority.Items.Add("Highest")
        ' The five entries follow the order of the .NET ThreadPriority values, Lowest = 0 to
        ' Highest = 4, so the index doubles as the enum value. The default of
        ' ThreadPriority.Normal (2) selects "Normal". Setting SelectedIndex raises
        ' SelectedIndexChanged, so Engine.Priority is already applied here during load.
        cboThreadPriority.SelectedIndex = INI.ReadInteger("Processing Thread", "Priority", Threading.ThreadPriority.Normal, Locations.File.Settings)

        dlgOpen.InitialDirectory = Locations.Path.SourceLists
        dlgSave.InitialDirectory = Locations.Path.SourceLists

        dlgFolder.RootFolder = Environment.SpecialFolder.Desktop

        ' Each default is the designer's own location or size, so a missing INI entry leaves the
        ' window where it already is.
        Dim x As Integer = INI.ReadInteger("Window Metrics", MyBase.Name & " X", MyBase.Location.X, Locations.File.Settings)
        Dim y As Integer = INI.ReadInteger("Window Metrics", MyBase.Name & " Y", MyBase.Location.Y, Locations.File.Settings)
        Dim w As Integer = INI.ReadInteger("Window Metrics", MyBase.Name & " Width", MyBase.Size.Width, Locations.File.Settings)
        Dim h As Integer = INI.ReadInteger("Window Metrics", MyBase.Name & " Height", MyBase.Size.Height, Locations.File.Settings)

        ' Manual, so the designer's CenterScreen does not move the window from its saved place.
        MyBase.StartPosition = FormStartPosition.Manual
        MyBase.Location = New Point(x, y)
        ' Setting Size raises Resize, which widens the source column to fit.
        MyBase.Size = New Size(w, h)

        GUI.State.UpdateSources()
        ' Lets pending messages run so the window is drawn before the splash screen goes.
        Application.DoEvents()
        Common.Forms.Splash.Close()

        ' Tell system we have finished starting up
        Startup.IsStarting = False
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the single name column 22 pixels narrower than the list as the list resizes with
        ' the form.
        colSource_Name.Width = lvwSource.Width - 22
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' A minimised window's own bounds are not where it shows again, so its normal ones are saved.
        Dim normalBounds As Rectangle = If(MyBase.WindowState = FormWindowState.Minimized, MyBase.RestoreBounds, MyBase.Bounds)
        INI.Write("Window Metrics", MyBase.Name & " X", normalBounds.X, Locations.File.Settings)
        INI.Write("Window Metrics", MyBase.Name & " Y", normalBounds.Y, Locations.File.Settings)
        INI.Write("Window Metrics", MyBase.Name & " Width", normalBounds.Width, Locations.File.Settings)
        INI.Write("Window Metrics", MyBase.Name & " Height", normalBounds.Height, Locations.File.Settings)
        ' The profile named in the combo box is written one last time on close, after the window
        ' metrics.
        Profiles.IO.Save(cboProfiles.Text)
    End Sub

#End Region


#Region " Profiles Tab "

    Private Sub cboProfiles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboProfiles.SelectedIndexChanged
        ' Loads the profile whose name is shown, then records its index under "Profiles", "Last
        ' Selected".
        Profiles.IO.Load(cboProfiles.Text)
        INI.Write("Profiles", "Last Selected", cboProfiles.SelectedIndex.ToString, Locations.File.Settings)
    End Sub

    Private Sub cmdProfiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdProfiles.Click
        Common.Forms.Profiles = New frmProfiles
        Common.Forms.Profiles.ShowDialog()
    End Sub

#End Region

#Region " Source Tab "

    Private Sub lvwSource_DoubleClick(sender As Object, e As EventArgs) Handles lvwSource.DoubleClick
        If lvwSource.SelectedItems.Count = 0 Then
            MessageBox.Show("Please double-click on a directory to edit it.", "No directory selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Only the first selected item is edited, even when more are selected.
        Dim oldPath As String = lvwSource.SelectedItems(0).Text
        dlgFolder.Description = "Select the new path to replace the currently-selected one."
        dlgFolder.SelectedPath = oldPath
        ' dlgFolder is shared by the source and destination buttons, so each caller sets its own
        ' Description and SelectedPath before showing it.
        If dlgFolder.ShowDialog(Me) = DialogResult.OK Then
            Steps.Source.ChangeDirectory(oldPath, dlgFolder.SelectedPath)
        End If
    End Sub

    Private Sub lvwSource_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwSource.DragDrop
        Dim allFiles() As String
        Dim a As FileAttribute
        Dim invalidDirectory As Boolean = False

        allFiles = CType(e.Data.GetData(DataFormats.FileDrop), String())
        For i As Integer = 0 To allFiles.Length - 1
            ' Each dropped path is tested for the Directory flag. Folders are added and files only
            ' set a flag, so one message covers all rejected items after the loop.
            a = CType(System.IO.File.GetAttributes(allFiles(i)), FileAttribute)
            If (a And FileAttribute.Directory) = FileAttribute.Directory Then
                Steps.Source.AddDirectory(allFiles(i))
            Else
                invalidDirectory = True
            End If
        Next

        ' The list view and the profile are refreshed once for the whole drop, not once per
        ' folder.
        State.UpdateSources()
        Profiles.IO.Save(cboProfiles.Text)

        If invalidDirectory Then
            MessageBox.Show("Please only drag and drop directories into the sources list." & _
                            Environment.NewLine & _
                            "Any non-directories haven't been added.", _
                            "Non-Directory Detected", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub lvwSource_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvwSource.DragEnter
        ' Copy is offered only when the drag carries file paths; anything else shows the no-drop
        ' cursor and never reaches DragDrop.
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub cmdSourceAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSourceAdd.Click
        dlgFolder.Description = "Select the directory you would like to add to the sources list. This directory will be scanned for files and/or folders for processing."
        ' When the dialog has no earlier choice, it starts at the last folder in the list so a
        ' sibling is easy to pick.
        If dlgFolder.SelectedPath = "" AndAlso lvwSource.Items.Count > 0 Then
            dlgFolder.SelectedPath = lvwSource.Items(lvwSource.Items.Count - 1).Text
        End If
        If dlgFolder.ShowDialog() = DialogResult.OK Then
            Steps.Source.AddDirectory(dlgFolder.SelectedPath)
            State.UpdateSources()
            Profiles.IO.Save(cboProfiles.Text)
        End If
    End Sub

    Private Sub cmdSourceRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSourceRemove.Click
        ' With exactly one entry left, the Clear button's handler runs instead, whatever is
        ' selected.
        If lvwSource.Items.Count = 1 Then
            cmdSourceClear.PerformClick()
            Exit Sub
        End If

        For Each sourceDirectory As ListViewItem In lvwSource.SelectedItems
            sourceDirectory.Remove()
            State.UpdateSources()
            Profiles.IO.Save(cboProfiles.Text)
        Next
    End Sub

    Private Sub cmdSourceClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSourceClear.Click
        ' Emptying the list view is itself the change; UpdateSources and Save then carry the empty
        ' list into the state and the profile.
        lvwSource.Items.Clear()
        State.UpdateSources()
        Profiles.IO.Save(cboProfiles.Text)
    End Sub

    Private Sub cmdSourceLoadList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSourceLoadList.Click
        dlgOpen.Title = "Select the Sources list to load ..."
        dlgOpen.Filter = "FileSieve List (*.fsl)|*.fsl|All Files (*.*)|*.*"
        If dlgOpen.ShowDialog(Me) = DialogResult.OK Then
            ' Lists.Load replaces the sources from the .fsl file before the view and the profile
            ' are refreshed.
            Lists.Load(dlgOpen.FileName)
            State.UpdateSources()
            Profiles.IO.Save(cboProfiles.Text)
        End If
    End Sub

    Private Sub cmdSourceSaveList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSourceSaveList.Click
        dlgSave.Title = "Enter the filename for this Sources list ..."
        dlgSave.Filter = "FileSieve List (*.fsl)|*.fsl|All Files (*.*)|*.*"
        If dlgSave.ShowDialog(Me) = DialogResult.OK Then
            Lists.Save(dlgSave.FileName)
            State.UpdateSources()
            Profiles.IO.Save(cboProfiles.Text)
        End If
    End Sub

    Private Sub cmdDestination_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDestination.Click
        dlgFolder.Description = "Select the directory you would like the output directories and files to be placed into."
        ' This stays True for later uses of the shared dialog, since nothing here sets it back.
        dlgFolder.ShowNewFolderButton = True

        ' Default selected path to ensure dialog opens in that location
        dlgFolder.SelectedPath = txtDestination.Text

        ' Set destination directory
        If dlgFolder.ShowDialog = DialogResult.OK Then
            txtDestination.Text = dlgFolder.SelectedPath
            Profiles.IO.Save(cboProfiles.Text)
        End If
    End Sub

    Private Sub txtDestination_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDestination.DragDrop
        Dim allFiles() As String = Nothing
        Dim invalidDirectory As Boolean = False

        allFiles = CType(e.Data.GetData(DataFormats.FileDrop), String())

        ' Only the first dropped path is looked at; any others in the same drop are ignored.
        Dim a As FileAttribute = CType(System.IO.File.GetAttributes(allFiles(0)), FileAttribute)
        If (a And FileAttribute.Directory) = FileAttribute.Directory Then
            txtDestination.Text = allFiles(0)
            Profiles.IO.Save(cboProfiles.Text)
        Else
            invalidDirectory = True
        End If

        If invalidDirectory Then
            MessageBox.Show("Please only drag and drop a directory into the destination directory.", "Non-Directory Detected", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub txtDestination_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDestination.DragEnter
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

#End Region

#Region " Options Tab "

    ''' <summary>
    ''' Each option dialog is a new instance kept in Common.Forms while it shows as modal.
    ''' </summary>
    Private Sub cmdMethods_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMethods.Click
        Common.Forms.Methods = New frmMethods
        Common.Forms.Methods.ShowDialog(Me)
    End Sub

    Private Sub cmdModifiers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModifiers.Click
        Common.Forms.Modifiers = New Modifiers
        Common.Forms.Modifiers.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Switching between radio buttons raises CheckedChanged on both the one cleared and the one
    ''' set, so the profile is saved twice per switch.
    ''' </summary>
    Private Sub optCopyMode_Copy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCopyMode_Copy.CheckedChanged
        Profiles.IO.Save(cboProfiles.Text)
    End Sub

    Private Sub optCopyMode_Move_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCopyMode_Move.CheckedChanged
        Profiles.IO.Save(cboProfiles.Text)
    End Sub

    Private Sub optCopyMode_Simulation_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCopyMode_Simulation.CheckedChanged
        Profiles.IO.Save(cboProfiles.Text)
    End Sub

    Private Sub chkProcessRecurse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProcessRecurse.CheckedChanged
        Profiles.IO.Save(cboProfiles.Text)
    End Sub

    Private Sub chkProcessFolders_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProcessFolders.CheckedChanged
        Profiles.IO.Save(cboProfiles.Text)
    End Sub

    Private Sub chkProcessFiles_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProcessFiles.CheckedChanged
        ' Recursion is offered only while files are processed. Clearing files also clears
        ' recursion, which raises that box's own handler and saves again.
        chkProcessRecurse.Enabled = chkProcessFiles.Checked
        If Not chkProcessFiles.Checked Then chkProcessRecurse.Checked = False
        Profiles.IO.Save(cboProfiles.Text)
    End Sub

#End Region

#Region " Intro Screen "

    Private Sub graMain_Button2Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graMain.Button2Clicked
        ' Nothing starts unless ValidateSettings passes. The progress panel is raised and painted
        ' first, then GetSettings takes the run settings from the controls before Engine.Start.
        If RuntimeSettings.ValidateSettings Then
            panelProgress.BringToFront()
            Application.DoEvents()

            RuntimeSettings.GetSettings()
            Engine.Start()
        End If
    End Sub

    Private Sub graMain_Button1Clicked(ByVal sender As System.Object, _
                                           ByVal e As System.EventArgs) Handles graMain.Button1Clicked
        Me.Close()
    End Sub

#End Region

#Region " Operation Screen "

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        ' Removes the "[n%] " prefix that the timer puts in the title and clears the log for the
        ' next run.
        MyBase.Text = Settings.Information.MainWindowTitleBar

        panelMain.BringToFront()
        txtLog.Clear()
    End Sub

    Private Sub cmdFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinish.Click
        Me.Close()
    End Sub

    Private Sub lnkSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSettings.LinkClicked
        Common.Forms.Settings = New frmSettings
        Common.Forms.Settings.ShowDialog()
    End Sub

    Private Sub lnkHelp_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        Try
            Process.Start(Locations.File.Help)
        Catch ex As Exception
            MessageBox.Show("Cannot find the FileSieve3.chm helpfile!", "Help Not Found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub lnkAbout_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAbout.LinkClicked
        Common.Forms.About = New frmAbout
        Common.Forms.About.ShowDialog(Me)
    End Sub

    Private Sub cmdPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPause.Click
        ' Pausing only means something while a processing thread exists; without one the click
        ' does nothing.
        If Engine.ProcessorThread Is Nothing Then Exit Sub

        ' PauseThread is a flag shared with the engine. The timer stops with it, so the statistics
        ' hold their last values until resumed.
        If Not Engine.PauseThread Then
            Engine.PauseThread = True
            Common.Forms.Main.cmdPause.Text = "Resume"
            Logging.WriteLine("Processing thread has been paused.")
            tmrStatistics.Enabled = False
        Else
            Engine.PauseThread = False
            Common.Forms.Main.cmdPause.Text = "Pause"
            Logging.WriteLine("Processing thread has been resumed.")
            tmrStatistics.Enabled = True
        End If
    End Sub

    Private Sub cmdProcessingStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProcessingStop.Click
        Engine.Stop()
    End Sub

    Private Sub cboThreadPriority_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboThreadPriority.SelectedIndexChanged
        ' The index maps straight onto ThreadPriority because of the item order set in load;
        ' Engine.Priority gets the result.
        Engine.Priority(CType(cboThreadPriority.SelectedIndex, ThreadPriority))
    End Sub

    Private Sub labStatistics_CurrentFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labStatistics_CurrentFile.Click
        ' The current file is opened through the shell with its associated program, but only if it
        ' still exists and its extension, compared in lower case, is not .exe.
        If System.IO.File.Exists(RuntimeSettings.InterfaceCurrentFileFull) AndAlso System.IO.Path.GetExtension(RuntimeSettings.InterfaceCurrentFileFull).ToLower <> ".exe" Then
            Logging.WriteLine("Running file: " & RuntimeSettings.InterfaceCurrentFile)
            Process.Start(RuntimeSettings.InterfaceCurrentFileFull)
        End If
    End Sub

    Private Sub txtLog_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLog.KeyPress
        ' Marking each key press handled stops typed characters from reaching the log box, so only
        ' code writes to it.
        e.Handled = True
    End Sub

    Public Sub tmrStatistics_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStatistics.Tick
        ' Bytes processed become whole KB by integer division, and only later, when it is large,
        ' become MB.
        Dim progressCurr As Long = RuntimeSettings.InterfaceProcessed \ 1024
        Dim progressSizeDescriptor As String = " KB"
        Dim progressPercent As Integer = 0
        Dim totalDuration As TimeSpan
        Dim timeRemaining As Integer = 0
        ' The percentage counts files, not bytes, and stays 0 until both counts are above zero,
        ' which also avoids dividing by zero. For example, 250 of 1,000 files gives 25%.
        If RuntimeSettings.InterfaceFileProgress > 0 AndAlso RuntimeSettings.InterfaceProgressMaximum > 0 Then
            progressPercent = CInt(CDbl(RuntimeSettings.InterfaceFileProgress) / CDbl(RuntimeSettings.InterfaceProgressMaximum) * 100)
        End If

        totalDuration = Date.Now.Subtract(RuntimeSettings.InterfaceStartTime)
        If progressPercent > 0 Then
            ' Total time is taken as elapsed / percent × 100, and remaining time is that less the
            ' elapsed time. For example, 30 s at 25% gives 120 − 30 = 90 s, shown as 00:01:30. At
            ' 0% the label is not touched and keeps its last value.
            timeRemaining = CInt(((totalDuration.TotalSeconds / progressPercent) * 100) - totalDuration.TotalSeconds)
            Dim remaining As TimeSpan = TimeSpan.FromSeconds(timeRemaining)
            ThreadSafeCallBacks.labStatistics_RemainingTime_Text(remaining.ToString)
        End If

        ThreadSafeCallBacks.prgProgress_Value(RuntimeSettings.InterfaceProgressValue)
        ' The "###,###,##0" format adds thousands separators and still prints 0 for zero; for
        ' example, 1234567 becomes 1,234,567.
        ThreadSafeCallBacks.labStatistics_FileProgress_Text(Format(RuntimeSettings.InterfaceFileProgress, "###,###,##0") & " of " & Format(RuntimeSettings.InterfaceProgressMaximum, "###,###,##0") & " (" & progressPercent.ToString & "%)")
        ThreadSafeCallBacks.labStatistics_CurrentFile_Text(RuntimeSettings.InterfaceCurrentFile)
        ThreadSafeCallBacks.labStatistics_CreatedDirectories_Text(Format(RuntimeSettings.InterfaceCreatedDirectories, "###,###,##0"))
        ThreadSafeCallBacks.labStatistics_Skipped_Text(Format(RuntimeSettings.InterfaceSkippedFiles, "###,###,##0"))

        ' The unit switches to MB only above 10,240 KB. For example, 52,428,800 bytes is 51,200
        ' KB, which becomes 50 MB, while 8,000 KB stays in KB.
        If progressCurr > 10240 Then
            progressCurr = progressCurr \ 1024
            progressSizeDescriptor = " MB"
        End If
        ' The maximum is added as it is held, with no unit conversion or formatting here.
        ThreadSafeCallBacks.labStatistics_Processed_Text(Format(progressCurr, "###,###,###,##0") & progressSizeDescriptor & " of " & RuntimeSettings.InterfaceProcessedMaximum)

        totalDuration = Date.Now.Subtract(RuntimeSettings.InterfaceStartTime)
        ' Shown as hh:mm:ss, with whole hours past a day, so any fractional seconds are dropped.
        ThreadSafeCallBacks.labStatistics_Elapsed_Text(String.Format("{0:00}:{1:mm\:ss}", Int(totalDuration.TotalHours), totalDuration))
        ' The title shows the same whole-number file percentage as the progress label, in front of
        ' the title saved at load.
        ThreadSafeCallBacks.MainWindowTitle("[" & progressPercent.ToString & "%] " & Settings.Information.MainWindowTitleBar)
    End Sub

#End Region

End Class
End Namespace
