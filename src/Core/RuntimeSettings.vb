' Keeps the options of the current run in shared fields, so all code in the assembly reads one
' global set of settings. GetSettings and GetSourceDirectories copy the sources, destination,
' recursion and copy mode from the main form. GetModifierSettings copies the case modifier choices
' from the modifiers form into the nested Modifiers class that Core.Modifiers reads.
' ValidateSettings checks the main form before a run, and the two Display methods write the chosen
' method and a summary of the active modifiers back to labels on the main form.
Option Strict On
Option Explicit On

Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO
Imports System.Windows.Forms
Imports System.Threading
Imports BiQubic.Suite.Core
Imports BiQubic.Suite.FileSystem
Imports BiQubic.Suite.Controls

Namespace Core
    Friend Class RuntimeSettings
        ''' <summary>
        ''' Must be assigned before DisplayMethodInMainWindow, which reads its Title.
        ''' </summary>
        Friend Shared Method As Collections.Method
        Friend Shared SourceDirectories As New List(Of String)()
        Friend Shared SourceFiles As New List(Of String)()
        Friend Shared ThreadPriority As System.Threading.ThreadPriority = System.Threading.ThreadPriority.Normal
        Friend Shared DestinationRoot As String
        Friend Shared CopyMode As Enumerations.CopyMode
        Friend Shared RecurseSubdirectories As Boolean

        ''' <summary>
        ''' This nested class shares its name with Core.Modifiers, so the flag type is written in
        ''' full as Core.Modifiers.ModifierFlag throughout this file.
        ''' </summary>
        Friend Class Modifiers
            ''' <summary>
            ''' Path and file names default to word capitalisation and extensions to lower case;
            ''' GetModifierSettings overwrites all three.
            ''' </summary>
            Friend Shared PathCasing As Core.Modifiers.ModifierFlag = Core.Modifiers.ModifierFlag.WordCapitalisation
            Friend Shared FilenameCasing As Core.Modifiers.ModifierFlag = Core.Modifiers.ModifierFlag.WordCapitalisation
            Friend Shared ExtensionCasing As Core.Modifiers.ModifierFlag = Core.Modifiers.ModifierFlag.LowerCase
            ''' <summary>
            ''' All three switches start False, so no casing is applied until GetModifierSettings
            ''' sets them.
            ''' </summary>
            Friend Shared Path As Boolean, Filename As Boolean, Extension As Boolean

            ''' <summary>
            ''' Initialised to empty strings because Core.Modifiers reads their Length without a
            ''' Nothing check.
            ''' </summary>
            Friend Shared PathIgnore As String = "", PathForceLower As String = "", PathForceUpper As String = ""
            Friend Shared FilenameIgnore As String = "", FilenameForceLower As String = "", FilenameForceUpper As String = ""

            Friend Shared Function GetDisplayString() As String
                Dim result As String = ""

                If Path = True Then result += "Path, "
                If Filename = True Then result += "Filename, "
                If Extension = True Then result += "Extension, "

                ' Cuts the trailing ", " left by the last name: with Path and Extension on, "Path,
                ' Extension, " becomes "Path, Extension".
                If result.EndsWith(" ") Then result = result.Substring(0, result.Length - 2)

                ' With every switch off nothing was appended, so the label reads "None".
                If result.Length = 0 Then result = "None"

                Return result
            End Function
        End Class

        Friend Shared InterfaceStartTime As DateTime
        Friend Shared InterfaceProgressMaximum As Integer
        Friend Shared InterfaceProgressValue As Integer
        Friend Shared InterfaceFileProgress As Integer
        Friend Shared InterfaceProcessed As Long
        Friend Shared InterfaceProcessedMaximum As String
        Friend Shared InterfaceCreatedDirectories As Integer
        Friend Shared InterfaceSkippedFiles As Integer
        Friend Shared InterfaceCurrentFile As String
        Friend Shared InterfaceCurrentFileFull As String
        Friend Shared SimulationOld As New ArrayList()
        Friend Shared SimulationNew As New ArrayList()

        Friend Shared Sub GetSettings()
            ' The sources are refreshed first from the list view, replacing any earlier list.
            GetSourceDirectories()

            RecurseSubdirectories = Common.Forms.Main.chkProcessRecurse.Checked
            DestinationRoot = Common.Forms.Main.txtDestination.Text

            ' If none of the three options is checked, CopyMode keeps the value from the previous
            ' call.
            If Common.Forms.Main.optCopyMode_Copy.Checked Then
                CopyMode = Enumerations.CopyMode.Copy
            ElseIf Common.Forms.Main.optCopyMode_Move.Checked Then
                CopyMode = Enumerations.CopyMode.Move
            ElseIf Common.Forms.Main.optCopyMode_Simulation.Checked Then
                CopyMode = Enumerations.CopyMode.Simulation
            End If
        End Sub

        Friend Shared Sub GetModifierSettings(ByVal modifierForm As Forms.Modifiers)
            Modifiers.Path = modifierForm.chkPath.Checked
            Modifiers.Filename = modifierForm.chkFilename.Checked
            Modifiers.Extension = modifierForm.chkExtension.Checked

            ' The path and filename lists hold every flag in order, so SelectedIndex is cast directly
            ' to the flag. The extension list leaves out Word Capitalisation, so its chosen item
            ' gives its own flag.
            Modifiers.PathCasing = CType(modifierForm.cboPath.SelectedIndex, Core.Modifiers.ModifierFlag)
            Modifiers.FilenameCasing = CType(modifierForm.cboFilename.SelectedIndex, Core.Modifiers.ModifierFlag)
            Modifiers.ExtensionCasing = CType(modifierForm.cboExtension.SelectedItem, Core.Modifiers.ModifierItem).Modifier

            Modifiers.PathIgnore = modifierForm.txtPathIgnore.Text
            Modifiers.PathForceLower = modifierForm.txtPathForceLower.Text
            Modifiers.PathForceUpper = modifierForm.txtPathForceUpper.Text

            Modifiers.FilenameIgnore = modifierForm.txtFilenameIgnore.Text
            Modifiers.FilenameForceLower = modifierForm.txtFilenameForceLower.Text
            Modifiers.FilenameForceUpper = modifierForm.txtFilenameForceUpper.Text
        End Sub

        Friend Shared Function ValidateSettings() As Boolean
            ' Checks run in order and stop at the first failure, showing one warning and returning
            ' False. This reads the list view directly, so it does not depend on GetSettings
            ' having run.
            If Common.Forms.Main.lvwSource.Items.Count = 0 Then
                MessageBox.Show("Please add at least one directory to the Sources list.", "No Source Directories", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' Only an empty box fails; the text is not checked as a path here.
            If Common.Forms.Main.txtDestination.TextLength = 0 Then
                MessageBox.Show("Please select a destination directory.", "No Destination Directory", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            ' At least one of file and folder processing must be chosen.
            If Common.Forms.Main.chkProcessFiles.Checked = False AndAlso Common.Forms.Main.chkProcessFolders.Checked = False Then
                MessageBox.Show("Please select at least one process mode.", "No Process Mode", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If

            Return True
        End Function

        Friend Shared Sub GetSourceDirectories()
            ' Cleared first so that repeated calls do not append the same entries again.
            SourceDirectories.Clear()

            For Each item As ListViewItem In Common.Forms.Main.lvwSource.Items
                ' Only each item's main text is taken, in list order.
                SourceDirectories.Add(item.Text)
            Next
        End Sub

        Friend Shared Sub DisplayMethodInMainWindow()
            Common.Forms.Main.labMethod.Text = Method.Title
        End Sub

        Friend Shared Sub DisplayModifiersInWindow()
            ' Shows the text GetDisplayString builds, such as "Filename" or "None".
            Common.Forms.Main.labModifier.Text = RuntimeSettings.Modifiers.GetDisplayString
        End Sub

    End Class
End Namespace
