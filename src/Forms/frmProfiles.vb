' Lets the user manage profile files kept as one file per profile in the profiles folder, shown in
' a list view. Each list item carries the profile name without extension as its text and the full
' file path in its Tag, and every action works on that Tag path. After each change, ScanProfiles
' rebuilds the whole list from disk. A name starting with "[" marks the default profile, which
' remove, rename and clear all skip or refuse.
Imports FileSieve.Common.Locations
Imports BiQubic.Suite
Imports BiQubic.Suite.Core
Imports BiQubic.Suite.FileSystem

Namespace Forms
Public Class frmProfiles

	Private Sub frmProfiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

		Call ScanProfiles()

	End Sub

	''' <summary>
	''' Runs on every close, so it follows any adds, removes, renames or imports made while the form
	''' was open.
	''' </summary>
	Private Sub frmProfiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		FileSieve.Profiles.IO.LoadIndices()
	End Sub

	''' <summary>
	''' Only fires while the list view has focus, so Escape closes the form from there.
	''' </summary>
	Private Sub lvwProfiles_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwProfiles.KeyUp
		Select Case e.KeyCode
			Case Keys.Escape
				Me.Close()
		End Select
	End Sub

	Private Sub cmdAddNewProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddNewProfile.Click

		Dim strProfileName As String
		' InputBox gives an empty string on Cancel. Brackets are stripped so a user-made name can
		' never start with "[" and be taken for the default profile. A name left empty adds
		' nothing.
		strProfileName = BiQubic.Suite.FileSystem.File.General.ValidateFileName(InputBox("Enter a name for this new profile.", "Add New Profile")).Replace("[", "").Replace("]", "")
		If strProfileName.Length > 0 Then
			Call AddNewProfile(strProfileName)
			Call ScanProfiles()
		End If

	End Sub

	Private Sub cmdRemoveProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveProfile.Click

		If lvwProfiles.SelectedItems.Count > 0 Then
			' The default profile is recognised only by the leading "[" in its displayed name.
			If lvwProfiles.SelectedItems(0).Text.StartsWith("[") Then
				MessageBox.Show("You cannot remove the default profile.", "Remove Profile", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Else
				Try
					BiQubic.Suite.FileSystem.File.General.Delete(lvwProfiles.SelectedItems(0).Tag)
					Call ScanProfiles()
				Catch ex As Exception
					MessageBox.Show("There was an error deleting the " & lvwProfiles.SelectedItems(0).Text.ToUpper & " profile: " & ex.Message, "Remove Profile", MessageBoxButtons.OK, MessageBoxIcon.Warning)
				End Try
			End If
		Else
			MessageBox.Show("Please select a profile to remove.", "Remove Profile", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If

	End Sub

	Private Sub cmdClearProfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearProfiles.Click

		' With only one item in the list there is nothing to clear. The message assumes that item
		' is the default.
		If lvwProfiles.Items.Count > 1 Then
			' A copy of the items is walked, as each removal shifts the list.
			For Each oProfile As ListViewItem In lvwProfiles.Items.Cast(Of ListViewItem).ToArray
				If oProfile.Text.StartsWith("[") = False Then
					Try
						' If the delete fails, Remove is skipped, so the item stays listed and
						' still matches a file on disk.
						Call IO.File.Delete(oProfile.Tag)
						Call oProfile.Remove()
					Catch ex As Exception
						' ------------------------------------------------------------------
						' Just ignore any errors
						' ------------------------------------------------------------------

					End Try
				End If
			Next
		Else
			MessageBox.Show("The default profile cannot be cleared.", "Clear Profiles", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If

	End Sub

	Private Sub cmdRenameProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenameProfile.Click

		If lvwProfiles.SelectedItems.Count > 0 Then
			If lvwProfiles.SelectedItems(0).Text.StartsWith("[") = False Then
				' Validated and stripped of square brackets as a new profile's name is.
				Dim strProfileName As String = BiQubic.Suite.FileSystem.File.General.ValidateFileName(InputBox("Please enter a new name for the selected profile.", "Rename Profile", lvwProfiles.SelectedItems(0).Text)).Replace("[", "").Replace("]", "")
				If strProfileName.Length > 0 Then

					' ".ini" is appended, so "Work" becomes "Work.ini" and "Work.Old" "Work.Old.ini" in
					' the profiles folder.
					BiQubic.Suite.FileSystem.File.General.Move(lvwProfiles.SelectedItems(0).Tag, IO.Path.Combine(FileSieve.Common.Locations.Path.Profiles, strProfileName & ".ini"))
					Call ScanProfiles()
				End If
			Else
				MessageBox.Show("You cannot rename the default profile.", "Rename Profile", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If
		Else
			MessageBox.Show("Please select a profile to rename.", "Rename Profile", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If

	End Sub

	Private Sub cmdImportProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportProfile.Click


		dlgOpen.Title = "Select the profile to import ..."
		dlgOpen.Filter = "FileSieve3 Profile (*.ini)|*.ini|All Files (*.*)|*.*"
		If dlgOpen.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
			' Only the file name is kept, so "D:\Backup\Work.ini" is imported as "Work.ini" in the
			' profiles folder.
			Dim strProfilePath As String = IO.Path.Combine(FileSieve.Common.Locations.Path.Profiles, IO.Path.GetFileName(dlgOpen.FileName))
			If IO.File.Exists(strProfilePath) Then
				If MessageBox.Show("The selected profile already exists in your profile list. Overwrite it?", "Import Profile", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
					' Answering No leaves both the existing profile and the list untouched.
					Exit Sub
				End If
			End If

			Try
				' The old copy is overwritten; a file picked in the profiles folder itself is already
				' in place.
				If IO.Path.GetFullPath(dlgOpen.FileName) <> IO.Path.GetFullPath(strProfilePath) Then Call IO.File.Copy(dlgOpen.FileName, strProfilePath, True)
				Call ScanProfiles()
			Catch ex As Exception
				MessageBox.Show("Error copying file: " & ex.Message, "Import Profile", MessageBoxButtons.OK, MessageBoxIcon.Error)
			End Try
		End If
	End Sub

	Private Sub cmdExportProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportProfile.Click

		dlgSave.Title = "Save the current profile ..."
		dlgSave.Filter = "FileSieve3 Profile (*.ini)|*.ini|All Files (*.*)|*.*"

		If lvwProfiles.SelectedItems.Count > 0 Then
			' Suggests the profile's displayed name, for example "Work", as the export file name.
			dlgSave.FileName = lvwProfiles.SelectedItems(0).Text
			If dlgSave.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
				Dim strProfilePath As String = lvwProfiles.SelectedItems(0).Tag
				Dim strExportPath As String = IO.Path.ChangeExtension(dlgSave.FileName, "ini")

				Try
					' The extension is forced, so "Backup.txt" is written as "Backup.ini". Only the file
					' the dialog asked about is overwritten; a profile's own file is left as it is.
					If IO.Path.GetFullPath(strExportPath) <> IO.Path.GetFullPath(strProfilePath) Then Call IO.File.Copy(strProfilePath, strExportPath, strExportPath = dlgSave.FileName)
				Catch ex As Exception
					MessageBox.Show("Error exporting profile: " & ex.Message, "Export Profile", MessageBoxButtons.OK, MessageBoxIcon.Error)
				End Try
			End If
		Else
			MessageBox.Show("Please select a profile to export.", "Export Profile", MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If

	End Sub

	Private Sub ScanProfiles()

		Dim lstProfiles As String()

		Try
			' Every file in the folder is listed, whatever its extension. If the folder cannot be
			' read, the method returns before Clear, so the old list stays shown.
			lstProfiles = IO.Directory.GetFiles(FileSieve.Common.Locations.Path.Profiles)

		Catch ex As System.Exception
			MessageBox.Show("There was an error while scanning for profiles: " & vbNewLine & vbTab & ex.Message, "Scanning for Profiles", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End Try

		Call lvwProfiles.Items.Clear()
		For Each strProfile As String In lstProfiles
			Call AddProfile(strProfile)
		Next

	End Sub

	''' <summary>
	''' The item text drops only the last extension, so "Work.Old.ini" is listed as "Work.Old" and
	''' its Tag keeps the full path for delete, move and copy.
	''' </summary>
	Private Sub AddProfile(ByVal Filename As String)
		Dim oItem As New ListViewItem
		oItem.Text = IO.Path.GetFileNameWithoutExtension(Filename)
		oItem.Tag = Filename
		Call lvwProfiles.Items.Add(oItem)
	End Sub

	Private Sub AddNewProfile(ByVal Name As String)

		' The name is validated again here, even though the caller already checked its length.
		Name = BiQubic.Suite.FileSystem.File.General.ValidateFileName(Name)
		If Name.Length = 0 Then
			MessageBox.Show("The entered profile name is invalid.", "Add New Profile", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Exit Sub
		End If

		Dim strProfilePath As String = IO.Path.Combine(FileSieve.Common.Locations.Path.Profiles, Name & ".ini")
		' An existing file of the same name blocks creation rather than being overwritten.
		If BiQubic.Suite.FileSystem.File.General.Exists(strProfilePath) Then
			MessageBox.Show("The " & Name.ToUpper & " profile already exists.", "Add New Profile", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Exit Sub
		End If

		' Writing a total of 0 under "Sources" gives the new profile its file on disk.
		' ScanProfiles then finds it on the next scan.
		Call BiQubic.Suite.FileSystem.INI.Write("Sources", "Total", 0, strProfilePath)

	End Sub

End Class
End Namespace
