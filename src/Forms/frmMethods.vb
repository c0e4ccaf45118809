' Shows each supported method from the method pool in a list, shows the selected method's settings
' object in a property grid, and on accept stores the selection as the runtime method and saves
' the current profile. Load fills the list and preselects the current runtime method, which raises
' the selection handler before UserFired is set. The selection handler swaps the grid object by
' method type. Before each swap it saves the previous object, but only if a grid edit set
' MethodModified.
Namespace Forms
Public Class frmMethods
    ''' <summary>
    ''' Stays False while Load fills the list, so selection events raised by the preselect do not
    ''' save settings.
    ''' </summary>
    Dim UserFired As Boolean = False
    ''' <summary>
    ''' Set by any grid edit and cleared after each swap, so only a settings object that was edited
    ''' gets saved when the user leaves it.
    ''' </summary>
    Dim MethodModified As Boolean = False

    Private Sub frmMethods_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Enter triggers Button2 (accept) and Escape triggers Button1 (cancel).
        Me.AcceptButton = graBottom.Button2
        Me.CancelButton = graBottom.Button1

        For x As Integer = 0 To Core.MethodPool.List.Count - 1
            Dim cm As Collections.Method = Core.MethodPool.List.Item(x)
            If cm.Supported Then
                Dim lvwMethod As New ListViewItem
                lvwMethod.Text = cm.Title
                lvwMethod.Tag = cm
                lvwMethods.Items.Add(lvwMethod)
                ' This is a reference comparison, so a method is preselected only if the runtime
                ' setting holds this same pool instance. If that method is unsupported, nothing is
                ' preselected.
                If Core.RuntimeSettings.Method Is cm Then
                    lvwMethod.Selected = True
                End If
            End If
        Next

        GUI.Layout.SetGradient(graBottom)
        ' Set last, so later selection changes are treated as user-driven.
        UserFired = True
    End Sub

    Private Sub graBottom_Button2Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button2Clicked
        If lvwMethods.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a Method before continuing.", "No Method Selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Saves the shown settings object whether or not MethodModified is set.
        If Not prpGrid.SelectedObject Is Nothing Then
            prpGrid.SelectedObject.Save()
        End If
        Core.RuntimeSettings.Method = lvwMethods.SelectedItems(0).Tag
        Core.RuntimeSettings.DisplayMethodInMainWindow()
        ' Saves the profile under the name shown in the main window's profile combo box.
        Profiles.IO.Save(Common.Forms.Main.cboProfiles.Text)
        Close()
    End Sub

    Private Sub graBottom_Button1Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button1Clicked
        Close()
    End Sub

    Private Sub lvwMethods_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwMethods.SelectedIndexChanged
        ' Assigns visibility only when it differs from the wanted state, and hides the grid when
        ' nothing is selected.
        If Not (prpGrid.Visible = (lvwMethods.SelectedItems.Count > 0)) Then _
            prpGrid.Visible = lvwMethods.SelectedItems.Count > 0
        If prpGrid.Visible = False Then
            graDescription.TextString = "Please select a method from the list."
            Exit Sub
        End If
        ' The grid still holds the previously selected method's settings here, so the edits saved
        ' are for the method being left.
        If UserFired AndAlso MethodModified Then
            prpGrid.SelectedObject.Save()
        End If
        Dim cm As Collections.Method = lvwMethods.SelectedItems(0).Tag
        graDescription.TextString = cm.Description
        ' A type without a Case leaves the previous settings object in the grid.
        Select Case cm.Type
            Case Core.MethodPool.MethodType.Attributes
                prpGrid.SelectedObject = Core.Methods.Attributes.Settings
            Case Core.MethodPool.MethodType.Biggest
                prpGrid.SelectedObject = Core.Methods.Biggest.Settings
            Case Core.MethodPool.MethodType.Consolidate
                prpGrid.SelectedObject = Core.Methods.Consolidate.Settings
            Case Core.MethodPool.MethodType.DateStamp
                prpGrid.SelectedObject = Core.Methods.DateStamp.Settings
            Case Core.MethodPool.MethodType.Delimiter
                prpGrid.SelectedObject = Core.Methods.Delimiter.Settings
            Case Core.MethodPool.MethodType.Extension
                prpGrid.SelectedObject = Core.Methods.Extension.Settings
            Case Core.MethodPool.MethodType.MP3Tag
                prpGrid.SelectedObject = Core.Methods.MP3Tags.Settings
            Case Core.MethodPool.MethodType.Owner
                prpGrid.SelectedObject = Core.Methods.Owner.Settings
            Case Core.MethodPool.MethodType.ParentRename
                prpGrid.SelectedObject = Core.Methods.ParentRename.Settings
            Case Core.MethodPool.MethodType.RegularExpressions
                prpGrid.SelectedObject = Core.Methods.RegularExpressions.Settings
            Case Core.MethodPool.MethodType.Smallest
                prpGrid.SelectedObject = Core.Methods.Smallest.Settings
            Case Core.MethodPool.MethodType.StandardAtoZ
                prpGrid.SelectedObject = Core.Methods.StandardAtoZ.Settings
            Case Core.MethodPool.MethodType.Substring
                prpGrid.SelectedObject = Core.Methods.Substring.Settings
            Case Core.MethodPool.MethodType.Words
                prpGrid.SelectedObject = Core.Methods.Words.Settings
        End Select
        MethodModified = False
    End Sub

    Private Sub lvwMethods_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvwMethods.KeyUp
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub lvwMethods_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwMethods.DoubleClick
        ' A double-click acts like accept, including the check that a method is selected.
        graBottom.Button2.PerformClick()
    End Sub

    Private Sub prpGrid_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles prpGrid.PropertyValueChanged
        MethodModified = True
    End Sub
End Class
End Namespace
