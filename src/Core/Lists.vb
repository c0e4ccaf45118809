' Loads and saves the source folder list shown in the main form's list view. The file is plain
' text: the first line is a fixed marker and each remaining line is one entry.
Namespace Core
Public Class Lists
	#Region " Class Functions "
	''' <summary>
	''' Appends entries without clearing the list, and skips blank lines. A wrong first line only
	''' shows a warning. An empty file makes ReadLine return Nothing, which throws and ends up in
	''' the error box.
	''' </summary>
	Friend Shared Sub Load(ByVal Filename As String)
		Dim TextRdr As IO.TextReader = Nothing
		Dim Buffer As String

		Buffer = ""

		Try
			TextRdr = IO.File.OpenText(Filename)

			If Not TextRdr.ReadLine.StartsWith("FILESIEVE3") Then
				MessageBox.Show("The selected file does not appear to be a FileSieve3 Sources file.", "Unknown File Format", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			Else
				Do While TextRdr.Peek <> -1
					Buffer = TextRdr.ReadLine

					If Buffer.Length > 0 Then
						Common.Forms.Main.lvwSource.Items.Add(Buffer)
					End If
				Loop
			End If
		Catch ex As Exception
			MessageBox.Show("Error loading the specified Sources list." & ControlChars.CrLf & ControlChars.Tab & "File: " & Filename & ControlChars.CrLf & ControlChars.Tab & "Error: " & ex.Message)
		Finally
			If Not TextRdr Is Nothing Then
				TextRdr.Close()
			End If
		End Try

		If Not TextRdr Is Nothing Then
			TextRdr.Dispose()
		End If
	End Sub

	''' <summary>
	''' Writes the marker line, then each item's text, replacing any existing file at that path.
	''' </summary>
	Friend Shared Sub Save(ByVal Filename As String)
		Dim txtWrt As IO.TextWriter = Nothing

		Try
			txtWrt = IO.File.CreateText(Filename)
			txtWrt.WriteLine("FILESIEVE3")

			For Each Item As ListViewItem In Common.Forms.Main.lvwSource.Items
				txtWrt.WriteLine(Item.Text)
			Next
		Catch ex As Exception
			MessageBox.Show("Error saving the specified Sources list." & ControlChars.CrLf & ControlChars.Tab & "File: " & Filename & ControlChars.CrLf & ControlChars.Tab & "Error: " & ex.Message)
		End Try

		If Not txtWrt Is Nothing Then
			txtWrt.Flush()
			txtWrt.Close()
			txtWrt.Dispose()
		End If
	End Sub
	#End Region
End Class
End Namespace
