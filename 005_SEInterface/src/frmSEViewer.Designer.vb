Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSEViewer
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
    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents tmrCount As System.Windows.Forms.Timer
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents ilsToolBar As System.Windows.Forms.ImageList
    Friend WithEvents dlgPrintPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ilsGraphicsCom As System.Windows.Forms.ImageList
    Friend WithEvents fbdDir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ttpButtons As System.Windows.Forms.ToolTip
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbbTipUp1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents dlgOpenFileCMD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents dlgSaveFileEPS As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgSaveFileVEF As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewFeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents feCheck As System.Windows.Forms.CheckBox
    Friend WithEvents dmpCheck As System.Windows.Forms.CheckBox
    Friend WithEvents txtBoxPath As System.Windows.Forms.TextBox
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents fList As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnBwd1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnFwd1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveView As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDelete1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBrowse1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSEViewer))
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.ilsToolBar = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrCount = New System.Windows.Forms.Timer(Me.components)
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.ilsGraphicsCom = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgPrintPreview = New System.Windows.Forms.PrintPreviewDialog
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.fbdDir = New System.Windows.Forms.FolderBrowserDialog
        Me.ttpButtons = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbbTipUp1 = New System.Windows.Forms.ToolBarButton
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.dlgOpenFileCMD = New System.Windows.Forms.OpenFileDialog
        Me.dlgSaveFileEPS = New System.Windows.Forms.SaveFileDialog
        Me.dlgSaveFileVEF = New System.Windows.Forms.SaveFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NewFeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.feCheck = New System.Windows.Forms.CheckBox
        Me.dmpCheck = New System.Windows.Forms.CheckBox
        Me.txtBoxPath = New System.Windows.Forms.TextBox
        Me.btnLoad = New System.Windows.Forms.Button
        Me.fList = New System.Windows.Forms.ListBox
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnBwd1 = New System.Windows.Forms.ToolStripButton
        Me.btnFwd1 = New System.Windows.Forms.ToolStripButton
        Me.btnSaveView = New System.Windows.Forms.ToolStripButton
        Me.btnDelete1 = New System.Windows.Forms.ToolStripButton
        Me.btnBrowse1 = New System.Windows.Forms.ToolStripButton
        Dim MenuItem11 As System.Windows.Forms.MenuItem
        MenuItem11 = New System.Windows.Forms.MenuItem
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuItem11
        '
        MenuItem11.Index = -1
        MenuItem11.Text = "Rectangular Cylinder"
        '
        'mnuMain
        '
        Me.mnuMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'ilsToolBar
        '
        Me.ilsToolBar.ImageStream = CType(resources.GetObject("ilsToolBar.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsToolBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsToolBar.Images.SetKeyName(0, "")
        Me.ilsToolBar.Images.SetKeyName(1, "")
        Me.ilsToolBar.Images.SetKeyName(2, "")
        Me.ilsToolBar.Images.SetKeyName(3, "")
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.AddExtension = False
        Me.dlgOpenFile.DefaultExt = "fe,.dmp"
        Me.dlgOpenFile.Filter = "dmp files(*.dmp)|*.dmp|fe files (*.fe)|*.fe"
        Me.dlgOpenFile.RestoreDirectory = True
        Me.dlgOpenFile.SupportMultiDottedExtensions = True
        '
        'dlgSaveFile
        '
        Me.dlgSaveFile.DefaultExt = "dmp"
        Me.dlgSaveFile.Filter = "dmp files(*.dmp)|*.dmp"
        '
        'ilsGraphicsCom
        '
        Me.ilsGraphicsCom.ImageStream = CType(resources.GetObject("ilsGraphicsCom.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilsGraphicsCom.TransparentColor = System.Drawing.Color.Transparent
        Me.ilsGraphicsCom.Images.SetKeyName(0, "")
        Me.ilsGraphicsCom.Images.SetKeyName(1, "")
        Me.ilsGraphicsCom.Images.SetKeyName(2, "")
        Me.ilsGraphicsCom.Images.SetKeyName(3, "")
        Me.ilsGraphicsCom.Images.SetKeyName(4, "")
        Me.ilsGraphicsCom.Images.SetKeyName(5, "")
        Me.ilsGraphicsCom.Images.SetKeyName(6, "")
        Me.ilsGraphicsCom.Images.SetKeyName(7, "")
        Me.ilsGraphicsCom.Images.SetKeyName(8, "")
        Me.ilsGraphicsCom.Images.SetKeyName(9, "")
        Me.ilsGraphicsCom.Images.SetKeyName(10, "")
        Me.ilsGraphicsCom.Images.SetKeyName(11, "")
        Me.ilsGraphicsCom.Images.SetKeyName(12, "")
        Me.ilsGraphicsCom.Images.SetKeyName(13, "")
        Me.ilsGraphicsCom.Images.SetKeyName(14, "")
        Me.ilsGraphicsCom.Images.SetKeyName(15, "")
        Me.ilsGraphicsCom.Images.SetKeyName(16, "")
        Me.ilsGraphicsCom.Images.SetKeyName(17, "")
        Me.ilsGraphicsCom.Images.SetKeyName(18, "")
        Me.ilsGraphicsCom.Images.SetKeyName(19, "")
        Me.ilsGraphicsCom.Images.SetKeyName(20, "")
        Me.ilsGraphicsCom.Images.SetKeyName(21, "catQ.gif")
        '
        'dlgPrintPreview
        '
        Me.dlgPrintPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.dlgPrintPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.dlgPrintPreview.Enabled = True
        Me.dlgPrintPreview.Icon = CType(resources.GetObject("dlgPrintPreview.Icon"), System.Drawing.Icon)
        Me.dlgPrintPreview.Name = "dlgPrintPreview"
        Me.dlgPrintPreview.Visible = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'tbbTipUp1
        '
        Me.tbbTipUp1.ImageIndex = 0
        Me.tbbTipUp1.Name = "tbbTipUp1"
        Me.tbbTipUp1.ToolTipText = "Rotate Image 6 Degrees About Horizontal Axis (u)"
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(150, 150)
        '
        'dlgOpenFileCMD
        '
        Me.dlgOpenFileCMD.AddExtension = False
        Me.dlgOpenFileCMD.Filter = "cmd files(*.cmd)|*.cmd|txt files(*.txt)|*.txt"
        '
        'dlgSaveFileEPS
        '
        Me.dlgSaveFileEPS.DefaultExt = "eps"
        Me.dlgSaveFileEPS.Filter = "eps files(*.eps)|*.eps"
        '
        'dlgSaveFileVEF
        '
        Me.dlgSaveFileVEF.DefaultExt = "ver"
        Me.dlgSaveFileVEF.Filter = "ver files (*.ver)|*.ver|edg files(*.edg)|*.edg|fac files(*.fac)|*.fac"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'NewFeToolStripMenuItem
        '
        Me.NewFeToolStripMenuItem.Name = "NewFeToolStripMenuItem"
        Me.NewFeToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.NewFeToolStripMenuItem.Text = "New fe"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(183, 6)
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(183, 6)
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Enabled = False
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(183, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Enabled = False
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'feCheck
        '
        Me.feCheck.AutoSize = True
        Me.feCheck.Enabled = False
        Me.feCheck.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.feCheck.ForeColor = System.Drawing.Color.RoyalBlue
        Me.feCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.feCheck.Location = New System.Drawing.Point(581, 13)
        Me.feCheck.Name = "feCheck"
        Me.feCheck.Size = New System.Drawing.Size(35, 16)
        Me.feCheck.TabIndex = 25
        Me.feCheck.Text = "fe"
        Me.feCheck.UseVisualStyleBackColor = True
        Me.feCheck.Visible = False
        '
        'dmpCheck
        '
        Me.dmpCheck.AutoSize = True
        Me.dmpCheck.Enabled = False
        Me.dmpCheck.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dmpCheck.ForeColor = System.Drawing.Color.RoyalBlue
        Me.dmpCheck.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.dmpCheck.Location = New System.Drawing.Point(622, 13)
        Me.dmpCheck.Name = "dmpCheck"
        Me.dmpCheck.Size = New System.Drawing.Size(49, 16)
        Me.dmpCheck.TabIndex = 26
        Me.dmpCheck.Text = "dmp"
        Me.dmpCheck.UseVisualStyleBackColor = True
        Me.dmpCheck.Visible = False
        '
        'txtBoxPath
        '
        Me.txtBoxPath.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.txtBoxPath.Location = New System.Drawing.Point(155, 41)
        Me.txtBoxPath.Name = "txtBoxPath"
        Me.txtBoxPath.Size = New System.Drawing.Size(498, 20)
        Me.txtBoxPath.TabIndex = 27
        Me.txtBoxPath.Text = "\Evolver\fe"
        '
        'btnLoad
        '
        Me.btnLoad.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnLoad.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.btnLoad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnLoad.Location = New System.Drawing.Point(502, 9)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(58, 20)
        Me.btnLoad.TabIndex = 28
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = True
        Me.btnLoad.Visible = False
        '
        'fList
        '
        Me.fList.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.fList.FormattingEnabled = True
        Me.fList.HorizontalScrollbar = True
        Me.fList.ItemHeight = 14
        Me.fList.Location = New System.Drawing.Point(566, 25)
        Me.fList.Name = "fList"
        Me.fList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fList.Size = New System.Drawing.Size(10, 4)
        Me.fList.TabIndex = 31
        Me.fList.Visible = False
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.NewToolStripMenuItem.Text = "&New txt or cmd"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Enabled = False
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnBrowse1, Me.btnSaveView, Me.btnBwd1, Me.btnFwd1, Me.btnDelete1})
        Me.ToolStrip1.Location = New System.Drawing.Point(293, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(180, 31)
        Me.ToolStrip1.TabIndex = 33
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnBwd1
        '
        Me.btnBwd1.AutoSize = False
        Me.btnBwd1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBwd1.Image = My.Resources.Resources.up
        Me.btnBwd1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBwd1.Name = "btnBwd1"
        Me.btnBwd1.Size = New System.Drawing.Size(28, 28)
        Me.btnBwd1.ToolTipText = "Move up the file list"
        '
        'btnFwd1
        '
        Me.btnFwd1.AutoSize = False
        Me.btnFwd1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnFwd1.Image = My.Resources.Resources.down
        Me.btnFwd1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnFwd1.Name = "btnFwd1"
        Me.btnFwd1.Size = New System.Drawing.Size(28, 28)
        Me.btnFwd1.ToolTipText = "Move down the file list"
        '
        'btnSaveView
        '
        Me.btnSaveView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSaveView.Image = CType(resources.GetObject("btnSaveView.Image"), System.Drawing.Image)
        Me.btnSaveView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveView.Margin = New System.Windows.Forms.Padding(0)
        Me.btnSaveView.Name = "btnSaveView"
        Me.btnSaveView.Size = New System.Drawing.Size(28, 31)
        Me.btnSaveView.Text = "ToolStripButton3"
        Me.btnSaveView.ToolTipText = "Save present graphical view"
        '
        'btnDelete1
        '
        Me.btnDelete1.AutoSize = False
        Me.btnDelete1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDelete1.Image = CType(resources.GetObject("btnDelete1.Image"), System.Drawing.Image)
        Me.btnDelete1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnDelete1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDelete1.Name = "btnDelete1"
        Me.btnDelete1.Size = New System.Drawing.Size(28, 28)
        Me.btnDelete1.ToolTipText = "Delete the file currently loaded"
        '
        'btnBrowse1
        '
        Me.btnBrowse1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBrowse1.Image = CType(resources.GetObject("btnBrowse1.Image"), System.Drawing.Image)
        Me.btnBrowse1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBrowse1.Name = "btnBrowse1"
        Me.btnBrowse1.Size = New System.Drawing.Size(28, 28)
        Me.btnBrowse1.ToolTipText = "Browse"
        '
        'frmSEViewer
        '
        Me.AllowDrop = True
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(784, 67)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.fList)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.txtBoxPath)
        Me.Controls.Add(Me.dmpCheck)
        Me.Controls.Add(Me.feCheck)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(296, 754)
        Me.MaximizeBox = False
        Me.Menu = Me.mnuMain
        Me.MinimizeBox = False
        Me.Name = "frmSEViewer"
        Me.Padding = New System.Windows.Forms.Padding(3)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = ""
        Me.Text = "SE-FIT Viewer"
        Me.ttpButtons.SetToolTip(Me, "Undo")
        Me.TopMost = True
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
