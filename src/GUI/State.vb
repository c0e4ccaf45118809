Namespace GUI
Class State
	''' <summary>
	''' Remove, Clear and Save List only make sense while the source list holds a folder.
	''' </summary>
	Friend Shared Sub UpdateSources()
		With Common.Forms.Main
			Dim HasSources As Boolean = .lvwSource.Items.Count > 0
			.cmdSourceRemove.Enabled = HasSources
			.cmdSourceClear.Enabled = HasSources
			.cmdSourceSaveList.Enabled = HasSources
		End With
	End Sub
End Class
End Namespace
