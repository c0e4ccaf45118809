' Writes to the main form's log text box from any thread. Off the UI thread, each method
' re-invokes itself or Write through Form.Invoke, which blocks the caller until the UI thread has
' appended, so worker log lines keep their order.
Namespace Core
Class Logging
	#Region " Delegate Definitions "
	Private Delegate Sub WriteCallBack(ByVal Text As String)
	Private Delegate Sub ClearCallBack()
	#End Region

	#Region " Class Functions "
	''' <summary>
	''' Off the UI thread, the line break is added here and the text is handed to Write rather than
	''' WriteLine.
	''' </summary>
	Friend Shared Sub WriteLine(ByVal Text As String)
		If Not Common.Forms.Main.txtLog.InvokeRequired Then
			Common.Forms.Main.txtLog.AppendText(Text & ControlChars.CrLf)
		Else
			Dim CallBack As New WriteCallBack(AddressOf Write)
			Common.Forms.Main.Invoke(CallBack, Text & ControlChars.CrLf)
		End If
	End Sub

	Friend Shared Sub WriteLine()
		If Not Common.Forms.Main.txtLog.InvokeRequired Then
			Common.Forms.Main.txtLog.AppendText(ControlChars.CrLf)
		Else
			Dim CallBack As New WriteCallBack(AddressOf Write)
			Common.Forms.Main.Invoke(CallBack, ControlChars.CrLf)
		End If
	End Sub

	Friend Shared Sub Write(ByVal text As String)
		If Not Common.Forms.Main.txtLog.InvokeRequired Then
			Common.Forms.Main.txtLog.AppendText(text)
		Else
			Dim CallBack As New WriteCallBack(AddressOf Write)
			Common.Forms.Main.Invoke(CallBack, text)
		End If
	End Sub

	Friend Shared Sub Clear()
		If Not Common.Forms.Main.txtLog.InvokeRequired Then
			Common.Forms.Main.txtLog.Clear()
		Else
			Dim CallBack As New ClearCallBack(AddressOf Clear)
			Common.Forms.Main.Invoke(CallBack)
		End If
	End Sub
	#End Region

End Class
End Namespace
