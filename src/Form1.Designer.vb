<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.statActiveRect = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.NewSliceLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveSliceLayoutAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UserGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WebSlicerWEBSITEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutWebSlicerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DebugWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.DotNetBarManager1 = New DevComponents.DotNetBar.DotNetBarManager(Me.components)
        Me.barBottomDockSite = New DevComponents.DotNetBar.DockSite
        Me.barLeftDockSite = New DevComponents.DotNetBar.DockSite
        Me.barRightDockSite = New DevComponents.DotNetBar.DockSite
        Me.barTopDockSite = New DevComponents.DotNetBar.DockSite
        Me.OpenSliceLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveSliceLayoutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportSlicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenImageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenSliceLayoutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveSliceLayoutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportSlicesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FileToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenSliceLayoutToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.timerSliceState = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnPointer = New System.Windows.Forms.ToolStripButton
        Me.btnNewSlice = New System.Windows.Forms.ToolStripButton
        Me.btnGridLayout = New System.Windows.Forms.ToolStripButton
        Me.btnDuplicateSlice = New System.Windows.Forms.ToolStripButton
        Me.btnOpenImage = New System.Windows.Forms.ToolStripButton
        Me.btnOpenSliceLayout = New System.Windows.Forms.ToolStripButton
        Me.btnSaveLayout = New System.Windows.Forms.ToolStripButton
        Me.btnExportSlices = New System.Windows.Forms.ToolStripButton
        Me.mnuZoomIn = New System.Windows.Forms.ToolStripButton
        Me.mnuZoomOut = New System.Windows.Forms.ToolStripButton
        Me.btnZoomReset = New System.Windows.Forms.ToolStripButton
        Me.OpenImageToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenSliceLayoutToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveSliceLayoutToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportSlicesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.txtZoomFactor = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnPointer, Me.btnNewSlice, Me.btnGridLayout, Me.btnDuplicateSlice})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 49)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 541)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statActiveRect})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 590)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statActiveRect
        '
        Me.statActiveRect.Name = "statActiveRect"
        Me.statActiveRect.Size = New System.Drawing.Size(121, 17)
        Me.statActiveRect.Text = "ToolStripStatusLabel1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem3, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem3
        '
        Me.FileToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenImageToolStripMenuItem3, Me.OpenSliceLayoutToolStripMenuItem3, Me.ToolStripMenuItem13, Me.NewSliceLayoutToolStripMenuItem, Me.ToolStripMenuItem9, Me.SaveSliceLayoutToolStripMenuItem3, Me.SaveSliceLayoutAsToolStripMenuItem, Me.ToolStripMenuItem10, Me.ExportSlicesToolStripMenuItem3, Me.ToolStripMenuItem11, Me.ExitToolStripMenuItem2})
        Me.FileToolStripMenuItem3.Name = "FileToolStripMenuItem3"
        Me.FileToolStripMenuItem3.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem3.Text = "File"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(258, 6)
        '
        'NewSliceLayoutToolStripMenuItem
        '
        Me.NewSliceLayoutToolStripMenuItem.Name = "NewSliceLayoutToolStripMenuItem"
        Me.NewSliceLayoutToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.NewSliceLayoutToolStripMenuItem.Text = "New Slice Layout"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(258, 6)
        '
        'SaveSliceLayoutAsToolStripMenuItem
        '
        Me.SaveSliceLayoutAsToolStripMenuItem.Name = "SaveSliceLayoutAsToolStripMenuItem"
        Me.SaveSliceLayoutAsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveSliceLayoutAsToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.SaveSliceLayoutAsToolStripMenuItem.Text = "Save Slice Layout As..."
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(258, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(258, 6)
        '
        'ExitToolStripMenuItem2
        '
        Me.ExitToolStripMenuItem2.Name = "ExitToolStripMenuItem2"
        Me.ExitToolStripMenuItem2.Size = New System.Drawing.Size(261, 22)
        Me.ExitToolStripMenuItem2.Text = "Exit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreferencesToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.PreferencesToolStripMenuItem.Text = "Preferences"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserGuideToolStripMenuItem, Me.WebSlicerWEBSITEToolStripMenuItem, Me.ToolStripMenuItem12, Me.AboutWebSlicerToolStripMenuItem, Me.DebugWindowToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'UserGuideToolStripMenuItem
        '
        Me.UserGuideToolStripMenuItem.Name = "UserGuideToolStripMenuItem"
        Me.UserGuideToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.UserGuideToolStripMenuItem.Text = "User Guide"
        '
        'WebSlicerWEBSITEToolStripMenuItem
        '
        Me.WebSlicerWEBSITEToolStripMenuItem.Name = "WebSlicerWEBSITEToolStripMenuItem"
        Me.WebSlicerWEBSITEToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.WebSlicerWEBSITEToolStripMenuItem.Text = "Web Slicer website"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(169, 6)
        '
        'AboutWebSlicerToolStripMenuItem
        '
        Me.AboutWebSlicerToolStripMenuItem.Name = "AboutWebSlicerToolStripMenuItem"
        Me.AboutWebSlicerToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AboutWebSlicerToolStripMenuItem.Text = "About Web Slicer"
        '
        'DebugWindowToolStripMenuItem
        '
        Me.DebugWindowToolStripMenuItem.Name = "DebugWindowToolStripMenuItem"
        Me.DebugWindowToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DebugWindowToolStripMenuItem.Text = "Debug Window"
        Me.DebugWindowToolStripMenuItem.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.FileToolStripMenuItem.Text = " File"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel1.CausesValidation = False
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(24, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(960, 541)
        Me.Panel1.TabIndex = 2
        '
        'DotNetBarManager1
        '
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.F1)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlC)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlA)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlV)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlX)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.CtrlZ)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Del)
        Me.DotNetBarManager1.AutoDispatchShortcuts.Add(DevComponents.DotNetBar.eShortcut.Ins)
        Me.DotNetBarManager1.BottomDockSite = Me.barBottomDockSite
        Me.DotNetBarManager1.DefinitionName = ""
        Me.DotNetBarManager1.LeftDockSite = Me.barLeftDockSite
        Me.DotNetBarManager1.ParentForm = Me
        Me.DotNetBarManager1.RightDockSite = Me.barRightDockSite
        Me.DotNetBarManager1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2003
        Me.DotNetBarManager1.TopDockSite = Me.barTopDockSite
        '
        'barBottomDockSite
        '
        Me.barBottomDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barBottomDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barBottomDockSite.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barBottomDockSite.Location = New System.Drawing.Point(0, 590)
        Me.barBottomDockSite.Name = "barBottomDockSite"
        Me.barBottomDockSite.Size = New System.Drawing.Size(984, 0)
        Me.barBottomDockSite.TabIndex = 10
        Me.barBottomDockSite.TabStop = False
        '
        'barLeftDockSite
        '
        Me.barLeftDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barLeftDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barLeftDockSite.Dock = System.Windows.Forms.DockStyle.Left
        Me.barLeftDockSite.Location = New System.Drawing.Point(0, 49)
        Me.barLeftDockSite.Name = "barLeftDockSite"
        Me.barLeftDockSite.Size = New System.Drawing.Size(0, 541)
        Me.barLeftDockSite.TabIndex = 7
        Me.barLeftDockSite.TabStop = False
        '
        'barRightDockSite
        '
        Me.barRightDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barRightDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barRightDockSite.Dock = System.Windows.Forms.DockStyle.Right
        Me.barRightDockSite.Location = New System.Drawing.Point(984, 49)
        Me.barRightDockSite.Name = "barRightDockSite"
        Me.barRightDockSite.Size = New System.Drawing.Size(0, 541)
        Me.barRightDockSite.TabIndex = 8
        Me.barRightDockSite.TabStop = False
        '
        'barTopDockSite
        '
        Me.barTopDockSite.AccessibleRole = System.Windows.Forms.AccessibleRole.Window
        Me.barTopDockSite.BackgroundImageAlpha = CType(255, Byte)
        Me.barTopDockSite.Dock = System.Windows.Forms.DockStyle.Top
        Me.barTopDockSite.Location = New System.Drawing.Point(0, 49)
        Me.barTopDockSite.Name = "barTopDockSite"
        Me.barTopDockSite.Size = New System.Drawing.Size(984, 0)
        Me.barTopDockSite.TabIndex = 9
        Me.barTopDockSite.TabStop = False
        '
        'OpenSliceLayoutToolStripMenuItem
        '
        Me.OpenSliceLayoutToolStripMenuItem.Name = "OpenSliceLayoutToolStripMenuItem"
        Me.OpenSliceLayoutToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.OpenSliceLayoutToolStripMenuItem.Text = "Open Slice Layout"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(166, 6)
        '
        'SaveSliceLayoutToolStripMenuItem
        '
        Me.SaveSliceLayoutToolStripMenuItem.Name = "SaveSliceLayoutToolStripMenuItem"
        Me.SaveSliceLayoutToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SaveSliceLayoutToolStripMenuItem.Text = "Save Slice Layout"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(166, 6)
        '
        'ExportSlicesToolStripMenuItem
        '
        Me.ExportSlicesToolStripMenuItem.Name = "ExportSlicesToolStripMenuItem"
        Me.ExportSlicesToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ExportSlicesToolStripMenuItem.Text = "Export Slices"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem1.Text = "File"
        '
        'OpenImageToolStripMenuItem1
        '
        Me.OpenImageToolStripMenuItem1.Name = "OpenImageToolStripMenuItem1"
        Me.OpenImageToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.OpenImageToolStripMenuItem1.Text = "Open Image"
        '
        'OpenSliceLayoutToolStripMenuItem1
        '
        Me.OpenSliceLayoutToolStripMenuItem1.Name = "OpenSliceLayoutToolStripMenuItem1"
        Me.OpenSliceLayoutToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.OpenSliceLayoutToolStripMenuItem1.Text = "Open Slice Layout"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(166, 6)
        '
        'SaveSliceLayoutToolStripMenuItem1
        '
        Me.SaveSliceLayoutToolStripMenuItem1.Name = "SaveSliceLayoutToolStripMenuItem1"
        Me.SaveSliceLayoutToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.SaveSliceLayoutToolStripMenuItem1.Text = "Save Slice Layout"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(166, 6)
        '
        'ExportSlicesToolStripMenuItem1
        '
        Me.ExportSlicesToolStripMenuItem1.Name = "ExportSlicesToolStripMenuItem1"
        Me.ExportSlicesToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.ExportSlicesToolStripMenuItem1.Text = "Export Slices"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(166, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'FileToolStripMenuItem2
        '
        Me.FileToolStripMenuItem2.Name = "FileToolStripMenuItem2"
        Me.FileToolStripMenuItem2.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem2.Text = "File"
        '
        'OpenSliceLayoutToolStripMenuItem2
        '
        Me.OpenSliceLayoutToolStripMenuItem2.Name = "OpenSliceLayoutToolStripMenuItem2"
        Me.OpenSliceLayoutToolStripMenuItem2.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenSliceLayoutToolStripMenuItem2.Size = New System.Drawing.Size(244, 22)
        Me.OpenSliceLayoutToolStripMenuItem2.Text = "Open Slice Layout"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(166, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(166, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(166, 6)
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(169, 22)
        Me.ExitToolStripMenuItem1.Text = "Exit"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Supported Image Formats|*.jpg;*.jpeg;*.gif;*.bmp;*.tif;*.psd;*.png;|Jpeg Images|*" & _
            ".jpg;*.jpeg|GIF Images|*.gif|PNG Images|*.png|Photoshop Documents|*.psd|TIF Imag" & _
            "es|*.tif"
        Me.OpenFileDialog1.Title = "Select image file to open"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "slice"
        Me.SaveFileDialog1.Filter = "Web Slicer Layout (*.slice)|*.slice"
        Me.SaveFileDialog1.SupportMultiDottedExtensions = True
        Me.SaveFileDialog1.Title = "Save slice layout"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOpenImage, Me.btnOpenSliceLayout, Me.ToolStripSeparator1, Me.btnSaveLayout, Me.btnExportSlices, Me.ToolStripSeparator2, Me.btnZoomReset, Me.ToolStripSeparator3, Me.mnuZoomIn, Me.txtZoomFactor, Me.mnuZoomOut})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(984, 25)
        Me.ToolStrip2.TabIndex = 11
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'timerSliceState
        '
        Me.timerSliceState.Enabled = True
        Me.timerSliceState.Interval = 1000
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select the folder you want to export your slices to."
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = "Web Slicer Layout (*.slice)|*.slice"
        Me.OpenFileDialog2.Title = "Select slice layout file to open"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(10, 10)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1, 1)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'btnPointer
        '
        Me.btnPointer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPointer.Image = My.Resources.Resources.cursor
        Me.btnPointer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPointer.Name = "btnPointer"
        Me.btnPointer.Size = New System.Drawing.Size(21, 20)
        Me.btnPointer.Text = "Select - Pointer"
        '
        'btnNewSlice
        '
        Me.btnNewSlice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNewSlice.Image = My.Resources.Resources.shape_handles
        Me.btnNewSlice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewSlice.Name = "btnNewSlice"
        Me.btnNewSlice.Size = New System.Drawing.Size(21, 20)
        Me.btnNewSlice.Text = "Define new slice"
        '
        'btnGridLayout
        '
        Me.btnGridLayout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGridLayout.Image = My.Resources.Resources.shape_grid
        Me.btnGridLayout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGridLayout.Name = "btnGridLayout"
        Me.btnGridLayout.Size = New System.Drawing.Size(21, 20)
        Me.btnGridLayout.Text = "Create grid of slices"
        '
        'btnDuplicateSlice
        '
        Me.btnDuplicateSlice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDuplicateSlice.Image = My.Resources.Resources.page_copy
        Me.btnDuplicateSlice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDuplicateSlice.Name = "btnDuplicateSlice"
        Me.btnDuplicateSlice.Size = New System.Drawing.Size(21, 20)
        Me.btnDuplicateSlice.Text = "Duplicate/Clone Slice"
        '
        'btnOpenImage
        '
        Me.btnOpenImage.Image = My.Resources.Resources.folder_image
        Me.btnOpenImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenImage.Name = "btnOpenImage"
        Me.btnOpenImage.Size = New System.Drawing.Size(92, 22)
        Me.btnOpenImage.Text = "Open Image"
        '
        'btnOpenSliceLayout
        '
        Me.btnOpenSliceLayout.Image = My.Resources.Resources.layers
        Me.btnOpenSliceLayout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpenSliceLayout.Name = "btnOpenSliceLayout"
        Me.btnOpenSliceLayout.Size = New System.Drawing.Size(122, 22)
        Me.btnOpenSliceLayout.Text = "Open Slice Layout"
        '
        'btnSaveLayout
        '
        Me.btnSaveLayout.Image = My.Resources.Resources.page_save
        Me.btnSaveLayout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveLayout.Name = "btnSaveLayout"
        Me.btnSaveLayout.Size = New System.Drawing.Size(117, 22)
        Me.btnSaveLayout.Text = "Save Slice Layout"
        '
        'btnExportSlices
        '
        Me.btnExportSlices.Image = My.Resources.Resources.images
        Me.btnExportSlices.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExportSlices.Name = "btnExportSlices"
        Me.btnExportSlices.Size = New System.Drawing.Size(92, 22)
        Me.btnExportSlices.Text = "Export Slices"
        '
        'mnuZoomIn
        '
        Me.mnuZoomIn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuZoomIn.Image = My.Resources.Resources.Search_Add
        Me.mnuZoomIn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuZoomIn.Name = "mnuZoomIn"
        Me.mnuZoomIn.Size = New System.Drawing.Size(23, 22)
        Me.mnuZoomIn.Text = "Zoom In"
        '
        'mnuZoomOut
        '
        Me.mnuZoomOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnuZoomOut.Image = My.Resources.Resources.Search_Del
        Me.mnuZoomOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnuZoomOut.Name = "mnuZoomOut"
        Me.mnuZoomOut.Size = New System.Drawing.Size(23, 22)
        Me.mnuZoomOut.Text = "Zoom Out"
        '
        'btnZoomReset
        '
        Me.btnZoomReset.Image = My.Resources.Resources.Search
        Me.btnZoomReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomReset.Name = "btnZoomReset"
        Me.btnZoomReset.Size = New System.Drawing.Size(90, 22)
        Me.btnZoomReset.Text = "Reset Zoom"
        Me.btnZoomReset.ToolTipText = "Reset Zoom"
        '
        'OpenImageToolStripMenuItem3
        '
        Me.OpenImageToolStripMenuItem3.Image = My.Resources.Resources.folder_image
        Me.OpenImageToolStripMenuItem3.Name = "OpenImageToolStripMenuItem3"
        Me.OpenImageToolStripMenuItem3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenImageToolStripMenuItem3.Size = New System.Drawing.Size(261, 22)
        Me.OpenImageToolStripMenuItem3.Text = "Open Image"
        '
        'OpenSliceLayoutToolStripMenuItem3
        '
        Me.OpenSliceLayoutToolStripMenuItem3.Image = My.Resources.Resources.layers
        Me.OpenSliceLayoutToolStripMenuItem3.Name = "OpenSliceLayoutToolStripMenuItem3"
        Me.OpenSliceLayoutToolStripMenuItem3.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenSliceLayoutToolStripMenuItem3.Size = New System.Drawing.Size(261, 22)
        Me.OpenSliceLayoutToolStripMenuItem3.Text = "Open Slice Layout"
        '
        'SaveSliceLayoutToolStripMenuItem3
        '
        Me.SaveSliceLayoutToolStripMenuItem3.Image = My.Resources.Resources.page_save
        Me.SaveSliceLayoutToolStripMenuItem3.Name = "SaveSliceLayoutToolStripMenuItem3"
        Me.SaveSliceLayoutToolStripMenuItem3.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveSliceLayoutToolStripMenuItem3.Size = New System.Drawing.Size(261, 22)
        Me.SaveSliceLayoutToolStripMenuItem3.Text = "Save Slice Layout"
        '
        'ExportSlicesToolStripMenuItem3
        '
        Me.ExportSlicesToolStripMenuItem3.Image = My.Resources.Resources.images
        Me.ExportSlicesToolStripMenuItem3.Name = "ExportSlicesToolStripMenuItem3"
        Me.ExportSlicesToolStripMenuItem3.ShortcutKeys = CType((((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ExportSlicesToolStripMenuItem3.Size = New System.Drawing.Size(261, 22)
        Me.ExportSlicesToolStripMenuItem3.Text = "Export Slices"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'txtZoomFactor
        '
        Me.txtZoomFactor.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtZoomFactor.Name = "txtZoomFactor"
        Me.txtZoomFactor.Size = New System.Drawing.Size(40, 25)
        Me.txtZoomFactor.Text = "100%"
        Me.txtZoomFactor.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(984, 612)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.barLeftDockSite)
        Me.Controls.Add(Me.barRightDockSite)
        Me.Controls.Add(Me.barTopDockSite)
        Me.Controls.Add(Me.barBottomDockSite)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(1000, 650)
        Me.Name = "Form1"
        Me.Text = "Web Slicer"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenSliceLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveSliceLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportSlicesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenImageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenSliceLayoutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveSliceLayoutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportSlicesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenSliceLayoutToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnOpenImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpenSliceLayout As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSaveLayout As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExportSlices As System.Windows.Forms.ToolStripButton
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebSlicerWEBSITEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnDuplicateSlice As System.Windows.Forms.ToolStripButton
    Friend WithEvents timerSliceState As System.Windows.Forms.Timer
    Friend WithEvents NewSliceLayoutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DebugWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveSliceLayoutAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnGridLayout As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnZoomReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtZoomFactor As System.Windows.Forms.ToolStripTextBox
    Public drawTemp As Integer
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statActiveRect As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DotNetBarManager1 As DevComponents.DotNetBar.DotNetBarManager
    Friend WithEvents barBottomDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barLeftDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barRightDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents barTopDockSite As DevComponents.DotNetBar.DockSite
    Friend WithEvents AboutWebSlicerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnPointer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewSlice As System.Windows.Forms.ToolStripButton
    Friend WithEvents UserGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenImageToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenSliceLayoutToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSliceLayoutToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportSlicesToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
