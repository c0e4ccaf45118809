Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSimulation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.components = New System.ComponentModel.Container()
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.lvwNew = New System.Windows.Forms.ListView()
        Me.colNew_Path = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lvwOld = New System.Windows.Forms.ListView()
        Me.colOld_Path = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ctxOld = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxOld_Run = New System.Windows.Forms.ToolStripMenuItem()
        Me.labH_Old = New System.Windows.Forms.Label()
        Me.labH_New = New System.Windows.Forms.Label()
        Me.labOld = New System.Windows.Forms.Label()
        Me.labNew = New System.Windows.Forms.Label()
        Me.panelMain.SuspendLayout()
        Me.ctxOld.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelMain
        '
        Me.panelMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMain.Controls.Add(Me.lvwNew)
        Me.panelMain.Controls.Add(Me.Splitter1)
        Me.panelMain.Controls.Add(Me.lvwOld)
        Me.panelMain.Location = New System.Drawing.Point(4, 4)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(665, 462)
        Me.panelMain.TabIndex = 0
        '
        'lvwNew
        '
        Me.lvwNew.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colNew_Path})
        Me.lvwNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvwNew.FullRowSelect = True
        Me.lvwNew.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwNew.HideSelection = False
        Me.lvwNew.Location = New System.Drawing.Point(335, 0)
        Me.lvwNew.Name = "lvwNew"
        Me.lvwNew.Size = New System.Drawing.Size(330, 462)
        Me.lvwNew.TabIndex = 2
        Me.lvwNew.UseCompatibleStateImageBehavior = False
        Me.lvwNew.View = System.Windows.Forms.View.Details
        '
        'colNew_Path
        '
        Me.colNew_Path.Text = "New Path & Filename"
        Me.colNew_Path.Width = 309
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(330, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(5, 462)
        Me.Splitter1.TabIndex = 1
        Me.Splitter1.TabStop = False
        '
        'lvwOld
        '
        Me.lvwOld.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colOld_Path})
        Me.lvwOld.ContextMenuStrip = Me.ctxOld
        Me.lvwOld.Dock = System.Windows.Forms.DockStyle.Left
        Me.lvwOld.FullRowSelect = True
        Me.lvwOld.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvwOld.HideSelection = False
        Me.lvwOld.Location = New System.Drawing.Point(0, 0)
        Me.lvwOld.Name = "lvwOld"
        Me.lvwOld.Size = New System.Drawing.Size(330, 462)
        Me.lvwOld.TabIndex = 0
        Me.lvwOld.UseCompatibleStateImageBehavior = False
        Me.lvwOld.View = System.Windows.Forms.View.Details
        '
        'colOld_Path
        '
        Me.colOld_Path.Text = "Original Path & Filename"
        Me.colOld_Path.Width = 309
        '
        'ctxOld
        '
        Me.ctxOld.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxOld_Run})
        Me.ctxOld.Name = "ctxOld"
        Me.ctxOld.Size = New System.Drawing.Size(96, 26)
        '
        'ctxOld_Run
        '
        Me.ctxOld_Run.Image = My.Resources.Resources.nav_right_green
        Me.ctxOld_Run.Name = "ctxOld_Run"
        Me.ctxOld_Run.Size = New System.Drawing.Size(95, 22)
        Me.ctxOld_Run.Text = "Run"
        '
        'labH_Old
        '
        Me.labH_Old.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labH_Old.AutoSize = True
        Me.labH_Old.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labH_Old.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labH_Old.Location = New System.Drawing.Point(17, 476)
        Me.labH_Old.Name = "labH_Old"
        Me.labH_Old.Size = New System.Drawing.Size(28, 13)
        Me.labH_Old.TabIndex = 1
        Me.labH_Old.Text = "Old:"
        '
        'labH_New
        '
        Me.labH_New.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labH_New.AutoSize = True
        Me.labH_New.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labH_New.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labH_New.Location = New System.Drawing.Point(12, 495)
        Me.labH_New.Name = "labH_New"
        Me.labH_New.Size = New System.Drawing.Size(33, 13)
        Me.labH_New.TabIndex = 2
        Me.labH_New.Text = "New:"
        '
        'labOld
        '
        Me.labOld.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labOld.AutoSize = True
        Me.labOld.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labOld.Location = New System.Drawing.Point(45, 476)
        Me.labOld.Name = "labOld"
        Me.labOld.Size = New System.Drawing.Size(109, 13)
        Me.labOld.TabIndex = 3
        Me.labOld.Text = "... no file selected ..."
        '
        'labNew
        '
        Me.labNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labNew.AutoSize = True
        Me.labNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labNew.Location = New System.Drawing.Point(45, 495)
        Me.labNew.Name = "labNew"
        Me.labNew.Size = New System.Drawing.Size(109, 13)
        Me.labNew.TabIndex = 4
        Me.labNew.Text = "... no file selected ..."
        '
        'frmSimulation
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(673, 521)
        Me.Controls.Add(Me.labNew)
        Me.Controls.Add(Me.labOld)
        Me.Controls.Add(Me.labH_New)
        Me.Controls.Add(Me.labH_Old)
        Me.Controls.Add(Me.panelMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmSimulation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Simulation"
        Me.panelMain.ResumeLayout(False)
        Me.ctxOld.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Splitter1 As System.Windows.Forms.Splitter
    Public WithEvents colNew_Path As System.Windows.Forms.ColumnHeader
    Public WithEvents colOld_Path As System.Windows.Forms.ColumnHeader
    Public WithEvents panelMain As System.Windows.Forms.Panel
    Public WithEvents labH_Old As System.Windows.Forms.Label
    Public WithEvents labH_New As System.Windows.Forms.Label
    Public WithEvents labOld As System.Windows.Forms.Label
    Public WithEvents lvwNew As System.Windows.Forms.ListView
    Public WithEvents lvwOld As System.Windows.Forms.ListView
    Public WithEvents ctxOld As System.Windows.Forms.ContextMenuStrip
    Public WithEvents ctxOld_Run As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents labNew As System.Windows.Forms.Label
End Class
End Namespace
