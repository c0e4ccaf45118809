Namespace GUI
Class Splash
	''' <summary>
	''' Runs on the UI thread before the message loop starts, so Refresh paints the text at once.
	''' </summary>
	Friend Shared Sub Status(ByVal Text As String)
		Common.Forms.Splash.labStatus.Text = Text
		Common.Forms.Splash.Refresh()
	End Sub
End Class
End Namespace
