Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmProfiles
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
        Me.components = New System.ComponentModel.Container
        Me.lvwProfiles = New System.Windows.Forms.ListView
        Me.colName = New System.Windows.Forms.ColumnHeader
        Me.grpAvailableProfiles = New System.Windows.Forms.GroupBox
        Me.cmdAddNewProfile = New System.Windows.Forms.Button
        Me.cmdRemoveProfile = New System.Windows.Forms.Button
        Me.cmdClearProfiles = New System.Windows.Forms.Button
        Me.cmdRenameProfile = New System.Windows.Forms.Button
        Me.cmdImportProfile = New System.Windows.Forms.Button
        Me.cmdExportProfile = New System.Windows.Forms.Button
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpAvailableProfiles.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvwProfiles
        '
        Me.lvwProfiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwProfiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colName})
        Me.lvwProfiles.FullRowSelect = True
        Me.lvwProfiles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwProfiles.Location = New System.Drawing.Point(7, 15)
        Me.lvwProfiles.MultiSelect = False
        Me.lvwProfiles.Name = "lvwProfiles"
        Me.lvwProfiles.Size = New System.Drawing.Size(325, 201)
        Me.lvwProfiles.TabIndex = 0
        Me.lvwProfiles.UseCompatibleStateImageBehavior = False
        Me.lvwProfiles.View = System.Windows.Forms.View.Details
        '
        'colName
        '
        Me.colName.Width = 300
        '
        'grpAvailableProfiles
        '
        Me.grpAvailableProfiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpAvailableProfiles.Controls.Add(Me.lvwProfiles)
        Me.grpAvailableProfiles.Location = New System.Drawing.Point(9, 4)
        Me.grpAvailableProfiles.Name = "grpAvailableProfiles"
        Me.grpAvailableProfiles.Size = New System.Drawing.Size(339, 222)
        Me.grpAvailableProfiles.TabIndex = 1
        Me.grpAvailableProfiles.TabStop = False
        Me.grpAvailableProfiles.Text = "Available Profiles"
        '
        'cmdAddNewProfile
        '
        Me.cmdAddNewProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAddNewProfile.Location = New System.Drawing.Point(353, 11)
        Me.cmdAddNewProfile.Name = "cmdAddNewProfile"
        Me.cmdAddNewProfile.Size = New System.Drawing.Size(103, 23)
        Me.cmdAddNewProfile.TabIndex = 2
        Me.cmdAddNewProfile.Text = "Add New Profile"
        Me.ToolTip.SetToolTip(Me.cmdAddNewProfile, "Add a new profile to the list for containing custom settings")
        Me.cmdAddNewProfile.UseVisualStyleBackColor = True
        '
        'cmdRemoveProfile
        '
        Me.cmdRemoveProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemoveProfile.Location = New System.Drawing.Point(353, 63)
        Me.cmdRemoveProfile.Name = "cmdRemoveProfile"
        Me.cmdRemoveProfile.Size = New System.Drawing.Size(103, 23)
        Me.cmdRemoveProfile.TabIndex = 3
        Me.cmdRemoveProfile.Text = "Remove Profile"
        Me.ToolTip.SetToolTip(Me.cmdRemoveProfile, "Remove and delete the selected profile - this action cannot be undone!")
        Me.cmdRemoveProfile.UseVisualStyleBackColor = True
        '
        'cmdClearProfiles
        '
        Me.cmdClearProfiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClearProfiles.Location = New System.Drawing.Point(353, 89)
        Me.cmdClearProfiles.Name = "cmdClearProfiles"
        Me.cmdClearProfiles.Size = New System.Drawing.Size(103, 23)
        Me.cmdClearProfiles.TabIndex = 4
        Me.cmdClearProfiles.Text = "Clear Profiles"
        Me.ToolTip.SetToolTip(Me.cmdClearProfiles, "Remove and delete profiles except for the default - this action cannot be undone" & _
                "!")
        Me.cmdClearProfiles.UseVisualStyleBackColor = True
        '
        'cmdRenameProfile
        '
        Me.cmdRenameProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRenameProfile.Location = New System.Drawing.Point(353, 37)
        Me.cmdRenameProfile.Name = "cmdRenameProfile"
        Me.cmdRenameProfile.Size = New System.Drawing.Size(103, 23)
        Me.cmdRenameProfile.TabIndex = 5
        Me.cmdRenameProfile.Text = "Rename Profile"
        Me.ToolTip.SetToolTip(Me.cmdRenameProfile, "Rename the selected profile")
        Me.cmdRenameProfile.UseVisualStyleBackColor = True
        '
        'cmdImportProfile
        '
        Me.cmdImportProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImportProfile.Location = New System.Drawing.Point(353, 177)
        Me.cmdImportProfile.Name = "cmdImportProfile"
        Me.cmdImportProfile.Size = New System.Drawing.Size(103, 23)
        Me.cmdImportProfile.TabIndex = 6
        Me.cmdImportProfile.Text = "Import Profile ..."
        Me.ToolTip.SetToolTip(Me.cmdImportProfile, "Import an existing profile to your profiles list")
        Me.cmdImportProfile.UseVisualStyleBackColor = True
        '
        'cmdExportProfile
        '
        Me.cmdExportProfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExportProfile.Location = New System.Drawing.Point(353, 203)
        Me.cmdExportProfile.Name = "cmdExportProfile"
        Me.cmdExportProfile.Size = New System.Drawing.Size(103, 23)
        Me.cmdExportProfile.TabIndex = 7
        Me.cmdExportProfile.Text = "Export Profile ..."
        Me.ToolTip.SetToolTip(Me.cmdExportProfile, "Export the selected profile")
        Me.cmdExportProfile.UseVisualStyleBackColor = True
        '
        'frmProfiles
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(463, 235)
        Me.Controls.Add(Me.cmdExportProfile)
        Me.Controls.Add(Me.cmdImportProfile)
        Me.Controls.Add(Me.cmdRenameProfile)
        Me.Controls.Add(Me.cmdClearProfiles)
        Me.Controls.Add(Me.cmdRemoveProfile)
        Me.Controls.Add(Me.cmdAddNewProfile)
        Me.Controls.Add(Me.grpAvailableProfiles)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(479, 271)
        Me.Name = "frmProfiles"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Profiles"
        Me.grpAvailableProfiles.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lvwProfiles As System.Windows.Forms.ListView
    Public WithEvents grpAvailableProfiles As System.Windows.Forms.GroupBox
    Public WithEvents colName As System.Windows.Forms.ColumnHeader
    Public WithEvents cmdAddNewProfile As System.Windows.Forms.Button
    Public WithEvents cmdRemoveProfile As System.Windows.Forms.Button
    Public WithEvents cmdClearProfiles As System.Windows.Forms.Button
    Public WithEvents cmdRenameProfile As System.Windows.Forms.Button
    Public WithEvents cmdImportProfile As System.Windows.Forms.Button
    Public WithEvents cmdExportProfile As System.Windows.Forms.Button
    Public WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Public WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
End Namespace
