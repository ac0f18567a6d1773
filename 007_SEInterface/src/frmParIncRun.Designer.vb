Partial Class frmParIncRun
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParIncRun))
        Me.btnSweepRun = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ttSweepRunSetup = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbDumpAll = New System.Windows.Forms.CheckBox()
        Me.cbQuant1 = New System.Windows.Forms.CheckBox()
        Me.cbGeneralOutput = New System.Windows.Forms.CheckBox()
        Me.cbMaxX = New System.Windows.Forms.CheckBox()
        Me.cbPNGSaving = New System.Windows.Forms.CheckBox()
        Me.btnParValGet = New System.Windows.Forms.Button()
        Me.cbXMaxOnConstraint = New System.Windows.Forms.CheckBox()
        Me.cbYMaxOnConstraint = New System.Windows.Forms.CheckBox()
        Me.cbZMaxOnConstraint = New System.Windows.Forms.CheckBox()
        Me.cbXMinOnConstraint = New System.Windows.Forms.CheckBox()
        Me.cbYMinOnConstraint = New System.Windows.Forms.CheckBox()
        Me.cbZMinOnConstraint = New System.Windows.Forms.CheckBox()
        Me.cbDXOnConstraint = New System.Windows.Forms.CheckBox()
        Me.cbDYOnConstraint = New System.Windows.Forms.CheckBox()
        Me.cbDZOnConstraint = New System.Windows.Forms.CheckBox()
        Me.dlgOpenFileParInc = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnBPFineConvSet = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbIniFileUpdate = New System.Windows.Forms.CheckBox()
        Me.cbControlParNegLegal = New System.Windows.Forms.CheckBox()
        Me.cbRestart = New System.Windows.Forms.CheckBox()
        Me.nudInterruptDelay = New System.Windows.Forms.NumericUpDown()
        Me.nudTEGUF = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cbSpecialScriptFile = New System.Windows.Forms.CheckBox()
        Me.txbSpecialScriptFile = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txbUserInfo = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txbFolderName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbVolConst = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbDZOnConstraint = New System.Windows.Forms.TextBox()
        Me.tbDYOnConstraint = New System.Windows.Forms.TextBox()
        Me.tbDXOnConstraint = New System.Windows.Forms.TextBox()
        Me.tbZMinOnConstraint = New System.Windows.Forms.TextBox()
        Me.tbYMinOnConstraint = New System.Windows.Forms.TextBox()
        Me.tbXMinOnConstraint = New System.Windows.Forms.TextBox()
        Me.tbZMaxOnConstraint = New System.Windows.Forms.TextBox()
        Me.tbYMaxOnConstraint = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbXMaxOnConstraint = New System.Windows.Forms.TextBox()
        Me.cbEquation3 = New System.Windows.Forms.CheckBox()
        Me.tbEquation3 = New System.Windows.Forms.TextBox()
        Me.cbEquation2 = New System.Windows.Forms.CheckBox()
        Me.tbEquation2 = New System.Windows.Forms.TextBox()
        Me.cbEquation1 = New System.Windows.Forms.CheckBox()
        Me.tbEquation1 = New System.Windows.Forms.TextBox()
        Me.cbDimZ = New System.Windows.Forms.CheckBox()
        Me.cbDimY = New System.Windows.Forms.CheckBox()
        Me.cbDimX = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbTotalEnergy = New System.Windows.Forms.CheckBox()
        Me.cbPressure = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbMinZ = New System.Windows.Forms.CheckBox()
        Me.cbWallArea = New System.Windows.Forms.CheckBox()
        Me.cbMaxZ = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbMinY = New System.Windows.Forms.CheckBox()
        Me.cbFreeSurfaceArea = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbMaxY = New System.Windows.Forms.CheckBox()
        Me.cbMinX = New System.Windows.Forms.CheckBox()
        Me.cbQuant15 = New System.Windows.Forms.CheckBox()
        Me.cbQuant14 = New System.Windows.Forms.CheckBox()
        Me.cbQuant13 = New System.Windows.Forms.CheckBox()
        Me.tbQuant11 = New System.Windows.Forms.TextBox()
        Me.cbQuant12 = New System.Windows.Forms.CheckBox()
        Me.cbQuant11 = New System.Windows.Forms.CheckBox()
        Me.tbQuant15 = New System.Windows.Forms.TextBox()
        Me.tbQuant12 = New System.Windows.Forms.TextBox()
        Me.tbQuant14 = New System.Windows.Forms.TextBox()
        Me.tbQuant13 = New System.Windows.Forms.TextBox()
        Me.cbQuant10 = New System.Windows.Forms.CheckBox()
        Me.cbQuant9 = New System.Windows.Forms.CheckBox()
        Me.cbQuant8 = New System.Windows.Forms.CheckBox()
        Me.tbQuant6 = New System.Windows.Forms.TextBox()
        Me.cbQuant7 = New System.Windows.Forms.CheckBox()
        Me.cbQuant6 = New System.Windows.Forms.CheckBox()
        Me.tbQuant10 = New System.Windows.Forms.TextBox()
        Me.tbQuant7 = New System.Windows.Forms.TextBox()
        Me.tbQuant9 = New System.Windows.Forms.TextBox()
        Me.tbQuant8 = New System.Windows.Forms.TextBox()
        Me.cbQuant5 = New System.Windows.Forms.CheckBox()
        Me.cbQuant4 = New System.Windows.Forms.CheckBox()
        Me.cbQuant3 = New System.Windows.Forms.CheckBox()
        Me.tbQuant1 = New System.Windows.Forms.TextBox()
        Me.cbQuant2 = New System.Windows.Forms.CheckBox()
        Me.tbQuant5 = New System.Windows.Forms.TextBox()
        Me.tbQuant2 = New System.Windows.Forms.TextBox()
        Me.tbQuant4 = New System.Windows.Forms.TextBox()
        Me.tbQuant3 = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cbStlExp = New System.Windows.Forms.CheckBox()
        Me.btnUserDefPostProcess = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txbFolderPrefix = New System.Windows.Forms.TextBox()
        Me.ofdSpecialScriptFile = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tcPSFtype = New System.Windows.Forms.TabControl()
        Me.ParameterSweeping = New System.Windows.Forms.TabPage()
        Me.cbPSFfemode = New System.Windows.Forms.CheckBox()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.CriticalValueSearching = New System.Windows.Forms.TabPage()
        Me.lbAlert = New System.Windows.Forms.Label()
        Me.lbControl = New System.Windows.Forms.ListBox()
        Me.lbVariable = New System.Windows.Forms.ListBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cc15 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc14 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc13 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc12 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc11 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc10 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc9 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc8 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc7 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc6 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc5 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc4 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc3 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc2 = New SE_Interface.ParameterSweepCustomControl()
        Me.cc1 = New SE_Interface.ParameterSweepCustomControl()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.tbScriptFile = New System.Windows.Forms.TextBox()
        Me.tbTransformExpr = New System.Windows.Forms.TextBox()
        Me.CasesToUseGroup = New System.Windows.Forms.GroupBox()
        Me.rbCriticalCases = New System.Windows.Forms.RadioButton()
        Me.rbAllButUnstableCases = New System.Windows.Forms.RadioButton()
        Me.rbAllCases = New System.Windows.Forms.RadioButton()
        Me.cbScript = New System.Windows.Forms.CheckBox()
        Me.lbFPS = New System.Windows.Forms.Label()
        Me.nudFPS = New System.Windows.Forms.NumericUpDown()
        Me.cbTransView = New System.Windows.Forms.CheckBox()
        Me.cbDisplayFilenames = New System.Windows.Forms.CheckBox()
        Me.cbApplyNewView = New System.Windows.Forms.CheckBox()
        Me.cbLoadOldSettings = New System.Windows.Forms.CheckBox()
        Me.cbRoughenMesh = New System.Windows.Forms.CheckBox()
        Me.cbUserDefScript = New System.Windows.Forms.CheckBox()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudInterruptDelay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTEGUF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tcPSFtype.SuspendLayout()
        Me.ParameterSweeping.SuspendLayout()
        Me.CriticalValueSearching.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.CasesToUseGroup.SuspendLayout()
        CType(Me.nudFPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSweepRun
        '
        Me.btnSweepRun.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSweepRun.Enabled = False
        Me.btnSweepRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSweepRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSweepRun.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSweepRun.Location = New System.Drawing.Point(660, 611)
        Me.btnSweepRun.Name = "btnSweepRun"
        Me.btnSweepRun.Size = New System.Drawing.Size(75, 22)
        Me.btnSweepRun.TabIndex = 5
        Me.btnSweepRun.Text = "Run"
        Me.btnSweepRun.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Location = New System.Drawing.Point(741, 611)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 22)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'cbDumpAll
        '
        Me.cbDumpAll.AutoSize = True
        Me.cbDumpAll.Checked = True
        Me.cbDumpAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDumpAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDumpAll.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDumpAll.Location = New System.Drawing.Point(210, 161)
        Me.cbDumpAll.Name = "cbDumpAll"
        Me.cbDumpAll.Size = New System.Drawing.Size(183, 17)
        Me.cbDumpAll.TabIndex = 209
        Me.cbDumpAll.Text = "Dump intermediate surfaces"
        Me.ttSweepRunSetup.SetToolTip(Me.cbDumpAll, "Select parameters to produce a unique dump filename")
        Me.cbDumpAll.UseVisualStyleBackColor = True
        Me.cbDumpAll.Visible = False
        '
        'cbQuant1
        '
        Me.cbQuant1.AutoSize = True
        Me.cbQuant1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant1.Location = New System.Drawing.Point(9, 347)
        Me.cbQuant1.Name = "cbQuant1"
        Me.cbQuant1.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant1.TabIndex = 3
        Me.ttSweepRunSetup.SetToolTip(Me.cbQuant1, "Select parameters to produce a unique dump filename")
        Me.cbQuant1.UseVisualStyleBackColor = True
        '
        'cbGeneralOutput
        '
        Me.cbGeneralOutput.AutoSize = True
        Me.cbGeneralOutput.Checked = True
        Me.cbGeneralOutput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbGeneralOutput.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbGeneralOutput.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbGeneralOutput.Location = New System.Drawing.Point(17, 184)
        Me.cbGeneralOutput.Name = "cbGeneralOutput"
        Me.cbGeneralOutput.Size = New System.Drawing.Size(240, 17)
        Me.cbGeneralOutput.TabIndex = 211
        Me.cbGeneralOutput.Text = "Save results to the general output file"
        Me.ttSweepRunSetup.SetToolTip(Me.cbGeneralOutput, "Select parameters to produce a unique dump filename")
        Me.cbGeneralOutput.UseVisualStyleBackColor = True
        '
        'cbMaxX
        '
        Me.cbMaxX.AutoSize = True
        Me.cbMaxX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMaxX.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbMaxX.Location = New System.Drawing.Point(43, 62)
        Me.cbMaxX.Name = "cbMaxX"
        Me.cbMaxX.Size = New System.Drawing.Size(64, 17)
        Me.cbMaxX.TabIndex = 61
        Me.cbMaxX.Text = "overall"
        Me.ttSweepRunSetup.SetToolTip(Me.cbMaxX, "Select parameters to produce a unique dump filename")
        Me.cbMaxX.UseVisualStyleBackColor = True
        '
        'cbPNGSaving
        '
        Me.cbPNGSaving.AutoSize = True
        Me.cbPNGSaving.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPNGSaving.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbPNGSaving.Location = New System.Drawing.Point(17, 19)
        Me.cbPNGSaving.Name = "cbPNGSaving"
        Me.cbPNGSaving.Size = New System.Drawing.Size(326, 17)
        Me.cbPNGSaving.TabIndex = 219
        Me.cbPNGSaving.Text = "Perform post-processing to create images/animations"
        Me.ttSweepRunSetup.SetToolTip(Me.cbPNGSaving, "Select parameters to produce a unique dump filename")
        Me.cbPNGSaving.UseVisualStyleBackColor = True
        '
        'btnParValGet
        '
        Me.btnParValGet.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btnParValGet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnParValGet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnParValGet.ForeColor = System.Drawing.Color.RoyalBlue
        Me.btnParValGet.Location = New System.Drawing.Point(275, 176)
        Me.btnParValGet.Name = "btnParValGet"
        Me.btnParValGet.Size = New System.Drawing.Size(60, 20)
        Me.btnParValGet.TabIndex = 210
        Me.btnParValGet.Text = "Value"
        Me.ttSweepRunSetup.SetToolTip(Me.btnParValGet, "Restore values from the original FE file")
        Me.btnParValGet.UseVisualStyleBackColor = False
        '
        'cbXMaxOnConstraint
        '
        Me.cbXMaxOnConstraint.AutoSize = True
        Me.cbXMaxOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbXMaxOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbXMaxOnConstraint.Location = New System.Drawing.Point(119, 62)
        Me.cbXMaxOnConstraint.Name = "cbXMaxOnConstraint"
        Me.cbXMaxOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbXMaxOnConstraint.TabIndex = 101
        Me.cbXMaxOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbXMaxOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbXMaxOnConstraint.UseVisualStyleBackColor = True
        '
        'cbYMaxOnConstraint
        '
        Me.cbYMaxOnConstraint.AutoSize = True
        Me.cbYMaxOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbYMaxOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbYMaxOnConstraint.Location = New System.Drawing.Point(119, 84)
        Me.cbYMaxOnConstraint.Name = "cbYMaxOnConstraint"
        Me.cbYMaxOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbYMaxOnConstraint.TabIndex = 102
        Me.cbYMaxOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbYMaxOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbYMaxOnConstraint.UseVisualStyleBackColor = True
        '
        'cbZMaxOnConstraint
        '
        Me.cbZMaxOnConstraint.AutoSize = True
        Me.cbZMaxOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbZMaxOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbZMaxOnConstraint.Location = New System.Drawing.Point(119, 106)
        Me.cbZMaxOnConstraint.Name = "cbZMaxOnConstraint"
        Me.cbZMaxOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbZMaxOnConstraint.TabIndex = 103
        Me.cbZMaxOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbZMaxOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbZMaxOnConstraint.UseVisualStyleBackColor = True
        '
        'cbXMinOnConstraint
        '
        Me.cbXMinOnConstraint.AutoSize = True
        Me.cbXMinOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbXMinOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbXMinOnConstraint.Location = New System.Drawing.Point(119, 139)
        Me.cbXMinOnConstraint.Name = "cbXMinOnConstraint"
        Me.cbXMinOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbXMinOnConstraint.TabIndex = 104
        Me.cbXMinOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbXMinOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbXMinOnConstraint.UseVisualStyleBackColor = True
        '
        'cbYMinOnConstraint
        '
        Me.cbYMinOnConstraint.AutoSize = True
        Me.cbYMinOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbYMinOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbYMinOnConstraint.Location = New System.Drawing.Point(119, 161)
        Me.cbYMinOnConstraint.Name = "cbYMinOnConstraint"
        Me.cbYMinOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbYMinOnConstraint.TabIndex = 105
        Me.cbYMinOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbYMinOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbYMinOnConstraint.UseVisualStyleBackColor = True
        '
        'cbZMinOnConstraint
        '
        Me.cbZMinOnConstraint.AutoSize = True
        Me.cbZMinOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbZMinOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbZMinOnConstraint.Location = New System.Drawing.Point(119, 184)
        Me.cbZMinOnConstraint.Name = "cbZMinOnConstraint"
        Me.cbZMinOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbZMinOnConstraint.TabIndex = 106
        Me.cbZMinOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbZMinOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbZMinOnConstraint.UseVisualStyleBackColor = True
        '
        'cbDXOnConstraint
        '
        Me.cbDXOnConstraint.AutoSize = True
        Me.cbDXOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDXOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbDXOnConstraint.Location = New System.Drawing.Point(119, 222)
        Me.cbDXOnConstraint.Name = "cbDXOnConstraint"
        Me.cbDXOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbDXOnConstraint.TabIndex = 107
        Me.cbDXOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbDXOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbDXOnConstraint.UseVisualStyleBackColor = True
        '
        'cbDYOnConstraint
        '
        Me.cbDYOnConstraint.AutoSize = True
        Me.cbDYOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDYOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbDYOnConstraint.Location = New System.Drawing.Point(119, 244)
        Me.cbDYOnConstraint.Name = "cbDYOnConstraint"
        Me.cbDYOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbDYOnConstraint.TabIndex = 108
        Me.cbDYOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbDYOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbDYOnConstraint.UseVisualStyleBackColor = True
        '
        'cbDZOnConstraint
        '
        Me.cbDZOnConstraint.AutoSize = True
        Me.cbDZOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDZOnConstraint.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbDZOnConstraint.Location = New System.Drawing.Point(119, 264)
        Me.cbDZOnConstraint.Name = "cbDZOnConstraint"
        Me.cbDZOnConstraint.Size = New System.Drawing.Size(114, 17)
        Me.cbDZOnConstraint.TabIndex = 109
        Me.cbDZOnConstraint.Text = "on constraints :"
        Me.ttSweepRunSetup.SetToolTip(Me.cbDZOnConstraint, "Select parameters to produce a unique dump filename")
        Me.cbDZOnConstraint.UseVisualStyleBackColor = True
        '
        'dlgOpenFileParInc
        '
        Me.dlgOpenFileParInc.Filter = ".txt files|*.txt|.cmd files|*.cmd|All files|*.*"""
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(822, 611)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 22)
        Me.btnHelp.TabIndex = 67
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnBPFineConvSet
        '
        Me.btnBPFineConvSet.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnBPFineConvSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBPFineConvSet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBPFineConvSet.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBPFineConvSet.Location = New System.Drawing.Point(210, 14)
        Me.btnBPFineConvSet.Name = "btnBPFineConvSet"
        Me.btnBPFineConvSet.Size = New System.Drawing.Size(72, 22)
        Me.btnBPFineConvSet.TabIndex = 72
        Me.btnBPFineConvSet.Text = "Settings"
        Me.btnBPFineConvSet.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbIniFileUpdate)
        Me.GroupBox3.Controls.Add(Me.cbControlParNegLegal)
        Me.GroupBox3.Controls.Add(Me.cbRestart)
        Me.GroupBox3.Controls.Add(Me.nudInterruptDelay)
        Me.GroupBox3.Controls.Add(Me.nudTEGUF)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox3.Location = New System.Drawing.Point(12, 475)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(500, 135)
        Me.GroupBox3.TabIndex = 77
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "2. Runtime/Convergence Setup"
        '
        'cbIniFileUpdate
        '
        Me.cbIniFileUpdate.AutoSize = True
        Me.cbIniFileUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbIniFileUpdate.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbIniFileUpdate.Location = New System.Drawing.Point(17, 47)
        Me.cbIniFileUpdate.Name = "cbIniFileUpdate"
        Me.cbIniFileUpdate.Size = New System.Drawing.Size(202, 17)
        Me.cbIniFileUpdate.TabIndex = 220
        Me.cbIniFileUpdate.Text = "Continuous update to initial file"
        Me.cbIniFileUpdate.UseVisualStyleBackColor = True
        '
        'cbControlParNegLegal
        '
        Me.cbControlParNegLegal.AutoSize = True
        Me.cbControlParNegLegal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbControlParNegLegal.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbControlParNegLegal.Location = New System.Drawing.Point(17, 25)
        Me.cbControlParNegLegal.Name = "cbControlParNegLegal"
        Me.cbControlParNegLegal.Size = New System.Drawing.Size(236, 17)
        Me.cbControlParNegLegal.TabIndex = 218
        Me.cbControlParNegLegal.Text = "Allow negative control variable value"
        Me.cbControlParNegLegal.UseVisualStyleBackColor = True
        '
        'cbRestart
        '
        Me.cbRestart.AutoSize = True
        Me.cbRestart.Checked = True
        Me.cbRestart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRestart.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbRestart.Location = New System.Drawing.Point(17, 69)
        Me.cbRestart.Name = "cbRestart"
        Me.cbRestart.Size = New System.Drawing.Size(208, 17)
        Me.cbRestart.TabIndex = 219
        Me.cbRestart.Text = "Change Interrupt Delay (0-1000)"
        Me.cbRestart.UseVisualStyleBackColor = True
        '
        'nudInterruptDelay
        '
        Me.nudInterruptDelay.Location = New System.Drawing.Point(359, 69)
        Me.nudInterruptDelay.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudInterruptDelay.Name = "nudInterruptDelay"
        Me.nudInterruptDelay.Size = New System.Drawing.Size(68, 20)
        Me.nudInterruptDelay.TabIndex = 218
        '
        'nudTEGUF
        '
        Me.nudTEGUF.Location = New System.Drawing.Point(358, 98)
        Me.nudTEGUF.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudTEGUF.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTEGUF.Name = "nudTEGUF"
        Me.nudTEGUF.Size = New System.Drawing.Size(68, 20)
        Me.nudTEGUF.TabIndex = 216
        Me.nudTEGUF.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label25.Location = New System.Drawing.Point(15, 100)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(311, 13)
        Me.Label25.TabIndex = 215
        Me.Label25.Text = "Total energy graph update frequency: 1/(1 to 10,000)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cbSpecialScriptFile
        '
        Me.cbSpecialScriptFile.AutoSize = True
        Me.cbSpecialScriptFile.Enabled = False
        Me.cbSpecialScriptFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSpecialScriptFile.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbSpecialScriptFile.Location = New System.Drawing.Point(36, 678)
        Me.cbSpecialScriptFile.Name = "cbSpecialScriptFile"
        Me.cbSpecialScriptFile.Size = New System.Drawing.Size(124, 17)
        Me.cbSpecialScriptFile.TabIndex = 82
        Me.cbSpecialScriptFile.Text = "Special script file"
        Me.cbSpecialScriptFile.UseVisualStyleBackColor = True
        Me.cbSpecialScriptFile.Visible = False
        '
        'txbSpecialScriptFile
        '
        Me.txbSpecialScriptFile.BackColor = System.Drawing.Color.White
        Me.txbSpecialScriptFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbSpecialScriptFile.Enabled = False
        Me.txbSpecialScriptFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbSpecialScriptFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txbSpecialScriptFile.Location = New System.Drawing.Point(178, 677)
        Me.txbSpecialScriptFile.Name = "txbSpecialScriptFile"
        Me.txbSpecialScriptFile.Size = New System.Drawing.Size(96, 20)
        Me.txbSpecialScriptFile.TabIndex = 81
        Me.txbSpecialScriptFile.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label15.Location = New System.Drawing.Point(13, 116)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 13)
        Me.Label15.TabIndex = 214
        Me.Label15.Text = "Output Remark"
        '
        'txbUserInfo
        '
        Me.txbUserInfo.BackColor = System.Drawing.Color.White
        Me.txbUserInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbUserInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbUserInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txbUserInfo.Location = New System.Drawing.Point(15, 134)
        Me.txbUserInfo.Name = "txbUserInfo"
        Me.txbUserInfo.Size = New System.Drawing.Size(350, 20)
        Me.txbUserInfo.TabIndex = 213
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(46, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(0, 13)
        Me.Label14.TabIndex = 212
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label10.Location = New System.Drawing.Point(46, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 13)
        Me.Label10.TabIndex = 210
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label9.Location = New System.Drawing.Point(13, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(172, 13)
        Me.Label9.TabIndex = 208
        Me.Label9.Text = "Folder name prefix (optional) "
        '
        'txbFolderName
        '
        Me.txbFolderName.BackColor = System.Drawing.Color.White
        Me.txbFolderName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbFolderName.Enabled = False
        Me.txbFolderName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbFolderName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txbFolderName.Location = New System.Drawing.Point(15, 86)
        Me.txbFolderName.Name = "txbFolderName"
        Me.txbFolderName.Size = New System.Drawing.Size(350, 20)
        Me.txbFolderName.TabIndex = 207
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(80, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Name"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.cbVolConst)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.tbDZOnConstraint)
        Me.Panel2.Controls.Add(Me.tbDYOnConstraint)
        Me.Panel2.Controls.Add(Me.tbDXOnConstraint)
        Me.Panel2.Controls.Add(Me.tbZMinOnConstraint)
        Me.Panel2.Controls.Add(Me.tbYMinOnConstraint)
        Me.Panel2.Controls.Add(Me.tbXMinOnConstraint)
        Me.Panel2.Controls.Add(Me.tbZMaxOnConstraint)
        Me.Panel2.Controls.Add(Me.tbYMaxOnConstraint)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.tbXMaxOnConstraint)
        Me.Panel2.Controls.Add(Me.cbDZOnConstraint)
        Me.Panel2.Controls.Add(Me.cbDYOnConstraint)
        Me.Panel2.Controls.Add(Me.cbDXOnConstraint)
        Me.Panel2.Controls.Add(Me.cbZMinOnConstraint)
        Me.Panel2.Controls.Add(Me.cbYMinOnConstraint)
        Me.Panel2.Controls.Add(Me.cbXMinOnConstraint)
        Me.Panel2.Controls.Add(Me.cbZMaxOnConstraint)
        Me.Panel2.Controls.Add(Me.cbYMaxOnConstraint)
        Me.Panel2.Controls.Add(Me.cbXMaxOnConstraint)
        Me.Panel2.Controls.Add(Me.cbEquation3)
        Me.Panel2.Controls.Add(Me.tbEquation3)
        Me.Panel2.Controls.Add(Me.cbEquation2)
        Me.Panel2.Controls.Add(Me.tbEquation2)
        Me.Panel2.Controls.Add(Me.cbEquation1)
        Me.Panel2.Controls.Add(Me.tbEquation1)
        Me.Panel2.Controls.Add(Me.cbDimZ)
        Me.Panel2.Controls.Add(Me.cbDimY)
        Me.Panel2.Controls.Add(Me.cbDimX)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.cbTotalEnergy)
        Me.Panel2.Controls.Add(Me.cbPressure)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.cbMinZ)
        Me.Panel2.Controls.Add(Me.cbWallArea)
        Me.Panel2.Controls.Add(Me.cbMaxZ)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.cbMinY)
        Me.Panel2.Controls.Add(Me.cbFreeSurfaceArea)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cbMaxY)
        Me.Panel2.Controls.Add(Me.cbMinX)
        Me.Panel2.Controls.Add(Me.cbMaxX)
        Me.Panel2.Controls.Add(Me.cbQuant15)
        Me.Panel2.Controls.Add(Me.cbQuant14)
        Me.Panel2.Controls.Add(Me.cbQuant13)
        Me.Panel2.Controls.Add(Me.tbQuant11)
        Me.Panel2.Controls.Add(Me.cbQuant12)
        Me.Panel2.Controls.Add(Me.cbQuant11)
        Me.Panel2.Controls.Add(Me.tbQuant15)
        Me.Panel2.Controls.Add(Me.tbQuant12)
        Me.Panel2.Controls.Add(Me.tbQuant14)
        Me.Panel2.Controls.Add(Me.tbQuant13)
        Me.Panel2.Controls.Add(Me.cbQuant10)
        Me.Panel2.Controls.Add(Me.cbQuant9)
        Me.Panel2.Controls.Add(Me.cbQuant8)
        Me.Panel2.Controls.Add(Me.tbQuant6)
        Me.Panel2.Controls.Add(Me.cbQuant7)
        Me.Panel2.Controls.Add(Me.cbQuant6)
        Me.Panel2.Controls.Add(Me.tbQuant10)
        Me.Panel2.Controls.Add(Me.tbQuant7)
        Me.Panel2.Controls.Add(Me.tbQuant9)
        Me.Panel2.Controls.Add(Me.tbQuant8)
        Me.Panel2.Controls.Add(Me.cbQuant5)
        Me.Panel2.Controls.Add(Me.cbQuant4)
        Me.Panel2.Controls.Add(Me.cbQuant3)
        Me.Panel2.Controls.Add(Me.tbQuant1)
        Me.Panel2.Controls.Add(Me.cbQuant2)
        Me.Panel2.Controls.Add(Me.cbQuant1)
        Me.Panel2.Controls.Add(Me.tbQuant5)
        Me.Panel2.Controls.Add(Me.tbQuant2)
        Me.Panel2.Controls.Add(Me.tbQuant4)
        Me.Panel2.Controls.Add(Me.tbQuant3)
        Me.Panel2.Location = New System.Drawing.Point(6, 11)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(476, 210)
        Me.Panel2.TabIndex = 80
        '
        'cbVolConst
        '
        Me.cbVolConst.AutoSize = True
        Me.cbVolConst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVolConst.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbVolConst.Location = New System.Drawing.Point(324, 8)
        Me.cbVolConst.Name = "cbVolConst"
        Me.cbVolConst.Size = New System.Drawing.Size(15, 14)
        Me.cbVolConst.TabIndex = 131
        Me.cbVolConst.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label29.Location = New System.Drawing.Point(340, 8)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(56, 13)
        Me.Label29.TabIndex = 132
        Me.Label29.Text = "Volconst"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label28.Location = New System.Drawing.Point(16, 291)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(37, 13)
        Me.Label28.TabIndex = 130
        Me.Label28.Text = "MISC"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(16, 331)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 13)
        Me.Label23.TabIndex = 129
        Me.Label23.Text = "Quantities"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label20.Location = New System.Drawing.Point(12, 267)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 128
        Me.Label20.Text = "z"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label21.Location = New System.Drawing.Point(12, 245)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 127
        Me.Label21.Text = "y"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label22.Location = New System.Drawing.Point(12, 223)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 126
        Me.Label22.Text = "x"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label16.Location = New System.Drawing.Point(12, 185)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 125
        Me.Label16.Text = "z"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label17.Location = New System.Drawing.Point(12, 163)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 124
        Me.Label17.Text = "y"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label19.Location = New System.Drawing.Point(12, 141)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 123
        Me.Label19.Text = "x"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label8.Location = New System.Drawing.Point(12, 107)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 122
        Me.Label8.Text = "z"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label6.Location = New System.Drawing.Point(12, 85)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 121
        Me.Label6.Text = "y"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label4.Location = New System.Drawing.Point(12, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "x"
        '
        'tbDZOnConstraint
        '
        Me.tbDZOnConstraint.AcceptsReturn = True
        Me.tbDZOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbDZOnConstraint.Location = New System.Drawing.Point(245, 264)
        Me.tbDZOnConstraint.Name = "tbDZOnConstraint"
        Me.tbDZOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbDZOnConstraint.TabIndex = 119
        '
        'tbDYOnConstraint
        '
        Me.tbDYOnConstraint.AcceptsReturn = True
        Me.tbDYOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbDYOnConstraint.Location = New System.Drawing.Point(245, 242)
        Me.tbDYOnConstraint.Name = "tbDYOnConstraint"
        Me.tbDYOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbDYOnConstraint.TabIndex = 118
        '
        'tbDXOnConstraint
        '
        Me.tbDXOnConstraint.AcceptsReturn = True
        Me.tbDXOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbDXOnConstraint.Location = New System.Drawing.Point(245, 220)
        Me.tbDXOnConstraint.Name = "tbDXOnConstraint"
        Me.tbDXOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbDXOnConstraint.TabIndex = 117
        '
        'tbZMinOnConstraint
        '
        Me.tbZMinOnConstraint.AcceptsReturn = True
        Me.tbZMinOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbZMinOnConstraint.Location = New System.Drawing.Point(245, 182)
        Me.tbZMinOnConstraint.Name = "tbZMinOnConstraint"
        Me.tbZMinOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbZMinOnConstraint.TabIndex = 116
        '
        'tbYMinOnConstraint
        '
        Me.tbYMinOnConstraint.AcceptsReturn = True
        Me.tbYMinOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbYMinOnConstraint.Location = New System.Drawing.Point(245, 160)
        Me.tbYMinOnConstraint.Name = "tbYMinOnConstraint"
        Me.tbYMinOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbYMinOnConstraint.TabIndex = 115
        '
        'tbXMinOnConstraint
        '
        Me.tbXMinOnConstraint.AcceptsReturn = True
        Me.tbXMinOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbXMinOnConstraint.Location = New System.Drawing.Point(245, 138)
        Me.tbXMinOnConstraint.Name = "tbXMinOnConstraint"
        Me.tbXMinOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbXMinOnConstraint.TabIndex = 114
        '
        'tbZMaxOnConstraint
        '
        Me.tbZMaxOnConstraint.AcceptsReturn = True
        Me.tbZMaxOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbZMaxOnConstraint.Location = New System.Drawing.Point(245, 104)
        Me.tbZMaxOnConstraint.Name = "tbZMaxOnConstraint"
        Me.tbZMaxOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbZMaxOnConstraint.TabIndex = 113
        '
        'tbYMaxOnConstraint
        '
        Me.tbYMaxOnConstraint.AcceptsReturn = True
        Me.tbYMaxOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbYMaxOnConstraint.Location = New System.Drawing.Point(245, 82)
        Me.tbYMaxOnConstraint.Name = "tbYMaxOnConstraint"
        Me.tbYMaxOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbYMaxOnConstraint.TabIndex = 112
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(32, 206)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 111
        Me.Label1.Text = "Maximum - Minimum"
        '
        'tbXMaxOnConstraint
        '
        Me.tbXMaxOnConstraint.AcceptsReturn = True
        Me.tbXMaxOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbXMaxOnConstraint.Location = New System.Drawing.Point(245, 60)
        Me.tbXMaxOnConstraint.Name = "tbXMaxOnConstraint"
        Me.tbXMaxOnConstraint.Size = New System.Drawing.Size(170, 20)
        Me.tbXMaxOnConstraint.TabIndex = 110
        '
        'cbEquation3
        '
        Me.cbEquation3.AutoSize = True
        Me.cbEquation3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEquation3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbEquation3.Location = New System.Drawing.Point(302, 308)
        Me.cbEquation3.Name = "cbEquation3"
        Me.cbEquation3.Size = New System.Drawing.Size(15, 14)
        Me.cbEquation3.TabIndex = 99
        Me.cbEquation3.UseVisualStyleBackColor = True
        Me.cbEquation3.Visible = False
        '
        'tbEquation3
        '
        Me.tbEquation3.AcceptsReturn = True
        Me.tbEquation3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbEquation3.Location = New System.Drawing.Point(323, 306)
        Me.tbEquation3.Name = "tbEquation3"
        Me.tbEquation3.Size = New System.Drawing.Size(120, 20)
        Me.tbEquation3.TabIndex = 100
        Me.tbEquation3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbEquation3.Visible = False
        '
        'cbEquation2
        '
        Me.cbEquation2.AutoSize = True
        Me.cbEquation2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEquation2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbEquation2.Location = New System.Drawing.Point(155, 309)
        Me.cbEquation2.Name = "cbEquation2"
        Me.cbEquation2.Size = New System.Drawing.Size(15, 14)
        Me.cbEquation2.TabIndex = 97
        Me.cbEquation2.UseVisualStyleBackColor = True
        Me.cbEquation2.Visible = False
        '
        'tbEquation2
        '
        Me.tbEquation2.AcceptsReturn = True
        Me.tbEquation2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbEquation2.Location = New System.Drawing.Point(176, 306)
        Me.tbEquation2.Name = "tbEquation2"
        Me.tbEquation2.Size = New System.Drawing.Size(120, 20)
        Me.tbEquation2.TabIndex = 98
        Me.tbEquation2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbEquation2.Visible = False
        '
        'cbEquation1
        '
        Me.cbEquation1.AutoSize = True
        Me.cbEquation1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEquation1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbEquation1.Location = New System.Drawing.Point(9, 308)
        Me.cbEquation1.Name = "cbEquation1"
        Me.cbEquation1.Size = New System.Drawing.Size(15, 14)
        Me.cbEquation1.TabIndex = 81
        Me.cbEquation1.UseVisualStyleBackColor = True
        Me.cbEquation1.Visible = False
        '
        'tbEquation1
        '
        Me.tbEquation1.AcceptsReturn = True
        Me.tbEquation1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbEquation1.Location = New System.Drawing.Point(30, 307)
        Me.tbEquation1.Name = "tbEquation1"
        Me.tbEquation1.Size = New System.Drawing.Size(120, 20)
        Me.tbEquation1.TabIndex = 82
        Me.tbEquation1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbEquation1.Visible = False
        '
        'cbDimZ
        '
        Me.cbDimZ.AutoSize = True
        Me.cbDimZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDimZ.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbDimZ.Location = New System.Drawing.Point(43, 266)
        Me.cbDimZ.Name = "cbDimZ"
        Me.cbDimZ.Size = New System.Drawing.Size(64, 17)
        Me.cbDimZ.TabIndex = 95
        Me.cbDimZ.Text = "overall"
        Me.cbDimZ.UseVisualStyleBackColor = True
        '
        'cbDimY
        '
        Me.cbDimY.AutoSize = True
        Me.cbDimY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDimY.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbDimY.Location = New System.Drawing.Point(43, 244)
        Me.cbDimY.Name = "cbDimY"
        Me.cbDimY.Size = New System.Drawing.Size(64, 17)
        Me.cbDimY.TabIndex = 93
        Me.cbDimY.Text = "overall"
        Me.cbDimY.UseVisualStyleBackColor = True
        '
        'cbDimX
        '
        Me.cbDimX.AutoSize = True
        Me.cbDimX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDimX.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbDimX.Location = New System.Drawing.Point(43, 222)
        Me.cbDimX.Name = "cbDimX"
        Me.cbDimX.Size = New System.Drawing.Size(64, 17)
        Me.cbDimX.TabIndex = 91
        Me.cbDimX.Text = "overall"
        Me.cbDimX.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label18.Location = New System.Drawing.Point(47, 123)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(91, 13)
        Me.Label18.TabIndex = 88
        Me.Label18.Text = "Minimum Value"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label3.Location = New System.Drawing.Point(58, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "Total energy"
        '
        'cbTotalEnergy
        '
        Me.cbTotalEnergy.AutoSize = True
        Me.cbTotalEnergy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTotalEnergy.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbTotalEnergy.Location = New System.Drawing.Point(43, 8)
        Me.cbTotalEnergy.Name = "cbTotalEnergy"
        Me.cbTotalEnergy.Size = New System.Drawing.Size(15, 14)
        Me.cbTotalEnergy.TabIndex = 73
        Me.cbTotalEnergy.UseVisualStyleBackColor = True
        '
        'cbPressure
        '
        Me.cbPressure.AutoSize = True
        Me.cbPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPressure.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbPressure.Location = New System.Drawing.Point(187, 7)
        Me.cbPressure.Name = "cbPressure"
        Me.cbPressure.Size = New System.Drawing.Size(15, 14)
        Me.cbPressure.TabIndex = 75
        Me.cbPressure.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label13.Location = New System.Drawing.Point(46, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(94, 13)
        Me.Label13.TabIndex = 85
        Me.Label13.Text = "Maximum Value"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label12.Location = New System.Drawing.Point(203, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 13)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = "Free surface area"
        '
        'cbMinZ
        '
        Me.cbMinZ.AutoSize = True
        Me.cbMinZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMinZ.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbMinZ.Location = New System.Drawing.Point(43, 184)
        Me.cbMinZ.Name = "cbMinZ"
        Me.cbMinZ.Size = New System.Drawing.Size(64, 17)
        Me.cbMinZ.TabIndex = 71
        Me.cbMinZ.Text = "overall"
        Me.cbMinZ.UseVisualStyleBackColor = True
        '
        'cbWallArea
        '
        Me.cbWallArea.AutoSize = True
        Me.cbWallArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbWallArea.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbWallArea.Location = New System.Drawing.Point(43, 28)
        Me.cbWallArea.Name = "cbWallArea"
        Me.cbWallArea.Size = New System.Drawing.Size(15, 14)
        Me.cbWallArea.TabIndex = 77
        Me.cbWallArea.UseVisualStyleBackColor = True
        '
        'cbMaxZ
        '
        Me.cbMaxZ.AutoSize = True
        Me.cbMaxZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMaxZ.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbMaxZ.Location = New System.Drawing.Point(43, 106)
        Me.cbMaxZ.Name = "cbMaxZ"
        Me.cbMaxZ.Size = New System.Drawing.Size(64, 17)
        Me.cbMaxZ.TabIndex = 69
        Me.cbMaxZ.Text = "overall"
        Me.cbMaxZ.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label7.Location = New System.Drawing.Point(60, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 13)
        Me.Label7.TabIndex = 83
        Me.Label7.Text = "Dry/Wet wall area"
        '
        'cbMinY
        '
        Me.cbMinY.AutoSize = True
        Me.cbMinY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMinY.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbMinY.Location = New System.Drawing.Point(43, 162)
        Me.cbMinY.Name = "cbMinY"
        Me.cbMinY.Size = New System.Drawing.Size(64, 17)
        Me.cbMinY.TabIndex = 67
        Me.cbMinY.Text = "overall"
        Me.cbMinY.UseVisualStyleBackColor = True
        '
        'cbFreeSurfaceArea
        '
        Me.cbFreeSurfaceArea.AutoSize = True
        Me.cbFreeSurfaceArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFreeSurfaceArea.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbFreeSurfaceArea.Location = New System.Drawing.Point(187, 27)
        Me.cbFreeSurfaceArea.Name = "cbFreeSurfaceArea"
        Me.cbFreeSurfaceArea.Size = New System.Drawing.Size(15, 14)
        Me.cbFreeSurfaceArea.TabIndex = 79
        Me.cbFreeSurfaceArea.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label5.Location = New System.Drawing.Point(203, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 82
        Me.Label5.Text = "Pressure"
        '
        'cbMaxY
        '
        Me.cbMaxY.AutoSize = True
        Me.cbMaxY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMaxY.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbMaxY.Location = New System.Drawing.Point(43, 84)
        Me.cbMaxY.Name = "cbMaxY"
        Me.cbMaxY.Size = New System.Drawing.Size(64, 17)
        Me.cbMaxY.TabIndex = 65
        Me.cbMaxY.Text = "overall"
        Me.cbMaxY.UseVisualStyleBackColor = True
        '
        'cbMinX
        '
        Me.cbMinX.AutoSize = True
        Me.cbMinX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMinX.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cbMinX.Location = New System.Drawing.Point(43, 140)
        Me.cbMinX.Name = "cbMinX"
        Me.cbMinX.Size = New System.Drawing.Size(64, 17)
        Me.cbMinX.TabIndex = 63
        Me.cbMinX.Text = "overall"
        Me.cbMinX.UseVisualStyleBackColor = True
        '
        'cbQuant15
        '
        Me.cbQuant15.AutoSize = True
        Me.cbQuant15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant15.Location = New System.Drawing.Point(302, 451)
        Me.cbQuant15.Name = "cbQuant15"
        Me.cbQuant15.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant15.TabIndex = 59
        Me.cbQuant15.UseVisualStyleBackColor = True
        '
        'cbQuant14
        '
        Me.cbQuant14.AutoSize = True
        Me.cbQuant14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant14.Location = New System.Drawing.Point(156, 450)
        Me.cbQuant14.Name = "cbQuant14"
        Me.cbQuant14.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant14.TabIndex = 55
        Me.cbQuant14.UseVisualStyleBackColor = True
        '
        'cbQuant13
        '
        Me.cbQuant13.AutoSize = True
        Me.cbQuant13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant13.Location = New System.Drawing.Point(9, 451)
        Me.cbQuant13.Name = "cbQuant13"
        Me.cbQuant13.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant13.TabIndex = 51
        Me.cbQuant13.UseVisualStyleBackColor = True
        '
        'tbQuant11
        '
        Me.tbQuant11.AcceptsReturn = True
        Me.tbQuant11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant11.Location = New System.Drawing.Point(176, 422)
        Me.tbQuant11.Name = "tbQuant11"
        Me.tbQuant11.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant11.TabIndex = 44
        Me.tbQuant11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbQuant12
        '
        Me.cbQuant12.AutoSize = True
        Me.cbQuant12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant12.Location = New System.Drawing.Point(302, 425)
        Me.cbQuant12.Name = "cbQuant12"
        Me.cbQuant12.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant12.TabIndex = 47
        Me.cbQuant12.UseVisualStyleBackColor = True
        '
        'cbQuant11
        '
        Me.cbQuant11.AutoSize = True
        Me.cbQuant11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant11.Location = New System.Drawing.Point(155, 424)
        Me.cbQuant11.Name = "cbQuant11"
        Me.cbQuant11.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant11.TabIndex = 43
        Me.cbQuant11.UseVisualStyleBackColor = True
        '
        'tbQuant15
        '
        Me.tbQuant15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant15.Location = New System.Drawing.Point(323, 448)
        Me.tbQuant15.Name = "tbQuant15"
        Me.tbQuant15.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant15.TabIndex = 60
        Me.tbQuant15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant12
        '
        Me.tbQuant12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant12.Location = New System.Drawing.Point(323, 422)
        Me.tbQuant12.Name = "tbQuant12"
        Me.tbQuant12.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant12.TabIndex = 48
        Me.tbQuant12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant14
        '
        Me.tbQuant14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant14.Location = New System.Drawing.Point(177, 448)
        Me.tbQuant14.Name = "tbQuant14"
        Me.tbQuant14.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant14.TabIndex = 56
        Me.tbQuant14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant13
        '
        Me.tbQuant13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant13.Location = New System.Drawing.Point(30, 448)
        Me.tbQuant13.Name = "tbQuant13"
        Me.tbQuant13.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant13.TabIndex = 52
        Me.tbQuant13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbQuant10
        '
        Me.cbQuant10.AutoSize = True
        Me.cbQuant10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant10.Location = New System.Drawing.Point(9, 424)
        Me.cbQuant10.Name = "cbQuant10"
        Me.cbQuant10.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant10.TabIndex = 39
        Me.cbQuant10.UseVisualStyleBackColor = True
        '
        'cbQuant9
        '
        Me.cbQuant9.AutoSize = True
        Me.cbQuant9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant9.Location = New System.Drawing.Point(303, 399)
        Me.cbQuant9.Name = "cbQuant9"
        Me.cbQuant9.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant9.TabIndex = 35
        Me.cbQuant9.UseVisualStyleBackColor = True
        '
        'cbQuant8
        '
        Me.cbQuant8.AutoSize = True
        Me.cbQuant8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant8.Location = New System.Drawing.Point(155, 399)
        Me.cbQuant8.Name = "cbQuant8"
        Me.cbQuant8.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant8.TabIndex = 31
        Me.cbQuant8.UseVisualStyleBackColor = True
        '
        'tbQuant6
        '
        Me.tbQuant6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant6.Location = New System.Drawing.Point(324, 370)
        Me.tbQuant6.Name = "tbQuant6"
        Me.tbQuant6.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant6.TabIndex = 24
        Me.tbQuant6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbQuant7
        '
        Me.cbQuant7.AutoSize = True
        Me.cbQuant7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant7.Location = New System.Drawing.Point(9, 399)
        Me.cbQuant7.Name = "cbQuant7"
        Me.cbQuant7.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant7.TabIndex = 27
        Me.cbQuant7.UseVisualStyleBackColor = True
        '
        'cbQuant6
        '
        Me.cbQuant6.AutoSize = True
        Me.cbQuant6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant6.Location = New System.Drawing.Point(303, 372)
        Me.cbQuant6.Name = "cbQuant6"
        Me.cbQuant6.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant6.TabIndex = 23
        Me.cbQuant6.UseVisualStyleBackColor = True
        '
        'tbQuant10
        '
        Me.tbQuant10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant10.Location = New System.Drawing.Point(30, 422)
        Me.tbQuant10.Name = "tbQuant10"
        Me.tbQuant10.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant10.TabIndex = 40
        Me.tbQuant10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant7
        '
        Me.tbQuant7.AcceptsReturn = True
        Me.tbQuant7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant7.Location = New System.Drawing.Point(30, 396)
        Me.tbQuant7.Name = "tbQuant7"
        Me.tbQuant7.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant7.TabIndex = 28
        Me.tbQuant7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant9
        '
        Me.tbQuant9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant9.Location = New System.Drawing.Point(324, 396)
        Me.tbQuant9.Name = "tbQuant9"
        Me.tbQuant9.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant9.TabIndex = 36
        Me.tbQuant9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant8
        '
        Me.tbQuant8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant8.Location = New System.Drawing.Point(176, 396)
        Me.tbQuant8.Name = "tbQuant8"
        Me.tbQuant8.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant8.TabIndex = 32
        Me.tbQuant8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbQuant5
        '
        Me.cbQuant5.AutoSize = True
        Me.cbQuant5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant5.Location = New System.Drawing.Point(156, 373)
        Me.cbQuant5.Name = "cbQuant5"
        Me.cbQuant5.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant5.TabIndex = 19
        Me.cbQuant5.UseVisualStyleBackColor = True
        '
        'cbQuant4
        '
        Me.cbQuant4.AutoSize = True
        Me.cbQuant4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant4.Location = New System.Drawing.Point(9, 373)
        Me.cbQuant4.Name = "cbQuant4"
        Me.cbQuant4.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant4.TabIndex = 15
        Me.cbQuant4.UseVisualStyleBackColor = True
        '
        'cbQuant3
        '
        Me.cbQuant3.AutoSize = True
        Me.cbQuant3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant3.Location = New System.Drawing.Point(303, 347)
        Me.cbQuant3.Name = "cbQuant3"
        Me.cbQuant3.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant3.TabIndex = 11
        Me.cbQuant3.UseVisualStyleBackColor = True
        '
        'tbQuant1
        '
        Me.tbQuant1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant1.Location = New System.Drawing.Point(30, 344)
        Me.tbQuant1.Name = "tbQuant1"
        Me.tbQuant1.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant1.TabIndex = 4
        Me.tbQuant1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbQuant2
        '
        Me.cbQuant2.AutoSize = True
        Me.cbQuant2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuant2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuant2.Location = New System.Drawing.Point(156, 347)
        Me.cbQuant2.Name = "cbQuant2"
        Me.cbQuant2.Size = New System.Drawing.Size(15, 14)
        Me.cbQuant2.TabIndex = 7
        Me.cbQuant2.UseVisualStyleBackColor = True
        '
        'tbQuant5
        '
        Me.tbQuant5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant5.Location = New System.Drawing.Point(177, 370)
        Me.tbQuant5.Name = "tbQuant5"
        Me.tbQuant5.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant5.TabIndex = 20
        Me.tbQuant5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant2
        '
        Me.tbQuant2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant2.Location = New System.Drawing.Point(177, 344)
        Me.tbQuant2.Name = "tbQuant2"
        Me.tbQuant2.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant2.TabIndex = 8
        Me.tbQuant2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant4
        '
        Me.tbQuant4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant4.Location = New System.Drawing.Point(30, 370)
        Me.tbQuant4.Name = "tbQuant4"
        Me.tbQuant4.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant4.TabIndex = 16
        Me.tbQuant4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbQuant3
        '
        Me.tbQuant3.AcceptsReturn = True
        Me.tbQuant3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbQuant3.Location = New System.Drawing.Point(324, 344)
        Me.tbQuant3.Name = "tbQuant3"
        Me.tbQuant3.Size = New System.Drawing.Size(120, 20)
        Me.tbQuant3.TabIndex = 12
        Me.tbQuant3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.cbStlExp)
        Me.GroupBox6.Controls.Add(Me.btnUserDefPostProcess)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.txbFolderPrefix)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.cbGeneralOutput)
        Me.GroupBox6.Controls.Add(Me.txbUserInfo)
        Me.GroupBox6.Controls.Add(Me.txbFolderName)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.cbDumpAll)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox6.Location = New System.Drawing.Point(518, 258)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(494, 212)
        Me.GroupBox6.TabIndex = 83
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "4. Output Settings"
        '
        'cbStlExp
        '
        Me.cbStlExp.AutoSize = True
        Me.cbStlExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbStlExp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbStlExp.Location = New System.Drawing.Point(17, 161)
        Me.cbStlExp.Name = "cbStlExp"
        Me.cbStlExp.Size = New System.Drawing.Size(89, 17)
        Me.cbStlExp.TabIndex = 233
        Me.cbStlExp.Text = "STL Export"
        Me.cbStlExp.UseVisualStyleBackColor = True
        '
        'btnUserDefPostProcess
        '
        Me.btnUserDefPostProcess.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnUserDefPostProcess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUserDefPostProcess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserDefPostProcess.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnUserDefPostProcess.Location = New System.Drawing.Point(320, 181)
        Me.btnUserDefPostProcess.Name = "btnUserDefPostProcess"
        Me.btnUserDefPostProcess.Size = New System.Drawing.Size(160, 22)
        Me.btnUserDefPostProcess.TabIndex = 218
        Me.btnUserDefPostProcess.Text = "Geometric Data Output"
        Me.btnUserDefPostProcess.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label24.Location = New System.Drawing.Point(13, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(178, 13)
        Me.Label24.TabIndex = 217
        Me.Label24.Text = "Folder name (auto-generated) "
        '
        'txbFolderPrefix
        '
        Me.txbFolderPrefix.BackColor = System.Drawing.Color.White
        Me.txbFolderPrefix.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbFolderPrefix.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbFolderPrefix.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txbFolderPrefix.Location = New System.Drawing.Point(15, 41)
        Me.txbFolderPrefix.Name = "txbFolderPrefix"
        Me.txbFolderPrefix.Size = New System.Drawing.Size(350, 20)
        Me.txbFolderPrefix.TabIndex = 216
        '
        'ofdSpecialScriptFile
        '
        Me.ofdSpecialScriptFile.FileName = "OpenFileDialog3"
        Me.ofdSpecialScriptFile.Filter = "Text files (*.ses)|*.ses|All files (*.*)|*.*"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox1.Location = New System.Drawing.Point(518, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(494, 233)
        Me.GroupBox1.TabIndex = 215
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "3. Print"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.tcPSFtype)
        Me.GroupBox2.Controls.Add(Me.btnParValGet)
        Me.GroupBox2.Controls.Add(Me.Panel3)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(500, 453)
        Me.GroupBox2.TabIndex = 216
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "1. Parameters"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(379, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 217
        Me.Label2.Text = "Add to filename"
        '
        'tcPSFtype
        '
        Me.tcPSFtype.Controls.Add(Me.ParameterSweeping)
        Me.tcPSFtype.Controls.Add(Me.CriticalValueSearching)
        Me.tcPSFtype.Location = New System.Drawing.Point(13, 19)
        Me.tcPSFtype.Name = "tcPSFtype"
        Me.tcPSFtype.SelectedIndex = 0
        Me.tcPSFtype.Size = New System.Drawing.Size(467, 153)
        Me.tcPSFtype.TabIndex = 2
        '
        'ParameterSweeping
        '
        Me.ParameterSweeping.Controls.Add(Me.cbPSFfemode)
        Me.ParameterSweeping.Controls.Add(Me.RichTextBox1)
        Me.ParameterSweeping.ForeColor = System.Drawing.Color.RoyalBlue
        Me.ParameterSweeping.Location = New System.Drawing.Point(4, 22)
        Me.ParameterSweeping.Name = "ParameterSweeping"
        Me.ParameterSweeping.Padding = New System.Windows.Forms.Padding(3)
        Me.ParameterSweeping.Size = New System.Drawing.Size(459, 127)
        Me.ParameterSweeping.TabIndex = 0
        Me.ParameterSweeping.Text = "Parameter Sweep"
        Me.ParameterSweeping.UseVisualStyleBackColor = True
        '
        'cbPSFfemode
        '
        Me.cbPSFfemode.AutoSize = True
        Me.cbPSFfemode.Location = New System.Drawing.Point(357, 17)
        Me.cbPSFfemode.Name = "cbPSFfemode"
        Me.cbPSFfemode.Size = New System.Drawing.Size(87, 17)
        Me.cbPSFfemode.TabIndex = 1
        Me.cbPSFfemode.Text = """.fe"" mode"
        Me.cbPSFfemode.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(6, 15)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(331, 92)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'CriticalValueSearching
        '
        Me.CriticalValueSearching.Controls.Add(Me.lbAlert)
        Me.CriticalValueSearching.Controls.Add(Me.lbControl)
        Me.CriticalValueSearching.Controls.Add(Me.lbVariable)
        Me.CriticalValueSearching.Controls.Add(Me.Label26)
        Me.CriticalValueSearching.Controls.Add(Me.Label27)
        Me.CriticalValueSearching.ForeColor = System.Drawing.Color.RoyalBlue
        Me.CriticalValueSearching.Location = New System.Drawing.Point(4, 22)
        Me.CriticalValueSearching.Name = "CriticalValueSearching"
        Me.CriticalValueSearching.Padding = New System.Windows.Forms.Padding(3)
        Me.CriticalValueSearching.Size = New System.Drawing.Size(459, 127)
        Me.CriticalValueSearching.TabIndex = 1
        Me.CriticalValueSearching.Text = "Critical Value Search"
        Me.CriticalValueSearching.UseVisualStyleBackColor = True
        '
        'lbAlert
        '
        Me.lbAlert.AutoSize = True
        Me.lbAlert.BackColor = System.Drawing.SystemColors.WindowText
        Me.lbAlert.ForeColor = System.Drawing.Color.Yellow
        Me.lbAlert.Location = New System.Drawing.Point(86, 113)
        Me.lbAlert.Name = "lbAlert"
        Me.lbAlert.Size = New System.Drawing.Size(258, 13)
        Me.lbAlert.TabIndex = 213
        Me.lbAlert.Text = "* * * Alert! Variable = Control is invalid! * * * "
        Me.lbAlert.Visible = False
        '
        'lbControl
        '
        Me.lbControl.FormattingEnabled = True
        Me.lbControl.Location = New System.Drawing.Point(230, 20)
        Me.lbControl.Name = "lbControl"
        Me.lbControl.ScrollAlwaysVisible = True
        Me.lbControl.Size = New System.Drawing.Size(202, 82)
        Me.lbControl.TabIndex = 212
        '
        'lbVariable
        '
        Me.lbVariable.FormattingEnabled = True
        Me.lbVariable.Location = New System.Drawing.Point(19, 21)
        Me.lbVariable.Name = "lbVariable"
        Me.lbVariable.ScrollAlwaysVisible = True
        Me.lbVariable.Size = New System.Drawing.Size(202, 82)
        Me.lbVariable.TabIndex = 211
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(228, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(174, 13)
        Me.Label26.TabIndex = 210
        Me.Label26.Text = "Control (critical value sought)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label27.Location = New System.Drawing.Point(22, 5)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(135, 13)
        Me.Label27.TabIndex = 209
        Me.Label27.Text = "Variable (independent)"
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.Controls.Add(Me.cc15)
        Me.Panel3.Controls.Add(Me.cc14)
        Me.Panel3.Controls.Add(Me.cc13)
        Me.Panel3.Controls.Add(Me.cc12)
        Me.Panel3.Controls.Add(Me.cc11)
        Me.Panel3.Controls.Add(Me.cc10)
        Me.Panel3.Controls.Add(Me.cc9)
        Me.Panel3.Controls.Add(Me.cc8)
        Me.Panel3.Controls.Add(Me.cc7)
        Me.Panel3.Controls.Add(Me.cc6)
        Me.Panel3.Controls.Add(Me.cc5)
        Me.Panel3.Controls.Add(Me.cc4)
        Me.Panel3.Controls.Add(Me.cc3)
        Me.Panel3.Controls.Add(Me.cc2)
        Me.Panel3.Controls.Add(Me.cc1)
        Me.Panel3.Location = New System.Drawing.Point(13, 201)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(470, 237)
        Me.Panel3.TabIndex = 1
        '
        'cc15
        '
        Me.cc15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc15.Location = New System.Drawing.Point(10, 478)
        Me.cc15.Name = "cc15"
        Me.cc15.Size = New System.Drawing.Size(440, 28)
        Me.cc15.TabIndex = 14
        '
        'cc14
        '
        Me.cc14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc14.Location = New System.Drawing.Point(10, 444)
        Me.cc14.Name = "cc14"
        Me.cc14.Size = New System.Drawing.Size(440, 28)
        Me.cc14.TabIndex = 13
        '
        'cc13
        '
        Me.cc13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc13.Location = New System.Drawing.Point(10, 410)
        Me.cc13.Name = "cc13"
        Me.cc13.Size = New System.Drawing.Size(440, 28)
        Me.cc13.TabIndex = 12
        '
        'cc12
        '
        Me.cc12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc12.Location = New System.Drawing.Point(10, 376)
        Me.cc12.Name = "cc12"
        Me.cc12.Size = New System.Drawing.Size(440, 28)
        Me.cc12.TabIndex = 11
        '
        'cc11
        '
        Me.cc11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc11.Location = New System.Drawing.Point(10, 342)
        Me.cc11.Name = "cc11"
        Me.cc11.Size = New System.Drawing.Size(440, 28)
        Me.cc11.TabIndex = 10
        '
        'cc10
        '
        Me.cc10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc10.Location = New System.Drawing.Point(10, 308)
        Me.cc10.Name = "cc10"
        Me.cc10.Size = New System.Drawing.Size(440, 28)
        Me.cc10.TabIndex = 9
        '
        'cc9
        '
        Me.cc9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc9.Location = New System.Drawing.Point(10, 274)
        Me.cc9.Name = "cc9"
        Me.cc9.Size = New System.Drawing.Size(440, 28)
        Me.cc9.TabIndex = 8
        '
        'cc8
        '
        Me.cc8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc8.Location = New System.Drawing.Point(10, 240)
        Me.cc8.Name = "cc8"
        Me.cc8.Size = New System.Drawing.Size(440, 28)
        Me.cc8.TabIndex = 7
        '
        'cc7
        '
        Me.cc7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc7.Location = New System.Drawing.Point(10, 206)
        Me.cc7.Name = "cc7"
        Me.cc7.Size = New System.Drawing.Size(440, 28)
        Me.cc7.TabIndex = 6
        '
        'cc6
        '
        Me.cc6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc6.Location = New System.Drawing.Point(10, 172)
        Me.cc6.Name = "cc6"
        Me.cc6.Size = New System.Drawing.Size(440, 28)
        Me.cc6.TabIndex = 5
        '
        'cc5
        '
        Me.cc5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc5.Location = New System.Drawing.Point(10, 138)
        Me.cc5.Name = "cc5"
        Me.cc5.Size = New System.Drawing.Size(440, 28)
        Me.cc5.TabIndex = 4
        '
        'cc4
        '
        Me.cc4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc4.Location = New System.Drawing.Point(10, 104)
        Me.cc4.Name = "cc4"
        Me.cc4.Size = New System.Drawing.Size(440, 28)
        Me.cc4.TabIndex = 3
        '
        'cc3
        '
        Me.cc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc3.Location = New System.Drawing.Point(10, 70)
        Me.cc3.Name = "cc3"
        Me.cc3.Size = New System.Drawing.Size(440, 28)
        Me.cc3.TabIndex = 2
        '
        'cc2
        '
        Me.cc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc2.Location = New System.Drawing.Point(10, 36)
        Me.cc2.Name = "cc2"
        Me.cc2.Size = New System.Drawing.Size(440, 28)
        Me.cc2.TabIndex = 1
        '
        'cc1
        '
        Me.cc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc1.Location = New System.Drawing.Point(10, 4)
        Me.cc1.Name = "cc1"
        Me.cc1.Size = New System.Drawing.Size(440, 28)
        Me.cc1.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnBPFineConvSet)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox4.Location = New System.Drawing.Point(518, 505)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(494, 43)
        Me.GroupBox4.TabIndex = 217
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "5. Geometric Limit/Symmetry"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbPNGSaving)
        Me.GroupBox5.Controls.Add(Me.tbScriptFile)
        Me.GroupBox5.Controls.Add(Me.tbTransformExpr)
        Me.GroupBox5.Controls.Add(Me.CasesToUseGroup)
        Me.GroupBox5.Controls.Add(Me.cbScript)
        Me.GroupBox5.Controls.Add(Me.lbFPS)
        Me.GroupBox5.Controls.Add(Me.nudFPS)
        Me.GroupBox5.Controls.Add(Me.cbTransView)
        Me.GroupBox5.Controls.Add(Me.cbDisplayFilenames)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox5.Location = New System.Drawing.Point(481, 676)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(494, 210)
        Me.GroupBox5.TabIndex = 218
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "6. Post-processing Setup"
        Me.GroupBox5.Visible = False
        '
        'tbScriptFile
        '
        Me.tbScriptFile.BackColor = System.Drawing.Color.White
        Me.tbScriptFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbScriptFile.Enabled = False
        Me.tbScriptFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbScriptFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbScriptFile.Location = New System.Drawing.Point(113, 115)
        Me.tbScriptFile.Name = "tbScriptFile"
        Me.tbScriptFile.Size = New System.Drawing.Size(252, 20)
        Me.tbScriptFile.TabIndex = 222
        '
        'tbTransformExpr
        '
        Me.tbTransformExpr.BackColor = System.Drawing.Color.White
        Me.tbTransformExpr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTransformExpr.Enabled = False
        Me.tbTransformExpr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTransformExpr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbTransformExpr.Location = New System.Drawing.Point(210, 141)
        Me.tbTransformExpr.Name = "tbTransformExpr"
        Me.tbTransformExpr.Size = New System.Drawing.Size(155, 20)
        Me.tbTransformExpr.TabIndex = 221
        '
        'CasesToUseGroup
        '
        Me.CasesToUseGroup.Controls.Add(Me.rbCriticalCases)
        Me.CasesToUseGroup.Controls.Add(Me.rbAllButUnstableCases)
        Me.CasesToUseGroup.Controls.Add(Me.rbAllCases)
        Me.CasesToUseGroup.Location = New System.Drawing.Point(17, 45)
        Me.CasesToUseGroup.Name = "CasesToUseGroup"
        Me.CasesToUseGroup.Size = New System.Drawing.Size(463, 39)
        Me.CasesToUseGroup.TabIndex = 231
        Me.CasesToUseGroup.TabStop = False
        Me.CasesToUseGroup.Text = "Select which cases to use in the animation (Critical Value Search only)"
        '
        'rbCriticalCases
        '
        Me.rbCriticalCases.AutoSize = True
        Me.rbCriticalCases.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbCriticalCases.Location = New System.Drawing.Point(304, 16)
        Me.rbCriticalCases.Name = "rbCriticalCases"
        Me.rbCriticalCases.Size = New System.Drawing.Size(128, 17)
        Me.rbCriticalCases.TabIndex = 2
        Me.rbCriticalCases.Text = "Critical cases only"
        Me.rbCriticalCases.UseVisualStyleBackColor = True
        '
        'rbAllButUnstableCases
        '
        Me.rbAllButUnstableCases.AutoSize = True
        Me.rbAllButUnstableCases.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbAllButUnstableCases.Location = New System.Drawing.Point(125, 16)
        Me.rbAllButUnstableCases.Name = "rbAllButUnstableCases"
        Me.rbAllButUnstableCases.Size = New System.Drawing.Size(150, 17)
        Me.rbAllButUnstableCases.TabIndex = 1
        Me.rbAllButUnstableCases.Text = "All but unstable cases"
        Me.rbAllButUnstableCases.UseVisualStyleBackColor = True
        '
        'rbAllCases
        '
        Me.rbAllCases.AutoSize = True
        Me.rbAllCases.Checked = True
        Me.rbAllCases.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbAllCases.Location = New System.Drawing.Point(7, 16)
        Me.rbAllCases.Name = "rbAllCases"
        Me.rbAllCases.Size = New System.Drawing.Size(76, 17)
        Me.rbAllCases.TabIndex = 0
        Me.rbAllCases.TabStop = True
        Me.rbAllCases.Text = "All cases"
        Me.rbAllCases.UseVisualStyleBackColor = True
        '
        'cbScript
        '
        Me.cbScript.AutoSize = True
        Me.cbScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbScript.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbScript.Location = New System.Drawing.Point(17, 119)
        Me.cbScript.Name = "cbScript"
        Me.cbScript.Size = New System.Drawing.Size(91, 17)
        Me.cbScript.TabIndex = 223
        Me.cbScript.Text = "Load Script"
        Me.cbScript.UseVisualStyleBackColor = True
        '
        'lbFPS
        '
        Me.lbFPS.AutoSize = True
        Me.lbFPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFPS.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lbFPS.Location = New System.Drawing.Point(34, 93)
        Me.lbFPS.Name = "lbFPS"
        Me.lbFPS.Size = New System.Drawing.Size(116, 13)
        Me.lbFPS.TabIndex = 229
        Me.lbFPS.Text = "Frames per Second"
        '
        'nudFPS
        '
        Me.nudFPS.Location = New System.Drawing.Point(157, 90)
        Me.nudFPS.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudFPS.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudFPS.Name = "nudFPS"
        Me.nudFPS.Size = New System.Drawing.Size(58, 20)
        Me.nudFPS.TabIndex = 230
        Me.nudFPS.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'cbTransView
        '
        Me.cbTransView.AutoSize = True
        Me.cbTransView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTransView.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbTransView.Location = New System.Drawing.Point(17, 145)
        Me.cbTransView.Name = "cbTransView"
        Me.cbTransView.Size = New System.Drawing.Size(176, 17)
        Me.cbTransView.TabIndex = 224
        Me.cbTransView.Text = "Transform view expression"
        Me.cbTransView.UseVisualStyleBackColor = True
        '
        'cbDisplayFilenames
        '
        Me.cbDisplayFilenames.AutoSize = True
        Me.cbDisplayFilenames.Checked = True
        Me.cbDisplayFilenames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDisplayFilenames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDisplayFilenames.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDisplayFilenames.Location = New System.Drawing.Point(17, 169)
        Me.cbDisplayFilenames.Name = "cbDisplayFilenames"
        Me.cbDisplayFilenames.Size = New System.Drawing.Size(203, 17)
        Me.cbDisplayFilenames.TabIndex = 227
        Me.cbDisplayFilenames.Text = "Display filename on each frame"
        Me.cbDisplayFilenames.UseVisualStyleBackColor = True
        '
        'cbApplyNewView
        '
        Me.cbApplyNewView.AutoSize = True
        Me.cbApplyNewView.Enabled = False
        Me.cbApplyNewView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbApplyNewView.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbApplyNewView.Location = New System.Drawing.Point(310, 679)
        Me.cbApplyNewView.Name = "cbApplyNewView"
        Me.cbApplyNewView.Size = New System.Drawing.Size(114, 17)
        Me.cbApplyNewView.TabIndex = 232
        Me.cbApplyNewView.Text = "Apply new view"
        Me.cbApplyNewView.UseVisualStyleBackColor = True
        Me.cbApplyNewView.Visible = False
        '
        'cbLoadOldSettings
        '
        Me.cbLoadOldSettings.AutoSize = True
        Me.cbLoadOldSettings.Checked = True
        Me.cbLoadOldSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbLoadOldSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLoadOldSettings.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbLoadOldSettings.Location = New System.Drawing.Point(524, 554)
        Me.cbLoadOldSettings.Name = "cbLoadOldSettings"
        Me.cbLoadOldSettings.Size = New System.Drawing.Size(254, 17)
        Me.cbLoadOldSettings.TabIndex = 233
        Me.cbLoadOldSettings.Text = "Load saved settings for the same .fe file"
        Me.cbLoadOldSettings.UseVisualStyleBackColor = True
        '
        'cbRoughenMesh
        '
        Me.cbRoughenMesh.AutoSize = True
        Me.cbRoughenMesh.Checked = True
        Me.cbRoughenMesh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRoughenMesh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRoughenMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbRoughenMesh.Location = New System.Drawing.Point(524, 577)
        Me.cbRoughenMesh.Name = "cbRoughenMesh"
        Me.cbRoughenMesh.Size = New System.Drawing.Size(190, 17)
        Me.cbRoughenMesh.TabIndex = 234
        Me.cbRoughenMesh.Text = "Roughen mesh between runs"
        Me.cbRoughenMesh.UseVisualStyleBackColor = True
        '
        'cbUserDefScript
        '
        Me.cbUserDefScript.AutoSize = True
        Me.cbUserDefScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUserDefScript.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbUserDefScript.Location = New System.Drawing.Point(524, 482)
        Me.cbUserDefScript.Name = "cbUserDefScript"
        Me.cbUserDefScript.Size = New System.Drawing.Size(236, 17)
        Me.cbUserDefScript.TabIndex = 235
        Me.cbUserDefScript.Text = "User defined scripts for convergence"
        Me.cbUserDefScript.UseVisualStyleBackColor = True
        '
        'frmParIncRun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(1034, 646)
        Me.Controls.Add(Me.cbUserDefScript)
        Me.Controls.Add(Me.cbRoughenMesh)
        Me.Controls.Add(Me.cbLoadOldSettings)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.cbApplyNewView)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.cbSpecialScriptFile)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSweepRun)
        Me.Controls.Add(Me.txbSpecialScriptFile)
        Me.Controls.Add(Me.GroupBox6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(1050, 685)
        Me.Name = "frmParIncRun"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parameter Sweep Function (PSF) Setup"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudInterruptDelay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTEGUF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tcPSFtype.ResumeLayout(False)
        Me.ParameterSweeping.ResumeLayout(False)
        Me.ParameterSweeping.PerformLayout()
        Me.CriticalValueSearching.ResumeLayout(False)
        Me.CriticalValueSearching.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.CasesToUseGroup.ResumeLayout(False)
        Me.CasesToUseGroup.PerformLayout()
        CType(Me.nudFPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
