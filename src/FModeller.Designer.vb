Partial Class FModeller
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FModeller))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewModelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenModelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveModelAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveModelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveQueryAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRecentModels = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataConnectionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateReportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpMenuSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsModel = New System.Windows.Forms.ToolStrip()
        Me.tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbSave = New System.Windows.Forms.ToolStripButton()
        Me.tsbSplit1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbPrint = New System.Windows.Forms.ToolStripButton()
        Me.tsbPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.tsbSplit2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNewQuery = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbHelp = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuExplorer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NewExplorerTreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditExplorerTreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteExplorerTreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseExplorerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgicons = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuDatabases = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisconnectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.treeDatabase = New System.Windows.Forms.TreeView()
        Me.treeExplorer = New System.Windows.Forms.TreeView()
        Me.DocMgr = New TD.SandDock.SandDockManager()
        Me.docDataSources = New TD.SandDock.DockableWindow()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsbNewConnection = New System.Windows.Forms.ToolStripButton()
        Me.tsbConnect = New System.Windows.Forms.ToolStripButton()
        Me.tsbDisconnect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbNewQueryFromDB = New System.Windows.Forms.ToolStripButton()
        Me.docctrDataSources = New TD.SandDock.DockContainer()
        Me.docExplorer = New TD.SandDock.DockableWindow()
        Me.docctrExplorer = New TD.SandDock.DockContainer()
        Me.DocumentContainer1 = New TD.SandDock.DocumentContainer()
        Me.MenuStrip.SuspendLayout()
        Me.tsModel.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.MenuExplorer.SuspendLayout()
        Me.MenuDatabases.SuspendLayout()
        Me.docDataSources.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.docctrDataSources.SuspendLayout()
        Me.docExplorer.SuspendLayout()
        Me.docctrExplorer.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.ToolsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(947, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem5, Me.ToolStripMenuItem1, Me.CloseMenuItem, Me.ToolStripSeparator4, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuRecentModels, Me.ToolStripSeparator9, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewModelToolStripMenuItem, Me.NewQueryToolStripMenuItem})
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'NewModelToolStripMenuItem
        '
        Me.NewModelToolStripMenuItem.Image = CType(resources.GetObject("NewModelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewModelToolStripMenuItem.Name = "NewModelToolStripMenuItem"
        Me.NewModelToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewModelToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.NewModelToolStripMenuItem.Text = "New Model"
        '
        'NewQueryToolStripMenuItem
        '
        Me.NewQueryToolStripMenuItem.Image = My.Resources.Resources.NewQuery
        Me.NewQueryToolStripMenuItem.Name = "NewQueryToolStripMenuItem"
        Me.NewQueryToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.NewQueryToolStripMenuItem.Text = "New Query"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenModelToolStripMenuItem, Me.OpenQueryToolStripMenuItem})
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'OpenModelToolStripMenuItem
        '
        Me.OpenModelToolStripMenuItem.Image = CType(resources.GetObject("OpenModelToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenModelToolStripMenuItem.Name = "OpenModelToolStripMenuItem"
        Me.OpenModelToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenModelToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OpenModelToolStripMenuItem.Text = "Open Model"
        '
        'OpenQueryToolStripMenuItem
        '
        Me.OpenQueryToolStripMenuItem.Image = My.Resources.Resources.NewQuery
        Me.OpenQueryToolStripMenuItem.Name = "OpenQueryToolStripMenuItem"
        Me.OpenQueryToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.OpenQueryToolStripMenuItem.Text = "Open Query"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(149, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveModelAsToolStripMenuItem, Me.SaveModelToolStripMenuItem, Me.ToolStripSeparator12, Me.SaveQueryAsToolStripMenuItem, Me.SaveQueryToolStripMenuItem})
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem5.Text = "Save"
        '
        'SaveModelAsToolStripMenuItem
        '
        Me.SaveModelAsToolStripMenuItem.Enabled = False
        Me.SaveModelAsToolStripMenuItem.Name = "SaveModelAsToolStripMenuItem"
        Me.SaveModelAsToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SaveModelAsToolStripMenuItem.Text = "Save Model As"
        '
        'SaveModelToolStripMenuItem
        '
        Me.SaveModelToolStripMenuItem.Enabled = False
        Me.SaveModelToolStripMenuItem.Name = "SaveModelToolStripMenuItem"
        Me.SaveModelToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveModelToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SaveModelToolStripMenuItem.Text = "Save Model"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(172, 6)
        '
        'SaveQueryAsToolStripMenuItem
        '
        Me.SaveQueryAsToolStripMenuItem.Enabled = False
        Me.SaveQueryAsToolStripMenuItem.Name = "SaveQueryAsToolStripMenuItem"
        Me.SaveQueryAsToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SaveQueryAsToolStripMenuItem.Text = "Save Query As"
        '
        'SaveQueryToolStripMenuItem
        '
        Me.SaveQueryToolStripMenuItem.Enabled = False
        Me.SaveQueryToolStripMenuItem.Name = "SaveQueryToolStripMenuItem"
        Me.SaveQueryToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SaveQueryToolStripMenuItem.Text = "Save Query"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(149, 6)
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Enabled = False
        Me.CloseMenuItem.Name = "CloseMenuItem"
        Me.CloseMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CloseMenuItem.Text = "&Close Model"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(149, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Enabled = False
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Enabled = False
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(149, 6)
        '
        'mnuRecentModels
        '
        Me.mnuRecentModels.Name = "mnuRecentModels"
        Me.mnuRecentModels.Size = New System.Drawing.Size(152, 22)
        Me.mnuRecentModels.Text = "Recent Models"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(149, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(39, 20)
        Me.EditMenu.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Enabled = False
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Enabled = False
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(161, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Enabled = False
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(161, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Enabled = False
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.ToolStripMenuItem3, Me.DataConnectionsToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(44, 20)
        Me.ViewMenu.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(164, 6)
        '
        'DataConnectionsToolStripMenuItem
        '
        Me.DataConnectionsToolStripMenuItem.CheckOnClick = True
        Me.DataConnectionsToolStripMenuItem.Name = "DataConnectionsToolStripMenuItem"
        Me.DataConnectionsToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.DataConnectionsToolStripMenuItem.Text = "Database Explorer"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenerateReportMenuItem, Me.ToolStripSeparator10, Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(48, 20)
        Me.ToolsMenu.Text = "&Tools"
        '
        'GenerateReportMenuItem
        '
        Me.GenerateReportMenuItem.Enabled = False
        Me.GenerateReportMenuItem.Name = "GenerateReportMenuItem"
        Me.GenerateReportMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.GenerateReportMenuItem.Text = "Generate Model Report"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(193, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenuContents, Me.HelpMenuIndex, Me.ToolStripSeparator11, Me.HelpMenuSearch, Me.ToolStripMenuItem4, Me.ToolStripMenuItem2, Me.ToolStripSeparator8, Me.ToolStripMenuItem6, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'HelpMenuContents
        '
        Me.HelpMenuContents.Image = My.Resources.Resources.hel
        Me.HelpMenuContents.Name = "HelpMenuContents"
        Me.HelpMenuContents.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.HelpMenuContents.Size = New System.Drawing.Size(223, 22)
        Me.HelpMenuContents.Text = "&Contents"
        '
        'HelpMenuIndex
        '
        Me.HelpMenuIndex.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpMenuIndex.Name = "HelpMenuIndex"
        Me.HelpMenuIndex.Size = New System.Drawing.Size(223, 22)
        Me.HelpMenuIndex.Text = "Help Index"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(220, 6)
        '
        'HelpMenuSearch
        '
        Me.HelpMenuSearch.Enabled = False
        Me.HelpMenuSearch.Image = CType(resources.GetObject("HelpMenuSearch.Image"), System.Drawing.Image)
        Me.HelpMenuSearch.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpMenuSearch.Name = "HelpMenuSearch"
        Me.HelpMenuSearch.Size = New System.Drawing.Size(223, 22)
        Me.HelpMenuSearch.Text = "&Search"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(223, 22)
        Me.ToolStripMenuItem4.Text = "Online Community"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(223, 22)
        Me.ToolStripMenuItem2.Text = "What's New.."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(220, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(223, 22)
        Me.ToolStripMenuItem6.Text = "Register Community Edition"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'tsModel
        '
        Me.tsModel.AllowItemReorder = True
        Me.tsModel.AutoSize = False
        Me.tsModel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNew, Me.tsbOpen, Me.tsbSave, Me.tsbSplit1, Me.tsbPrint, Me.tsbPrintPreview, Me.tsbSplit2, Me.tsbNewQuery, Me.ToolStripSeparator1, Me.tsbHelp})
        Me.tsModel.Location = New System.Drawing.Point(0, 24)
        Me.tsModel.Name = "tsModel"
        Me.tsModel.Size = New System.Drawing.Size(947, 25)
        Me.tsModel.TabIndex = 6
        '
        'tsbNew
        '
        Me.tsbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNew.Image = CType(resources.GetObject("tsbNew.Image"), System.Drawing.Image)
        Me.tsbNew.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbNew.Name = "tsbNew"
        Me.tsbNew.Size = New System.Drawing.Size(23, 22)
        Me.tsbNew.Text = "New"
        Me.tsbNew.ToolTipText = "New Model"
        '
        'tsbOpen
        '
        Me.tsbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbOpen.Image = CType(resources.GetObject("tsbOpen.Image"), System.Drawing.Image)
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbOpen.Name = "tsbOpen"
        Me.tsbOpen.Size = New System.Drawing.Size(23, 22)
        Me.tsbOpen.Text = "Open"
        Me.tsbOpen.ToolTipText = "Open Model"
        '
        'tsbSave
        '
        Me.tsbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSave.Enabled = False
        Me.tsbSave.Image = CType(resources.GetObject("tsbSave.Image"), System.Drawing.Image)
        Me.tsbSave.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbSave.Name = "tsbSave"
        Me.tsbSave.Size = New System.Drawing.Size(23, 22)
        Me.tsbSave.Text = "Save"
        Me.tsbSave.ToolTipText = "Save Model"
        '
        'tsbSplit1
        '
        Me.tsbSplit1.Name = "tsbSplit1"
        Me.tsbSplit1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbPrint
        '
        Me.tsbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrint.Enabled = False
        Me.tsbPrint.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.tsbPrint.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbPrint.Name = "tsbPrint"
        Me.tsbPrint.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrint.Text = "Report"
        Me.tsbPrint.ToolTipText = "Generate Document"
        '
        'tsbPrintPreview
        '
        Me.tsbPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbPrintPreview.Enabled = False
        Me.tsbPrintPreview.Image = CType(resources.GetObject("tsbPrintPreview.Image"), System.Drawing.Image)
        Me.tsbPrintPreview.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbPrintPreview.Name = "tsbPrintPreview"
        Me.tsbPrintPreview.Size = New System.Drawing.Size(23, 22)
        Me.tsbPrintPreview.Text = "Print Preview"
        '
        'tsbSplit2
        '
        Me.tsbSplit2.Name = "tsbSplit2"
        Me.tsbSplit2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbNewQuery
        '
        Me.tsbNewQuery.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewQuery.Image = My.Resources.Resources.NewQuery
        Me.tsbNewQuery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewQuery.Name = "tsbNewQuery"
        Me.tsbNewQuery.Size = New System.Drawing.Size(23, 22)
        Me.tsbNewQuery.ToolTipText = "New Query"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbHelp
        '
        Me.tsbHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHelp.Image = CType(resources.GetObject("tsbHelp.Image"), System.Drawing.Image)
        Me.tsbHelp.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbHelp.Name = "tsbHelp"
        Me.tsbHelp.Size = New System.Drawing.Size(23, 22)
        Me.tsbHelp.Text = "Help"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(947, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'tssStatus
        '
        Me.tssStatus.BackColor = System.Drawing.Color.Transparent
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(39, 17)
        Me.tssStatus.Text = "Status"
        '
        'MenuExplorer
        '
        Me.MenuExplorer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewExplorerTreeMenuItem, Me.EditExplorerTreeMenuItem, Me.DeleteExplorerTreeMenuItem, Me.CloseExplorerMenuItem, Me.AutoConnectToolStripMenuItem})
        Me.MenuExplorer.Name = "MenuExplorer"
        Me.MenuExplorer.Size = New System.Drawing.Size(147, 114)
        '
        'NewExplorerTreeMenuItem
        '
        Me.NewExplorerTreeMenuItem.Name = "NewExplorerTreeMenuItem"
        Me.NewExplorerTreeMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.NewExplorerTreeMenuItem.Text = "New"
        '
        'EditExplorerTreeMenuItem
        '
        Me.EditExplorerTreeMenuItem.Name = "EditExplorerTreeMenuItem"
        Me.EditExplorerTreeMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.EditExplorerTreeMenuItem.Text = "Edit"
        '
        'DeleteExplorerTreeMenuItem
        '
        Me.DeleteExplorerTreeMenuItem.Name = "DeleteExplorerTreeMenuItem"
        Me.DeleteExplorerTreeMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.DeleteExplorerTreeMenuItem.Text = "Delete"
        '
        'CloseExplorerMenuItem
        '
        Me.CloseExplorerMenuItem.Name = "CloseExplorerMenuItem"
        Me.CloseExplorerMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.CloseExplorerMenuItem.Text = "Close"
        '
        'AutoConnectToolStripMenuItem
        '
        Me.AutoConnectToolStripMenuItem.CheckOnClick = True
        Me.AutoConnectToolStripMenuItem.Name = "AutoConnectToolStripMenuItem"
        Me.AutoConnectToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.AutoConnectToolStripMenuItem.Text = "Auto connect"
        '
        'imgicons
        '
        Me.imgicons.ImageStream = CType(resources.GetObject("imgicons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgicons.TransparentColor = System.Drawing.Color.Transparent
        Me.imgicons.Images.SetKeyName(0, "bus.bmp")
        Me.imgicons.Images.SetKeyName(1, "database.bmp")
        Me.imgicons.Images.SetKeyName(2, "database2.bmp")
        Me.imgicons.Images.SetKeyName(3, "datasource.bmp")
        Me.imgicons.Images.SetKeyName(4, "datasourceview.bmp")
        Me.imgicons.Images.SetKeyName(5, "diagram2.bmp")
        Me.imgicons.Images.SetKeyName(6, "dimension.bmp")
        Me.imgicons.Images.SetKeyName(7, "folder.bmp")
        Me.imgicons.Images.SetKeyName(8, "index.bmp")
        Me.imgicons.Images.SetKeyName(9, "key.bmp")
        Me.imgicons.Images.SetKeyName(10, "measuregroup.bmp")
        Me.imgicons.Images.SetKeyName(11, "role.bmp")
        Me.imgicons.Images.SetKeyName(12, "statistics.bmp")
        Me.imgicons.Images.SetKeyName(13, "table.bmp")
        Me.imgicons.Images.SetKeyName(14, "AttributeValue.bmp")
        Me.imgicons.Images.SetKeyName(15, "Attribute.bmp")
        Me.imgicons.Images.SetKeyName(16, "Hierarchy.bmp")
        Me.imgicons.Images.SetKeyName(17, "Measure.bmp")
        Me.imgicons.Images.SetKeyName(18, "table.bmp")
        Me.imgicons.Images.SetKeyName(19, "View.bmp")
        Me.imgicons.Images.SetKeyName(20, "column.bmp")
        Me.imgicons.Images.SetKeyName(21, "dataconnections.bmp")
        Me.imgicons.Images.SetKeyName(22, "dataconnection.bmp")
        Me.imgicons.Images.SetKeyName(23, "dataconnection_closed.bmp")
        Me.imgicons.Images.SetKeyName(24, "sproc.bmp")
        Me.imgicons.Images.SetKeyName(25, "fkey.bmp")
        Me.imgicons.Images.SetKeyName(26, "cube.bmp")
        Me.imgicons.Images.SetKeyName(27, "reqt.bmp")
        Me.imgicons.Images.SetKeyName(28, "matrix.bmp")
        Me.imgicons.Images.SetKeyName(29, "Query.bmp")
        '
        'MenuDatabases
        '
        Me.MenuDatabases.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConnectToolStripMenuItem, Me.DisconnectToolStripMenuItem, Me.EditToolStripMenuItem})
        Me.MenuDatabases.Name = "MenuDatabases"
        Me.MenuDatabases.Size = New System.Drawing.Size(134, 70)
        '
        'ConnectToolStripMenuItem
        '
        Me.ConnectToolStripMenuItem.Name = "ConnectToolStripMenuItem"
        Me.ConnectToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.ConnectToolStripMenuItem.Text = "Connect.."
        '
        'DisconnectToolStripMenuItem
        '
        Me.DisconnectToolStripMenuItem.Name = "DisconnectToolStripMenuItem"
        Me.DisconnectToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.DisconnectToolStripMenuItem.Text = "Disconnect"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(133, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'treeDatabase
        '
        Me.treeDatabase.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.treeDatabase.BackColor = System.Drawing.SystemColors.Window
        Me.treeDatabase.ContextMenuStrip = Me.MenuDatabases
        Me.treeDatabase.Location = New System.Drawing.Point(0, 25)
        Me.treeDatabase.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.treeDatabase.Name = "treeDatabase"
        Me.treeDatabase.ShowNodeToolTips = True
        Me.treeDatabase.Size = New System.Drawing.Size(234, 420)
        Me.treeDatabase.TabIndex = 17
        '
        'treeExplorer
        '
        Me.treeExplorer.AllowDrop = True
        Me.treeExplorer.ContextMenuStrip = Me.MenuExplorer
        Me.treeExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeExplorer.ImageIndex = 0
        Me.treeExplorer.ImageList = Me.imgicons
        Me.treeExplorer.Location = New System.Drawing.Point(0, 0)
        Me.treeExplorer.Name = "treeExplorer"
        Me.treeExplorer.SelectedImageIndex = 0
        Me.treeExplorer.ShowRootLines = False
        Me.treeExplorer.Size = New System.Drawing.Size(200, 448)
        Me.treeExplorer.TabIndex = 11
        '
        'DocMgr
        '
        Me.DocMgr.DockSystemContainer = Me
        Me.DocMgr.DocumentOverflow = TD.SandDock.DocumentOverflowMode.Menu
        Me.DocMgr.EnableEmptyEnvironment = True
        Me.DocMgr.IntegralClose = True
        Me.DocMgr.OwnerForm = Me
        '
        'docDataSources
        '
        Me.docDataSources.AllowClose = False
        Me.docDataSources.Controls.Add(Me.ToolStrip1)
        Me.docDataSources.Controls.Add(Me.treeDatabase)
        Me.docDataSources.Guid = New System.Guid("4bfd922b-ebca-48ea-aee1-29bc875ab260")
        Me.docDataSources.Location = New System.Drawing.Point(4, 18)
        Me.docDataSources.Name = "docDataSources"
        Me.docDataSources.Size = New System.Drawing.Size(234, 448)
        Me.docDataSources.TabIndex = 0
        Me.docDataSources.TabText = "Datasources"
        Me.docDataSources.Text = "Connected Datasources"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewConnection, Me.tsbConnect, Me.tsbDisconnect, Me.ToolStripSeparator2, Me.tsbNewQueryFromDB})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(234, 25)
        Me.ToolStrip1.TabIndex = 21
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbNewConnection
        '
        Me.tsbNewConnection.Image = CType(resources.GetObject("tsbNewConnection.Image"), System.Drawing.Image)
        Me.tsbNewConnection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewConnection.Name = "tsbNewConnection"
        Me.tsbNewConnection.Size = New System.Drawing.Size(51, 22)
        Me.tsbNewConnection.Text = "New"
        '
        'tsbConnect
        '
        Me.tsbConnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbConnect.Enabled = False
        Me.tsbConnect.Image = CType(resources.GetObject("tsbConnect.Image"), System.Drawing.Image)
        Me.tsbConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConnect.Name = "tsbConnect"
        Me.tsbConnect.Size = New System.Drawing.Size(23, 22)
        Me.tsbConnect.Text = "ToolStripButton1"
        '
        'tsbDisconnect
        '
        Me.tsbDisconnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDisconnect.Enabled = False
        Me.tsbDisconnect.Image = CType(resources.GetObject("tsbDisconnect.Image"), System.Drawing.Image)
        Me.tsbDisconnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDisconnect.Name = "tsbDisconnect"
        Me.tsbDisconnect.Size = New System.Drawing.Size(23, 22)
        Me.tsbDisconnect.Text = "ToolStripButton2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbNewQueryFromDB
        '
        Me.tsbNewQueryFromDB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewQueryFromDB.Enabled = False
        Me.tsbNewQueryFromDB.Image = My.Resources.Resources.NewQuery
        Me.tsbNewQueryFromDB.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNewQueryFromDB.Name = "tsbNewQueryFromDB"
        Me.tsbNewQueryFromDB.Size = New System.Drawing.Size(23, 22)
        Me.tsbNewQueryFromDB.Text = "Query"
        Me.tsbNewQueryFromDB.ToolTipText = "New Query"
        '
        'docctrDataSources
        '
        Me.docctrDataSources.ContentSize = 234
        Me.docctrDataSources.Controls.Add(Me.docDataSources)
        Me.docctrDataSources.Dock = System.Windows.Forms.DockStyle.Right
        Me.docctrDataSources.LayoutSystem = New TD.SandDock.SplitLayoutSystem(New System.Drawing.SizeF(250.0!, 400.0!), System.Windows.Forms.Orientation.Horizontal, New TD.SandDock.LayoutSystemBase() {New TD.SandDock.ControlLayoutSystem(New System.Drawing.SizeF(250.0!, 400.0!), New TD.SandDock.DockControl() {Me.docDataSources}, Me.docDataSources)})
        Me.docctrDataSources.Location = New System.Drawing.Point(709, 49)
        Me.docctrDataSources.Manager = Me.DocMgr
        Me.docctrDataSources.Name = "docctrDataSources"
        Me.docctrDataSources.Size = New System.Drawing.Size(238, 490)
        Me.docctrDataSources.TabIndex = 18
        '
        'docExplorer
        '
        Me.docExplorer.AllowClose = False
        Me.docExplorer.Controls.Add(Me.treeExplorer)
        Me.docExplorer.Guid = New System.Guid("2fc085ad-40f3-46df-9871-5801cdae6038")
        Me.docExplorer.Location = New System.Drawing.Point(0, 18)
        Me.docExplorer.Name = "docExplorer"
        Me.docExplorer.PrimaryControl = Me.treeExplorer
        Me.docExplorer.Size = New System.Drawing.Size(200, 448)
        Me.docExplorer.TabIndex = 1
        Me.docExplorer.TabText = "Explorer"
        Me.docExplorer.Text = "Model Explorer"
        '
        'docctrExplorer
        '
        Me.docctrExplorer.ContentSize = 200
        Me.docctrExplorer.Controls.Add(Me.docExplorer)
        Me.docctrExplorer.Dock = System.Windows.Forms.DockStyle.Left
        Me.docctrExplorer.LayoutSystem = New TD.SandDock.SplitLayoutSystem(New System.Drawing.SizeF(250.0!, 400.0!), System.Windows.Forms.Orientation.Horizontal, New TD.SandDock.LayoutSystemBase() {New TD.SandDock.ControlLayoutSystem(New System.Drawing.SizeF(250.0!, 400.0!), New TD.SandDock.DockControl() {Me.docExplorer}, Me.docExplorer)})
        Me.docctrExplorer.Location = New System.Drawing.Point(0, 49)
        Me.docctrExplorer.Manager = Me.DocMgr
        Me.docctrExplorer.Name = "docctrExplorer"
        Me.docctrExplorer.Size = New System.Drawing.Size(204, 490)
        Me.docctrExplorer.TabIndex = 19
        '
        'DocumentContainer1
        '
        Me.DocumentContainer1.ContentSize = 200
        Me.DocumentContainer1.LayoutSystem = New TD.SandDock.SplitLayoutSystem(New System.Drawing.SizeF(250.0!, 400.0!), System.Windows.Forms.Orientation.Horizontal, New TD.SandDock.LayoutSystemBase(-1) {})
        Me.DocumentContainer1.Location = New System.Drawing.Point(204, 49)
        Me.DocumentContainer1.Manager = Me.DocMgr
        Me.DocumentContainer1.Name = "DocumentContainer1"
        Me.DocumentContainer1.Size = New System.Drawing.Size(505, 490)
        Me.DocumentContainer1.TabIndex = 20
        '
        'FModeller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(947, 561)
        Me.Controls.Add(Me.DocumentContainer1)
        Me.Controls.Add(Me.docctrExplorer)
        Me.Controls.Add(Me.docctrDataSources)
        Me.Controls.Add(Me.tsModel)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "FModeller"
        Me.Text = "<Application Name>"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.tsModel.ResumeLayout(False)
        Me.tsModel.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.MenuExplorer.ResumeLayout(False)
        Me.MenuDatabases.ResumeLayout(False)
        Me.docDataSources.ResumeLayout(False)
        Me.docDataSources.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.docctrDataSources.ResumeLayout(False)
        Me.docExplorer.ResumeLayout(False)
        Me.docctrExplorer.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
