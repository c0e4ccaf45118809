' Shows a simulation as two side-by-side lists: source paths from RuntimeSettings.SimulationOld
' and result paths from SimulationNew, paired by row position. Picking a row in either list
' selects and scrolls to the same row in the other and shows both texts in the labels. Load fills
' the lists before turning on syncing. Closing empties both shared collections and clears the
' Common.Forms.Simulation reference.
Imports FileSieve.Core

Namespace Forms
Public Class frmSimulation

#Region " Private Variables "

	''' <summary>
	''' Gates both SelectedIndexChanged handlers. It is false during loading and while one handler
	''' sets the other list's selection, so the mirrored change does not echo back.
	''' </summary>
	Private UserFired As Boolean = False
	''' <summary>
	''' The row last mirrored. It is deselected in both lists before the new row is selected, and
	''' starts at 0.
	''' </summary>
	Private OldIndex As Integer = 0

#End Region

#Region " Form Load "

	Private Sub frmSimulation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		PopulateResults()
		' Set only after population, so adding items runs no sync.
		UserFired = True
	End Sub

	Private Sub frmSimulation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		lvwOld.Width = panelMain.Width \ 2
		' The handler is called directly so the right list's column is refitted straight away.
		lvwNew_Resize(lvwNew, Nothing)
	End Sub

	Private Sub frmSimulation_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' The shared collections are emptied on close, so their contents last only as long as this
		' form.
		RuntimeSettings.SimulationOld.Clear()
		RuntimeSettings.SimulationNew.Clear()
		Common.Forms.Simulation = Nothing
	End Sub

#End Region

#Region " Menu Commands "

	Private Sub ctxOld_Run_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctxOld_Run.Click

		If lvwOld.SelectedItems.Count = 0 Then Exit Sub

		' Only the first selected path is launched, through the shell's association for it.
		Dim file As String = lvwOld.SelectedItems(0).Text

		Try
			Process.Start(file)
		Catch ex As Exception
			MessageBox.Show("Error launching file: " & ex.Message, "Run", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Try

	End Sub

#End Region

#Region " Sync ListViews "

	Private Sub lvwOld_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwOld.SelectedIndexChanged
		If Not UserFired Then Exit Sub
		If lvwOld.SelectedItems.Count = 0 Then Exit Sub

		UserFired = False
		' For example, picking row 3 on the left deselects row OldIndex on the right, selects and
		' shows row 3 there, fills both labels from row 3 and sets OldIndex to 3.
		Dim index As Integer = lvwOld.SelectedItems(0).Index
		lvwNew.Items(OldIndex).Selected = False
		lvwNew.Items(index).Selected() = True
		lvwNew.Items(index).EnsureVisible()
		labOld.Text = lvwOld.Items(index).Text
		labNew.Text = lvwNew.Items(index).Text
		OldIndex = index
		UserFired = True
	End Sub

	Private Sub lvwNew_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwNew.SelectedIndexChanged
		If Not UserFired Then Exit Sub
		If lvwNew.SelectedItems.Count = 0 Then Exit Sub

		UserFired = False
		Dim index As Integer = lvwNew.SelectedItems(0).Index
		lvwOld.Items(OldIndex).Selected = False
		lvwOld.Items(index).Selected() = True
		lvwOld.Items(index).EnsureVisible()
		labOld.Text = lvwOld.Items(index).Text
		labNew.Text = lvwNew.Items(index).Text
		OldIndex = index
		UserFired = True
	End Sub

	Private Sub lvwOld_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwOld.KeyUp
		If e.KeyCode = Keys.Escape Then Close()
	End Sub

	Private Sub lvwNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwNew.KeyUp
		If e.KeyCode = Keys.Escape Then Close()
	End Sub

	Private Sub lvwOld_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwOld.Resize
		' The single column tracks the list width minus a fixed 22-pixel margin.
		lvwOld.Columns(0).Width = lvwOld.Width - 22
	End Sub

	Private Sub lvwNew_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwNew.Resize
		lvwNew.Columns(0).Width = lvwNew.Width - 22
	End Sub

#End Region

#Region " Populate "

	Private Sub PopulateResults()
		' One layout for each list, not one a row.
		lvwOld.BeginUpdate()
		lvwNew.BeginUpdate()

		' Rows pair by position, so the n-th old entry lines up with the n-th new entry, which the
		' sync handlers rely on.
		For Each old As String In RuntimeSettings.SimulationOld
			Dim item As New ListViewItem(old)
			lvwOld.Items.Add(item)
		Next

		For Each target As String In RuntimeSettings.SimulationNew
			Dim item As New ListViewItem(target)
			lvwNew.Items.Add(item)
		Next

		lvwOld.EndUpdate()
		lvwNew.EndUpdate()

	End Sub

#End Region

End Class
End Namespace
