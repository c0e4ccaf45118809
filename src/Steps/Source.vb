' Keeps the main window's source list free of case-insensitive duplicates: AddDirectory returns
' False without adding when the path is already listed, e.g. C:\Data against c:\data, and
' ChangeDirectory renames every item matching the old path.
Namespace Steps
Class Source
    ' Functions
#Region " Functions "
    Friend Shared Function AddDirectory(ByVal Directory As String) As Boolean

        For Each objItem As System.Windows.Forms.ListViewItem In Common.Forms.Main.lvwSource.Items
            If objItem.Text.ToLower = Directory.ToLower Then Return False
        Next
        Common.Forms.Main.lvwSource.Items.Add(Directory)
        Return True

    End Function
    Friend Shared Sub ChangeDirectory(ByVal oldDirectory As String, ByVal newDirectory As String)

        For Each objItem As System.Windows.Forms.ListViewItem In Common.Forms.Main.lvwSource.Items
            If objItem.Text.ToLower = oldDirectory.ToLower Then objItem.Text = newDirectory
        Next

    End Sub
#End Region

End Class
End Namespace
