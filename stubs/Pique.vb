' Stand-in for the Pique exception handler, which can't be had: it shows the error in a dialog
' and lets the program go on. It sends no report anywhere, as the report server is not to be had.

Namespace Pique
    Public Class PiqueExceptionHandler
        Private ProductName As String
        Private ProductVersion As String

        ''' <summary>
        ''' The submission address and company name are taken for the callers' sake and unused.
        ''' </summary>
        Public Sub New(ByVal submissionAddress As String, ByVal productName As String, ByVal productVersion As String, ByVal companyName As String)
            Me.ProductName = productName
            Me.ProductVersion = productVersion
        End Sub

        ''' <summary>
        ''' Shows the exception's message and details (type and stack trace) in a modal dialog and
        ''' returns when the user closes it.
        ''' </summary>
        Public Sub OnThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
            Using Dialog As New Form, Message As New Label, Details As New TextBox, ContinueButton As New Button
                Dialog.Text = ProductName & " " & ProductVersion & " - Error"
                Dialog.Size = New Size(600, 400)
                Dialog.StartPosition = FormStartPosition.CenterScreen
                Message.Text = e.Exception.Message
                Message.Dock = DockStyle.Top
                Message.Height = 40
                Details.Multiline = True
                Details.ReadOnly = True
                Details.ScrollBars = ScrollBars.Both
                Details.WordWrap = False
                Details.Text = e.Exception.ToString
                Details.Dock = DockStyle.Fill
                ContinueButton.Text = "Continue"
                ContinueButton.Dock = DockStyle.Bottom
                ContinueButton.DialogResult = DialogResult.OK
                Dialog.Controls.Add(Details)
                Dialog.Controls.Add(Message)
                Dialog.Controls.Add(ContinueButton)
                Dialog.AcceptButton = ContinueButton
                Dialog.ActiveControl = ContinueButton
                Dialog.ShowDialog()
            End Using
        End Sub
    End Class
End Namespace
