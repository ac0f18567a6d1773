<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSEInterface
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadDF = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLoadCommands = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImportSTL = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPreProcessing = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConstraintSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBatchScript = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCsvConvert = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPostScriptSaving = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuVertOnSpecPlane = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRedo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEditor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupState = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRun = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvRunSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvRunAdvSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuParIncRun = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuScatterPlot = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAnimation = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGraphics = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOGLBackColor = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClipView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSliceView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuControlPanel = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuParameters = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuTotalEnergy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOutput = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowGraphingVariablesWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShow2DGraphingVariablesWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuShowCriticalValueSearchPlot = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWelcome = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbStop = New System.Windows.Forms.ToolStripButton
        Me.tsbReset = New System.Windows.Forms.ToolStripButton
        Me.tsbUndo = New System.Windows.Forms.ToolStripButton
        Me.tsbRedo = New System.Windows.Forms.ToolStripButton
        Me.tsbParList = New System.Windows.Forms.ToolStripButton
        Me.tsbBuildMode = New System.Windows.Forms.ToolStripButton
        Me.tsbTankColor = New System.Windows.Forms.ToolStripButton
        Me.tsComboBoxPath = New System.Windows.Forms.ToolStripComboBox
        Me.tsddbFilter = New System.Windows.Forms.ToolStripDropDownButton
        Me.tsMenuFe = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMenuDmp = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.total_energy_bar = New System.Windows.Forms.ToolStripProgressBar
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer
        Me.TabControlLeft = New System.Windows.Forms.TabControl
        Me.tabCommand = New System.Windows.Forms.TabPage
        Me.lstCommandHistory = New System.Windows.Forms.ListBox
        Me.tbGapConstant = New System.Windows.Forms.TextBox
        Me.labGapConstant = New System.Windows.Forms.Label
        Me.cbDoHessianSeek = New System.Windows.Forms.CheckBox
        Me.txtCommand = New System.Windows.Forms.TextBox
        Me.tabFiles = New System.Windows.Forms.TabPage
        Me.lvFiles = New System.Windows.Forms.ListView
        Me.tabPSF = New System.Windows.Forms.TabPage
        Me.listBoxPSFSummary = New System.Windows.Forms.ListBox
        Me.tbPSFerrorInfo = New System.Windows.Forms.TextBox
        Me.tbPSFdetails = New System.Windows.Forms.TextBox
        Me.SplitContainerRight = New System.Windows.Forms.SplitContainer
        Me.TabControlRight = New System.Windows.Forms.TabControl
        Me.tabGraphics = New System.Windows.Forms.TabPage
        Me.labGraphics = New System.Windows.Forms.Label
        Me.txtOutput = New System.Windows.Forms.TextBox
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        Me.tmrOutput = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        Me.TabControlLeft.SuspendLayout()
        Me.tabCommand.SuspendLayout()
        Me.tabFiles.SuspendLayout()
        Me.tabPSF.SuspendLayout()
        Me.SplitContainerRight.Panel1.SuspendLayout()
        Me.SplitContainerRight.Panel2.SuspendLayout()
        Me.SplitContainerRight.SuspendLayout()
        Me.TabControlRight.SuspendLayout()
        Me.tabGraphics.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuRun, Me.mnuView, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLoadDF, Me.mnuLoadCommands, Me.mnuImportSTL, Me.mnuPreProcessing, Me.mnuConstraintSetup, Me.mnuBatchScript, Me.mnuCsvConvert, Me.mnuPostScriptSaving, Me.mnuVertOnSpecPlane, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        Me.mnuLoadDF.Name = "mnuLoadDF"
        Me.mnuLoadDF.Text = "&Open..."
        Me.mnuLoadCommands.Name = "mnuLoadCommands"
        Me.mnuLoadCommands.Text = "&Read Commands..."
        Me.mnuImportSTL.Name = "mnuImportSTL"
        Me.mnuImportSTL.Text = "&Import STL..."
        Me.mnuPreProcessing.Name = "mnuPreProcessing"
        Me.mnuPreProcessing.Text = "&Pre-processing..."
        Me.mnuConstraintSetup.Name = "mnuConstraintSetup"
        Me.mnuConstraintSetup.Text = "&Constraint Setup..."
        Me.mnuBatchScript.Name = "mnuBatchScript"
        Me.mnuBatchScript.Text = "&Batch Processing..."
        Me.mnuCsvConvert.Name = "mnuCsvConvert"
        Me.mnuCsvConvert.Text = "CSV to &HTML..."
        Me.mnuPostScriptSaving.Name = "mnuPostScriptSaving"
        Me.mnuPostScriptSaving.Text = "Post&Script Export..."
        Me.mnuVertOnSpecPlane.Name = "mnuVertOnSpecPlane"
        Me.mnuVertOnSpecPlane.Text = "&Vertices on a Plane..."
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUndo, Me.mnuRedo, Me.mnuEditor, Me.mnuSetupState})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "&Edit"
        Me.mnuUndo.Name = "mnuUndo"
        Me.mnuUndo.Text = "&Undo"
        Me.mnuRedo.Name = "mnuRedo"
        Me.mnuRedo.Text = "&Redo"
        Me.mnuEditor.Name = "mnuEditor"
        Me.mnuEditor.Text = "&Text Editor"
        Me.mnuSetupState.Name = "mnuSetupState"
        Me.mnuSetupState.Text = "&Settings..."
        '
        'mnuRun
        '
        Me.mnuRun.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConvRunSetup, Me.mnuConvRunAdvSetup, Me.mnuParIncRun, Me.mnuScatterPlot, Me.mnuAnimation})
        Me.mnuRun.Name = "mnuRun"
        Me.mnuRun.Text = "&Mesh-run"
        Me.mnuConvRunSetup.Name = "mnuConvRunSetup"
        Me.mnuConvRunSetup.Text = "&Convergence Run..."
        Me.mnuConvRunAdvSetup.Name = "mnuConvRunAdvSetup"
        Me.mnuConvRunAdvSetup.Text = "Convergence Run &Advanced Settings..."
        Me.mnuParIncRun.Name = "mnuParIncRun"
        Me.mnuParIncRun.Text = "&Parameter Sweep..."
        Me.mnuScatterPlot.Name = "mnuScatterPlot"
        Me.mnuScatterPlot.Text = "&Scatter Plot..."
        Me.mnuAnimation.Name = "mnuAnimation"
        Me.mnuAnimation.Text = "A&nimation..."
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraphics, Me.mnuOGLBackColor, Me.mnuClipView, Me.mnuSliceView, Me.mnuControlPanel, Me.mnuParameters, Me.mnuTotalEnergy, Me.mnuOutput, Me.mnuShowGraphingVariablesWindow, Me.mnuShow2DGraphingVariablesWindow, Me.mnuShowCriticalValueSearchPlot})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Text = "&View"
        Me.mnuGraphics.Name = "mnuGraphics"
        Me.mnuGraphics.Text = "&Graphics Toolbar"
        Me.mnuOGLBackColor.Name = "mnuOGLBackColor"
        Me.mnuOGLBackColor.Text = "&Colours..."
        Me.mnuClipView.Name = "mnuClipView"
        Me.mnuClipView.Text = "C&lip View..."
        Me.mnuSliceView.Name = "mnuSliceView"
        Me.mnuSliceView.Text = "S&lice View..."
        Me.mnuControlPanel.Name = "mnuControlPanel"
        Me.mnuControlPanel.Text = "&Build (Control Panel)"
        Me.mnuParameters.Name = "mnuParameters"
        Me.mnuParameters.Text = "&Parameters"
        Me.mnuTotalEnergy.Name = "mnuTotalEnergy"
        Me.mnuTotalEnergy.Text = "&Total Energy Plot"
        Me.mnuOutput.Name = "mnuOutput"
        Me.mnuOutput.Text = "&Output Window"
        Me.mnuShowGraphingVariablesWindow.CheckOnClick = True
        Me.mnuShowGraphingVariablesWindow.Name = "mnuShowGraphingVariablesWindow"
        Me.mnuShowGraphingVariablesWindow.Text = "Graphing &Variables Window"
        Me.mnuShow2DGraphingVariablesWindow.CheckOnClick = True
        Me.mnuShow2DGraphingVariablesWindow.Name = "mnuShow2DGraphingVariablesWindow"
        Me.mnuShow2DGraphingVariablesWindow.Text = "&2D Graphing Variables Window"
        Me.mnuShowCriticalValueSearchPlot.CheckOnClick = True
        Me.mnuShowCriticalValueSearchPlot.Checked = True
        Me.mnuShowCriticalValueSearchPlot.Name = "mnuShowCriticalValueSearchPlot"
        Me.mnuShowCriticalValueSearchPlot.Text = "Critical Value Search &Plot"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWelcome, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        Me.mnuWelcome.Name = "mnuWelcome"
        Me.mnuWelcome.Text = "&Welcome Screen"
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStop, Me.tsbReset, Me.tsbUndo, Me.tsbRedo, Me.tsbParList, Me.tsbBuildMode, Me.tsbTankColor, Me.tsComboBoxPath, Me.tsddbFilter})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1000, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.tsbStop.Name = "tsbStop"
        Me.tsbStop.Text = "Stop"
        Me.tsbReset.Name = "tsbReset"
        Me.tsbReset.Text = "Reset"
        Me.tsbUndo.Name = "tsbUndo"
        Me.tsbUndo.Text = "Undo"
        Me.tsbRedo.Name = "tsbRedo"
        Me.tsbRedo.Text = "Redo"
        Me.tsbParList.Name = "tsbParList"
        Me.tsbParList.Text = "Parameters"
        Me.tsbBuildMode.Enabled = False
        Me.tsbBuildMode.Name = "tsbBuildMode"
        Me.tsbBuildMode.Text = "Build"
        Me.tsbTankColor.Name = "tsbTankColor"
        Me.tsbTankColor.Text = "Tank Colour"
        Me.tsComboBoxPath.Name = "tsComboBoxPath"
        Me.tsComboBoxPath.Size = New System.Drawing.Size(300, 25)
        Me.tsddbFilter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMenuFe, Me.tsMenuDmp})
        Me.tsddbFilter.Name = "tsddbFilter"
        Me.tsddbFilter.Text = "Files"
        Me.tsMenuFe.Checked = True
        Me.tsMenuFe.CheckOnClick = True
        Me.tsMenuFe.Name = "tsMenuFe"
        Me.tsMenuFe.Text = "*.fe"
        Me.tsMenuDmp.Checked = True
        Me.tsMenuDmp.CheckOnClick = True
        Me.tsMenuDmp.Name = "tsMenuDmp"
        Me.tsMenuDmp.Text = "*.dmp"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.total_energy_bar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 678)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1000, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.total_energy_bar.Name = "total_energy_bar"
        Me.total_energy_bar.Size = New System.Drawing.Size(200, 16)
        '
        'SplitContainerMain
        '
        Me.SplitContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerMain.Location = New System.Drawing.Point(0, 49)
        Me.SplitContainerMain.Name = "SplitContainerMain"
        Me.SplitContainerMain.Panel1.Controls.Add(Me.TabControlLeft)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.SplitContainerRight)
        Me.SplitContainerMain.Size = New System.Drawing.Size(1000, 629)
        Me.SplitContainerMain.SplitterDistance = 330
        Me.SplitContainerMain.TabIndex = 2
        '
        'TabControlLeft
        '
        Me.TabControlLeft.Controls.Add(Me.tabCommand)
        Me.TabControlLeft.Controls.Add(Me.tabFiles)
        Me.TabControlLeft.Controls.Add(Me.tabPSF)
        Me.TabControlLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlLeft.Name = "TabControlLeft"
        Me.TabControlLeft.SelectedIndex = 0
        Me.TabControlLeft.TabIndex = 0
        '
        'tabCommand
        '
        Me.tabCommand.Controls.Add(Me.lstCommandHistory)
        Me.tabCommand.Controls.Add(Me.tbGapConstant)
        Me.tabCommand.Controls.Add(Me.labGapConstant)
        Me.tabCommand.Controls.Add(Me.cbDoHessianSeek)
        Me.tabCommand.Controls.Add(Me.txtCommand)
        Me.tabCommand.Name = "tabCommand"
        Me.tabCommand.Text = "Command"
        Me.txtCommand.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.TabIndex = 0
        Me.cbDoHessianSeek.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbDoHessianSeek.Name = "cbDoHessianSeek"
        Me.cbDoHessianSeek.Text = "Hessian seek"
        Me.cbDoHessianSeek.TabIndex = 1
        Me.labGapConstant.Dock = System.Windows.Forms.DockStyle.Top
        Me.labGapConstant.Name = "labGapConstant"
        Me.labGapConstant.Text = "gap_constant (string model)"
        Me.tbGapConstant.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbGapConstant.Name = "tbGapConstant"
        Me.tbGapConstant.TabIndex = 2
        Me.lstCommandHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCommandHistory.IntegralHeight = False
        Me.lstCommandHistory.Name = "lstCommandHistory"
        Me.lstCommandHistory.TabIndex = 3
        '
        'tabFiles
        '
        Me.tabFiles.Controls.Add(Me.lvFiles)
        Me.tabFiles.Name = "tabFiles"
        Me.tabFiles.Text = "Files"
        Me.lvFiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFiles.Name = "lvFiles"
        Me.lvFiles.View = System.Windows.Forms.View.List
        '
        'tabPSF
        '
        Me.tabPSF.Controls.Add(Me.listBoxPSFSummary)
        Me.tabPSF.Controls.Add(Me.tbPSFerrorInfo)
        Me.tabPSF.Controls.Add(Me.tbPSFdetails)
        Me.tabPSF.Name = "PSF"
        Me.tabPSF.Text = "PSF"
        Me.tbPSFdetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbPSFdetails.Name = "tbPSFdetails"
        Me.tbPSFdetails.ReadOnly = True
        Me.tbPSFerrorInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tbPSFerrorInfo.Multiline = True
        Me.tbPSFerrorInfo.Name = "tbPSFerrorInfo"
        Me.tbPSFerrorInfo.ReadOnly = True
        Me.tbPSFerrorInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbPSFerrorInfo.Size = New System.Drawing.Size(320, 80)
        Me.listBoxPSFSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listBoxPSFSummary.HorizontalScrollbar = True
        Me.listBoxPSFSummary.IntegralHeight = False
        Me.listBoxPSFSummary.Name = "listBoxPSFSummary"
        '
        'SplitContainerRight
        '
        Me.SplitContainerRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerRight.Name = "SplitContainerRight"
        Me.SplitContainerRight.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainerRight.Panel1.Controls.Add(Me.TabControlRight)
        Me.SplitContainerRight.Panel2.Controls.Add(Me.txtOutput)
        Me.SplitContainerRight.Size = New System.Drawing.Size(666, 629)
        Me.SplitContainerRight.SplitterDistance = 380
        Me.SplitContainerRight.TabIndex = 0
        '
        'TabControlRight
        '
        Me.TabControlRight.Controls.Add(Me.tabGraphics)
        Me.TabControlRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlRight.Name = "TabControlRight"
        Me.TabControlRight.SelectedIndex = 0
        Me.TabControlRight.TabIndex = 0
        Me.tabGraphics.Controls.Add(Me.labGraphics)
        Me.tabGraphics.Name = "tabGraphics"
        Me.tabGraphics.Text = "Graphics"
        Me.labGraphics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.labGraphics.Name = "labGraphics"
        Me.labGraphics.Text = "No graphics window: the engine runs without a screen display."
        Me.labGraphics.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtOutput
        '
        Me.txtOutput.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOutput.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtOutput.MaxLength = 0
        Me.txtOutput.Multiline = True
        Me.txtOutput.Name = "txtOutput"
        Me.txtOutput.ReadOnly = True
        Me.txtOutput.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtOutput.WordWrap = False
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.Filter = "Surface Evolver files (*.fe;*.dmp)|*.fe;*.dmp|All files (*.*)|*.*"
        '
        'tmrOutput
        '
        Me.tmrOutput.Interval = 50
        '
        'frmSEInterface
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.SplitContainerMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmSEInterface"
        Me.Text = "SE-FIT"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        Me.SplitContainerMain.ResumeLayout(False)
        Me.TabControlLeft.ResumeLayout(False)
        Me.tabCommand.ResumeLayout(False)
        Me.tabCommand.PerformLayout()
        Me.tabFiles.ResumeLayout(False)
        Me.tabPSF.ResumeLayout(False)
        Me.tabPSF.PerformLayout()
        Me.SplitContainerRight.Panel1.ResumeLayout(False)
        Me.SplitContainerRight.Panel2.ResumeLayout(False)
        Me.SplitContainerRight.Panel2.PerformLayout()
        Me.SplitContainerRight.ResumeLayout(False)
        Me.TabControlRight.ResumeLayout(False)
        Me.tabGraphics.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadCommands As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImportSTL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPreProcessing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConstraintSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBatchScript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCsvConvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPostScriptSaving As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVertOnSpecPlane As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupState As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConvRunSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConvRunAdvSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParIncRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScatterPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAnimation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGraphics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOGLBackColor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClipView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSliceView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuControlPanel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTotalEnergy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowGraphingVariablesWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShow2DGraphingVariablesWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowCriticalValueSearchPlot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWelcome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbStop As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbUndo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbRedo As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbParList As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbBuildMode As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbTankColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsComboBoxPath As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tsddbFilter As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsMenuFe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsMenuDmp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents total_energy_bar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents SplitContainerMain As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControlLeft As System.Windows.Forms.TabControl
    Friend WithEvents tabCommand As System.Windows.Forms.TabPage
    Friend WithEvents lstCommandHistory As System.Windows.Forms.ListBox
    Friend WithEvents tbGapConstant As System.Windows.Forms.TextBox
    Friend WithEvents labGapConstant As System.Windows.Forms.Label
    Friend WithEvents cbDoHessianSeek As System.Windows.Forms.CheckBox
    Friend WithEvents txtCommand As System.Windows.Forms.TextBox
    Friend WithEvents tabFiles As System.Windows.Forms.TabPage
    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents tabPSF As System.Windows.Forms.TabPage
    Friend WithEvents listBoxPSFSummary As System.Windows.Forms.ListBox
    Friend WithEvents tbPSFerrorInfo As System.Windows.Forms.TextBox
    Friend WithEvents tbPSFdetails As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainerRight As System.Windows.Forms.SplitContainer
    Friend WithEvents TabControlRight As System.Windows.Forms.TabControl
    Friend WithEvents tabGraphics As System.Windows.Forms.TabPage
    Friend WithEvents labGraphics As System.Windows.Forms.Label
    Friend WithEvents txtOutput As System.Windows.Forms.TextBox
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tmrOutput As System.Windows.Forms.Timer
End Class
