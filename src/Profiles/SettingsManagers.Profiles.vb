' Persists the main window's state to per-profile INI files in the profiles folder and restores it
' from them. LoadIndices fills the profile combo box from the *.ini files found there and
' reselects the index stored in the settings file. Load reads one profile into the runtime
' modifier settings and the window's controls, and Save writes the same keys back. The shared
' IsLoading flag links the two: Load sets it for its whole run and Save returns without writing
' while it is set, so filling the controls never rewrites the profile being read. Load uses
' SelectMethodViaName to pick a method from the pool by its title.
Namespace Profiles
Class IO

    ' Properties
#Region " Properties "
    ''' <summary>
    ''' Set only while Load runs; Save checks it and writes nothing while it is True.
    ''' </summary>
    Friend Shared IsLoading As Boolean = False


#End Region

    ' Sub-procedures
#Region " Sub-Procedures "
    ''' <summary>
    ''' Rebuilds the profile list from file names, so a profile's display name is its .ini file name
    ''' without the extension.
    ''' </summary>
    Friend Shared Sub LoadIndices()

        With Common.Forms.Main
            .cboProfiles.Items.Clear()
        End With

        Dim sProfile As String
        Dim aProfile As String() = New String() {""}
        ' If listing fails, aProfile keeps its one-element placeholder, so the loop adds a single
        ' empty-named entry and the default label below is not added.
        Try : aProfile = System.IO.Directory.GetFiles(Common.Locations.Path.Profiles, "*.ini")
        Catch ex As Exception : End Try

        Dim iLastIndex As Integer = BiQubic.Suite.FileSystem.INI.ReadInteger("Profiles", "Last Selected", 0, Common.Locations.File.Settings)
        With Common.Forms.Main
            .cboProfiles.Items.Clear()
            For Each sProfile In aProfile
                sProfile = System.IO.path.GetFileNameWithoutExtension(sProfile)
                .cboProfiles.Items.Add(sProfile)
            Next
            ' With no .ini files the list would be empty, so this placeholder keeps SelectedIndex
            ' 0 valid.
            If aProfile.Length = 0 Then .cboProfiles.Items.Add("[Profile - Default]")
            ' Clamps the stored index: a saved 5 with only 3 profiles listed becomes 0, and so
            ' does any negative value.
            If iLastIndex < 0 Or iLastIndex >= .cboProfiles.Items.Count Then iLastIndex = 0
            .cboProfiles.SelectedIndex = iLastIndex
        End With

    End Sub
    ''' <summary>
    ''' Takes the bare profile name and adds the profiles folder and the .ini extension itself; most
    ''' reads pass the current control or setting value as their default.
    ''' </summary>
    Friend Shared Sub Load(ByVal name As String)

        IsLoading = True

        name = System.IO.path.Combine(Common.Locations.Path.Profiles, name & ".ini")

        ' The source count is read first so the loop below knows how many Entry keys to read; a
        ' count of 0 leaves the source list empty.
        Dim iSourceCount As Integer = BiQubic.Suite.FileSystem.INI.ReadInteger("Sources", "Total", 0, name)
        Dim sMethodTitle As String = BiQubic.Suite.FileSystem.INI.ReadString("Options", "Method", "Standard A-Z", name)
        Dim iCopyMode As Integer = BiQubic.Suite.FileSystem.INI.ReadInteger("CopyMode", "Mode", 0, name)

        ' An unknown title falls back to Standard A-Z through SelectMethodViaName, while an empty
        ' title leaves the current method unchanged.
        SelectMethodViaName(sMethodTitle)
        Common.Forms.Main.txtDestination.Text = BiQubic.Suite.FileSystem.INI.ReadString("Destination", "Directory", Common.Forms.Main.txtDestination.Text, name)

        Core.RuntimeSettings.Modifiers.Path = BiQubic.Suite.FileSystem.INI.ReadBoolean("Modifiers", "Path", Core.RuntimeSettings.Modifiers.Path, name)
        Core.RuntimeSettings.Modifiers.Filename = BiQubic.Suite.FileSystem.INI.ReadBoolean("Modifiers", "Filename", Core.RuntimeSettings.Modifiers.Filename, name)
        Core.RuntimeSettings.Modifiers.Extension = BiQubic.Suite.FileSystem.INI.ReadBoolean("Modifiers", "Extension", Core.RuntimeSettings.Modifiers.Extension, name)
        Core.RuntimeSettings.Modifiers.PathCasing = BiQubic.Suite.FileSystem.INI.ReadInteger("Modifiers", "Path Casing", Core.RuntimeSettings.Modifiers.PathCasing, name)
        Core.RuntimeSettings.Modifiers.FilenameCasing = BiQubic.Suite.FileSystem.INI.ReadInteger("Modifiers", "Filename Casing", Core.RuntimeSettings.Modifiers.FilenameCasing, name)
        Core.RuntimeSettings.Modifiers.ExtensionCasing = BiQubic.Suite.FileSystem.INI.ReadInteger("Modifiers", "Extension Casing", Core.RuntimeSettings.Modifiers.ExtensionCasing, name)
        Core.RuntimeSettings.Modifiers.PathIgnore = BiQubic.Suite.FileSystem.INI.ReadString("Modifiers", "Path Ignore", Core.RuntimeSettings.Modifiers.PathIgnore, name)
        Core.RuntimeSettings.Modifiers.PathForceLower = BiQubic.Suite.FileSystem.INI.ReadString("Modifiers", "Path Force Lower", Core.RuntimeSettings.Modifiers.PathForceLower, name)
        Core.RuntimeSettings.Modifiers.PathForceUpper = BiQubic.Suite.FileSystem.INI.ReadString("Modifiers", "Path Force Upper", Core.RuntimeSettings.Modifiers.PathForceUpper, name)
        Core.RuntimeSettings.Modifiers.FilenameIgnore = BiQubic.Suite.FileSystem.INI.ReadString("Modifiers", "Filename Ignore", Core.RuntimeSettings.Modifiers.FilenameIgnore, name)
        Core.RuntimeSettings.Modifiers.FilenameForceLower = BiQubic.Suite.FileSystem.INI.ReadString("Modifiers", "Filename Force Lower", Core.RuntimeSettings.Modifiers.FilenameForceLower, name)
        Core.RuntimeSettings.Modifiers.FilenameForceUpper = BiQubic.Suite.FileSystem.INI.ReadString("Modifiers", "Filename Force Upper", Core.RuntimeSettings.Modifiers.FilenameForceUpper, name)
        ' All modifiers are set on the runtime settings first and then pushed to the window in one
        ' call.
        Core.RuntimeSettings.DisplayModifiersInWindow()

        ' 0, 1 and 2 map to copy, move and simulation, matching Save; any other stored value
        ' leaves the option buttons as they were.
        If iCopyMode = 0 Then Common.Forms.Main.optCopyMode_Copy.Checked = True
        If iCopyMode = 1 Then Common.Forms.Main.optCopyMode_Move.Checked = True
        If iCopyMode = 2 Then Common.Forms.Main.optCopyMode_Simulation.Checked = True

        Common.Forms.Main.chkProcessFiles.Checked = BiQubic.Suite.FileSystem.INI.ReadBoolean("Process Mode", "Files", True, name)
        Common.Forms.Main.chkProcessFolders.Checked = BiQubic.Suite.FileSystem.INI.ReadBoolean("Process Mode", "Folders", False, name)
        Common.Forms.Main.chkProcessRecurse.Checked = BiQubic.Suite.FileSystem.INI.ReadBoolean("Process Mode", "Recurse", True, name)


        With Common.Forms.Main
            .lvwSource.Items.Clear()
            ' Reads keys Entry 0 to Entry Total-1, so Total 3 reads Entry 0, Entry 1 and Entry 2;
            ' a missing key is passed an empty default.
            For i As Integer = 0 To iSourceCount - 1
                .lvwSource.Items.Add(BiQubic.Suite.FileSystem.INI.ReadString("Sources", "Entry " & i.ToString, "", name))
            Next
        End With

        IsLoading = False

    End Sub
    ''' <summary>
    ''' Writes the main window state to the profile file; nothing is written while startup or a
    ''' profile load is in progress.
    ''' </summary>
    Friend Shared Sub Save(ByVal name As String)

        ' Startup and Load both set controls, so saving is skipped in both cases to avoid writing
        ' half-restored state over the profile.
        If Common.Startup.IsStarting OrElse IsLoading Then Exit Sub

        name = System.IO.path.Combine(Common.Locations.Path.Profiles, name & ".ini")

        BiQubic.Suite.FileSystem.INI.Write("Destination", "Directory", Common.Forms.Main.txtDestination.Text, name)
        BiQubic.Suite.FileSystem.INI.Write("Options", "Method", Core.RuntimeSettings.Method.Title, name)

        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Path", Core.RuntimeSettings.Modifiers.Path, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Filename", Core.RuntimeSettings.Modifiers.Filename, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Extension", Core.RuntimeSettings.Modifiers.Extension, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Path Casing", Core.RuntimeSettings.Modifiers.PathCasing, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Filename Casing", Core.RuntimeSettings.Modifiers.FilenameCasing, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Extension Casing", Core.RuntimeSettings.Modifiers.ExtensionCasing, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Path Ignore", Core.RuntimeSettings.Modifiers.PathIgnore, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Path Force Lower", Core.RuntimeSettings.Modifiers.PathForceLower, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Path Force Upper", Core.RuntimeSettings.Modifiers.PathForceUpper, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Filename Ignore", Core.RuntimeSettings.Modifiers.FilenameIgnore, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Filename Force Lower", Core.RuntimeSettings.Modifiers.FilenameForceLower, name)
        BiQubic.Suite.FileSystem.INI.Write("Modifiers", "Filename Force Upper", Core.RuntimeSettings.Modifiers.FilenameForceUpper, name)

        ' If no option is checked, 0 (copy) is written; the checks run in order, so if several
        ' were checked the last one would win.
        Dim iCopyMode As Integer = 0
        If Common.Forms.Main.optCopyMode_Copy.Checked Then iCopyMode = 0
        If Common.Forms.Main.optCopyMode_Move.Checked Then iCopyMode = 1
        If Common.Forms.Main.optCopyMode_Simulation.Checked Then iCopyMode = 2
        BiQubic.Suite.FileSystem.INI.Write("CopyMode", "Mode", iCopyMode, name)

        BiQubic.Suite.FileSystem.INI.Write("Process Mode", "Files", Common.Forms.Main.chkProcessFiles.Checked, name)
        BiQubic.Suite.FileSystem.INI.Write("Process Mode", "Folders", Common.Forms.Main.chkProcessFolders.Checked, name)
        BiQubic.Suite.FileSystem.INI.Write("Process Mode", "Recurse", Common.Forms.Main.chkProcessRecurse.Checked, name)


        ' Deleting the section first drops stale keys: saving 3 sources over a profile that had 5
        ' would otherwise leave Entry 3 and Entry 4 behind.
        BiQubic.Suite.FileSystem.INI.DeleteSection("Sources", name)
        BiQubic.Suite.FileSystem.INI.Write("Sources", "Total", Common.Forms.Main.lvwSource.Items.Count.ToString, name)
        For i As Integer = 0 To Common.Forms.Main.lvwSource.Items.Count - 1
            BiQubic.Suite.FileSystem.INI.Write("Sources", "Entry " & i.ToString, Common.Forms.Main.lvwSource.Items(i).Text, name)
        Next

    End Sub
    ''' <summary>
    ''' Compares case-insensitively against each method's title and stops at the first match;
    ''' Nothing or an empty name returns without changing the current method.
    ''' </summary>
    Friend Shared Sub SelectMethodViaName(ByVal name As String)

        If name Is Nothing Then : Exit Sub
        ElseIf name.Length = 0 Then : Exit Sub
        End If

        Dim objFound As Collections.Method = Nothing

        For Each objMethod As Collections.Method In Core.MethodPool.List
            If name.ToLower = objMethod.Title.ToLower Then
                Core.RuntimeSettings.Method = objMethod
                Core.RuntimeSettings.DisplayMethodInMainWindow()
                Exit Sub
            End If
        Next

        'No luck yet, we try the internal default then.
        SelectMethodViaName("Standard A-Z")

    End Sub
#End Region

End Class
End Namespace
