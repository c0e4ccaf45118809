Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Splash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents labName As System.Windows.Forms.Label
    Friend WithEvents labStatus As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.labName = New System.Windows.Forms.Label
        Me.labStatus = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'labName
        '
        Me.labName.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labName.Location = New System.Drawing.Point(12, 20)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(296, 40)
        Me.labName.TabIndex = 0
        Me.labName.Text = "FileSieve 3"
        Me.labName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'labStatus
        '
        Me.labStatus.Location = New System.Drawing.Point(12, 76)
        Me.labStatus.Name = "labStatus"
        Me.labStatus.Size = New System.Drawing.Size(296, 20)
        Me.labStatus.TabIndex = 1
        Me.labStatus.Text = "Starting"
        Me.labStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(320, 112)
        Me.ControlBox = False
        Me.Controls.Add(Me.labStatus)
        Me.Controls.Add(Me.labName)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Splash"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FileSieve 3"
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
