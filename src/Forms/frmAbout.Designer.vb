Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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

    Public WithEvents picLogo As System.Windows.Forms.PictureBox
    Public WithEvents graPanel As BiQubic.Suite.Controls.GradientPanel
    Public WithEvents labName As System.Windows.Forms.Label
    Public WithEvents labVersion As System.Windows.Forms.Label
    Public WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
    Public WithEvents labDisclaimer As System.Windows.Forms.Label
    Public WithEvents lnkForum As System.Windows.Forms.LinkLabel
    Public WithEvents picWebsite As System.Windows.Forms.PictureBox
    Public WithEvents picForums As System.Windows.Forms.PictureBox
    Public WithEvents labDate As System.Windows.Forms.Label
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public WithEvents labColourLight As System.Windows.Forms.Label
    Public WithEvents labColourDark As System.Windows.Forms.Label
    Public WithEvents dlgColor As System.Windows.Forms.ColorDialog
    Public WithEvents graBottom As BiQubic.Suite.Controls.GradientPanel
    Public WithEvents labDonate As System.Windows.Forms.Label
    Public WithEvents picPayPal As System.Windows.Forms.PictureBox
    Public WithEvents labColourDirection As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.graPanel = New BiQubic.Suite.Controls.GradientPanel
        Me.labDonate = New System.Windows.Forms.Label
        Me.picPayPal = New System.Windows.Forms.PictureBox
        Me.labName = New System.Windows.Forms.Label
        Me.labVersion = New System.Windows.Forms.Label
        Me.lnkWebsite = New System.Windows.Forms.LinkLabel
        Me.labDisclaimer = New System.Windows.Forms.Label
        Me.lnkForum = New System.Windows.Forms.LinkLabel
        Me.labDate = New System.Windows.Forms.Label
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.labColourLight = New System.Windows.Forms.Label
        Me.labColourDark = New System.Windows.Forms.Label
        Me.labColourDirection = New System.Windows.Forms.Label
        Me.picLogo = New System.Windows.Forms.PictureBox
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.graBottom = New BiQubic.Suite.Controls.GradientPanel
        Me.picForums = New System.Windows.Forms.PictureBox
        Me.picWebsite = New System.Windows.Forms.PictureBox
        Me.graPanel.SuspendLayout()
        CType(Me.picPayPal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picForums, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWebsite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'graPanel
        '
        Me.graPanel.Body = ""
        Me.graPanel.BorderColor = System.Drawing.Color.Black
        Me.graPanel.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graPanel.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graPanel.Controls.Add(Me.labVersion)
        Me.graPanel.Controls.Add(Me.labDonate)
        Me.graPanel.Controls.Add(Me.picPayPal)
        Me.graPanel.Controls.Add(Me.labDisclaimer)
        Me.graPanel.Controls.Add(Me.labDate)
        Me.graPanel.Controls.Add(Me.picLogo)
        Me.graPanel.Controls.Add(Me.picForums)
        Me.graPanel.Controls.Add(Me.labName)
        Me.graPanel.Controls.Add(Me.picWebsite)
        Me.graPanel.Controls.Add(Me.lnkForum)
        Me.graPanel.Controls.Add(Me.lnkWebsite)
        Me.graPanel.DisplayBottomBorder = False
        Me.graPanel.DisplayTopBorder = False
        Me.graPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.graPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graPanel.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.graPanel.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graPanel.Image = Nothing
        Me.graPanel.ImageOffsetX = 2
        Me.graPanel.ImageOffsetY = 6
        Me.graPanel.LeftColor = System.Drawing.SystemColors.ControlLightLight
        Me.graPanel.Location = New System.Drawing.Point(0, 0)
        Me.graPanel.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graPanel.Name = "graPanel"
        Me.graPanel.RightColor = System.Drawing.SystemColors.Control
        Me.graPanel.Size = New System.Drawing.Size(385, 279)
        Me.graPanel.TabIndex = 1
        Me.graPanel.Text3D = False
        Me.graPanel.TextColor = System.Drawing.Color.Black
        Me.graPanel.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        Me.graPanel.TextString = ""
        Me.graPanel.Title = ""
        Me.graPanel.TitleBodyOffsetX = 74
        Me.graPanel.TitleBodyOffsetY = 10
        Me.graPanel.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graPanel.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'labDonate
        '
        Me.labDonate.BackColor = System.Drawing.Color.Transparent
        Me.labDonate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labDonate.Location = New System.Drawing.Point(102, 143)
        Me.labDonate.Name = "labDonate"
        Me.labDonate.Size = New System.Drawing.Size(254, 42)
        Me.labDonate.TabIndex = 22
        Me.labDonate.Text = "This application is donationware. If you feel that it is worth using, then you ar" & _
            "e encouraged to make a donation by clicking on the PayPal donation button."
        '
        'picPayPal
        '
        Me.picPayPal.BackColor = System.Drawing.Color.Transparent
        Me.picPayPal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPayPal.Image = My.Resources.Resources.PayPal
        Me.picPayPal.Location = New System.Drawing.Point(24, 140)
        Me.picPayPal.Name = "picPayPal"
        Me.picPayPal.Size = New System.Drawing.Size(73, 44)
        Me.picPayPal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPayPal.TabIndex = 21
        Me.picPayPal.TabStop = False
        '
        'labName
        '
        Me.labName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labName.AutoSize = True
        Me.labName.BackColor = System.Drawing.Color.Transparent
        Me.labName.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labName.Location = New System.Drawing.Point(234, 13)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(145, 35)
        Me.labName.TabIndex = 2
        Me.labName.Text = "FileSieve"
        '
        'labVersion
        '
        Me.labVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labVersion.BackColor = System.Drawing.Color.Transparent
        Me.labVersion.Location = New System.Drawing.Point(244, 43)
        Me.labVersion.Name = "labVersion"
        Me.labVersion.Size = New System.Drawing.Size(129, 17)
        Me.labVersion.TabIndex = 3
        Me.labVersion.Text = "v3.0.0000.00000"
        Me.labVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip.SetToolTip(Me.labVersion, "Application version")
        '
        'lnkWebsite
        '
        Me.lnkWebsite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkWebsite.AutoSize = True
        Me.lnkWebsite.BackColor = System.Drawing.Color.Transparent
        Me.lnkWebsite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkWebsite.Location = New System.Drawing.Point(55, 200)
        Me.lnkWebsite.Name = "lnkWebsite"
        Me.lnkWebsite.Size = New System.Drawing.Size(111, 13)
        Me.lnkWebsite.TabIndex = 1
        Me.lnkWebsite.TabStop = True
        Me.lnkWebsite.Text = "www.author-site.example"
        Me.ToolTip.SetToolTip(Me.lnkWebsite, "Visit the author's website..")
        '
        'labDisclaimer
        '
        Me.labDisclaimer.BackColor = System.Drawing.Color.Transparent
        Me.labDisclaimer.Location = New System.Drawing.Point(21, 70)
        Me.labDisclaimer.Name = "labDisclaimer"
        Me.labDisclaimer.Size = New System.Drawing.Size(368, 56)
        Me.labDisclaimer.TabIndex = 19
        Me.labDisclaimer.Text = resources.GetString("labDisclaimer.Text")
        '
        'lnkForum
        '
        Me.lnkForum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkForum.AutoSize = True
        Me.lnkForum.BackColor = System.Drawing.Color.Transparent
        Me.lnkForum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkForum.Location = New System.Drawing.Point(270, 200)
        Me.lnkForum.Name = "lnkForum"
        Me.lnkForum.Size = New System.Drawing.Size(83, 13)
        Me.lnkForum.TabIndex = 2
        Me.lnkForum.TabStop = True
        Me.lnkForum.Text = "Visit the Forums"
        Me.ToolTip.SetToolTip(Me.lnkForum, "Visit the FileSieve forum..")
        '
        'labDate
        '
        Me.labDate.AutoSize = True
        Me.labDate.BackColor = System.Drawing.Color.Transparent
        Me.labDate.Location = New System.Drawing.Point(72, 43)
        Me.labDate.Name = "labDate"
        Me.labDate.Size = New System.Drawing.Size(100, 13)
        Me.labDate.TabIndex = 23
        Me.labDate.Text = "6th October, 2009."
        Me.ToolTip.SetToolTip(Me.labDate, "The date of the application's compilation")
        '
        'labColourLight
        '
        Me.labColourLight.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labColourLight.BackColor = System.Drawing.Color.LightGray
        Me.labColourLight.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labColourLight.Location = New System.Drawing.Point(12, 239)
        Me.labColourLight.Name = "labColourLight"
        Me.labColourLight.Size = New System.Drawing.Size(4, 4)
        Me.labColourLight.TabIndex = 24
        Me.ToolTip.SetToolTip(Me.labColourLight, "OMG, what's this!?")
        '
        'labColourDark
        '
        Me.labColourDark.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labColourDark.BackColor = System.Drawing.Color.Gray
        Me.labColourDark.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labColourDark.Location = New System.Drawing.Point(12, 251)
        Me.labColourDark.Name = "labColourDark"
        Me.labColourDark.Size = New System.Drawing.Size(4, 4)
        Me.labColourDark.TabIndex = 25
        Me.ToolTip.SetToolTip(Me.labColourDark, "Oh noes, there's another one!")
        '
        'labColourDirection
        '
        Me.labColourDirection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labColourDirection.BackColor = System.Drawing.Color.DarkGray
        Me.labColourDirection.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labColourDirection.Location = New System.Drawing.Point(19, 245)
        Me.labColourDirection.Name = "labColourDirection"
        Me.labColourDirection.Size = New System.Drawing.Size(4, 4)
        Me.labColourDirection.TabIndex = 26
        Me.ToolTip.SetToolTip(Me.labColourDirection, "The direction, oh god the direction!")
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Image = My.Resources.Resources.product_blue
        Me.picLogo.Location = New System.Drawing.Point(12, 13)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(48, 48)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 0
        Me.picLogo.TabStop = False
        Me.ToolTip.SetToolTip(Me.picLogo, "FileSieve logo! Woot!")
        '
        'dlgColor
        '
        Me.dlgColor.FullOpen = True
        '
        'graBottom
        '
        Me.graBottom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graBottom.Body = ""
        Me.graBottom.BorderColor = System.Drawing.Color.Black
        Me.graBottom.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graBottom.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graBottom.Button1Text = "Close"
        Me.graBottom.DisplayBottomBorder = False
        Me.graBottom.DisplayTopBorder = True
        Me.graBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.graBottom.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graBottom.Image = Nothing
        Me.graBottom.ImageOffsetX = 2
        Me.graBottom.ImageOffsetY = 6
        Me.graBottom.LeftColor = System.Drawing.SystemColors.Control
        Me.graBottom.Location = New System.Drawing.Point(-6, 231)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.RightColor = System.Drawing.SystemColors.ControlDark
        Me.graBottom.Size = New System.Drawing.Size(397, 41)
        Me.graBottom.TabIndex = 0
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
        'picForums
        '
        Me.picForums.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picForums.BackColor = System.Drawing.Color.Transparent
        Me.picForums.Image = My.Resources.Resources.users
        Me.picForums.Location = New System.Drawing.Point(252, 199)
        Me.picForums.Name = "picForums"
        Me.picForums.Size = New System.Drawing.Size(16, 16)
        Me.picForums.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picForums.TabIndex = 22
        Me.picForums.TabStop = False
        '
        'picWebsite
        '
        Me.picWebsite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picWebsite.BackColor = System.Drawing.Color.Transparent
        Me.picWebsite.Image = My.Resources.Resources.earth
        Me.picWebsite.Location = New System.Drawing.Point(35, 199)
        Me.picWebsite.Name = "picWebsite"
        Me.picWebsite.Size = New System.Drawing.Size(16, 16)
        Me.picWebsite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picWebsite.TabIndex = 21
        Me.picWebsite.TabStop = False
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(385, 267)
        Me.Controls.Add(Me.labColourDirection)
        Me.Controls.Add(Me.labColourDark)
        Me.Controls.Add(Me.labColourLight)
        Me.Controls.Add(Me.graBottom)
        Me.Controls.Add(Me.graPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.graPanel.ResumeLayout(False)
        Me.graPanel.PerformLayout()
        CType(Me.picPayPal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picForums, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWebsite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
