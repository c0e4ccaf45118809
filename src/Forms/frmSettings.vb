' Shows a settings dialog for the processing-thread priority and the startup gradient-colour
' option. On load, the controls are filled from the runtime settings. OK writes both values to the
' settings INI file, applies them to the live settings and the main form, then closes. Cancel
' closes without saving. A link deletes stored method-settings files and is enabled only while
' that folder holds files.
Imports BiQubic.Suite.FileSystem
Imports FileSieve.Common
Imports FileSieve.Core
Imports FileSieve.GUI.Layout

Namespace Forms
Public Class frmSettings

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        SetGradient(graBottom)
        ' Button2 acts as OK and Button1 as Cancel, matching their handlers below, so Enter saves
        ' and Escape discards.
        Me.AcceptButton = graBottom.Button2
        Me.CancelButton = graBottom.Button1

        trkProcessingThread_Priority.Value = RuntimeSettings.ThreadPriority
        chkRandomiseGradientEndColorAtStartup.Checked = Settings.RandomiseGradientEndColourAtStartup

        Try
            ' If listing the folder fails for any reason, such as a missing folder, the link stays
            ' disabled.
            lnkDeleteMethodSettings.Enabled = IO.Directory.GetFiles(Locations.Path.MethodSettings).Length > 0
        Catch ex As Exception
            lnkDeleteMethodSettings.Enabled = False
        End Try

    End Sub

    Private Sub frmSettings_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    Private Sub trkProcessingThread_Priority_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles trkProcessingThread_Priority.ValueChanged

        Dim sPriority As String = "Normal"
        Dim cPriority As Color = SystemColors.ControlText

        ' Trackbar positions 0 to 4 pick a label, with the colour growing redder as priority
        ' rises; any other value keeps Normal.
        Select Case trkProcessingThread_Priority.Value
            Case 0
                sPriority = "Lowest"
                cPriority = Color.FromArgb(184, 134, 11)
            Case 1
                sPriority = "Below Normal"
                cPriority = Color.FromArgb(124, 74, 5)
            Case 2
                sPriority = "Normal"
                cPriority = SystemColors.ControlText
            Case 3
                sPriority = "Above Normal"
                cPriority = Color.DarkRed
            Case 4
                sPriority = "Highest"
                cPriority = Color.Red
        End Select

        labProcessingThreadPriority.Text = sPriority
        labProcessingThreadPriority.ForeColor = cPriority

    End Sub

    Private Sub lnkDeleteMethodSettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDeleteMethodSettings.LinkClicked

        Dim files As String() = IO.Directory.GetFiles(Locations.Path.MethodSettings)

        ' Files are listed again because the folder may have been emptied since the form loaded.
        If files.Length = 0 Then
            MessageBox.Show("No method settings were found.", "Delete Method Settings", MessageBoxButtons.OK, MessageBoxIcon.Information)
            lnkDeleteMethodSettings.Enabled = False
            Return
        End If

        For Each file As String In files
            ' A failed delete is ignored so the remaining files are still tried, and the link is
            ' disabled afterwards in every case.
            Try
                IO.File.Delete(file)
            Catch ex As Exception

            End Try
        Next

        lnkDeleteMethodSettings.Enabled = False

    End Sub

    Private Sub graBottom_Button2Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button2Clicked

        INI.Write("Processing Thread", "Priority", trkProcessingThread_Priority.Value, Locations.File.Settings)
        INI.Write("Interface", "Randomise Gradient End Colour At Startup", chkRandomiseGradientEndColorAtStartup.Checked, Locations.File.Settings)

        ' Positions 0 to 4 line up with ThreadPriority Lowest through Highest, so position 3 casts
        ' to AboveNormal.
        RuntimeSettings.ThreadPriority = CType(trkProcessingThread_Priority.Value, Threading.ThreadPriority)

        ' Keeps the main form's priority selector in step by using the same 0 to 4 index.
        Common.Forms.Main.cboThreadPriority.SelectedIndex = trkProcessingThread_Priority.Value

        Settings.RandomiseGradientEndColourAtStartup = chkRandomiseGradientEndColorAtStartup.Checked

        Me.Close()

    End Sub

    Private Sub graBottom_Button1Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button1Clicked

        Me.Close()

    End Sub

End Class
End Namespace
