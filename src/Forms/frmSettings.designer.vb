Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpProcessingThread = New System.Windows.Forms.GroupBox
        Me.labProcessingThreadPriority = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.trkProcessingThread_Priority = New System.Windows.Forms.TrackBar
        Me.graBottom = New BiQubic.Suite.Controls.GradientPanel
        Me.grpDeleteMethodSettings = New System.Windows.Forms.GroupBox
        Me.picDeleteMethodSettings = New System.Windows.Forms.PictureBox
        Me.lnkDeleteMethodSettings = New System.Windows.Forms.LinkLabel
        Me.labDeleteMethodSettings = New System.Windows.Forms.Label
        Me.chkRandomiseGradientEndColorAtStartup = New System.Windows.Forms.CheckBox
        Me.graTop = New BiQubic.Suite.Controls.GradientPanel
        Me.grpProcessingThread.SuspendLayout()
        CType(Me.trkProcessingThread_Priority, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDeleteMethodSettings.SuspendLayout()
        CType(Me.picDeleteMethodSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpProcessingThread
        '
        Me.grpProcessingThread.Controls.Add(Me.labProcessingThreadPriority)
        Me.grpProcessingThread.Controls.Add(Me.Label1)
        Me.grpProcessingThread.Controls.Add(Me.trkProcessingThread_Priority)
        Me.grpProcessingThread.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpProcessingThread.Location = New System.Drawing.Point(9, 62)
        Me.grpProcessingThread.Name = "grpProcessingThread"
        Me.grpProcessingThread.Size = New System.Drawing.Size(179, 88)
        Me.grpProcessingThread.TabIndex = 0
        Me.grpProcessingThread.TabStop = False
        Me.grpProcessingThread.Text = "Processing Thread"
        '
        'labProcessingThreadPriority
        '
        Me.labProcessingThreadPriority.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labProcessingThreadPriority.Location = New System.Drawing.Point(72, 19)
        Me.labProcessingThreadPriority.Name = "labProcessingThreadPriority"
        Me.labProcessingThreadPriority.Size = New System.Drawing.Size(85, 16)
        Me.labProcessingThreadPriority.TabIndex = 2
        Me.labProcessingThreadPriority.Text = "Normal"
        Me.labProcessingThreadPriority.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Priority:"
        '
        'trkProcessingThread_Priority
        '
        Me.trkProcessingThread_Priority.Location = New System.Drawing.Point(8, 40)
        Me.trkProcessingThread_Priority.Maximum = 4
        Me.trkProcessingThread_Priority.Name = "trkProcessingThread_Priority"
        Me.trkProcessingThread_Priority.Size = New System.Drawing.Size(161, 45)
        Me.trkProcessingThread_Priority.TabIndex = 0
        Me.trkProcessingThread_Priority.Value = 2
        '
        'graBottom
        '
        Me.graBottom.Body = ""
        Me.graBottom.BorderColor = System.Drawing.Color.Black
        Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Button1Text = "Cancel"
        Me.graBottom.Button2Text = "Save"
        Me.graBottom.DisplayBottomBorder = False
        Me.graBottom.DisplayTopBorder = True
        Me.graBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.graBottom.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graBottom.Image = Nothing
        Me.graBottom.ImageOffsetX = 2
        Me.graBottom.ImageOffsetY = 6
        Me.graBottom.LeftColor = System.Drawing.SystemColors.Control
        Me.graBottom.Location = New System.Drawing.Point(0, 178)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.RightColor = System.Drawing.SystemColors.ControlDark
        Me.graBottom.Size = New System.Drawing.Size(444, 41)
        Me.graBottom.TabIndex = 28
        Me.graBottom.Text3D = False
        Me.graBottom.TextColor = System.Drawing.Color.Black
        Me.graBottom.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.graBottom.TextString = ""
        Me.graBottom.Title = ""
        Me.graBottom.TitleBodyOffsetX = 74
        Me.graBottom.TitleBodyOffsetY = 10
        Me.graBottom.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graBottom.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'grpDeleteMethodSettings
        '
        Me.grpDeleteMethodSettings.Controls.Add(Me.picDeleteMethodSettings)
        Me.grpDeleteMethodSettings.Controls.Add(Me.lnkDeleteMethodSettings)
        Me.grpDeleteMethodSettings.Controls.Add(Me.labDeleteMethodSettings)
        Me.grpDeleteMethodSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDeleteMethodSettings.Location = New System.Drawing.Point(194, 62)
        Me.grpDeleteMethodSettings.Name = "grpDeleteMethodSettings"
        Me.grpDeleteMethodSettings.Size = New System.Drawing.Size(232, 88)
        Me.grpDeleteMethodSettings.TabIndex = 29
        Me.grpDeleteMethodSettings.TabStop = False
        Me.grpDeleteMethodSettings.Text = "Delete Method Settings"
        '
        'picDeleteMethodSettings
        '
        Me.picDeleteMethodSettings.Image = My.Resources.delete
        Me.picDeleteMethodSettings.Location = New System.Drawing.Point(48, 63)
        Me.picDeleteMethodSettings.Name = "picDeleteMethodSettings"
        Me.picDeleteMethodSettings.Size = New System.Drawing.Size(16, 16)
        Me.picDeleteMethodSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDeleteMethodSettings.TabIndex = 2
        Me.picDeleteMethodSettings.TabStop = False
        '
        'lnkDeleteMethodSettings
        '
        Me.lnkDeleteMethodSettings.AutoSize = True
        Me.lnkDeleteMethodSettings.Location = New System.Drawing.Point(66, 64)
        Me.lnkDeleteMethodSettings.Name = "lnkDeleteMethodSettings"
        Me.lnkDeleteMethodSettings.Size = New System.Drawing.Size(119, 13)
        Me.lnkDeleteMethodSettings.TabIndex = 1
        Me.lnkDeleteMethodSettings.TabStop = True
        Me.lnkDeleteMethodSettings.Text = "Delete Method Settings"
        '
        'labDeleteMethodSettings
        '
        Me.labDeleteMethodSettings.Location = New System.Drawing.Point(6, 17)
        Me.labDeleteMethodSettings.Name = "labDeleteMethodSettings"
        Me.labDeleteMethodSettings.Size = New System.Drawing.Size(220, 43)
        Me.labDeleteMethodSettings.TabIndex = 0
        Me.labDeleteMethodSettings.Text = "If FileSieve is taking longer to start, then purge the method settings below. Note that all method-specific settings will be lost!"
        '
        'chkRandomiseGradientEndColorAtStartup
        '
        Me.chkRandomiseGradientEndColorAtStartup.AutoSize = True
        Me.chkRandomiseGradientEndColorAtStartup.Location = New System.Drawing.Point(9, 156)
        Me.chkRandomiseGradientEndColorAtStartup.Name = "chkRandomiseGradientEndColorAtStartup"
        Me.chkRandomiseGradientEndColorAtStartup.Size = New System.Drawing.Size(411, 17)
        Me.chkRandomiseGradientEndColorAtStartup.TabIndex = 30
        Me.chkRandomiseGradientEndColorAtStartup.Text = "Randomise the gradient that appears at the bottom of each window, at startup."
        Me.chkRandomiseGradientEndColorAtStartup.UseVisualStyleBackColor = True
        '
        'graTop
        '
        Me.graTop.Body = "Use this settings window to configure File Sieve's general settings."
        Me.graTop.BorderColor = System.Drawing.Color.Black
        Me.graTop.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graTop.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graTop.DisplayBottomBorder = True
        Me.graTop.DisplayTopBorder = False
        Me.graTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.graTop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graTop.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.graTop.HighlightBottom = 6
        Me.graTop.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graTop.Image = My.Resources.preferences_edit
        Me.graTop.ImageOffsetX = 14
        Me.graTop.ImageOffsetY = 11
        Me.graTop.LeftColor = System.Drawing.SystemColors.ControlLightLight
        Me.graTop.Location = New System.Drawing.Point(0, 0)
        Me.graTop.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graTop.Name = "graTop"
        Me.graTop.PanelStyle = BiQubic.Suite.Controls.GradientPanel.GradientStyle.Title
        Me.graTop.RightColor = System.Drawing.SystemColors.Control
        Me.graTop.Size = New System.Drawing.Size(438, 55)
        Me.graTop.TabIndex = 1
        Me.graTop.Text3D = False
        Me.graTop.TextColor = System.Drawing.Color.Black
        Me.graTop.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.graTop.TextString = ""
        Me.graTop.Title = "Settings"
        Me.graTop.TitleBodyOffsetX = 60
        Me.graTop.TitleBodyOffsetY = 12
        Me.graTop.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graTop.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'frmSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(438, 214)
        Me.Controls.Add(Me.chkRandomiseGradientEndColorAtStartup)
        Me.Controls.Add(Me.grpDeleteMethodSettings)
        Me.Controls.Add(Me.graBottom)
        Me.Controls.Add(Me.graTop)
        Me.Controls.Add(Me.grpProcessingThread)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.grpProcessingThread.ResumeLayout(False)
        Me.grpProcessingThread.PerformLayout()
        CType(Me.trkProcessingThread_Priority, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDeleteMethodSettings.ResumeLayout(False)
        Me.grpDeleteMethodSettings.PerformLayout()
        CType(Me.picDeleteMethodSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grpProcessingThread As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labProcessingThreadPriority As System.Windows.Forms.Label
    Friend WithEvents graTop As BiQubic.Suite.Controls.GradientPanel
    Friend WithEvents graBottom As BiQubic.Suite.Controls.GradientPanel
    Friend WithEvents grpDeleteMethodSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lnkDeleteMethodSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents labDeleteMethodSettings As System.Windows.Forms.Label
    Friend WithEvents picDeleteMethodSettings As System.Windows.Forms.PictureBox
    Friend WithEvents chkRandomiseGradientEndColorAtStartup As System.Windows.Forms.CheckBox
    Friend WithEvents trkProcessingThread_Priority As System.Windows.Forms.TrackBar
End Class
End Namespace
