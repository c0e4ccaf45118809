Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMethods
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
    Public WithEvents lvwMethods As System.Windows.Forms.ListView
    Public WithEvents colMethods As System.Windows.Forms.ColumnHeader
    Public WithEvents graDescription As BiQubic.Suite.Controls.GradientPanel
    Public WithEvents prpGrid As System.Windows.Forms.PropertyGrid
    Public WithEvents labPleaseSelectMethod As System.Windows.Forms.Label
    Public WithEvents graBottom As BiQubic.Suite.Controls.GradientPanel
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    Public WithEvents picPleaseSelectMethod As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMethods))
        Me.lvwMethods = New System.Windows.Forms.ListView
        Me.colMethods = New System.Windows.Forms.ColumnHeader
        Me.graDescription = New BiQubic.Suite.Controls.GradientPanel
        Me.prpGrid = New System.Windows.Forms.PropertyGrid
        Me.labPleaseSelectMethod = New System.Windows.Forms.Label
        Me.picPleaseSelectMethod = New System.Windows.Forms.PictureBox
        Me.graBottom = New BiQubic.Suite.Controls.GradientPanel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.picPleaseSelectMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lvwMethods
        '
        Me.lvwMethods.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwMethods.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colMethods})
        Me.lvwMethods.FullRowSelect = True
        Me.lvwMethods.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwMethods.HideSelection = False
        Me.lvwMethods.Location = New System.Drawing.Point(7, 7)
        Me.lvwMethods.MultiSelect = False
        Me.lvwMethods.Name = "lvwMethods"
        Me.lvwMethods.Size = New System.Drawing.Size(140, 309)
        Me.lvwMethods.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.lvwMethods, "Click on the method you would like to use or configure")
        Me.lvwMethods.UseCompatibleStateImageBehavior = False
        Me.lvwMethods.View = System.Windows.Forms.View.Details
        '
        'colMethods
        '
        Me.colMethods.Text = "Available Methods"
        Me.colMethods.Width = 136
        '
        'graDescription
        '
        Me.graDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graDescription.Body = ""
        Me.graDescription.BorderColor = System.Drawing.Color.Black
        Me.graDescription.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graDescription.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.graDescription.DisplayBottomBorder = False
        Me.graDescription.DisplayTopBorder = False
        Me.graDescription.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graDescription.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.graDescription.HighlightBottom = 5
        Me.graDescription.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graDescription.Image = Nothing
        Me.graDescription.ImageOffsetX = 2
        Me.graDescription.ImageOffsetY = 6
        Me.graDescription.LeftColor = System.Drawing.Color.Azure
        Me.graDescription.Location = New System.Drawing.Point(152, 7)
        Me.graDescription.MiddleColor = System.Drawing.Color.LightBlue
        Me.graDescription.Name = "graDescription"
        Me.graDescription.PanelStyle = BiQubic.Suite.Controls.GradientPanel.GradientStyle.CoolRouge
        Me.graDescription.RightColor = System.Drawing.Color.Azure
        Me.graDescription.Size = New System.Drawing.Size(502, 52)
        Me.graDescription.TabIndex = 5
        Me.graDescription.Text3D = False
        Me.graDescription.TextColor = System.Drawing.Color.Black
        Me.graDescription.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.graDescription.TextString = ""
        Me.graDescription.Title = ""
        Me.graDescription.TitleBodyOffsetX = 74
        Me.graDescription.TitleBodyOffsetY = 10
        Me.graDescription.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graDescription.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'prpGrid
        '
        Me.prpGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prpGrid.LineColor = System.Drawing.SystemColors.ScrollBar
        Me.prpGrid.Location = New System.Drawing.Point(152, 63)
        Me.prpGrid.Name = "prpGrid"
        Me.prpGrid.Size = New System.Drawing.Size(502, 253)
        Me.prpGrid.TabIndex = 12
        Me.prpGrid.ToolbarVisible = False
        '
        'labPleaseSelectMethod
        '
        Me.labPleaseSelectMethod.AutoSize = True
        Me.labPleaseSelectMethod.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labPleaseSelectMethod.Location = New System.Drawing.Point(194, 81)
        Me.labPleaseSelectMethod.Name = "labPleaseSelectMethod"
        Me.labPleaseSelectMethod.Size = New System.Drawing.Size(181, 13)
        Me.labPleaseSelectMethod.TabIndex = 13
        Me.labPleaseSelectMethod.Text = "Please select a method from the list."
        '
        'picPleaseSelectMethod
        '
        Me.picPleaseSelectMethod.Image = CType(resources.GetObject("picPleaseSelectMethod.Image"), System.Drawing.Image)
        Me.picPleaseSelectMethod.Location = New System.Drawing.Point(170, 80)
        Me.picPleaseSelectMethod.Name = "picPleaseSelectMethod"
        Me.picPleaseSelectMethod.Size = New System.Drawing.Size(16, 16)
        Me.picPleaseSelectMethod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPleaseSelectMethod.TabIndex = 14
        Me.picPleaseSelectMethod.TabStop = False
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
        Me.graBottom.DisplayBottomBorder = False
        Me.graBottom.DisplayTopBorder = True
        Me.graBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graBottom.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.graBottom.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graBottom.Image = Nothing
        Me.graBottom.ImageOffsetX = 2
        Me.graBottom.ImageOffsetY = 6
        Me.graBottom.LeftColor = System.Drawing.SystemColors.Control
        Me.graBottom.Location = New System.Drawing.Point(-14, 323)
        Me.graBottom.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graBottom.Name = "graBottom"
        Me.graBottom.RightColor = System.Drawing.SystemColors.ControlDark
        Me.graBottom.Size = New System.Drawing.Size(682, 46)
        Me.graBottom.TabIndex = 27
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
        'frmMethods
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(662, 359)
        Me.Controls.Add(Me.prpGrid)
        Me.Controls.Add(Me.graDescription)
        Me.Controls.Add(Me.lvwMethods)
        Me.Controls.Add(Me.picPleaseSelectMethod)
        Me.Controls.Add(Me.labPleaseSelectMethod)
        Me.Controls.Add(Me.graBottom)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMethods"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Methods"
        CType(Me.picPleaseSelectMethod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
