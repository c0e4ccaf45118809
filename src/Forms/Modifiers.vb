' Lets the user edit the casing modifiers applied to paths, filenames and extensions. On load it
' styles the window, fills the three combo boxes with shared modifier items and defaults, then
' overwrites those defaults with the values held in RuntimeSettings. Each checkbox enables its own
' group box. Accepting copies the form back into RuntimeSettings, asks it to display the
' modifiers, and closes; any close clears the shared form reference.
Imports FileSieve.Core

Namespace Forms
Public Class Modifiers

    Private Sub Modifiers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Apply window gradient
        GUI.Layout.SetGradient(graBottom)
        ' The notice starts in the gradient's right colour and only turns to normal text through
        ' DisplayNotice, once path or filename is checked.
        labNotice.ForeColor = graBottom.RightColor

        ' Set buttons
        Me.AcceptButton = graBottom.Button2
        Me.CancelButton = graBottom.Button1

        ' Populate the modifiers combo boxes
        PopulateComboBoxes()

        ' Display the current settings
        DisplaySettings()
    End Sub

    Private Sub Modifiers_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the shared reference on every close, whether accepted or cancelled, keeps it
        ' from pointing at a closed form.
        Common.Forms.Modifiers = Nothing
    End Sub

#Region " Control Events "
    Private Sub chkPath_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPath.CheckedChanged
        grpPath.Enabled = chkPath.Checked
        DisplayNotice()
    End Sub

    Private Sub chkFilename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilename.CheckedChanged
        grpFilename.Enabled = chkFilename.Checked
        DisplayNotice()
    End Sub

    ''' <summary>
    ''' Unlike path and filename, this handler skips DisplayNotice, so the notice colour depends on
    ''' those two checkboxes alone.
    ''' </summary>
    Private Sub Extension_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExtension.CheckedChanged
        grpExtension.Enabled = chkExtension.Checked
    End Sub

    Private Sub graBottom_Button2Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button2Clicked
        ' The settings are read from the form before they are displayed, and both happen before
        ' Close.
        RuntimeSettings.GetModifierSettings(Me)
        RuntimeSettings.DisplayModifiersInWindow()
        Me.Close()
    End Sub

    Private Sub graBottom_Button1Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button1Clicked
        Me.Close()
    End Sub

#End Region

#Region " Modifier Methods "

    Private Sub PopulateComboBoxes()
        AddModifier("lower case", Core.Modifiers.ModifierFlag.LowerCase)
        AddModifier("UPPER CASE", Core.Modifiers.ModifierFlag.UpperCase)
        AddModifier("Intial capitalisation", Core.Modifiers.ModifierFlag.InitialCapitalisation)
        AddModifier("Word Capitalisation", Core.Modifiers.ModifierFlag.WordCapitalisation)
        AddModifier("AlTeRnAtE CaSe", Core.Modifiers.ModifierFlag.AlternateCase)
        AddModifier(BiQubic.Suite.Core.String.RandomCase("Random Case"), Core.Modifiers.ModifierFlag.RandomCase)

        ' Make word capitalisation the default for path and filename
        cboPath.SelectedIndex = Core.Modifiers.ModifierFlag.WordCapitalisation
        cboFilename.SelectedIndex = Core.Modifiers.ModifierFlag.WordCapitalisation
        ' Index 0 is the first item added, lower case.
        cboExtension.SelectedIndex = 0
    End Sub

    Private Sub AddModifier(ByVal text As String, ByVal modifier As Core.Modifiers.ModifierFlag)
        ' One item instance is added to every list, so all three combo boxes hold the same
        ' objects.
        Dim _modifier As New Core.Modifiers.ModifierItem(text, modifier)
        cboPath.Items.Add(_modifier)
        cboFilename.Items.Add(_modifier)

        ' For now extensions do not permit using the word capitalisation modifier
        If modifier <> Core.Modifiers.ModifierFlag.WordCapitalisation Then
            ' Skipping this flag makes the extension list one item shorter, so every later flag
            ' sits one index lower there than in the other two lists.
            cboExtension.Items.Add(_modifier)
        End If
    End Sub

#End Region

    Private Sub DisplayNotice()
        If chkPath.Checked = True Or chkFilename.Checked = True Then
            labNotice.ForeColor = SystemColors.ControlText
        Else
            labNotice.ForeColor = graBottom.RightColor
        End If
    End Sub

    Private Sub DisplaySettings()
        chkPath.Checked = RuntimeSettings.Modifiers.Path
        chkFilename.Checked = RuntimeSettings.Modifiers.Filename
        chkExtension.Checked = RuntimeSettings.Modifiers.Extension

        ' These indices assume the flags' integer values follow the order items are added in
        ' PopulateComboBoxes; the extension list skips one flag, so its item is found by flag.
        cboPath.SelectedIndex = CInt(RuntimeSettings.Modifiers.PathCasing)
        cboFilename.SelectedIndex = CInt(RuntimeSettings.Modifiers.FilenameCasing)
        For Each item As Core.Modifiers.ModifierItem In cboExtension.Items
            ' If no item matches, for example a stored word capitalisation flag, the extension
            ' selection stays at index 0 from PopulateComboBoxes.
            If item.Modifier = RuntimeSettings.Modifiers.ExtensionCasing Then cboExtension.SelectedItem = item
        Next

        txtPathIgnore.Text = RuntimeSettings.Modifiers.PathIgnore
        txtPathForceLower.Text = RuntimeSettings.Modifiers.PathForceLower
        txtPathForceUpper.Text = RuntimeSettings.Modifiers.PathForceUpper
        txtFilenameIgnore.Text = RuntimeSettings.Modifiers.FilenameIgnore
        txtFilenameForceLower.Text = RuntimeSettings.Modifiers.FilenameForceLower
        txtFilenameForceUpper.Text = RuntimeSettings.Modifiers.FilenameForceUpper
    End Sub

End Class
End Namespace
