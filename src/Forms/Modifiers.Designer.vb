Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Modifiers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpPath = New System.Windows.Forms.GroupBox()
        Me.txtPathForceLower = New System.Windows.Forms.TextBox()
        Me.labPathForceLower = New System.Windows.Forms.Label()
        Me.txtPathForceUpper = New System.Windows.Forms.TextBox()
        Me.labPathForceUpper = New System.Windows.Forms.Label()
        Me.txtPathIgnore = New System.Windows.Forms.TextBox()
        Me.labPathIgnore = New System.Windows.Forms.Label()
        Me.labPathCasing = New System.Windows.Forms.Label()
        Me.cboPath = New System.Windows.Forms.ComboBox()
        Me.grpFilename = New System.Windows.Forms.GroupBox()
        Me.txtFilenameForceLower = New System.Windows.Forms.TextBox()
        Me.labFilenameForceLower = New System.Windows.Forms.Label()
        Me.txtFilenameForceUpper = New System.Windows.Forms.TextBox()
        Me.labFilenameForceUpper = New System.Windows.Forms.Label()
        Me.txtFilenameIgnore = New System.Windows.Forms.TextBox()
        Me.labFilenameIgnore = New System.Windows.Forms.Label()
        Me.labFilenameCasing = New System.Windows.Forms.Label()
        Me.cboFilename = New System.Windows.Forms.ComboBox()
        Me.grpExtension = New System.Windows.Forms.GroupBox()
        Me.labExtensionCasing = New System.Windows.Forms.Label()
        Me.cboExtension = New System.Windows.Forms.ComboBox()
        Me.chkPath = New System.Windows.Forms.CheckBox()
        Me.chkFilename = New System.Windows.Forms.CheckBox()
        Me.chkExtension = New System.Windows.Forms.CheckBox()
        Me.graBottom = New BiQubic.Suite.Controls.GradientPanel()
        Me.labNotice = New System.Windows.Forms.Label()
        Me.grpPath.SuspendLayout()
        Me.grpFilename.SuspendLayout()
        Me.grpExtension.SuspendLayout()
        Me.graBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPath
        '
        Me.grpPath.Controls.Add(Me.txtPathForceLower)
        Me.grpPath.Controls.Add(Me.labPathForceLower)
        Me.grpPath.Controls.Add(Me.txtPathForceUpper)
        Me.grpPath.Controls.Add(Me.labPathForceUpper)
        Me.grpPath.Controls.Add(Me.txtPathIgnore)
        Me.grpPath.Controls.Add(Me.labPathIgnore)
        Me.grpPath.Controls.Add(Me.labPathCasing)
        Me.grpPath.Controls.Add(Me.cboPath)
        Me.grpPath.Enabled = False
        Me.grpPath.Location = New System.Drawing.Point(9, 7)
        Me.grpPath.Name = "grpPath"
        Me.grpPath.Size = New System.Drawing.Size(452, 80)
        Me.grpPath.TabIndex = 0
        Me.grpPath.TabStop = False
        Me.grpPath.Text = "       Modify Path"
        '
        'txtPathForceLower
        '
        Me.txtPathForceLower.Location = New System.Drawing.Point(290, 20)
        Me.txtPathForceLower.Name = "txtPathForceLower"
        Me.txtPathForceLower.Size = New System.Drawing.Size(150, 21)
        Me.txtPathForceLower.TabIndex = 2
        Me.txtPathForceLower.Text = "a;is;of"
        '
        'labPathForceLower
        '
        Me.labPathForceLower.AutoSize = True
        Me.labPathForceLower.Location = New System.Drawing.Point(218, 23)
        Me.labPathForceLower.Name = "labPathForceLower"
        Me.labPathForceLower.Size = New System.Drawing.Size(66, 13)
        Me.labPathForceLower.TabIndex = 6
        Me.labPathForceLower.Text = "Force Lower"
        '
        'txtPathForceUpper
        '
        Me.txtPathForceUpper.Location = New System.Drawing.Point(290, 47)
        Me.txtPathForceUpper.Name = "txtPathForceUpper"
        Me.txtPathForceUpper.Size = New System.Drawing.Size(150, 21)
        Me.txtPathForceUpper.TabIndex = 3
        '
        'labPathForceUpper
        '
        Me.labPathForceUpper.AutoSize = True
        Me.labPathForceUpper.Location = New System.Drawing.Point(218, 50)
        Me.labPathForceUpper.Name = "labPathForceUpper"
        Me.labPathForceUpper.Size = New System.Drawing.Size(66, 13)
        Me.labPathForceUpper.TabIndex = 4
        Me.labPathForceUpper.Text = "Force Upper"
        '
        'txtPathIgnore
        '
        Me.txtPathIgnore.Enabled = False
        Me.txtPathIgnore.Location = New System.Drawing.Point(60, 47)
        Me.txtPathIgnore.Name = "txtPathIgnore"
        Me.txtPathIgnore.Size = New System.Drawing.Size(150, 21)
        Me.txtPathIgnore.TabIndex = 1
        '
        'labPathIgnore
        '
        Me.labPathIgnore.AutoSize = True
        Me.labPathIgnore.Enabled = False
        Me.labPathIgnore.Location = New System.Drawing.Point(18, 50)
        Me.labPathIgnore.Name = "labPathIgnore"
        Me.labPathIgnore.Size = New System.Drawing.Size(39, 13)
        Me.labPathIgnore.TabIndex = 2
        Me.labPathIgnore.Text = "Ignore"
        '
        'labPathCasing
        '
        Me.labPathCasing.AutoSize = True
        Me.labPathCasing.Location = New System.Drawing.Point(18, 23)
        Me.labPathCasing.Name = "labPathCasing"
        Me.labPathCasing.Size = New System.Drawing.Size(39, 13)
        Me.labPathCasing.TabIndex = 1
        Me.labPathCasing.Text = "Casing"
        '
        'cboPath
        '
        Me.cboPath.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPath.FormattingEnabled = True
        Me.cboPath.Location = New System.Drawing.Point(59, 20)
        Me.cboPath.Name = "cboPath"
        Me.cboPath.Size = New System.Drawing.Size(151, 21)
        Me.cboPath.TabIndex = 0
        '
        'grpFilename
        '
        Me.grpFilename.Controls.Add(Me.txtFilenameForceLower)
        Me.grpFilename.Controls.Add(Me.labFilenameForceLower)
        Me.grpFilename.Controls.Add(Me.txtFilenameForceUpper)
        Me.grpFilename.Controls.Add(Me.labFilenameForceUpper)
        Me.grpFilename.Controls.Add(Me.txtFilenameIgnore)
        Me.grpFilename.Controls.Add(Me.labFilenameIgnore)
        Me.grpFilename.Controls.Add(Me.labFilenameCasing)
        Me.grpFilename.Controls.Add(Me.cboFilename)
        Me.grpFilename.Enabled = False
        Me.grpFilename.Location = New System.Drawing.Point(9, 93)
        Me.grpFilename.Name = "grpFilename"
        Me.grpFilename.Size = New System.Drawing.Size(452, 80)
        Me.grpFilename.TabIndex = 1
        Me.grpFilename.TabStop = False
        Me.grpFilename.Text = "       Modify Filename"
        '
        'txtFilenameForceLower
        '
        Me.txtFilenameForceLower.Location = New System.Drawing.Point(290, 20)
        Me.txtFilenameForceLower.Name = "txtFilenameForceLower"
        Me.txtFilenameForceLower.Size = New System.Drawing.Size(150, 21)
        Me.txtFilenameForceLower.TabIndex = 2
        Me.txtFilenameForceLower.Text = "a;is;of"
        '
        'labFilenameForceLower
        '
        Me.labFilenameForceLower.AutoSize = True
        Me.labFilenameForceLower.Location = New System.Drawing.Point(218, 23)
        Me.labFilenameForceLower.Name = "labFilenameForceLower"
        Me.labFilenameForceLower.Size = New System.Drawing.Size(66, 13)
        Me.labFilenameForceLower.TabIndex = 10
        Me.labFilenameForceLower.Text = "Force Lower"
        '
        'txtFilenameForceUpper
        '
        Me.txtFilenameForceUpper.Location = New System.Drawing.Point(290, 47)
        Me.txtFilenameForceUpper.Name = "txtFilenameForceUpper"
        Me.txtFilenameForceUpper.Size = New System.Drawing.Size(150, 21)
        Me.txtFilenameForceUpper.TabIndex = 3
        '
        'labFilenameForceUpper
        '
        Me.labFilenameForceUpper.AutoSize = True
        Me.labFilenameForceUpper.Location = New System.Drawing.Point(218, 50)
        Me.labFilenameForceUpper.Name = "labFilenameForceUpper"
        Me.labFilenameForceUpper.Size = New System.Drawing.Size(66, 13)
        Me.labFilenameForceUpper.TabIndex = 8
        Me.labFilenameForceUpper.Text = "Force Upper"
        '
        'txtFilenameIgnore
        '
        Me.txtFilenameIgnore.Enabled = False
        Me.txtFilenameIgnore.Location = New System.Drawing.Point(60, 47)
        Me.txtFilenameIgnore.Name = "txtFilenameIgnore"
        Me.txtFilenameIgnore.Size = New System.Drawing.Size(150, 21)
        Me.txtFilenameIgnore.TabIndex = 1
        '
        'labFilenameIgnore
        '
        Me.labFilenameIgnore.AutoSize = True
        Me.labFilenameIgnore.Enabled = False
        Me.labFilenameIgnore.Location = New System.Drawing.Point(18, 50)
        Me.labFilenameIgnore.Name = "labFilenameIgnore"
        Me.labFilenameIgnore.Size = New System.Drawing.Size(39, 13)
        Me.labFilenameIgnore.TabIndex = 6
        Me.labFilenameIgnore.Text = "Ignore"
        '
        'labFilenameCasing
        '
        Me.labFilenameCasing.AutoSize = True
        Me.labFilenameCasing.Location = New System.Drawing.Point(18, 23)
        Me.labFilenameCasing.Name = "labFilenameCasing"
        Me.labFilenameCasing.Size = New System.Drawing.Size(39, 13)
        Me.labFilenameCasing.TabIndex = 3
        Me.labFilenameCasing.Text = "Casing"
        '
        'cboFilename
        '
        Me.cboFilename.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilename.FormattingEnabled = True
        Me.cboFilename.Location = New System.Drawing.Point(59, 20)
        Me.cboFilename.Name = "cboFilename"
        Me.cboFilename.Size = New System.Drawing.Size(151, 21)
        Me.cboFilename.TabIndex = 0
        '
        'grpExtension
        '
        Me.grpExtension.Controls.Add(Me.labExtensionCasing)
        Me.grpExtension.Controls.Add(Me.cboExtension)
        Me.grpExtension.Enabled = False
        Me.grpExtension.Location = New System.Drawing.Point(9, 179)
        Me.grpExtension.Name = "grpExtension"
        Me.grpExtension.Size = New System.Drawing.Size(452, 56)
        Me.grpExtension.TabIndex = 2
        Me.grpExtension.TabStop = False
        Me.grpExtension.Text = "       Modify File Extension"
        '
        'labExtensionCasing
        '
        Me.labExtensionCasing.AutoSize = True
        Me.labExtensionCasing.Location = New System.Drawing.Point(18, 23)
        Me.labExtensionCasing.Name = "labExtensionCasing"
        Me.labExtensionCasing.Size = New System.Drawing.Size(39, 13)
        Me.labExtensionCasing.TabIndex = 3
        Me.labExtensionCasing.Text = "Casing"
        '
        'cboExtension
        '
        Me.cboExtension.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExtension.FormattingEnabled = True
        Me.cboExtension.Location = New System.Drawing.Point(59, 20)
        Me.cboExtension.Name = "cboExtension"
        Me.cboExtension.Size = New System.Drawing.Size(151, 21)
        Me.cboExtension.TabIndex = 0
        '
        'chkPath
        '
        Me.chkPath.AutoSize = True
        Me.chkPath.Location = New System.Drawing.Point(20, 8)
        Me.chkPath.Name = "chkPath"
        Me.chkPath.Size = New System.Drawing.Size(15, 14)
        Me.chkPath.TabIndex = 6
        Me.chkPath.UseVisualStyleBackColor = True
        '
        'chkFilename
        '
        Me.chkFilename.AutoSize = True
        Me.chkFilename.Location = New System.Drawing.Point(20, 94)
        Me.chkFilename.Name = "chkFilename"
        Me.chkFilename.Size = New System.Drawing.Size(15, 14)
        Me.chkFilename.TabIndex = 33
        Me.chkFilename.UseVisualStyleBackColor = True
        '
        'chkExtension
        '
        Me.chkExtension.AutoSize = True
        Me.chkExtension.Location = New System.Drawing.Point(20, 180)
        Me.chkExtension.Name = "chkExtension"
        Me.chkExtension.Size = New System.Drawing.Size(15, 14)
        Me.chkExtension.TabIndex = 34
        Me.chkExtension.UseVisualStyleBackColor = True
        '
        'graBottom
        '
        Me.graBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graBottom.Body = ""
        Me.graBottom.BorderColor = System.Drawing.Color.Black
        Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Button1Text = "Cancel"
        Me.graBottom.Button2Text = "Okay"
        Me.graBottom.Controls.Add(Me.labNotice)
        Me.graBottom.DisplayBottomBorder = False
        Me.graBottom.DisplayTopBorder = True
        Me.graBottom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.graBottom.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graBottom.Image = Nothing
        Me.graBottom.ImageOffsetX = 2
        Me.graBottom.ImageOffsetY = 6
        Me.graBottom.LeftColor = System.Drawing.SystemColors.Control
        Me.graBottom.Location = New System.Drawing.Point(0, 243)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.RightColor = System.Drawing.SystemColors.ControlDark
        Me.graBottom.Size = New System.Drawing.Size(476, 41)
        Me.graBottom.TabIndex = 30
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
        'labNotice
        '
        Me.labNotice.AutoSize = True
        Me.labNotice.BackColor = System.Drawing.Color.Transparent
        Me.labNotice.Location = New System.Drawing.Point(14, 13)
        Me.labNotice.Name = "labNotice"
        Me.labNotice.Size = New System.Drawing.Size(218, 13)
        Me.labNotice.TabIndex = 30
        Me.labNotice.Text = "Seperate multiple words with a ; semi-colon."
        '
        'Modifiers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 279)
        Me.Controls.Add(Me.chkExtension)
        Me.Controls.Add(Me.chkPath)
        Me.Controls.Add(Me.chkFilename)
        Me.Controls.Add(Me.grpExtension)
        Me.Controls.Add(Me.grpFilename)
        Me.Controls.Add(Me.graBottom)
        Me.Controls.Add(Me.grpPath)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Modifiers"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modifiers"
        Me.grpPath.ResumeLayout(False)
        Me.grpPath.PerformLayout()
        Me.grpFilename.ResumeLayout(False)
        Me.grpFilename.PerformLayout()
        Me.grpExtension.ResumeLayout(False)
        Me.grpExtension.PerformLayout()
        Me.graBottom.ResumeLayout(False)
        Me.graBottom.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents grpPath As System.Windows.Forms.GroupBox
    Public WithEvents graBottom As BiQubic.Suite.Controls.GradientPanel
    Public WithEvents cboPath As System.Windows.Forms.ComboBox
    Public WithEvents grpFilename As System.Windows.Forms.GroupBox
    Public WithEvents grpExtension As System.Windows.Forms.GroupBox
    Public WithEvents txtPathForceUpper As System.Windows.Forms.TextBox
    Public WithEvents labPathForceUpper As System.Windows.Forms.Label
    Public WithEvents txtPathIgnore As System.Windows.Forms.TextBox
    Public WithEvents labPathIgnore As System.Windows.Forms.Label
    Public WithEvents labPathCasing As System.Windows.Forms.Label
    Public WithEvents txtFilenameForceUpper As System.Windows.Forms.TextBox
    Public WithEvents labFilenameForceUpper As System.Windows.Forms.Label
    Public WithEvents txtFilenameIgnore As System.Windows.Forms.TextBox
    Public WithEvents labFilenameIgnore As System.Windows.Forms.Label
    Public WithEvents labFilenameCasing As System.Windows.Forms.Label
    Public WithEvents cboFilename As System.Windows.Forms.ComboBox
    Public WithEvents labExtensionCasing As System.Windows.Forms.Label
    Public WithEvents cboExtension As System.Windows.Forms.ComboBox
    Public WithEvents chkPath As System.Windows.Forms.CheckBox
    Public WithEvents chkFilename As System.Windows.Forms.CheckBox
    Public WithEvents chkExtension As System.Windows.Forms.CheckBox
    Public WithEvents labNotice As System.Windows.Forms.Label
    Public WithEvents txtPathForceLower As System.Windows.Forms.TextBox
    Public WithEvents labPathForceLower As System.Windows.Forms.Label
    Public WithEvents txtFilenameForceLower As System.Windows.Forms.TextBox
    Public WithEvents labFilenameForceLower As System.Windows.Forms.Label
End Class
End Namespace
