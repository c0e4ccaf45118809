Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.dlgFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.panelMain = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkProcessRecurse = New System.Windows.Forms.CheckBox()
        Me.chkProcessFolders = New System.Windows.Forms.CheckBox()
        Me.chkProcessFiles = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtDestination = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optCopyMode_Move = New System.Windows.Forms.RadioButton()
        Me.optCopyMode_Copy = New System.Windows.Forms.RadioButton()
        Me.optCopyMode_Simulation = New System.Windows.Forms.RadioButton()
        Me.grpOptions = New System.Windows.Forms.GroupBox()
        Me.cmdModifiers = New System.Windows.Forms.Button()
        Me.labModifier = New System.Windows.Forms.Label()
        Me.cmdMethods = New System.Windows.Forms.Button()
        Me.labMethod = New System.Windows.Forms.Label()
        Me.graMain = New BiQubic.Suite.Controls.GradientPanel()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.lnkAbout = New System.Windows.Forms.LinkLabel()
        Me.lnkSettings = New System.Windows.Forms.LinkLabel()
        Me.grpSource = New System.Windows.Forms.GroupBox()
        Me.cmdSourceSaveList = New System.Windows.Forms.Button()
        Me.cmdSourceLoadList = New System.Windows.Forms.Button()
        Me.cmdProfiles = New System.Windows.Forms.Button()
        Me.cboProfiles = New System.Windows.Forms.ComboBox()
        Me.cmdSourceClear = New System.Windows.Forms.Button()
        Me.cmdSourceRemove = New System.Windows.Forms.Button()
        Me.cmdSourceAdd = New System.Windows.Forms.Button()
        Me.lvwSource = New System.Windows.Forms.ListView()
        Me.colSource_Name = New System.Windows.Forms.ColumnHeader()
        Me.panelProgress = New System.Windows.Forms.Panel()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.cmdProcessingStop = New System.Windows.Forms.Button()
        Me.cmdPause = New System.Windows.Forms.Button()
        Me.cmdFinish = New System.Windows.Forms.Button()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.fraStatistics = New System.Windows.Forms.GroupBox()
        Me.labStatistics_Skipped = New System.Windows.Forms.Label()
        Me.labStatistics_HSkipped = New System.Windows.Forms.Label()
        Me.labStatistics_RemainingTime = New System.Windows.Forms.Label()
        Me.labStatistics_HRemainingTime = New System.Windows.Forms.Label()
        Me.labStatistics_CreatedDirs = New System.Windows.Forms.Label()
        Me.labStatistics_HCreatedDirs = New System.Windows.Forms.Label()
        Me.cboThreadPriority = New System.Windows.Forms.ComboBox()
        Me.labStatistics_Elapsed = New System.Windows.Forms.Label()
        Me.labStatistics_CurrentFile = New System.Windows.Forms.Label()
        Me.labStatistics_Processed = New System.Windows.Forms.Label()
        Me.labStatistics_FileProgress = New System.Windows.Forms.Label()
        Me.labStatistics_HElapsed = New System.Windows.Forms.Label()
        Me.labStatistics_HCurrentFile = New System.Windows.Forms.Label()
        Me.labStatistics_HProcessed = New System.Windows.Forms.Label()
        Me.labStatistics_HFileProgress = New System.Windows.Forms.Label()
        Me.prgProgress = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.graProgress = New BiQubic.Suite.Controls.GradientPanel()
        Me.Seperator1 = New BiQubic.Suite.Controls.Seperator()
        Me.tmrStatistics = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.cmdDestination = New System.Windows.Forms.Button()
        Me.picHelp = New System.Windows.Forms.PictureBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.picSettings = New System.Windows.Forms.PictureBox()
        Me.panelMain.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.graMain.SuspendLayout()
        Me.grpSource.SuspendLayout()
        Me.panelProgress.SuspendLayout()
        Me.fraStatistics.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelMain
        '
        Me.panelMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMain.Controls.Add(Me.GroupBox3)
        Me.panelMain.Controls.Add(Me.GroupBox2)
        Me.panelMain.Controls.Add(Me.GroupBox1)
        Me.panelMain.Controls.Add(Me.grpOptions)
        Me.panelMain.Controls.Add(Me.graMain)
        Me.panelMain.Controls.Add(Me.grpSource)
        Me.panelMain.Location = New System.Drawing.Point(0, 0)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(698, 262)
        Me.panelMain.TabIndex = 10
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chkProcessRecurse)
        Me.GroupBox3.Controls.Add(Me.chkProcessFolders)
        Me.GroupBox3.Controls.Add(Me.chkProcessFiles)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(409, 174)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(283, 47)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Step 5: Set the Process Mode"
        '
        'chkProcessRecurse
        '
        Me.chkProcessRecurse.Checked = True
        Me.chkProcessRecurse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProcessRecurse.Location = New System.Drawing.Point(133, 18)
        Me.chkProcessRecurse.Name = "chkProcessRecurse"
        Me.chkProcessRecurse.Size = New System.Drawing.Size(146, 19)
        Me.chkProcessRecurse.TabIndex = 2
        Me.chkProcessRecurse.Text = "Recurse Folders for Files"
        '
        'chkProcessFolders
        '
        Me.chkProcessFolders.Enabled = False
        Me.chkProcessFolders.Location = New System.Drawing.Point(66, 18)
        Me.chkProcessFolders.Name = "chkProcessFolders"
        Me.chkProcessFolders.Size = New System.Drawing.Size(62, 19)
        Me.chkProcessFolders.TabIndex = 1
        Me.chkProcessFolders.Text = "Folders"
        Me.ToolTip.SetToolTip(Me.chkProcessFolders, "Process any folders found and not the files contained within them")
        '
        'chkProcessFiles
        '
        Me.chkProcessFiles.Checked = True
        Me.chkProcessFiles.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProcessFiles.Location = New System.Drawing.Point(14, 18)
        Me.chkProcessFiles.Name = "chkProcessFiles"
        Me.chkProcessFiles.Size = New System.Drawing.Size(50, 19)
        Me.chkProcessFiles.TabIndex = 0
        Me.chkProcessFiles.Text = "Files"
        Me.ToolTip.SetToolTip(Me.chkProcessFiles, "Process any files found")
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdDestination)
        Me.GroupBox2.Controls.Add(Me.txtDestination)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(6, 174)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(398, 47)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Step 2: Select the Root Destination Directory"
        '
        'txtDestination
        '
        Me.txtDestination.AllowDrop = True
        Me.txtDestination.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDestination.Location = New System.Drawing.Point(9, 16)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(350, 21)
        Me.txtDestination.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.optCopyMode_Move)
        Me.GroupBox1.Controls.Add(Me.optCopyMode_Copy)
        Me.GroupBox1.Controls.Add(Me.optCopyMode_Simulation)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(409, 89)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(283, 83)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Step 4: Set the Copy Mode"
        '
        'optCopyMode_Move
        '
        Me.optCopyMode_Move.Location = New System.Drawing.Point(14, 36)
        Me.optCopyMode_Move.Name = "optCopyMode_Move"
        Me.optCopyMode_Move.Size = New System.Drawing.Size(258, 17)
        Me.optCopyMode_Move.TabIndex = 4
        Me.optCopyMode_Move.Text = "Move Files and Folders to their destination."
        '
        'optCopyMode_Copy
        '
        Me.optCopyMode_Copy.Checked = True
        Me.optCopyMode_Copy.Location = New System.Drawing.Point(14, 18)
        Me.optCopyMode_Copy.Name = "optCopyMode_Copy"
        Me.optCopyMode_Copy.Size = New System.Drawing.Size(258, 17)
        Me.optCopyMode_Copy.TabIndex = 2
        Me.optCopyMode_Copy.TabStop = True
        Me.optCopyMode_Copy.Text = "Copy Files and Folders to their destination."
        '
        'optCopyMode_Simulation
        '
        Me.optCopyMode_Simulation.Location = New System.Drawing.Point(14, 54)
        Me.optCopyMode_Simulation.Name = "optCopyMode_Simulation"
        Me.optCopyMode_Simulation.Size = New System.Drawing.Size(258, 17)
        Me.optCopyMode_Simulation.TabIndex = 6
        Me.optCopyMode_Simulation.Text = "Simulation mode: do not copy or move any files."
        '
        'grpOptions
        '
        Me.grpOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpOptions.Controls.Add(Me.cmdModifiers)
        Me.grpOptions.Controls.Add(Me.labModifier)
        Me.grpOptions.Controls.Add(Me.cmdMethods)
        Me.grpOptions.Controls.Add(Me.labMethod)
        Me.grpOptions.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpOptions.Location = New System.Drawing.Point(409, 3)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(283, 84)
        Me.grpOptions.TabIndex = 10
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Step 3: Set the Options"
        '
        'cmdModifiers
        '
        Me.cmdModifiers.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdModifiers.Location = New System.Drawing.Point(14, 48)
        Me.cmdModifiers.Name = "cmdModifiers"
        Me.cmdModifiers.Size = New System.Drawing.Size(70, 22)
        Me.cmdModifiers.TabIndex = 7
        Me.cmdModifiers.Text = "Modifiers"
        Me.ToolTip.SetToolTip(Me.cmdModifiers, "Select the Modifier(s) to use")
        '
        'labModifier
        '
        Me.labModifier.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labModifier.ForeColor = System.Drawing.Color.DarkGreen
        Me.labModifier.Location = New System.Drawing.Point(89, 52)
        Me.labModifier.Name = "labModifier"
        Me.labModifier.Size = New System.Drawing.Size(176, 17)
        Me.labModifier.TabIndex = 6
        Me.labModifier.Text = "None"
        Me.ToolTip.SetToolTip(Me.labModifier, "The currently active Modifiers")
        '
        'cmdMethods
        '
        Me.cmdMethods.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMethods.Location = New System.Drawing.Point(14, 22)
        Me.cmdMethods.Name = "cmdMethods"
        Me.cmdMethods.Size = New System.Drawing.Size(70, 22)
        Me.cmdMethods.TabIndex = 4
        Me.cmdMethods.Text = "Method"
        Me.ToolTip.SetToolTip(Me.cmdMethods, "Select the Method to use")
        '
        'labMethod
        '
        Me.labMethod.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labMethod.ForeColor = System.Drawing.Color.DarkGreen
        Me.labMethod.Location = New System.Drawing.Point(89, 26)
        Me.labMethod.Name = "labMethod"
        Me.labMethod.Size = New System.Drawing.Size(176, 17)
        Me.labMethod.TabIndex = 3
        Me.labMethod.Text = "Standard #-Z"
        Me.ToolTip.SetToolTip(Me.labMethod, "The currently active Method")
        '
        'graMain
        '
        Me.graMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graMain.Body = ""
        Me.graMain.BorderColor = System.Drawing.Color.Black
        Me.graMain.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graMain.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graMain.Button1Text = "Close"
        Me.graMain.Button2Text = "Start"
        Me.graMain.Controls.Add(Me.picHelp)
        Me.graMain.Controls.Add(Me.lnkHelp)
        Me.graMain.Controls.Add(Me.lnkAbout)
        Me.graMain.Controls.Add(Me.picLogo)
        Me.graMain.Controls.Add(Me.lnkSettings)
        Me.graMain.Controls.Add(Me.picSettings)
        Me.graMain.DisplayBottomBorder = False
        Me.graMain.DisplayTopBorder = True
        Me.graMain.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graMain.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.graMain.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graMain.Image = Nothing
        Me.graMain.ImageOffsetX = 2
        Me.graMain.ImageOffsetY = 6
        Me.graMain.LeftColor = System.Drawing.SystemColors.Control
        Me.graMain.Location = New System.Drawing.Point(-8, 226)
        Me.graMain.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graMain.Name = "graMain"
        Me.graMain.RightColor = System.Drawing.SystemColors.ControlDark
        Me.graMain.Size = New System.Drawing.Size(712, 49)
        Me.graMain.TabIndex = 26
        Me.graMain.Text3D = False
        Me.graMain.TextColor = System.Drawing.Color.Black
        Me.graMain.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.graMain.TextString = ""
        Me.graMain.Title = ""
        Me.graMain.TitleBodyOffsetX = 74
        Me.graMain.TitleBodyOffsetY = 10
        Me.graMain.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graMain.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'lnkHelp
        '
        Me.lnkHelp.AutoSize = True
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkHelp.Location = New System.Drawing.Point(177, 12)
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.Size = New System.Drawing.Size(28, 13)
        Me.lnkHelp.TabIndex = 27
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Text = "Help"
        Me.ToolTip.SetToolTip(Me.lnkHelp, "Display application help ...")
        '
        'lnkAbout
        '
        Me.lnkAbout.AutoSize = True
        Me.lnkAbout.BackColor = System.Drawing.Color.Transparent
        Me.lnkAbout.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkAbout.Location = New System.Drawing.Point(44, 12)
        Me.lnkAbout.Name = "lnkAbout"
        Me.lnkAbout.Size = New System.Drawing.Size(36, 13)
        Me.lnkAbout.TabIndex = 24
        Me.lnkAbout.TabStop = True
        Me.lnkAbout.Text = "About"
        Me.ToolTip.SetToolTip(Me.lnkAbout, "View application information")
        '
        'lnkSettings
        '
        Me.lnkSettings.AutoSize = True
        Me.lnkSettings.BackColor = System.Drawing.Color.Transparent
        Me.lnkSettings.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lnkSettings.Location = New System.Drawing.Point(106, 12)
        Me.lnkSettings.Name = "lnkSettings"
        Me.lnkSettings.Size = New System.Drawing.Size(46, 13)
        Me.lnkSettings.TabIndex = 18
        Me.lnkSettings.TabStop = True
        Me.lnkSettings.Text = "Settings"
        Me.ToolTip.SetToolTip(Me.lnkSettings, "Modify application settings")
        '
        'grpSource
        '
        Me.grpSource.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpSource.Controls.Add(Me.cmdSourceSaveList)
        Me.grpSource.Controls.Add(Me.cmdSourceLoadList)
        Me.grpSource.Controls.Add(Me.cmdProfiles)
        Me.grpSource.Controls.Add(Me.cboProfiles)
        Me.grpSource.Controls.Add(Me.cmdSourceClear)
        Me.grpSource.Controls.Add(Me.cmdSourceRemove)
        Me.grpSource.Controls.Add(Me.cmdSourceAdd)
        Me.grpSource.Controls.Add(Me.lvwSource)
        Me.grpSource.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpSource.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSource.Location = New System.Drawing.Point(6, 3)
        Me.grpSource.Name = "grpSource"
        Me.grpSource.Size = New System.Drawing.Size(398, 169)
        Me.grpSource.TabIndex = 9
        Me.grpSource.TabStop = False
        Me.grpSource.Text = "Step 1: Select the Source Directories to Work On"
        '
        'cmdSourceSaveList
        '
        Me.cmdSourceSaveList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSourceSaveList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSourceSaveList.Location = New System.Drawing.Point(313, 136)
        Me.cmdSourceSaveList.Name = "cmdSourceSaveList"
        Me.cmdSourceSaveList.Size = New System.Drawing.Size(75, 23)
        Me.cmdSourceSaveList.TabIndex = 7
        Me.cmdSourceSaveList.Text = "Save List"
        Me.ToolTip.SetToolTip(Me.cmdSourceSaveList, "Save the current Sources list to a file")
        '
        'cmdSourceLoadList
        '
        Me.cmdSourceLoadList.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSourceLoadList.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSourceLoadList.Location = New System.Drawing.Point(313, 112)
        Me.cmdSourceLoadList.Name = "cmdSourceLoadList"
        Me.cmdSourceLoadList.Size = New System.Drawing.Size(75, 23)
        Me.cmdSourceLoadList.TabIndex = 6
        Me.cmdSourceLoadList.Text = "Load List"
        Me.ToolTip.SetToolTip(Me.cmdSourceLoadList, "Load an existing list of Source directories")
        '
        'cmdProfiles
        '
        Me.cmdProfiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdProfiles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProfiles.Location = New System.Drawing.Point(313, 15)
        Me.cmdProfiles.Name = "cmdProfiles"
        Me.cmdProfiles.Size = New System.Drawing.Size(75, 23)
        Me.cmdProfiles.TabIndex = 5
        Me.cmdProfiles.Text = "Manage.."
        Me.ToolTip.SetToolTip(Me.cmdProfiles, "Manage your profiles ...")
        '
        'cboProfiles
        '
        Me.cboProfiles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProfiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProfiles.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProfiles.Location = New System.Drawing.Point(10, 16)
        Me.cboProfiles.Name = "cboProfiles"
        Me.cboProfiles.Size = New System.Drawing.Size(299, 21)
        Me.cboProfiles.TabIndex = 4
        Me.ToolTip.SetToolTip(Me.cboProfiles, "The currently active profile")
        '
        'cmdSourceClear
        '
        Me.cmdSourceClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSourceClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSourceClear.Location = New System.Drawing.Point(313, 88)
        Me.cmdSourceClear.Name = "cmdSourceClear"
        Me.cmdSourceClear.Size = New System.Drawing.Size(75, 23)
        Me.cmdSourceClear.TabIndex = 3
        Me.cmdSourceClear.Text = "Clear"
        Me.ToolTip.SetToolTip(Me.cmdSourceClear, "Clear the directories from the Sources list")
        '
        'cmdSourceRemove
        '
        Me.cmdSourceRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSourceRemove.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSourceRemove.Location = New System.Drawing.Point(313, 64)
        Me.cmdSourceRemove.Name = "cmdSourceRemove"
        Me.cmdSourceRemove.Size = New System.Drawing.Size(75, 23)
        Me.cmdSourceRemove.TabIndex = 2
        Me.cmdSourceRemove.Text = "Remove"
        Me.ToolTip.SetToolTip(Me.cmdSourceRemove, "Remove the selected directories from the Sources list")
        '
        'cmdSourceAdd
        '
        Me.cmdSourceAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSourceAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSourceAdd.Location = New System.Drawing.Point(313, 40)
        Me.cmdSourceAdd.Name = "cmdSourceAdd"
        Me.cmdSourceAdd.Size = New System.Drawing.Size(75, 23)
        Me.cmdSourceAdd.TabIndex = 1
        Me.cmdSourceAdd.Text = "Add"
        Me.ToolTip.SetToolTip(Me.cmdSourceAdd, "Add a new directory to the Sources list")
        '
        'lvwSource
        '
        Me.lvwSource.AllowDrop = True
        Me.lvwSource.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwSource.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSource_Name})
        Me.lvwSource.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwSource.Location = New System.Drawing.Point(10, 40)
        Me.lvwSource.Name = "lvwSource"
        Me.lvwSource.Size = New System.Drawing.Size(299, 119)
        Me.lvwSource.TabIndex = 0
        Me.lvwSource.UseCompatibleStateImageBehavior = False
        Me.lvwSource.View = System.Windows.Forms.View.Details
        '
        'colSource_Name
        '
        Me.colSource_Name.Text = "Directory Name"
        Me.colSource_Name.Width = 252
        '
        'panelProgress
        '
        Me.panelProgress.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelProgress.Controls.Add(Me.txtLog)
        Me.panelProgress.Controls.Add(Me.cmdProcessingStop)
        Me.panelProgress.Controls.Add(Me.cmdPause)
        Me.panelProgress.Controls.Add(Me.cmdFinish)
        Me.panelProgress.Controls.Add(Me.cmdBack)
        Me.panelProgress.Controls.Add(Me.fraStatistics)
        Me.panelProgress.Controls.Add(Me.graProgress)
        Me.panelProgress.Controls.Add(Me.Seperator1)
        Me.panelProgress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelProgress.Location = New System.Drawing.Point(0, 0)
        Me.panelProgress.Name = "panelProgress"
        Me.panelProgress.Size = New System.Drawing.Size(698, 262)
        Me.panelProgress.TabIndex = 9
        '
        'txtLog
        '
        Me.txtLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLog.Location = New System.Drawing.Point(280, 9)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(409, 203)
        Me.txtLog.TabIndex = 21
        '
        'cmdProcessingStop
        '
        Me.cmdProcessingStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdProcessingStop.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdProcessingStop.Location = New System.Drawing.Point(94, 230)
        Me.cmdProcessingStop.Name = "cmdProcessingStop"
        Me.cmdProcessingStop.Size = New System.Drawing.Size(84, 25)
        Me.cmdProcessingStop.TabIndex = 20
        Me.cmdProcessingStop.Text = "Stop"
        Me.ToolTip.SetToolTip(Me.cmdProcessingStop, "Abort the sieving operation")
        '
        'cmdPause
        '
        Me.cmdPause.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPause.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPause.Location = New System.Drawing.Point(8, 230)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.Size = New System.Drawing.Size(84, 25)
        Me.cmdPause.TabIndex = 19
        Me.cmdPause.Text = "Pause"
        Me.ToolTip.SetToolTip(Me.cmdPause, "Pause sieving")
        '
        'cmdFinish
        '
        Me.cmdFinish.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFinish.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdFinish.Location = New System.Drawing.Point(607, 230)
        Me.cmdFinish.Name = "cmdFinish"
        Me.cmdFinish.Size = New System.Drawing.Size(84, 25)
        Me.cmdFinish.TabIndex = 17
        Me.cmdFinish.Text = "Finish"
        Me.ToolTip.SetToolTip(Me.cmdFinish, "Exit the application")
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdBack.Location = New System.Drawing.Point(521, 230)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(84, 25)
        Me.cmdBack.TabIndex = 16
        Me.cmdBack.Text = "Back"
        Me.ToolTip.SetToolTip(Me.cmdBack, "Go back to the setup screen")
        '
        'fraStatistics
        '
        Me.fraStatistics.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fraStatistics.Controls.Add(Me.labStatistics_Skipped)
        Me.fraStatistics.Controls.Add(Me.labStatistics_HSkipped)
        Me.fraStatistics.Controls.Add(Me.labStatistics_RemainingTime)
        Me.fraStatistics.Controls.Add(Me.labStatistics_HRemainingTime)
        Me.fraStatistics.Controls.Add(Me.labStatistics_CreatedDirs)
        Me.fraStatistics.Controls.Add(Me.labStatistics_HCreatedDirs)
        Me.fraStatistics.Controls.Add(Me.cboThreadPriority)
        Me.fraStatistics.Controls.Add(Me.labStatistics_Elapsed)
        Me.fraStatistics.Controls.Add(Me.labStatistics_CurrentFile)
        Me.fraStatistics.Controls.Add(Me.labStatistics_Processed)
        Me.fraStatistics.Controls.Add(Me.labStatistics_FileProgress)
        Me.fraStatistics.Controls.Add(Me.labStatistics_HElapsed)
        Me.fraStatistics.Controls.Add(Me.labStatistics_HCurrentFile)
        Me.fraStatistics.Controls.Add(Me.labStatistics_HProcessed)
        Me.fraStatistics.Controls.Add(Me.labStatistics_HFileProgress)
        Me.fraStatistics.Controls.Add(Me.prgProgress)
        Me.fraStatistics.Controls.Add(Me.Label2)
        Me.fraStatistics.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.fraStatistics.Location = New System.Drawing.Point(9, 3)
        Me.fraStatistics.Name = "fraStatistics"
        Me.fraStatistics.Size = New System.Drawing.Size(264, 209)
        Me.fraStatistics.TabIndex = 0
        Me.fraStatistics.TabStop = False
        Me.fraStatistics.Text = "Statistics"
        '
        'labStatistics_Skipped
        '
        Me.labStatistics_Skipped.AutoSize = True
        Me.labStatistics_Skipped.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_Skipped.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_Skipped.Location = New System.Drawing.Point(103, 104)
        Me.labStatistics_Skipped.Name = "labStatistics_Skipped"
        Me.labStatistics_Skipped.Size = New System.Drawing.Size(19, 13)
        Me.labStatistics_Skipped.TabIndex = 29
        Me.labStatistics_Skipped.Text = "..."
        '
        'labStatistics_HSkipped
        '
        Me.labStatistics_HSkipped.AutoSize = True
        Me.labStatistics_HSkipped.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_HSkipped.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_HSkipped.Location = New System.Drawing.Point(13, 104)
        Me.labStatistics_HSkipped.Name = "labStatistics_HSkipped"
        Me.labStatistics_HSkipped.Size = New System.Drawing.Size(80, 13)
        Me.labStatistics_HSkipped.TabIndex = 28
        Me.labStatistics_HSkipped.Text = "Skipped Files"
        '
        'labStatistics_RemainingTime
        '
        Me.labStatistics_RemainingTime.AutoSize = True
        Me.labStatistics_RemainingTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_RemainingTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_RemainingTime.Location = New System.Drawing.Point(103, 69)
        Me.labStatistics_RemainingTime.Name = "labStatistics_RemainingTime"
        Me.labStatistics_RemainingTime.Size = New System.Drawing.Size(19, 13)
        Me.labStatistics_RemainingTime.TabIndex = 27
        Me.labStatistics_RemainingTime.Text = "..."
        '
        'labStatistics_HRemainingTime
        '
        Me.labStatistics_HRemainingTime.AutoSize = True
        Me.labStatistics_HRemainingTime.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_HRemainingTime.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_HRemainingTime.Location = New System.Drawing.Point(13, 69)
        Me.labStatistics_HRemainingTime.Name = "labStatistics_HRemainingTime"
        Me.labStatistics_HRemainingTime.Size = New System.Drawing.Size(67, 13)
        Me.labStatistics_HRemainingTime.TabIndex = 26
        Me.labStatistics_HRemainingTime.Text = "Remaining"
        '
        'labStatistics_CreatedDirs
        '
        Me.labStatistics_CreatedDirs.AutoSize = True
        Me.labStatistics_CreatedDirs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_CreatedDirs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_CreatedDirs.Location = New System.Drawing.Point(103, 86)
        Me.labStatistics_CreatedDirs.Name = "labStatistics_CreatedDirs"
        Me.labStatistics_CreatedDirs.Size = New System.Drawing.Size(19, 13)
        Me.labStatistics_CreatedDirs.TabIndex = 25
        Me.labStatistics_CreatedDirs.Text = "..."
        '
        'labStatistics_HCreatedDirs
        '
        Me.labStatistics_HCreatedDirs.AutoSize = True
        Me.labStatistics_HCreatedDirs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_HCreatedDirs.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_HCreatedDirs.Location = New System.Drawing.Point(13, 86)
        Me.labStatistics_HCreatedDirs.Name = "labStatistics_HCreatedDirs"
        Me.labStatistics_HCreatedDirs.Size = New System.Drawing.Size(77, 13)
        Me.labStatistics_HCreatedDirs.TabIndex = 24
        Me.labStatistics_HCreatedDirs.Text = "Created Dirs"
        '
        'cboThreadPriority
        '
        Me.cboThreadPriority.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboThreadPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboThreadPriority.Location = New System.Drawing.Point(86, 150)
        Me.cboThreadPriority.Name = "cboThreadPriority"
        Me.cboThreadPriority.Size = New System.Drawing.Size(168, 21)
        Me.cboThreadPriority.TabIndex = 23
        Me.ToolTip.SetToolTip(Me.cboThreadPriority, "Set the priority of the processing thread")
        '
        'labStatistics_Elapsed
        '
        Me.labStatistics_Elapsed.AutoSize = True
        Me.labStatistics_Elapsed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_Elapsed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_Elapsed.Location = New System.Drawing.Point(103, 52)
        Me.labStatistics_Elapsed.Name = "labStatistics_Elapsed"
        Me.labStatistics_Elapsed.Size = New System.Drawing.Size(19, 13)
        Me.labStatistics_Elapsed.TabIndex = 8
        Me.labStatistics_Elapsed.Text = "..."
        '
        'labStatistics_CurrentFile
        '
        Me.labStatistics_CurrentFile.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labStatistics_CurrentFile.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labStatistics_CurrentFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_CurrentFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_CurrentFile.Location = New System.Drawing.Point(103, 122)
        Me.labStatistics_CurrentFile.Name = "labStatistics_CurrentFile"
        Me.labStatistics_CurrentFile.Size = New System.Drawing.Size(156, 25)
        Me.labStatistics_CurrentFile.TabIndex = 7
        Me.labStatistics_CurrentFile.Text = "..."
        Me.ToolTip.SetToolTip(Me.labStatistics_CurrentFile, "Click to launch this file ...")
        '
        'labStatistics_Processed
        '
        Me.labStatistics_Processed.AutoSize = True
        Me.labStatistics_Processed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_Processed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_Processed.Location = New System.Drawing.Point(103, 35)
        Me.labStatistics_Processed.Name = "labStatistics_Processed"
        Me.labStatistics_Processed.Size = New System.Drawing.Size(19, 13)
        Me.labStatistics_Processed.TabIndex = 6
        Me.labStatistics_Processed.Text = "..."
        '
        'labStatistics_FileProgress
        '
        Me.labStatistics_FileProgress.AutoSize = True
        Me.labStatistics_FileProgress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_FileProgress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_FileProgress.Location = New System.Drawing.Point(103, 18)
        Me.labStatistics_FileProgress.Name = "labStatistics_FileProgress"
        Me.labStatistics_FileProgress.Size = New System.Drawing.Size(19, 13)
        Me.labStatistics_FileProgress.TabIndex = 5
        Me.labStatistics_FileProgress.Text = "..."
        '
        'labStatistics_HElapsed
        '
        Me.labStatistics_HElapsed.AutoSize = True
        Me.labStatistics_HElapsed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_HElapsed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_HElapsed.Location = New System.Drawing.Point(13, 52)
        Me.labStatistics_HElapsed.Name = "labStatistics_HElapsed"
        Me.labStatistics_HElapsed.Size = New System.Drawing.Size(50, 13)
        Me.labStatistics_HElapsed.TabIndex = 4
        Me.labStatistics_HElapsed.Text = "Elapsed"
        '
        'labStatistics_HCurrentFile
        '
        Me.labStatistics_HCurrentFile.AutoSize = True
        Me.labStatistics_HCurrentFile.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_HCurrentFile.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_HCurrentFile.Location = New System.Drawing.Point(13, 122)
        Me.labStatistics_HCurrentFile.Name = "labStatistics_HCurrentFile"
        Me.labStatistics_HCurrentFile.Size = New System.Drawing.Size(72, 13)
        Me.labStatistics_HCurrentFile.TabIndex = 3
        Me.labStatistics_HCurrentFile.Text = "Current File"
        '
        'labStatistics_HProcessed
        '
        Me.labStatistics_HProcessed.AutoSize = True
        Me.labStatistics_HProcessed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_HProcessed.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_HProcessed.Location = New System.Drawing.Point(13, 35)
        Me.labStatistics_HProcessed.Name = "labStatistics_HProcessed"
        Me.labStatistics_HProcessed.Size = New System.Drawing.Size(65, 13)
        Me.labStatistics_HProcessed.TabIndex = 2
        Me.labStatistics_HProcessed.Text = "Processed"
        '
        'labStatistics_HFileProgress
        '
        Me.labStatistics_HFileProgress.AutoSize = True
        Me.labStatistics_HFileProgress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.labStatistics_HFileProgress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labStatistics_HFileProgress.Location = New System.Drawing.Point(13, 18)
        Me.labStatistics_HFileProgress.Name = "labStatistics_HFileProgress"
        Me.labStatistics_HFileProgress.Size = New System.Drawing.Size(79, 13)
        Me.labStatistics_HFileProgress.TabIndex = 1
        Me.labStatistics_HFileProgress.Text = "File Progress"
        '
        'prgProgress
        '
        Me.prgProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.prgProgress.Location = New System.Drawing.Point(10, 176)
        Me.prgProgress.Name = "prgProgress"
        Me.prgProgress.Size = New System.Drawing.Size(244, 23)
        Me.prgProgress.TabIndex = 0
        Me.ToolTip.SetToolTip(Me.prgProgress, "Current sieving process")
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label2.Location = New System.Drawing.Point(10, 153)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Thread Priority"
        '
        'graProgress
        '
        Me.graProgress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graProgress.Body = ""
        Me.graProgress.BorderColor = System.Drawing.Color.Black
        Me.graProgress.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graProgress.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graProgress.DisplayBottomBorder = False
        Me.graProgress.DisplayTopBorder = False
        Me.graProgress.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graProgress.GradientDirection = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.graProgress.HorizontalAlignment = System.Drawing.StringAlignment.Center
        Me.graProgress.Image = Nothing
        Me.graProgress.ImageOffsetX = 2
        Me.graProgress.ImageOffsetY = 6
        Me.graProgress.LeftColor = System.Drawing.SystemColors.Control
        Me.graProgress.Location = New System.Drawing.Point(-8, 223)
        Me.graProgress.MiddleColor = System.Drawing.SystemColors.AppWorkspace
        Me.graProgress.Name = "graProgress"
        Me.graProgress.RightColor = System.Drawing.SystemColors.ControlDark
        Me.graProgress.Size = New System.Drawing.Size(715, 49)
        Me.graProgress.TabIndex = 27
        Me.graProgress.Text3D = False
        Me.graProgress.TextColor = System.Drawing.Color.Black
        Me.graProgress.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        Me.graProgress.TextString = ""
        Me.graProgress.Title = ""
        Me.graProgress.TitleBodyOffsetX = 74
        Me.graProgress.TitleBodyOffsetY = 10
        Me.graProgress.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.graProgress.VerticalAlignment = System.Drawing.StringAlignment.Center
        '
        'Seperator1
        '
        Me.Seperator1.Alignment = BiQubic.Suite.Controls.Seperator.AlignmentFlag.Left
        Me.Seperator1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Seperator1.BackColor = System.Drawing.SystemColors.Control
        Me.Seperator1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Seperator1.Location = New System.Drawing.Point(-23, 213)
        Me.Seperator1.Name = "Seperator1"
        Me.Seperator1.SeperatorStyle = BiQubic.Suite.Controls.Seperator.StyleFlag.Sunken
        Me.Seperator1.Size = New System.Drawing.Size(744, 14)
        Me.Seperator1.TabIndex = 18
        Me.Seperator1.TextString = Nothing
        '
        'cmdDestination
        '
        Me.cmdDestination.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdDestination.Image = My.Resources.folder
        Me.cmdDestination.Location = New System.Drawing.Point(361, 14)
        Me.cmdDestination.Name = "cmdDestination"
        Me.cmdDestination.Size = New System.Drawing.Size(27, 25)
        Me.cmdDestination.TabIndex = 1
        Me.ToolTip.SetToolTip(Me.cmdDestination, "Select the destination directory")
        '
        'picHelp
        '
        Me.picHelp.BackColor = System.Drawing.Color.Transparent
        Me.picHelp.Image = My.Resources.help
        Me.picHelp.Location = New System.Drawing.Point(160, 11)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(16, 16)
        Me.picHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picHelp.TabIndex = 28
        Me.picHelp.TabStop = False
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.Transparent
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(22, 11)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(20, 16)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picLogo.TabIndex = 25
        Me.picLogo.TabStop = False
        '
        'picSettings
        '
        Me.picSettings.BackColor = System.Drawing.Color.Transparent
        Me.picSettings.Image = My.Resources.preferences
        Me.picSettings.Location = New System.Drawing.Point(89, 11)
        Me.picSettings.Name = "picSettings"
        Me.picSettings.Size = New System.Drawing.Size(16, 16)
        Me.picSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSettings.TabIndex = 23
        Me.picSettings.TabStop = False
        '
        'Main
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.ClientSize = New System.Drawing.Size(698, 262)
        Me.Controls.Add(Me.panelMain)
        Me.Controls.Add(Me.panelProgress)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(714, 298)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FileSieve v3.00 : Final"
        Me.panelMain.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.grpOptions.ResumeLayout(False)
        Me.graMain.ResumeLayout(False)
        Me.graMain.PerformLayout()
        Me.grpSource.ResumeLayout(False)
        Me.panelProgress.ResumeLayout(False)
        Me.panelProgress.PerformLayout()
        Me.fraStatistics.ResumeLayout(False)
        Me.fraStatistics.PerformLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dlgFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents panelMain As System.Windows.Forms.Panel
    Friend WithEvents panelProgress As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkProcessRecurse As System.Windows.Forms.CheckBox
    Friend WithEvents chkProcessFolders As System.Windows.Forms.CheckBox
    Friend WithEvents chkProcessFiles As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdDestination As System.Windows.Forms.Button
    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optCopyMode_Move As System.Windows.Forms.RadioButton
    Friend WithEvents optCopyMode_Copy As System.Windows.Forms.RadioButton
    Friend WithEvents grpSource As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSourceSaveList As System.Windows.Forms.Button
    Friend WithEvents cmdSourceLoadList As System.Windows.Forms.Button
    Friend WithEvents cmdProfiles As System.Windows.Forms.Button
    Friend WithEvents cboProfiles As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSourceClear As System.Windows.Forms.Button
    Friend WithEvents cmdSourceRemove As System.Windows.Forms.Button
    Friend WithEvents cmdSourceAdd As System.Windows.Forms.Button
    Friend WithEvents lvwSource As System.Windows.Forms.ListView
    Friend WithEvents colSource_Name As System.Windows.Forms.ColumnHeader
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cmdMethods As System.Windows.Forms.Button
    Friend WithEvents labMethod As System.Windows.Forms.Label
    Friend WithEvents fraStatistics As System.Windows.Forms.GroupBox
    Friend WithEvents prgProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrStatistics As System.Windows.Forms.Timer
    Friend WithEvents labStatistics_HElapsed As System.Windows.Forms.Label
    Friend WithEvents labStatistics_HCurrentFile As System.Windows.Forms.Label
    Friend WithEvents labStatistics_HProcessed As System.Windows.Forms.Label
    Friend WithEvents labStatistics_HFileProgress As System.Windows.Forms.Label
    Friend WithEvents labStatistics_FileProgress As System.Windows.Forms.Label
    Friend WithEvents labStatistics_Processed As System.Windows.Forms.Label
    Friend WithEvents labStatistics_CurrentFile As System.Windows.Forms.Label
    Friend WithEvents labStatistics_Elapsed As System.Windows.Forms.Label
    Friend WithEvents cmdFinish As System.Windows.Forms.Button
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents Seperator1 As BiQubic.Suite.Controls.Seperator
    Friend WithEvents lnkSettings As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdPause As System.Windows.Forms.Button
    Friend WithEvents cmdProcessingStop As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picSettings As System.Windows.Forms.PictureBox
    Friend WithEvents cboThreadPriority As System.Windows.Forms.ComboBox
    Friend WithEvents lnkAbout As System.Windows.Forms.LinkLabel
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents graMain As BiQubic.Suite.Controls.GradientPanel
    Friend WithEvents graProgress As BiQubic.Suite.Controls.GradientPanel
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents picHelp As System.Windows.Forms.PictureBox
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents labStatistics_CreatedDirs As System.Windows.Forms.Label
    Friend WithEvents labStatistics_HCreatedDirs As System.Windows.Forms.Label
    Friend WithEvents labStatistics_RemainingTime As System.Windows.Forms.Label
    Friend WithEvents labStatistics_HRemainingTime As System.Windows.Forms.Label
    Friend WithEvents labStatistics_Skipped As System.Windows.Forms.Label
    Friend WithEvents labStatistics_HSkipped As System.Windows.Forms.Label
    Friend WithEvents cmdModifiers As System.Windows.Forms.Button
    Friend WithEvents labModifier As System.Windows.Forms.Label
    Friend WithEvents optCopyMode_Simulation As System.Windows.Forms.RadioButton
End Class
End Namespace
