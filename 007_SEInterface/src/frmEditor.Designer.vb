Partial Class frmEditor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditor))
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.smNewFe = New System.Windows.Forms.ToolStripMenuItem()
        Me.smNewSES = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewtxtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FileHistoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShortcut1a = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShortcut2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShortcut3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShortcut4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShortcut5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWrapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuUncomment = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertConstraintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KeywordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditorShortcutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFontSmall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFontMedium = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFontLarge = New System.Windows.Forms.ToolStripMenuItem()
        Me.HighlightKeywordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshHighlightingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsConstraint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsQuantityXmc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsQuantityYmc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsQuantityZmc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsQuantityGravitational = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsQuantity = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnWordWrap = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.InfoLine = New System.Windows.Forms.ToolStripLabel()
        Me.tslColumn = New System.Windows.Forms.ToolStripLabel()
        Me.InfoCol = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tsEditorMain = New System.Windows.Forms.ToolStrip()
        Me.tsbNewFE = New System.Windows.Forms.ToolStripButton()
        Me.tsbNewSES = New System.Windows.Forms.ToolStripButton()
        Me.tsbFileOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsbFileSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbLoad = New System.Windows.Forms.ToolStripButton()
        Me.tsbUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsbRedo = New System.Windows.Forms.ToolStripButton()
        Me.tsbNextPause = New System.Windows.Forms.ToolStripButton()
        Me.tsbPreviousPause = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tscBoxFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbCommentSelection = New System.Windows.Forms.ToolStripButton()
        Me.tsbUncommentSelection = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbIndentAdd = New System.Windows.Forms.ToolStripButton()
        Me.tsbIndentRemove = New System.Windows.Forms.ToolStripButton()
        Me.btnExplore = New System.Windows.Forms.ToolStripButton()
        Me.tsbCloseTab = New System.Windows.Forms.ToolStripButton()
        Me.tsbMoveTabToTheRight = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip.SuspendLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.tsEditorMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'FontDialog1
        '
        Me.FontDialog1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "Fe files (.fe)|*.fe|Dump files (.dmp)|*.dmp|SE Script files (.ses)|*.ses|SE Comma" &
    "nd files (.cmd)|*.cmd|Text files (.txt)|*.txt|All files (*.*)|*.*"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "Fe files (.fe)|*.fe|Dump files (.dmp)|*.dmp|SE Script files (.ses)|*.ses|SE Comma" &
    "nd files (.cmd)|*.cmd|Text files (.txt)|*.txt|All files (*.*)|*.*"
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuStrip.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.ToolsMenu, Me.AddToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1464, 48)
        Me.MenuStrip.TabIndex = 7
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smNewFe, Me.smNewSES, Me.NewtxtToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.CloseToolStripMenuItem, Me.CloseAllFilesToolStripMenuItem, Me.ToolStripSeparator5, Me.FileHistoryToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator13, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(72, 40)
        Me.FileMenu.Text = "&File"
        '
        'smNewFe
        '
        Me.smNewFe.Image = CType(resources.GetObject("smNewFe.Image"), System.Drawing.Image)
        Me.smNewFe.Name = "smNewFe"
        Me.smNewFe.Size = New System.Drawing.Size(328, 44)
        Me.smNewFe.Text = "New .fe"
        '
        'smNewSES
        '
        Me.smNewSES.Image = CType(resources.GetObject("smNewSES.Image"), System.Drawing.Image)
        Me.smNewSES.ImageTransparentColor = System.Drawing.Color.Black
        Me.smNewSES.Name = "smNewSES"
        Me.smNewSES.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.smNewSES.Size = New System.Drawing.Size(328, 44)
        Me.smNewSES.Text = "&New .ses"
        '
        'NewtxtToolStripMenuItem
        '
        Me.NewtxtToolStripMenuItem.Name = "NewtxtToolStripMenuItem"
        Me.NewtxtToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.NewtxtToolStripMenuItem.Text = "New .txt"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(325, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.CloseToolStripMenuItem.Text = "&Close File"
        '
        'CloseAllFilesToolStripMenuItem
        '
        Me.CloseAllFilesToolStripMenuItem.Name = "CloseAllFilesToolStripMenuItem"
        Me.CloseAllFilesToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.CloseAllFilesToolStripMenuItem.Text = "Close &All Files"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(325, 6)
        '
        'FileHistoryToolStripMenuItem
        '
        Me.FileHistoryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShortcut1a, Me.mnuShortcut2, Me.mnuShortcut3, Me.mnuShortcut4, Me.mnuShortcut5})
        Me.FileHistoryToolStripMenuItem.Name = "FileHistoryToolStripMenuItem"
        Me.FileHistoryToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.FileHistoryToolStripMenuItem.Text = "File &History"
        '
        'mnuShortcut1a
        '
        Me.mnuShortcut1a.Name = "mnuShortcut1a"
        Me.mnuShortcut1a.Size = New System.Drawing.Size(162, 44)
        Me.mnuShortcut1a.Text = "&1"
        '
        'mnuShortcut2
        '
        Me.mnuShortcut2.Name = "mnuShortcut2"
        Me.mnuShortcut2.Size = New System.Drawing.Size(162, 44)
        Me.mnuShortcut2.Text = "&2"
        Me.mnuShortcut2.Visible = False
        '
        'mnuShortcut3
        '
        Me.mnuShortcut3.Name = "mnuShortcut3"
        Me.mnuShortcut3.Size = New System.Drawing.Size(162, 44)
        Me.mnuShortcut3.Text = "&3"
        Me.mnuShortcut3.Visible = False
        '
        'mnuShortcut4
        '
        Me.mnuShortcut4.Name = "mnuShortcut4"
        Me.mnuShortcut4.Size = New System.Drawing.Size(162, 44)
        Me.mnuShortcut4.Text = "&4"
        Me.mnuShortcut4.Visible = False
        '
        'mnuShortcut5
        '
        Me.mnuShortcut5.Name = "mnuShortcut5"
        Me.mnuShortcut5.Size = New System.Drawing.Size(162, 44)
        Me.mnuShortcut5.Text = "&5"
        Me.mnuShortcut5.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(325, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Enabled = False
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Enabled = False
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(325, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Enabled = False
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(328, 44)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem, Me.FindToolStripMenuItem, Me.ReplaceToolStripMenuItem, Me.WordWrapToolStripMenuItem, Me.tsmnuComment, Me.tsmnuUncomment, Me.InsertColorToolStripMenuItem, Me.InsertConstraintToolStripMenuItem, Me.KeywordsToolStripMenuItem, Me.EditorShortcutsToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(75, 40)
        Me.EditMenu.Text = "&Edit"
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(467, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(467, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.FindToolStripMenuItem.Text = "&Find"
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.ReplaceToolStripMenuItem.Text = "R&eplace"
        '
        'WordWrapToolStripMenuItem
        '
        Me.WordWrapToolStripMenuItem.CheckOnClick = True
        Me.WordWrapToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.WordWrapToolStripMenuItem.Name = "WordWrapToolStripMenuItem"
        Me.WordWrapToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.WordWrapToolStripMenuItem.Text = "&Word Wrap"
        '
        'tsmnuComment
        '
        Me.tsmnuComment.Name = "tsmnuComment"
        Me.tsmnuComment.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.tsmnuComment.Size = New System.Drawing.Size(470, 44)
        Me.tsmnuComment.Text = "Comment Selection"
        '
        'tsmnuUncomment
        '
        Me.tsmnuUncomment.Name = "tsmnuUncomment"
        Me.tsmnuUncomment.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.tsmnuUncomment.Size = New System.Drawing.Size(470, 44)
        Me.tsmnuUncomment.Text = "Uncomment Selection"
        '
        'InsertColorToolStripMenuItem
        '
        Me.InsertColorToolStripMenuItem.Name = "InsertColorToolStripMenuItem"
        Me.InsertColorToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.InsertColorToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.InsertColorToolStripMenuItem.Text = "Insert Color"
        '
        'InsertConstraintToolStripMenuItem
        '
        Me.InsertConstraintToolStripMenuItem.Name = "InsertConstraintToolStripMenuItem"
        Me.InsertConstraintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.InsertConstraintToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.InsertConstraintToolStripMenuItem.Text = "Insert Constraint"
        '
        'KeywordsToolStripMenuItem
        '
        Me.KeywordsToolStripMenuItem.Name = "KeywordsToolStripMenuItem"
        Me.KeywordsToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.KeywordsToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.KeywordsToolStripMenuItem.Text = "Keyword&s"
        '
        'EditorShortcutsToolStripMenuItem
        '
        Me.EditorShortcutsToolStripMenuItem.Name = "EditorShortcutsToolStripMenuItem"
        Me.EditorShortcutsToolStripMenuItem.Size = New System.Drawing.Size(470, 44)
        Me.EditorShortcutsToolStripMenuItem.Text = "Editor Shortcuts"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Enabled = False
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(86, 40)
        Me.ViewMenu.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(254, 44)
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(254, 44)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.HighlightKeywordsToolStripMenuItem, Me.RefreshHighlightingToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(90, 40)
        Me.ToolsMenu.Text = "&Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFontSmall, Me.mnuFontMedium, Me.mnuFontLarge})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(368, 44)
        Me.OptionsToolStripMenuItem.Text = "&Font Size"
        '
        'mnuFontSmall
        '
        Me.mnuFontSmall.Name = "mnuFontSmall"
        Me.mnuFontSmall.Size = New System.Drawing.Size(239, 44)
        Me.mnuFontSmall.Text = "Small"
        '
        'mnuFontMedium
        '
        Me.mnuFontMedium.Name = "mnuFontMedium"
        Me.mnuFontMedium.Size = New System.Drawing.Size(239, 44)
        Me.mnuFontMedium.Text = "Medium"
        '
        'mnuFontLarge
        '
        Me.mnuFontLarge.Name = "mnuFontLarge"
        Me.mnuFontLarge.Size = New System.Drawing.Size(239, 44)
        Me.mnuFontLarge.Text = "Large"
        '
        'HighlightKeywordsToolStripMenuItem
        '
        Me.HighlightKeywordsToolStripMenuItem.Checked = True
        Me.HighlightKeywordsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.HighlightKeywordsToolStripMenuItem.Name = "HighlightKeywordsToolStripMenuItem"
        Me.HighlightKeywordsToolStripMenuItem.Size = New System.Drawing.Size(368, 44)
        Me.HighlightKeywordsToolStripMenuItem.Text = "Highlight Keywords"
        '
        'RefreshHighlightingToolStripMenuItem
        '
        Me.RefreshHighlightingToolStripMenuItem.Name = "RefreshHighlightingToolStripMenuItem"
        Me.RefreshHighlightingToolStripMenuItem.Size = New System.Drawing.Size(368, 44)
        Me.RefreshHighlightingToolStripMenuItem.Text = "&Refresh Highlighting"
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsConstraint, Me.tsQuantityXmc, Me.tsQuantityYmc, Me.tsQuantityZmc, Me.tsQuantityGravitational, Me.tsQuantity})
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(78, 40)
        Me.AddToolStripMenuItem.Text = "&Add"
        '
        'tsConstraint
        '
        Me.tsConstraint.Name = "tsConstraint"
        Me.tsConstraint.Size = New System.Drawing.Size(444, 44)
        Me.tsConstraint.Text = "constraint"
        '
        'tsQuantityXmc
        '
        Me.tsQuantityXmc.Name = "tsQuantityXmc"
        Me.tsQuantityXmc.Size = New System.Drawing.Size(444, 44)
        Me.tsQuantityXmc.Text = "quantity: mass center x"
        '
        'tsQuantityYmc
        '
        Me.tsQuantityYmc.Name = "tsQuantityYmc"
        Me.tsQuantityYmc.Size = New System.Drawing.Size(444, 44)
        Me.tsQuantityYmc.Text = "quantity: mass center y"
        '
        'tsQuantityZmc
        '
        Me.tsQuantityZmc.Name = "tsQuantityZmc"
        Me.tsQuantityZmc.Size = New System.Drawing.Size(444, 44)
        Me.tsQuantityZmc.Text = "quantity: mass center z"
        '
        'tsQuantityGravitational
        '
        Me.tsQuantityGravitational.Name = "tsQuantityGravitational"
        Me.tsQuantityGravitational.Size = New System.Drawing.Size(444, 44)
        Me.tsQuantityGravitational.Text = "quantity: gravitation energy"
        '
        'tsQuantity
        '
        Me.tsQuantity.Name = "tsQuantity"
        Me.tsQuantity.Size = New System.Drawing.Size(444, 44)
        Me.tsQuantity.Text = "quantity"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmHelpContents, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(85, 40)
        Me.HelpMenu.Text = "&Help"
        '
        'tsmHelpContents
        '
        Me.tsmHelpContents.Name = "tsmHelpContents"
        Me.tsmHelpContents.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmHelpContents.Size = New System.Drawing.Size(338, 44)
        Me.tsmHelpContents.Text = "&Contents"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(338, 44)
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(338, 44)
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(335, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(338, 44)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.ToolStrip2)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl2)
        Me.ToolStripContainer1.ContentPanel.Margin = New System.Windows.Forms.Padding(6)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1464, 929)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 48)
        Me.ToolStripContainer1.Margin = New System.Windows.Forms.Padding(6)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(1464, 1029)
        Me.ToolStripContainer1.TabIndex = 12
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ToolStripContainer1.TopToolStripPanel
        '
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.tsEditorMain)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator18, Me.btnWordWrap, Me.ToolStripSeparator15, Me.ToolStripLabel3, Me.InfoLine, Me.tslColumn, Me.InfoCol, Me.ToolStripSeparator11})
        Me.ToolStrip2.Location = New System.Drawing.Point(6, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(459, 42)
        Me.ToolStrip2.TabIndex = 12
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(120, 36)
        Me.ToolStripLabel1.Text = "               "
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 42)
        '
        'btnWordWrap
        '
        Me.btnWordWrap.CheckOnClick = True
        Me.btnWordWrap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnWordWrap.Image = CType(resources.GetObject("btnWordWrap.Image"), System.Drawing.Image)
        Me.btnWordWrap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnWordWrap.Name = "btnWordWrap"
        Me.btnWordWrap.Size = New System.Drawing.Size(75, 36)
        Me.btnWordWrap.Text = "Wrap"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 42)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(64, 36)
        Me.ToolStripLabel3.Text = "Line:"
        '
        'InfoLine
        '
        Me.InfoLine.ForeColor = System.Drawing.Color.Maroon
        Me.InfoLine.Name = "InfoLine"
        Me.InfoLine.Size = New System.Drawing.Size(28, 36)
        Me.InfoLine.Text = "1"
        '
        'tslColumn
        '
        Me.tslColumn.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.tslColumn.Name = "tslColumn"
        Me.tslColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tslColumn.Size = New System.Drawing.Size(104, 36)
        Me.tslColumn.Text = "Column:"
        '
        'InfoCol
        '
        Me.InfoCol.ForeColor = System.Drawing.Color.Maroon
        Me.InfoCol.Name = "InfoCol"
        Me.InfoCol.Size = New System.Drawing.Size(28, 36)
        Me.InfoCol.Text = "1"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 42)
        '
        'TabControl2
        '
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.ShowToolTips = True
        Me.TabControl2.Size = New System.Drawing.Size(1464, 929)
        Me.TabControl2.TabIndex = 10
        '
        'tsEditorMain
        '
        Me.tsEditorMain.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tsEditorMain.Dock = System.Windows.Forms.DockStyle.None
        Me.tsEditorMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.tsEditorMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNewFE, Me.tsbNewSES, Me.tsbFileOpen, Me.tsbFileSave, Me.ToolStripSeparator1, Me.PrintToolStripButton, Me.PrintPreviewToolStripButton, Me.ToolStripSeparator2, Me.tsbLoad, Me.tsbUndo, Me.tsbRedo, Me.tsbNextPause, Me.tsbPreviousPause, Me.ToolStripSeparator14, Me.tscBoxFontSize, Me.ToolStripSeparator16, Me.tsbCommentSelection, Me.tsbUncommentSelection, Me.ToolStripSeparator9, Me.tsbIndentAdd, Me.tsbIndentRemove, Me.btnExplore, Me.tsbCloseTab, Me.tsbMoveTabToTheRight})
        Me.tsEditorMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsEditorMain.Location = New System.Drawing.Point(6, 0)
        Me.tsEditorMain.Name = "tsEditorMain"
        Me.tsEditorMain.Size = New System.Drawing.Size(1089, 50)
        Me.tsEditorMain.TabIndex = 15
        Me.tsEditorMain.Text = "ToolStrip"
        '
        'tsbNewFE
        '
        Me.tsbNewFE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewFE.Image = CType(resources.GetObject("tsbNewFE.Image"), System.Drawing.Image)
        Me.tsbNewFE.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbNewFE.Name = "tsbNewFE"
        Me.tsbNewFE.Size = New System.Drawing.Size(46, 44)
        Me.tsbNewFE.Text = "New"
        Me.tsbNewFE.ToolTipText = "New .fe file"
        '
        'tsbNewSES
        '
        Me.tsbNewSES.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbNewSES.Image = CType(resources.GetObject("tsbNewSES.Image"), System.Drawing.Image)
        Me.tsbNewSES.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbNewSES.Name = "tsbNewSES"
        Me.tsbNewSES.Size = New System.Drawing.Size(46, 44)
        Me.tsbNewSES.Text = "New"
        Me.tsbNewSES.ToolTipText = "New ses File"
        '
        'tsbFileOpen
        '
        Me.tsbFileOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFileOpen.Image = CType(resources.GetObject("tsbFileOpen.Image"), System.Drawing.Image)
        Me.tsbFileOpen.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbFileOpen.Name = "tsbFileOpen"
        Me.tsbFileOpen.Size = New System.Drawing.Size(46, 44)
        Me.tsbFileOpen.Text = "Open"
        '
        'tsbFileSave
        '
        Me.tsbFileSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbFileSave.Image = CType(resources.GetObject("tsbFileSave.Image"), System.Drawing.Image)
        Me.tsbFileSave.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbFileSave.Name = "tsbFileSave"
        Me.tsbFileSave.Size = New System.Drawing.Size(46, 44)
        Me.tsbFileSave.Text = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 50)
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(46, 44)
        Me.PrintToolStripButton.Text = "Print"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Enabled = False
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(46, 44)
        Me.PrintPreviewToolStripButton.Text = "Print Preview"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 50)
        '
        'tsbLoad
        '
        Me.tsbLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbLoad.Image = CType(resources.GetObject("tsbLoad.Image"), System.Drawing.Image)
        Me.tsbLoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbLoad.Name = "tsbLoad"
        Me.tsbLoad.Size = New System.Drawing.Size(46, 44)
        Me.tsbLoad.Text = "Load"
        Me.tsbLoad.ToolTipText = "Load/Run"
        '
        'tsbUndo
        '
        Me.tsbUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbUndo.Image = My.Resources.Resources.Undo16
        Me.tsbUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUndo.Name = "tsbUndo"
        Me.tsbUndo.Size = New System.Drawing.Size(46, 44)
        Me.tsbUndo.Text = "ToolStripButton10"
        Me.tsbUndo.ToolTipText = "Undo"
        '
        'tsbRedo
        '
        Me.tsbRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbRedo.Image = My.Resources.Resources.Redo16
        Me.tsbRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbRedo.Name = "tsbRedo"
        Me.tsbRedo.Size = New System.Drawing.Size(46, 44)
        Me.tsbRedo.Text = "ToolStripButton9"
        Me.tsbRedo.ToolTipText = "Redo"
        '
        'tsbNextPause
        '
        Me.tsbNextPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbNextPause.Image = CType(resources.GetObject("tsbNextPause.Image"), System.Drawing.Image)
        Me.tsbNextPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNextPause.Name = "tsbNextPause"
        Me.tsbNextPause.Size = New System.Drawing.Size(46, 44)
        Me.tsbNextPause.Text = "nP"
        Me.tsbNextPause.ToolTipText = "Next Pause"
        '
        'tsbPreviousPause
        '
        Me.tsbPreviousPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbPreviousPause.Image = CType(resources.GetObject("tsbPreviousPause.Image"), System.Drawing.Image)
        Me.tsbPreviousPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbPreviousPause.Name = "tsbPreviousPause"
        Me.tsbPreviousPause.Size = New System.Drawing.Size(46, 44)
        Me.tsbPreviousPause.Text = "pP"
        Me.tsbPreviousPause.ToolTipText = "Previous Pause"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 50)
        '
        'tscBoxFontSize
        '
        Me.tscBoxFontSize.AccessibleName = "Font"
        Me.tscBoxFontSize.Items.AddRange(New Object() {"11", "12", "14"})
        Me.tscBoxFontSize.Name = "tscBoxFontSize"
        Me.tscBoxFontSize.Size = New System.Drawing.Size(80, 50)
        Me.tscBoxFontSize.Text = "Font size"
        Me.tscBoxFontSize.ToolTipText = "Change font size"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 50)
        '
        'tsbCommentSelection
        '
        Me.tsbCommentSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCommentSelection.Image = CType(resources.GetObject("tsbCommentSelection.Image"), System.Drawing.Image)
        Me.tsbCommentSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCommentSelection.Name = "tsbCommentSelection"
        Me.tsbCommentSelection.Size = New System.Drawing.Size(69, 44)
        Me.tsbCommentSelection.Text = "Com"
        Me.tsbCommentSelection.ToolTipText = "Comment Selection (or Ctrl+Shift+c)"
        '
        'tsbUncommentSelection
        '
        Me.tsbUncommentSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbUncommentSelection.Image = CType(resources.GetObject("tsbUncommentSelection.Image"), System.Drawing.Image)
        Me.tsbUncommentSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbUncommentSelection.Name = "tsbUncommentSelection"
        Me.tsbUncommentSelection.Size = New System.Drawing.Size(97, 44)
        Me.tsbUncommentSelection.Text = "unCom"
        Me.tsbUncommentSelection.ToolTipText = "Uncomment Selection (or Ctrl+Shift+c)"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 50)
        '
        'tsbIndentAdd
        '
        Me.tsbIndentAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbIndentAdd.Image = CType(resources.GetObject("tsbIndentAdd.Image"), System.Drawing.Image)
        Me.tsbIndentAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbIndentAdd.Name = "tsbIndentAdd"
        Me.tsbIndentAdd.Size = New System.Drawing.Size(46, 44)
        Me.tsbIndentAdd.Text = "ToolStripButton1"
        Me.tsbIndentAdd.ToolTipText = "Insert Block Indentation"
        '
        'tsbIndentRemove
        '
        Me.tsbIndentRemove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbIndentRemove.Image = CType(resources.GetObject("tsbIndentRemove.Image"), System.Drawing.Image)
        Me.tsbIndentRemove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbIndentRemove.Name = "tsbIndentRemove"
        Me.tsbIndentRemove.Size = New System.Drawing.Size(46, 44)
        Me.tsbIndentRemove.Text = "ToolStripButton2"
        Me.tsbIndentRemove.ToolTipText = "Remove Block Indentation"
        '
        'btnExplore
        '
        Me.btnExplore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnExplore.Image = CType(resources.GetObject("btnExplore.Image"), System.Drawing.Image)
        Me.btnExplore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnExplore.Name = "btnExplore"
        Me.btnExplore.Size = New System.Drawing.Size(97, 44)
        Me.btnExplore.Text = "Explore"
        '
        'tsbCloseTab
        '
        Me.tsbCloseTab.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.tsbCloseTab.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tsbCloseTab.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbCloseTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsbCloseTab.ForeColor = System.Drawing.Color.Red
        Me.tsbCloseTab.Image = CType(resources.GetObject("tsbCloseTab.Image"), System.Drawing.Image)
        Me.tsbCloseTab.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCloseTab.Name = "tsbCloseTab"
        Me.tsbCloseTab.Size = New System.Drawing.Size(46, 44)
        Me.tsbCloseTab.Text = "x"
        Me.tsbCloseTab.ToolTipText = "Close Tab"
        '
        'tsbMoveTabToTheRight
        '
        Me.tsbMoveTabToTheRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbMoveTabToTheRight.Image = CType(resources.GetObject("tsbMoveTabToTheRight.Image"), System.Drawing.Image)
        Me.tsbMoveTabToTheRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbMoveTabToTheRight.Name = "tsbMoveTabToTheRight"
        Me.tsbMoveTabToTheRight.Size = New System.Drawing.Size(46, 44)
        Me.tsbMoveTabToTheRight.Text = ">"
        Me.tsbMoveTabToTheRight.ToolTipText = "Move tab to the right"
        '
        'frmEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1464, 1077)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(770, 81)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "frmEditor"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SE-FIT"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.tsEditorMain.ResumeLayout(False)
        Me.tsEditorMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
