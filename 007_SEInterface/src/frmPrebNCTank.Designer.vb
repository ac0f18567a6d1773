Partial Class frmPrebNCTank
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrebNCTank))
        Me.tbRad_a = New System.Windows.Forms.TextBox
        Me.labSemiMajor = New System.Windows.Forms.Label
        Me.tbLength = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbSemiMajorUp = New System.Windows.Forms.TextBox
        Me.tbSemiMajorLow = New System.Windows.Forms.TextBox
        Me.btnPrevew = New System.Windows.Forms.Button
        Me.dlgSaveDMPFile = New System.Windows.Forms.SaveFileDialog
        Me.tabCylTank = New System.Windows.Forms.TabControl
        Me.tabPageMain = New System.Windows.Forms.TabPage
        Me.cbKnownConfig = New System.Windows.Forms.ComboBox
        Me.btnHelp = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbLowerCone = New System.Windows.Forms.RadioButton
        Me.rbLowerEllipse = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbUpperCone = New System.Windows.Forms.RadioButton
        Me.rbUpperEllipse = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rbCentrCyl = New System.Windows.Forms.RadioButton
        Me.rbCentrSph = New System.Windows.Forms.RadioButton
        Me.tbRad_b = New System.Windows.Forms.TextBox
        Me.labSemiMinor = New System.Windows.Forms.Label
        Me.tbCATankWall = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.PB_preb_ellip_cap = New System.Windows.Forms.PictureBox
        Me.PB_preb_cyl = New System.Windows.Forms.PictureBox
        Me.tabPageRingBaf = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbFillLevel = New System.Windows.Forms.RadioButton
        Me.rbZLoc = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbWidth = New System.Windows.Forms.RadioButton
        Me.rbInnerRad = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.labRingBaf_12 = New System.Windows.Forms.Label
        Me.labRingBaf_11 = New System.Windows.Forms.Label
        Me.labRingBaf_10 = New System.Windows.Forms.Label
        Me.labRingBaf_9 = New System.Windows.Forms.Label
        Me.labRingBaf_8 = New System.Windows.Forms.Label
        Me.labRingBaf_7 = New System.Windows.Forms.Label
        Me.labRingBaf_6 = New System.Windows.Forms.Label
        Me.labRingBaf_5 = New System.Windows.Forms.Label
        Me.labRingBaf_4 = New System.Windows.Forms.Label
        Me.labRingBaf_3 = New System.Windows.Forms.Label
        Me.labRingBaf_2 = New System.Windows.Forms.Label
        Me.labRingBaf_1 = New System.Windows.Forms.Label
        Me.tbInnerRad_12 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_11 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_12 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_11 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_10 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_9 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_10 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_9 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_2 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_8 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_1 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_7 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_3 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_8 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_1 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_3 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_7 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_2 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_4 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_6 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_5 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_6 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_4 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_5 = New System.Windows.Forms.TextBox
        Me.btnRingBafAdd = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.tbZLocation = New System.Windows.Forms.TextBox
        Me.tbRBSpacing = New System.Windows.Forms.TextBox
        Me.tbNumberRingBaf = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tabPageCenterPost = New System.Windows.Forms.TabPage
        Me.gbCylinder = New System.Windows.Forms.GroupBox
        Me.cbStandPipe = New System.Windows.Forms.ComboBox
        Me.tbCircleCenterX = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.cbCylinder = New System.Windows.Forms.CheckBox
        Me.tbCylLength = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.tbHalfLongAxis = New System.Windows.Forms.TextBox
        Me.tbCAInnerCylinder = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.tbCircleCenterZ = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.tbCircleCenterY = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.tbHalfShortAxis = New System.Windows.Forms.TextBox
        Me.gbRectVane = New System.Windows.Forms.GroupBox
        Me.cbCFEVG = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cbRectVane = New System.Windows.Forms.CheckBox
        Me.tbPivVaneHL1 = New System.Windows.Forms.TextBox
        Me.tbPivVaneHT1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.tbPivVaneHL2 = New System.Windows.Forms.TextBox
        Me.tbCAVane = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.tbPivVaneHT2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.tbPivVaneAngle = New System.Windows.Forms.TextBox
        Me.tbVaneCenterX = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.tbVaneCenterY = New System.Windows.Forms.TextBox
        Me.btnPivVaneRem = New System.Windows.Forms.Button
        Me.btnPivVanePrev = New System.Windows.Forms.Button
        Me.tabVane = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.tbVaneAng_16 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_15 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_14 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_13 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.tbVaneAng_12 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_11 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_10 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_09 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_02 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_08 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_07 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_01 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_03 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_06 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_04 = New System.Windows.Forms.TextBox
        Me.tbVaneAng_05 = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.nudVaneNumber = New System.Windows.Forms.NumericUpDown
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.tbZ2 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbX1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbZ1 = New System.Windows.Forms.TextBox
        Me.tbX2 = New System.Windows.Forms.TextBox
        Me.tbX3 = New System.Windows.Forms.TextBox
        Me.tbZ4 = New System.Windows.Forms.TextBox
        Me.tbZ3 = New System.Windows.Forms.TextBox
        Me.tbX4 = New System.Windows.Forms.TextBox
        Me.btnVanePreview = New System.Windows.Forms.Button
        Me.tabPageFreeSurf = New System.Windows.Forms.TabPage
        Me.chbConAdjRingBaf = New System.Windows.Forms.CheckBox
        Me.btnShowPic = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.btnGravEnergy = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.rbClosedSurfCL = New System.Windows.Forms.RadioButton
        Me.labZCenter = New System.Windows.Forms.Label
        Me.labYCenter = New System.Windows.Forms.Label
        Me.labXCenter = New System.Windows.Forms.Label
        Me.tbFSCentZ = New System.Windows.Forms.TextBox
        Me.tbFSCentY = New System.Windows.Forms.TextBox
        Me.rbTorusInterface = New System.Windows.Forms.RadioButton
        Me.tbFSCentX = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.labCloseInterfaceCenter = New System.Windows.Forms.Label
        Me.tbFillRatio = New System.Windows.Forms.TextBox
        Me.rbBubbleInterface = New System.Windows.Forms.RadioButton
        Me.rbCLInterface = New System.Windows.Forms.RadioButton
        Me.btnFreeSurfPrev = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbHybridInterface = New System.Windows.Forms.RadioButton
        Me.tabCylTank.SuspendLayout()
        Me.tabPageMain.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.PB_preb_ellip_cap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_preb_cyl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageRingBaf.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPageCenterPost.SuspendLayout()
        Me.gbCylinder.SuspendLayout()
        Me.gbRectVane.SuspendLayout()
        Me.tabVane.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudVaneNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.tabPageFreeSurf.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        'tbRad_a
        Me.tbRad_a.Location = New System.Drawing.Point(115, 69)
        Me.tbRad_a.Name = "tbRad_a"
        Me.tbRad_a.Size = New System.Drawing.Size(60, 20)
        Me.tbRad_a.TabIndex = 3
        Me.tbRad_a.Text = "1"
        'labSemiMajor
        Me.labSemiMajor.AutoSize = True
        Me.labSemiMajor.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSemiMajor.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSemiMajor.Location = New System.Drawing.Point(17, 72)
        Me.labSemiMajor.Name = "labSemiMajor"
        Me.labSemiMajor.Size = New System.Drawing.Size(92, 12)
        Me.labSemiMajor.TabIndex = 4
        Me.labSemiMajor.Text = "Semimajor axis"
        'tbLength
        Me.tbLength.Location = New System.Drawing.Point(115, 121)
        Me.tbLength.Name = "tbLength"
        Me.tbLength.Size = New System.Drawing.Size(60, 20)
        Me.tbLength.TabIndex = 5
        Me.tbLength.Text = "3"
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(17, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Length"
        'tbSemiMajorUp
        Me.tbSemiMajorUp.Location = New System.Drawing.Point(73, 31)
        Me.tbSemiMajorUp.Name = "tbSemiMajorUp"
        Me.tbSemiMajorUp.Size = New System.Drawing.Size(60, 20)
        Me.tbSemiMajorUp.TabIndex = 8
        Me.tbSemiMajorUp.Text = "0"
        'tbSemiMajorLow
        Me.tbSemiMajorLow.Location = New System.Drawing.Point(73, 29)
        Me.tbSemiMajorLow.Name = "tbSemiMajorLow"
        Me.tbSemiMajorLow.Size = New System.Drawing.Size(60, 20)
        Me.tbSemiMajorLow.TabIndex = 9
        Me.tbSemiMajorLow.Text = "0"
        'btnPrevew
        Me.btnPrevew.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPrevew.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevew.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPrevew.Location = New System.Drawing.Point(219, 423)
        Me.btnPrevew.Name = "btnPrevew"
        Me.btnPrevew.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevew.TabIndex = 11
        Me.btnPrevew.Text = "Preview"
        Me.btnPrevew.UseVisualStyleBackColor = False
        'dlgSaveDMPFile
        Me.dlgSaveDMPFile.DefaultExt = "dmp"
        Me.dlgSaveDMPFile.Filter = "dmp files(*.dmp)|*.dmp"
        Me.dlgSaveDMPFile.InitialDirectory = "c:\evolver\dmp"
        Me.dlgSaveDMPFile.Title = "Save .dmp file"
        'tabCylTank
        Me.tabCylTank.Controls.Add(Me.tabPageMain)
        Me.tabCylTank.Controls.Add(Me.tabPageRingBaf)
        Me.tabCylTank.Controls.Add(Me.tabPageCenterPost)
        Me.tabCylTank.Controls.Add(Me.tabVane)
        Me.tabCylTank.Controls.Add(Me.tabPageFreeSurf)
        Me.tabCylTank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCylTank.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabCylTank.Location = New System.Drawing.Point(0, 0)
        Me.tabCylTank.Name = "tabCylTank"
        Me.tabCylTank.SelectedIndex = 0
        Me.tabCylTank.Size = New System.Drawing.Size(499, 626)
        Me.tabCylTank.TabIndex = 21
        'tabPageMain
        Me.tabPageMain.AutoScroll = True
        Me.tabPageMain.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabPageMain.Controls.Add(Me.cbKnownConfig)
        Me.tabPageMain.Controls.Add(Me.btnHelp)
        Me.tabPageMain.Controls.Add(Me.Label4)
        Me.tabPageMain.Controls.Add(Me.GroupBox4)
        Me.tabPageMain.Controls.Add(Me.GroupBox3)
        Me.tabPageMain.Controls.Add(Me.GroupBox7)
        Me.tabPageMain.Controls.Add(Me.tbCATankWall)
        Me.tabPageMain.Controls.Add(Me.Label25)
        Me.tabPageMain.Controls.Add(Me.btnPrevew)
        Me.tabPageMain.Controls.Add(Me.PB_preb_ellip_cap)
        Me.tabPageMain.Controls.Add(Me.PB_preb_cyl)
        Me.tabPageMain.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageMain.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabPageMain.Location = New System.Drawing.Point(4, 22)
        Me.tabPageMain.Name = "tabPageMain"
        Me.tabPageMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageMain.Size = New System.Drawing.Size(491, 600)
        Me.tabPageMain.TabIndex = 0
        Me.tabPageMain.Text = "Main"
        'cbKnownConfig
        Me.cbKnownConfig.FormattingEnabled = True
        Me.cbKnownConfig.Items.AddRange(New Object() {"CFE-VG1", "CFE-VG2"})
        Me.cbKnownConfig.Location = New System.Drawing.Point(56, 197)
        Me.cbKnownConfig.Name = "cbKnownConfig"
        Me.cbKnownConfig.Size = New System.Drawing.Size(121, 20)
        Me.cbKnownConfig.TabIndex = 82
        'btnHelp
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(300, 423)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 21
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(200, 392)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 12)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "deg"
        'GroupBox4
        Me.GroupBox4.Controls.Add(Me.rbLowerCone)
        Me.GroupBox4.Controls.Add(Me.rbLowerEllipse)
        Me.GroupBox4.Controls.Add(Me.tbSemiMajorLow)
        Me.GroupBox4.Location = New System.Drawing.Point(248, 305)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(153, 70)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Lower Dome Length"
        'rbLowerCone
        Me.rbLowerCone.AutoSize = True
        Me.rbLowerCone.Checked = True
        Me.rbLowerCone.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLowerCone.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbLowerCone.Location = New System.Drawing.Point(6, 43)
        Me.rbLowerCone.Name = "rbLowerCone"
        Me.rbLowerCone.Size = New System.Drawing.Size(51, 16)
        Me.rbLowerCone.TabIndex = 1
        Me.rbLowerCone.TabStop = True
        Me.rbLowerCone.Text = "Cone"
        Me.rbLowerCone.UseVisualStyleBackColor = True
        'rbLowerEllipse
        Me.rbLowerEllipse.AutoSize = True
        Me.rbLowerEllipse.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLowerEllipse.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbLowerEllipse.Location = New System.Drawing.Point(6, 20)
        Me.rbLowerEllipse.Name = "rbLowerEllipse"
        Me.rbLowerEllipse.Size = New System.Drawing.Size(61, 16)
        Me.rbLowerEllipse.TabIndex = 0
        Me.rbLowerEllipse.Text = "Ellipse"
        Me.rbLowerEllipse.UseVisualStyleBackColor = True
        'GroupBox3
        Me.GroupBox3.Controls.Add(Me.rbUpperCone)
        Me.GroupBox3.Controls.Add(Me.rbUpperEllipse)
        Me.GroupBox3.Controls.Add(Me.tbSemiMajorUp)
        Me.GroupBox3.Location = New System.Drawing.Point(248, 225)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(153, 70)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Upper Dome Length"
        'rbUpperCone
        Me.rbUpperCone.AutoSize = True
        Me.rbUpperCone.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUpperCone.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbUpperCone.Location = New System.Drawing.Point(6, 43)
        Me.rbUpperCone.Name = "rbUpperCone"
        Me.rbUpperCone.Size = New System.Drawing.Size(51, 16)
        Me.rbUpperCone.TabIndex = 1
        Me.rbUpperCone.Text = "Cone"
        Me.rbUpperCone.UseVisualStyleBackColor = True
        'rbUpperEllipse
        Me.rbUpperEllipse.AutoSize = True
        Me.rbUpperEllipse.Checked = True
        Me.rbUpperEllipse.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUpperEllipse.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbUpperEllipse.Location = New System.Drawing.Point(6, 22)
        Me.rbUpperEllipse.Name = "rbUpperEllipse"
        Me.rbUpperEllipse.Size = New System.Drawing.Size(61, 16)
        Me.rbUpperEllipse.TabIndex = 0
        Me.rbUpperEllipse.TabStop = True
        Me.rbUpperEllipse.Text = "Ellipse"
        Me.rbUpperEllipse.UseVisualStyleBackColor = True
        'GroupBox7
        Me.GroupBox7.Controls.Add(Me.rbCentrCyl)
        Me.GroupBox7.Controls.Add(Me.rbCentrSph)
        Me.GroupBox7.Controls.Add(Me.tbRad_b)
        Me.GroupBox7.Controls.Add(Me.labSemiMinor)
        Me.GroupBox7.Controls.Add(Me.tbLength)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.tbRad_a)
        Me.GroupBox7.Controls.Add(Me.labSemiMajor)
        Me.GroupBox7.Location = New System.Drawing.Point(18, 225)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(194, 150)
        Me.GroupBox7.TabIndex = 17
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Central Segment"
        'rbCentrCyl
        Me.rbCentrCyl.AutoSize = True
        Me.rbCentrCyl.Checked = True
        Me.rbCentrCyl.Location = New System.Drawing.Point(19, 20)
        Me.rbCentrCyl.Name = "rbCentrCyl"
        Me.rbCentrCyl.Size = New System.Drawing.Size(84, 16)
        Me.rbCentrCyl.TabIndex = 16
        Me.rbCentrCyl.TabStop = True
        Me.rbCentrCyl.Text = "Cylindrical"
        Me.rbCentrCyl.UseVisualStyleBackColor = True
        'rbCentrSph
        Me.rbCentrSph.AutoSize = True
        Me.rbCentrSph.Location = New System.Drawing.Point(19, 41)
        Me.rbCentrSph.Name = "rbCentrSph"
        Me.rbCentrSph.Size = New System.Drawing.Size(74, 16)
        Me.rbCentrSph.TabIndex = 17
        Me.rbCentrSph.Text = "Spherical"
        Me.rbCentrSph.UseVisualStyleBackColor = True
        'tbRad_b
        Me.tbRad_b.Location = New System.Drawing.Point(115, 95)
        Me.tbRad_b.Name = "tbRad_b"
        Me.tbRad_b.Size = New System.Drawing.Size(60, 20)
        Me.tbRad_b.TabIndex = 13
        Me.tbRad_b.Text = "0.6665"
        'labSemiMinor
        Me.labSemiMinor.AutoSize = True
        Me.labSemiMinor.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSemiMinor.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSemiMinor.Location = New System.Drawing.Point(17, 98)
        Me.labSemiMinor.Name = "labSemiMinor"
        Me.labSemiMinor.Size = New System.Drawing.Size(93, 12)
        Me.labSemiMinor.TabIndex = 14
        Me.labSemiMinor.Text = "Semiminor axis"
        'tbCATankWall
        Me.tbCATankWall.Location = New System.Drawing.Point(134, 389)
        Me.tbCATankWall.Name = "tbCATankWall"
        Me.tbCATankWall.Size = New System.Drawing.Size(60, 20)
        Me.tbCATankWall.TabIndex = 15
        Me.tbCATankWall.Text = "0"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label25.Location = New System.Drawing.Point(35, 392)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(83, 12)
        Me.Label25.TabIndex = 16
        Me.Label25.Text = "Contact Angle"
        'PB_preb_ellip_cap
        Me.PB_preb_ellip_cap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PB_preb_ellip_cap.Image = CType(resources.GetObject("PB_preb_ellip_cap.Image"), System.Drawing.Image)
        Me.PB_preb_ellip_cap.Location = New System.Drawing.Point(246, 10)
        Me.PB_preb_ellip_cap.Name = "PB_preb_ellip_cap"
        Me.PB_preb_ellip_cap.Size = New System.Drawing.Size(135, 180)
        Me.PB_preb_ellip_cap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_preb_ellip_cap.TabIndex = 2
        Me.PB_preb_ellip_cap.TabStop = False
        'PB_preb_cyl
        Me.PB_preb_cyl.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PB_preb_cyl.Image = CType(resources.GetObject("PB_preb_cyl.Image"), System.Drawing.Image)
        Me.PB_preb_cyl.Location = New System.Drawing.Point(48, 10)
        Me.PB_preb_cyl.Name = "PB_preb_cyl"
        Me.PB_preb_cyl.Size = New System.Drawing.Size(135, 180)
        Me.PB_preb_cyl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_preb_cyl.TabIndex = 1
        Me.PB_preb_cyl.TabStop = False
        'tabPageRingBaf
        Me.tabPageRingBaf.AutoScroll = True
        Me.tabPageRingBaf.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabPageRingBaf.Controls.Add(Me.GroupBox2)
        Me.tabPageRingBaf.Controls.Add(Me.GroupBox1)
        Me.tabPageRingBaf.Controls.Add(Me.Panel1)
        Me.tabPageRingBaf.Controls.Add(Me.btnRingBafAdd)
        Me.tabPageRingBaf.Controls.Add(Me.btnRemove)
        Me.tabPageRingBaf.Controls.Add(Me.btnPrev)
        Me.tabPageRingBaf.Controls.Add(Me.tbZLocation)
        Me.tabPageRingBaf.Controls.Add(Me.tbRBSpacing)
        Me.tabPageRingBaf.Controls.Add(Me.tbNumberRingBaf)
        Me.tabPageRingBaf.Controls.Add(Me.Label9)
        Me.tabPageRingBaf.Controls.Add(Me.Label10)
        Me.tabPageRingBaf.Controls.Add(Me.Label11)
        Me.tabPageRingBaf.Controls.Add(Me.PictureBox1)
        Me.tabPageRingBaf.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageRingBaf.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabPageRingBaf.Location = New System.Drawing.Point(4, 22)
        Me.tabPageRingBaf.Name = "tabPageRingBaf"
        Me.tabPageRingBaf.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageRingBaf.Size = New System.Drawing.Size(491, 600)
        Me.tabPageRingBaf.TabIndex = 1
        Me.tabPageRingBaf.Text = "Ring Baffle"
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.rbFillLevel)
        Me.GroupBox2.Controls.Add(Me.rbZLoc)
        Me.GroupBox2.Location = New System.Drawing.Point(206, 173)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(95, 64)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Location"
        'rbFillLevel
        Me.rbFillLevel.AutoSize = True
        Me.rbFillLevel.Checked = True
        Me.rbFillLevel.Location = New System.Drawing.Point(6, 43)
        Me.rbFillLevel.Name = "rbFillLevel"
        Me.rbFillLevel.Size = New System.Drawing.Size(71, 16)
        Me.rbFillLevel.TabIndex = 1
        Me.rbFillLevel.TabStop = True
        Me.rbFillLevel.Text = "fill level"
        Me.rbFillLevel.UseVisualStyleBackColor = True
        'rbZLoc
        Me.rbZLoc.AutoSize = True
        Me.rbZLoc.Location = New System.Drawing.Point(6, 20)
        Me.rbZLoc.Name = "rbZLoc"
        Me.rbZLoc.Size = New System.Drawing.Size(88, 16)
        Me.rbZLoc.TabIndex = 0
        Me.rbZLoc.TabStop = True
        Me.rbZLoc.Text = "z-locations"
        Me.rbZLoc.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.rbWidth)
        Me.GroupBox1.Controls.Add(Me.rbInnerRad)
        Me.GroupBox1.Location = New System.Drawing.Point(92, 172)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(102, 65)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Size"
        'rbWidth
        Me.rbWidth.AutoSize = True
        Me.rbWidth.Checked = True
        Me.rbWidth.Location = New System.Drawing.Point(6, 42)
        Me.rbWidth.Name = "rbWidth"
        Me.rbWidth.Size = New System.Drawing.Size(54, 16)
        Me.rbWidth.TabIndex = 1
        Me.rbWidth.TabStop = True
        Me.rbWidth.Text = "width"
        Me.rbWidth.UseVisualStyleBackColor = True
        'rbInnerRad
        Me.rbInnerRad.AutoSize = True
        Me.rbInnerRad.Location = New System.Drawing.Point(6, 19)
        Me.rbInnerRad.Name = "rbInnerRad"
        Me.rbInnerRad.Size = New System.Drawing.Size(91, 16)
        Me.rbInnerRad.TabIndex = 0
        Me.rbInnerRad.TabStop = True
        Me.rbInnerRad.Text = "inner radius"
        Me.rbInnerRad.UseVisualStyleBackColor = True
        'Panel1
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.labRingBaf_12)
        Me.Panel1.Controls.Add(Me.labRingBaf_11)
        Me.Panel1.Controls.Add(Me.labRingBaf_10)
        Me.Panel1.Controls.Add(Me.labRingBaf_9)
        Me.Panel1.Controls.Add(Me.labRingBaf_8)
        Me.Panel1.Controls.Add(Me.labRingBaf_7)
        Me.Panel1.Controls.Add(Me.labRingBaf_6)
        Me.Panel1.Controls.Add(Me.labRingBaf_5)
        Me.Panel1.Controls.Add(Me.labRingBaf_4)
        Me.Panel1.Controls.Add(Me.labRingBaf_3)
        Me.Panel1.Controls.Add(Me.labRingBaf_2)
        Me.Panel1.Controls.Add(Me.labRingBaf_1)
        Me.Panel1.Controls.Add(Me.tbInnerRad_12)
        Me.Panel1.Controls.Add(Me.tbInnerRad_11)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_12)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_11)
        Me.Panel1.Controls.Add(Me.tbInnerRad_10)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_9)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_10)
        Me.Panel1.Controls.Add(Me.tbInnerRad_9)
        Me.Panel1.Controls.Add(Me.tbInnerRad_2)
        Me.Panel1.Controls.Add(Me.tbInnerRad_8)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_1)
        Me.Panel1.Controls.Add(Me.tbInnerRad_7)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_3)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_8)
        Me.Panel1.Controls.Add(Me.tbInnerRad_1)
        Me.Panel1.Controls.Add(Me.tbInnerRad_3)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_7)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_2)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_4)
        Me.Panel1.Controls.Add(Me.tbInnerRad_6)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_5)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_6)
        Me.Panel1.Controls.Add(Me.tbInnerRad_4)
        Me.Panel1.Controls.Add(Me.tbInnerRad_5)
        Me.Panel1.Location = New System.Drawing.Point(56, 243)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(271, 141)
        Me.Panel1.TabIndex = 67
        'labRingBaf_12
        Me.labRingBaf_12.AutoSize = True
        Me.labRingBaf_12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_12.Location = New System.Drawing.Point(10, 306)
        Me.labRingBaf_12.Name = "labRingBaf_12"
        Me.labRingBaf_12.Size = New System.Drawing.Size(23, 14)
        Me.labRingBaf_12.TabIndex = 86
        Me.labRingBaf_12.Text = "12"
        Me.labRingBaf_12.Visible = False
        'labRingBaf_11
        Me.labRingBaf_11.AutoSize = True
        Me.labRingBaf_11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_11.Location = New System.Drawing.Point(10, 279)
        Me.labRingBaf_11.Name = "labRingBaf_11"
        Me.labRingBaf_11.Size = New System.Drawing.Size(23, 14)
        Me.labRingBaf_11.TabIndex = 85
        Me.labRingBaf_11.Text = "11"
        Me.labRingBaf_11.Visible = False
        'labRingBaf_10
        Me.labRingBaf_10.AutoSize = True
        Me.labRingBaf_10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_10.Location = New System.Drawing.Point(10, 252)
        Me.labRingBaf_10.Name = "labRingBaf_10"
        Me.labRingBaf_10.Size = New System.Drawing.Size(23, 14)
        Me.labRingBaf_10.TabIndex = 84
        Me.labRingBaf_10.Text = "10"
        Me.labRingBaf_10.Visible = False
        'labRingBaf_9
        Me.labRingBaf_9.AutoSize = True
        Me.labRingBaf_9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_9.Location = New System.Drawing.Point(15, 226)
        Me.labRingBaf_9.Name = "labRingBaf_9"
        Me.labRingBaf_9.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_9.TabIndex = 83
        Me.labRingBaf_9.Text = "9"
        Me.labRingBaf_9.Visible = False
        'labRingBaf_8
        Me.labRingBaf_8.AutoSize = True
        Me.labRingBaf_8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_8.Location = New System.Drawing.Point(15, 198)
        Me.labRingBaf_8.Name = "labRingBaf_8"
        Me.labRingBaf_8.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_8.TabIndex = 82
        Me.labRingBaf_8.Text = "8"
        Me.labRingBaf_8.Visible = False
        'labRingBaf_7
        Me.labRingBaf_7.AutoSize = True
        Me.labRingBaf_7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_7.Location = New System.Drawing.Point(15, 171)
        Me.labRingBaf_7.Name = "labRingBaf_7"
        Me.labRingBaf_7.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_7.TabIndex = 81
        Me.labRingBaf_7.Text = "7"
        Me.labRingBaf_7.Visible = False
        'labRingBaf_6
        Me.labRingBaf_6.AutoSize = True
        Me.labRingBaf_6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_6.Location = New System.Drawing.Point(15, 144)
        Me.labRingBaf_6.Name = "labRingBaf_6"
        Me.labRingBaf_6.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_6.TabIndex = 80
        Me.labRingBaf_6.Text = "6"
        Me.labRingBaf_6.Visible = False
        'labRingBaf_5
        Me.labRingBaf_5.AutoSize = True
        Me.labRingBaf_5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_5.Location = New System.Drawing.Point(15, 118)
        Me.labRingBaf_5.Name = "labRingBaf_5"
        Me.labRingBaf_5.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_5.TabIndex = 79
        Me.labRingBaf_5.Text = "5"
        Me.labRingBaf_5.Visible = False
        'labRingBaf_4
        Me.labRingBaf_4.AutoSize = True
        Me.labRingBaf_4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_4.Location = New System.Drawing.Point(15, 91)
        Me.labRingBaf_4.Name = "labRingBaf_4"
        Me.labRingBaf_4.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_4.TabIndex = 78
        Me.labRingBaf_4.Text = "4"
        Me.labRingBaf_4.Visible = False
        'labRingBaf_3
        Me.labRingBaf_3.AutoSize = True
        Me.labRingBaf_3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_3.Location = New System.Drawing.Point(15, 64)
        Me.labRingBaf_3.Name = "labRingBaf_3"
        Me.labRingBaf_3.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_3.TabIndex = 77
        Me.labRingBaf_3.Text = "3"
        Me.labRingBaf_3.Visible = False
        'labRingBaf_2
        Me.labRingBaf_2.AutoSize = True
        Me.labRingBaf_2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_2.Location = New System.Drawing.Point(15, 37)
        Me.labRingBaf_2.Name = "labRingBaf_2"
        Me.labRingBaf_2.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_2.TabIndex = 76
        Me.labRingBaf_2.Text = "2"
        Me.labRingBaf_2.Visible = False
        'labRingBaf_1
        Me.labRingBaf_1.AutoSize = True
        Me.labRingBaf_1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_1.Location = New System.Drawing.Point(15, 10)
        Me.labRingBaf_1.Name = "labRingBaf_1"
        Me.labRingBaf_1.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_1.TabIndex = 75
        Me.labRingBaf_1.Text = "1"
        Me.labRingBaf_1.Visible = False
        'tbInnerRad_12
        Me.tbInnerRad_12.Location = New System.Drawing.Point(36, 304)
        Me.tbInnerRad_12.Name = "tbInnerRad_12"
        Me.tbInnerRad_12.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_12.TabIndex = 74
        Me.tbInnerRad_12.Text = "0.4"
        Me.tbInnerRad_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_12.Visible = False
        'tbInnerRad_11
        Me.tbInnerRad_11.Location = New System.Drawing.Point(36, 277)
        Me.tbInnerRad_11.Name = "tbInnerRad_11"
        Me.tbInnerRad_11.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_11.TabIndex = 72
        Me.tbInnerRad_11.Text = "0.4"
        Me.tbInnerRad_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_11.Visible = False
        'tbMultipZLoc_12
        Me.tbMultipZLoc_12.Location = New System.Drawing.Point(150, 304)
        Me.tbMultipZLoc_12.Name = "tbMultipZLoc_12"
        Me.tbMultipZLoc_12.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_12.TabIndex = 73
        Me.tbMultipZLoc_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_12.Visible = False
        'tbMultipZLoc_11
        Me.tbMultipZLoc_11.Location = New System.Drawing.Point(150, 277)
        Me.tbMultipZLoc_11.Name = "tbMultipZLoc_11"
        Me.tbMultipZLoc_11.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_11.TabIndex = 71
        Me.tbMultipZLoc_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_11.Visible = False
        'tbInnerRad_10
        Me.tbInnerRad_10.Location = New System.Drawing.Point(36, 250)
        Me.tbInnerRad_10.Name = "tbInnerRad_10"
        Me.tbInnerRad_10.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_10.TabIndex = 70
        Me.tbInnerRad_10.Text = "0.4"
        Me.tbInnerRad_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_10.Visible = False
        'tbMultipZLoc_9
        Me.tbMultipZLoc_9.Location = New System.Drawing.Point(150, 223)
        Me.tbMultipZLoc_9.Name = "tbMultipZLoc_9"
        Me.tbMultipZLoc_9.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_9.TabIndex = 67
        Me.tbMultipZLoc_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_9.Visible = False
        'tbMultipZLoc_10
        Me.tbMultipZLoc_10.Location = New System.Drawing.Point(150, 250)
        Me.tbMultipZLoc_10.Name = "tbMultipZLoc_10"
        Me.tbMultipZLoc_10.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_10.TabIndex = 69
        Me.tbMultipZLoc_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_10.Visible = False
        'tbInnerRad_9
        Me.tbInnerRad_9.Location = New System.Drawing.Point(36, 224)
        Me.tbInnerRad_9.Name = "tbInnerRad_9"
        Me.tbInnerRad_9.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_9.TabIndex = 68
        Me.tbInnerRad_9.Text = "0.4"
        Me.tbInnerRad_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_9.Visible = False
        'tbInnerRad_2
        Me.tbInnerRad_2.Location = New System.Drawing.Point(36, 35)
        Me.tbInnerRad_2.Name = "tbInnerRad_2"
        Me.tbInnerRad_2.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_2.TabIndex = 54
        Me.tbInnerRad_2.Text = "0.6"
        Me.tbInnerRad_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_2.Visible = False
        'tbInnerRad_8
        Me.tbInnerRad_8.Location = New System.Drawing.Point(36, 196)
        Me.tbInnerRad_8.Name = "tbInnerRad_8"
        Me.tbInnerRad_8.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_8.TabIndex = 66
        Me.tbInnerRad_8.Text = "0.4"
        Me.tbInnerRad_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_8.Visible = False
        'tbMultipZLoc_1
        Me.tbMultipZLoc_1.Location = New System.Drawing.Point(150, 8)
        Me.tbMultipZLoc_1.Name = "tbMultipZLoc_1"
        Me.tbMultipZLoc_1.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_1.TabIndex = 40
        Me.tbMultipZLoc_1.Text = "0.45"
        Me.tbMultipZLoc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbInnerRad_7
        Me.tbInnerRad_7.Location = New System.Drawing.Point(36, 169)
        Me.tbInnerRad_7.Name = "tbInnerRad_7"
        Me.tbInnerRad_7.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_7.TabIndex = 64
        Me.tbInnerRad_7.Text = "0.3"
        Me.tbInnerRad_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_7.Visible = False
        'tbMultipZLoc_3
        Me.tbMultipZLoc_3.Location = New System.Drawing.Point(150, 62)
        Me.tbMultipZLoc_3.Name = "tbMultipZLoc_3"
        Me.tbMultipZLoc_3.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_3.TabIndex = 55
        Me.tbMultipZLoc_3.Text = "0.5"
        Me.tbMultipZLoc_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_3.Visible = False
        'tbMultipZLoc_8
        Me.tbMultipZLoc_8.Location = New System.Drawing.Point(150, 197)
        Me.tbMultipZLoc_8.Name = "tbMultipZLoc_8"
        Me.tbMultipZLoc_8.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_8.TabIndex = 65
        Me.tbMultipZLoc_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_8.Visible = False
        'tbInnerRad_1
        Me.tbInnerRad_1.AllowDrop = True
        Me.tbInnerRad_1.Location = New System.Drawing.Point(36, 8)
        Me.tbInnerRad_1.Name = "tbInnerRad_1"
        Me.tbInnerRad_1.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_1.TabIndex = 42
        Me.tbInnerRad_1.Text = "0.667"
        Me.tbInnerRad_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbInnerRad_3
        Me.tbInnerRad_3.Location = New System.Drawing.Point(36, 62)
        Me.tbInnerRad_3.Name = "tbInnerRad_3"
        Me.tbInnerRad_3.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_3.TabIndex = 56
        Me.tbInnerRad_3.Text = "0.6"
        Me.tbInnerRad_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_3.Visible = False
        'tbMultipZLoc_7
        Me.tbMultipZLoc_7.Location = New System.Drawing.Point(150, 169)
        Me.tbMultipZLoc_7.Name = "tbMultipZLoc_7"
        Me.tbMultipZLoc_7.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_7.TabIndex = 63
        Me.tbMultipZLoc_7.Text = "1.2"
        Me.tbMultipZLoc_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_7.Visible = False
        'tbMultipZLoc_2
        Me.tbMultipZLoc_2.Location = New System.Drawing.Point(150, 35)
        Me.tbMultipZLoc_2.Name = "tbMultipZLoc_2"
        Me.tbMultipZLoc_2.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_2.TabIndex = 53
        Me.tbMultipZLoc_2.Text = "0"
        Me.tbMultipZLoc_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_2.Visible = False
        'tbMultipZLoc_4
        Me.tbMultipZLoc_4.Location = New System.Drawing.Point(150, 89)
        Me.tbMultipZLoc_4.Name = "tbMultipZLoc_4"
        Me.tbMultipZLoc_4.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_4.TabIndex = 57
        Me.tbMultipZLoc_4.Text = "1.2"
        Me.tbMultipZLoc_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_4.WordWrap = False
        'tbInnerRad_6
        Me.tbInnerRad_6.Location = New System.Drawing.Point(36, 142)
        Me.tbInnerRad_6.Name = "tbInnerRad_6"
        Me.tbInnerRad_6.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_6.TabIndex = 62
        Me.tbInnerRad_6.Text = "0.3"
        Me.tbInnerRad_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_6.Visible = False
        'tbMultipZLoc_5
        Me.tbMultipZLoc_5.Location = New System.Drawing.Point(150, 116)
        Me.tbMultipZLoc_5.Name = "tbMultipZLoc_5"
        Me.tbMultipZLoc_5.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_5.TabIndex = 59
        Me.tbMultipZLoc_5.Text = "0.4"
        Me.tbMultipZLoc_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_5.Visible = False
        'tbMultipZLoc_6
        Me.tbMultipZLoc_6.Location = New System.Drawing.Point(150, 143)
        Me.tbMultipZLoc_6.Name = "tbMultipZLoc_6"
        Me.tbMultipZLoc_6.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_6.TabIndex = 61
        Me.tbMultipZLoc_6.Text = "0.8"
        Me.tbMultipZLoc_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_6.Visible = False
        'tbInnerRad_4
        Me.tbInnerRad_4.Location = New System.Drawing.Point(36, 89)
        Me.tbInnerRad_4.Name = "tbInnerRad_4"
        Me.tbInnerRad_4.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_4.TabIndex = 58
        Me.tbInnerRad_4.Text = "0.3"
        Me.tbInnerRad_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_4.WordWrap = False
        'tbInnerRad_5
        Me.tbInnerRad_5.Location = New System.Drawing.Point(36, 116)
        Me.tbInnerRad_5.Name = "tbInnerRad_5"
        Me.tbInnerRad_5.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_5.TabIndex = 60
        Me.tbInnerRad_5.Text = "0.3"
        Me.tbInnerRad_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_5.Visible = False
        'btnRingBafAdd
        Me.btnRingBafAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRingBafAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRingBafAdd.Location = New System.Drawing.Point(196, 487)
        Me.btnRingBafAdd.Name = "btnRingBafAdd"
        Me.btnRingBafAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnRingBafAdd.TabIndex = 52
        Me.btnRingBafAdd.Text = "Add"
        Me.btnRingBafAdd.UseVisualStyleBackColor = True
        Me.btnRingBafAdd.Visible = False
        'btnRemove
        Me.btnRemove.Enabled = False
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(316, 400)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 44
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        'btnPrev
        Me.btnPrev.Enabled = False
        Me.btnPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrev.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.ForeColor = System.Drawing.Color.ForestGreen
        Me.btnPrev.Location = New System.Drawing.Point(235, 400)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(75, 23)
        Me.btnPrev.TabIndex = 38
        Me.btnPrev.Text = "Preview"
        Me.btnPrev.UseVisualStyleBackColor = True
        'tbZLocation
        Me.tbZLocation.Location = New System.Drawing.Point(58, 487)
        Me.tbZLocation.Name = "tbZLocation"
        Me.tbZLocation.Size = New System.Drawing.Size(100, 20)
        Me.tbZLocation.TabIndex = 37
        Me.tbZLocation.Text = "0.8"
        Me.tbZLocation.Visible = False
        'tbRBSpacing
        Me.tbRBSpacing.Location = New System.Drawing.Point(56, 539)
        Me.tbRBSpacing.Name = "tbRBSpacing"
        Me.tbRBSpacing.Size = New System.Drawing.Size(100, 20)
        Me.tbRBSpacing.TabIndex = 36
        Me.tbRBSpacing.Text = "0"
        Me.tbRBSpacing.Visible = False
        'tbNumberRingBaf
        Me.tbNumberRingBaf.Location = New System.Drawing.Point(174, 143)
        Me.tbNumberRingBaf.Name = "tbNumberRingBaf"
        Me.tbNumberRingBaf.Size = New System.Drawing.Size(36, 20)
        Me.tbNumberRingBaf.TabIndex = 35
        Me.tbNumberRingBaf.Text = "1"
        Me.tbNumberRingBaf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label9.Location = New System.Drawing.Point(55, 468)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "z-location of lowest baffle"
        Me.Label9.Visible = False
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(53, 521)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Spacing"
        Me.Label10.Visible = False
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(139, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Number of Baffles"
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(142, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 87)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        'tabPageCenterPost
        Me.tabPageCenterPost.AutoScroll = True
        Me.tabPageCenterPost.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabPageCenterPost.Controls.Add(Me.gbCylinder)
        Me.tabPageCenterPost.Controls.Add(Me.gbRectVane)
        Me.tabPageCenterPost.Controls.Add(Me.btnPivVaneRem)
        Me.tabPageCenterPost.Controls.Add(Me.btnPivVanePrev)
        Me.tabPageCenterPost.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageCenterPost.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabPageCenterPost.Location = New System.Drawing.Point(4, 22)
        Me.tabPageCenterPost.Name = "tabPageCenterPost"
        Me.tabPageCenterPost.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageCenterPost.Size = New System.Drawing.Size(491, 600)
        Me.tabPageCenterPost.TabIndex = 2
        Me.tabPageCenterPost.Text = "Posts"
        'gbCylinder
        Me.gbCylinder.Controls.Add(Me.cbStandPipe)
        Me.gbCylinder.Controls.Add(Me.tbCircleCenterX)
        Me.gbCylinder.Controls.Add(Me.Label26)
        Me.gbCylinder.Controls.Add(Me.cbCylinder)
        Me.gbCylinder.Controls.Add(Me.tbCylLength)
        Me.gbCylinder.Controls.Add(Me.Label30)
        Me.gbCylinder.Controls.Add(Me.tbHalfLongAxis)
        Me.gbCylinder.Controls.Add(Me.tbCAInnerCylinder)
        Me.gbCylinder.Controls.Add(Me.Label23)
        Me.gbCylinder.Controls.Add(Me.Label29)
        Me.gbCylinder.Controls.Add(Me.tbCircleCenterZ)
        Me.gbCylinder.Controls.Add(Me.Label19)
        Me.gbCylinder.Controls.Add(Me.Label31)
        Me.gbCylinder.Controls.Add(Me.tbCircleCenterY)
        Me.gbCylinder.Controls.Add(Me.Label24)
        Me.gbCylinder.Controls.Add(Me.tbHalfShortAxis)
        Me.gbCylinder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbCylinder.Location = New System.Drawing.Point(18, 223)
        Me.gbCylinder.Name = "gbCylinder"
        Me.gbCylinder.Size = New System.Drawing.Size(460, 173)
        Me.gbCylinder.TabIndex = 78
        Me.gbCylinder.TabStop = False
        Me.gbCylinder.Text = "Circular/Elliptical Cylinder"
        'cbStandPipe
        Me.cbStandPipe.FormattingEnabled = True
        Me.cbStandPipe.Items.AddRange(New Object() {"MA-07", "Sponge PMD"})
        Me.cbStandPipe.Location = New System.Drawing.Point(76, 22)
        Me.cbStandPipe.Name = "cbStandPipe"
        Me.cbStandPipe.Size = New System.Drawing.Size(102, 20)
        Me.cbStandPipe.TabIndex = 77
        'tbCircleCenterX
        Me.tbCircleCenterX.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCircleCenterX.Location = New System.Drawing.Point(90, 57)
        Me.tbCircleCenterX.Name = "tbCircleCenterX"
        Me.tbCircleCenterX.Size = New System.Drawing.Size(60, 20)
        Me.tbCircleCenterX.TabIndex = 63
        Me.tbCircleCenterX.Text = "0"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(13, 95)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 12)
        Me.Label26.TabIndex = 56
        Me.Label26.Text = "Half X Axis"
        'cbCylinder
        Me.cbCylinder.AutoSize = True
        Me.cbCylinder.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCylinder.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbCylinder.Location = New System.Drawing.Point(14, 24)
        Me.cbCylinder.Name = "cbCylinder"
        Me.cbCylinder.Size = New System.Drawing.Size(56, 16)
        Me.cbCylinder.TabIndex = 54
        Me.cbCylinder.Text = "Select"
        Me.cbCylinder.UseVisualStyleBackColor = True
        'tbCylLength
        Me.tbCylLength.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCylLength.Location = New System.Drawing.Point(90, 127)
        Me.tbCylLength.Name = "tbCylLength"
        Me.tbCylLength.Size = New System.Drawing.Size(60, 20)
        Me.tbCylLength.TabIndex = 76
        Me.tbCylLength.Text = "1.3"
        'Label30
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label30.Location = New System.Drawing.Point(39, 130)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(42, 12)
        Me.Label30.TabIndex = 75
        Me.Label30.Text = "Length"
        'tbHalfLongAxis
        Me.tbHalfLongAxis.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbHalfLongAxis.Location = New System.Drawing.Point(90, 92)
        Me.tbHalfLongAxis.Name = "tbHalfLongAxis"
        Me.tbHalfLongAxis.Size = New System.Drawing.Size(60, 20)
        Me.tbHalfLongAxis.TabIndex = 55
        Me.tbHalfLongAxis.Text = "0.1"
        'tbCAInnerCylinder
        Me.tbCAInnerCylinder.Location = New System.Drawing.Point(259, 127)
        Me.tbCAInnerCylinder.Name = "tbCAInnerCylinder"
        Me.tbCAInnerCylinder.Size = New System.Drawing.Size(60, 20)
        Me.tbCAInnerCylinder.TabIndex = 71
        Me.tbCAInnerCylinder.Text = "3"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(30, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 12)
        Me.Label23.TabIndex = 64
        Me.Label23.Text = "x_center"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label29.Location = New System.Drawing.Point(164, 130)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(83, 12)
        Me.Label29.TabIndex = 72
        Me.Label29.Text = "Contact Angle"
        'tbCircleCenterZ
        Me.tbCircleCenterZ.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCircleCenterZ.Location = New System.Drawing.Point(384, 57)
        Me.tbCircleCenterZ.Name = "tbCircleCenterZ"
        Me.tbCircleCenterZ.Size = New System.Drawing.Size(60, 20)
        Me.tbCircleCenterZ.TabIndex = 73
        Me.tbCircleCenterZ.Text = "-0.8"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label19.Location = New System.Drawing.Point(196, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(51, 12)
        Me.Label19.TabIndex = 66
        Me.Label19.Text = "y_center"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label31.Location = New System.Drawing.Point(325, 60)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 12)
        Me.Label31.TabIndex = 74
        Me.Label31.Text = "z_center"
        'tbCircleCenterY
        Me.tbCircleCenterY.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCircleCenterY.Location = New System.Drawing.Point(259, 56)
        Me.tbCircleCenterY.Name = "tbCircleCenterY"
        Me.tbCircleCenterY.Size = New System.Drawing.Size(60, 20)
        Me.tbCircleCenterY.TabIndex = 65
        Me.tbCircleCenterY.Text = "0"
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label24.Location = New System.Drawing.Point(179, 95)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 12)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "Half Y Axis"
        'tbHalfShortAxis
        Me.tbHalfShortAxis.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbHalfShortAxis.Location = New System.Drawing.Point(259, 91)
        Me.tbHalfShortAxis.Name = "tbHalfShortAxis"
        Me.tbHalfShortAxis.Size = New System.Drawing.Size(60, 20)
        Me.tbHalfShortAxis.TabIndex = 68
        Me.tbHalfShortAxis.Text = "0.1"
        'gbRectVane
        Me.gbRectVane.Controls.Add(Me.cbCFEVG)
        Me.gbRectVane.Controls.Add(Me.Label22)
        Me.gbRectVane.Controls.Add(Me.Label17)
        Me.gbRectVane.Controls.Add(Me.Label13)
        Me.gbRectVane.Controls.Add(Me.cbRectVane)
        Me.gbRectVane.Controls.Add(Me.tbPivVaneHL1)
        Me.gbRectVane.Controls.Add(Me.tbPivVaneHT1)
        Me.gbRectVane.Controls.Add(Me.Label8)
        Me.gbRectVane.Controls.Add(Me.tbPivVaneHL2)
        Me.gbRectVane.Controls.Add(Me.tbCAVane)
        Me.gbRectVane.Controls.Add(Me.Label18)
        Me.gbRectVane.Controls.Add(Me.Label28)
        Me.gbRectVane.Controls.Add(Me.tbPivVaneHT2)
        Me.gbRectVane.Controls.Add(Me.Label20)
        Me.gbRectVane.Controls.Add(Me.tbPivVaneAngle)
        Me.gbRectVane.Controls.Add(Me.tbVaneCenterX)
        Me.gbRectVane.Controls.Add(Me.Label21)
        Me.gbRectVane.Controls.Add(Me.tbVaneCenterY)
        Me.gbRectVane.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbRectVane.Location = New System.Drawing.Point(18, 17)
        Me.gbRectVane.Name = "gbRectVane"
        Me.gbRectVane.Size = New System.Drawing.Size(448, 200)
        Me.gbRectVane.TabIndex = 77
        Me.gbRectVane.TabStop = False
        Me.gbRectVane.Text = "Rectangular Vane"
        'cbCFEVG
        Me.cbCFEVG.FormattingEnabled = True
        Me.cbCFEVG.Items.AddRange(New Object() {"CFE-VG1", "CFE-VG2"})
        Me.cbCFEVG.Location = New System.Drawing.Point(76, 18)
        Me.cbCFEVG.Name = "cbCFEVG"
        Me.cbCFEVG.Size = New System.Drawing.Size(102, 20)
        Me.cbCFEVG.TabIndex = 78
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label22.Location = New System.Drawing.Point(58, 54)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 12)
        Me.Label22.TabIndex = 50
        Me.Label22.Text = "x_center"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label17.Location = New System.Drawing.Point(10, 124)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 12)
        Me.Label17.TabIndex = 18
        Me.Label17.Text = "half_thickness_1"
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label13.Location = New System.Drawing.Point(28, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 12)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "half_length_1"
        'cbRectVane
        Me.cbRectVane.AutoSize = True
        Me.cbRectVane.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRectVane.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbRectVane.Location = New System.Drawing.Point(14, 22)
        Me.cbRectVane.Name = "cbRectVane"
        Me.cbRectVane.Size = New System.Drawing.Size(56, 16)
        Me.cbRectVane.TabIndex = 53
        Me.cbRectVane.Text = "Select"
        Me.cbRectVane.UseVisualStyleBackColor = True
        'tbPivVaneHL1
        Me.tbPivVaneHL1.Location = New System.Drawing.Point(123, 86)
        Me.tbPivVaneHL1.Name = "tbPivVaneHL1"
        Me.tbPivVaneHL1.Size = New System.Drawing.Size(60, 20)
        Me.tbPivVaneHL1.TabIndex = 15
        Me.tbPivVaneHL1.Text = "0.6335"
        'tbPivVaneHT1
        Me.tbPivVaneHT1.Location = New System.Drawing.Point(123, 121)
        Me.tbPivVaneHT1.Name = "tbPivVaneHT1"
        Me.tbPivVaneHT1.Size = New System.Drawing.Size(60, 20)
        Me.tbPivVaneHT1.TabIndex = 17
        Me.tbPivVaneHT1.Text = "0.0395"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Location = New System.Drawing.Point(247, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 12)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "half_length_2"
        'tbPivVaneHL2
        Me.tbPivVaneHL2.Location = New System.Drawing.Point(342, 86)
        Me.tbPivVaneHL2.Name = "tbPivVaneHL2"
        Me.tbPivVaneHL2.Size = New System.Drawing.Size(60, 20)
        Me.tbPivVaneHL2.TabIndex = 19
        Me.tbPivVaneHL2.Text = "0.6005"
        'tbCAVane
        Me.tbCAVane.Location = New System.Drawing.Point(342, 156)
        Me.tbCAVane.Name = "tbCAVane"
        Me.tbCAVane.Size = New System.Drawing.Size(60, 20)
        Me.tbCAVane.TabIndex = 69
        Me.tbCAVane.Text = "0"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label18.Location = New System.Drawing.Point(229, 124)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(99, 12)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "half_thickness_2"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label28.Location = New System.Drawing.Point(249, 159)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(79, 12)
        Me.Label28.TabIndex = 70
        Me.Label28.Text = "contact angle"
        'tbPivVaneHT2
        Me.tbPivVaneHT2.Location = New System.Drawing.Point(342, 121)
        Me.tbPivVaneHT2.Name = "tbPivVaneHT2"
        Me.tbPivVaneHT2.Size = New System.Drawing.Size(60, 20)
        Me.tbPivVaneHT2.TabIndex = 21
        Me.tbPivVaneHT2.Text = "0.0395"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label20.Location = New System.Drawing.Point(44, 159)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 12)
        Me.Label20.TabIndex = 48
        Me.Label20.Text = "vane angle"
        Me.ToolTip1.SetToolTip(Me.Label20, "The angle between the long axis of the vane and x-axis")
        'tbPivVaneAngle
        Me.tbPivVaneAngle.Location = New System.Drawing.Point(123, 156)
        Me.tbPivVaneAngle.Name = "tbPivVaneAngle"
        Me.tbPivVaneAngle.Size = New System.Drawing.Size(60, 20)
        Me.tbPivVaneAngle.TabIndex = 47
        Me.tbPivVaneAngle.Text = "0"
        'tbVaneCenterX
        Me.tbVaneCenterX.Location = New System.Drawing.Point(123, 51)
        Me.tbVaneCenterX.Name = "tbVaneCenterX"
        Me.tbVaneCenterX.Size = New System.Drawing.Size(60, 20)
        Me.tbVaneCenterX.TabIndex = 49
        Me.tbVaneCenterX.Text = "0.0"
        'Label21
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(277, 54)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 12)
        Me.Label21.TabIndex = 52
        Me.Label21.Text = "y_center"
        'tbVaneCenterY
        Me.tbVaneCenterY.Location = New System.Drawing.Point(342, 51)
        Me.tbVaneCenterY.Name = "tbVaneCenterY"
        Me.tbVaneCenterY.Size = New System.Drawing.Size(60, 20)
        Me.tbVaneCenterY.TabIndex = 51
        Me.tbVaneCenterY.Text = "0.0"
        'btnPivVaneRem
        Me.btnPivVaneRem.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPivVaneRem.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPivVaneRem.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPivVaneRem.Location = New System.Drawing.Point(321, 420)
        Me.btnPivVaneRem.Name = "btnPivVaneRem"
        Me.btnPivVaneRem.Size = New System.Drawing.Size(75, 23)
        Me.btnPivVaneRem.TabIndex = 46
        Me.btnPivVaneRem.Text = "Remove"
        Me.btnPivVaneRem.UseVisualStyleBackColor = False
        'btnPivVanePrev
        Me.btnPivVanePrev.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPivVanePrev.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPivVanePrev.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPivVanePrev.Location = New System.Drawing.Point(240, 420)
        Me.btnPivVanePrev.Name = "btnPivVanePrev"
        Me.btnPivVanePrev.Size = New System.Drawing.Size(75, 23)
        Me.btnPivVanePrev.TabIndex = 45
        Me.btnPivVanePrev.Text = "Preview"
        Me.btnPivVanePrev.UseVisualStyleBackColor = False
        'tabVane
        Me.tabVane.AutoScroll = True
        Me.tabVane.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.tabVane.Controls.Add(Me.GroupBox8)
        Me.tabVane.Controls.Add(Me.GroupBox6)
        Me.tabVane.Controls.Add(Me.GroupBox5)
        Me.tabVane.Controls.Add(Me.btnVanePreview)
        Me.tabVane.Location = New System.Drawing.Point(4, 22)
        Me.tabVane.Name = "tabVane"
        Me.tabVane.Padding = New System.Windows.Forms.Padding(3)
        Me.tabVane.Size = New System.Drawing.Size(491, 600)
        Me.tabVane.TabIndex = 5
        Me.tabVane.Text = "Vanes"
        'GroupBox8
        Me.GroupBox8.Controls.Add(Me.Panel2)
        Me.GroupBox8.Location = New System.Drawing.Point(77, 260)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(200, 151)
        Me.GroupBox8.TabIndex = 86
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Vane Angle"
        'Panel2
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Controls.Add(Me.tbVaneAng_16)
        Me.Panel2.Controls.Add(Me.tbVaneAng_15)
        Me.Panel2.Controls.Add(Me.tbVaneAng_14)
        Me.Panel2.Controls.Add(Me.tbVaneAng_13)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.tbVaneAng_12)
        Me.Panel2.Controls.Add(Me.tbVaneAng_11)
        Me.Panel2.Controls.Add(Me.tbVaneAng_10)
        Me.Panel2.Controls.Add(Me.tbVaneAng_09)
        Me.Panel2.Controls.Add(Me.tbVaneAng_02)
        Me.Panel2.Controls.Add(Me.tbVaneAng_08)
        Me.Panel2.Controls.Add(Me.tbVaneAng_07)
        Me.Panel2.Controls.Add(Me.tbVaneAng_01)
        Me.Panel2.Controls.Add(Me.tbVaneAng_03)
        Me.Panel2.Controls.Add(Me.tbVaneAng_06)
        Me.Panel2.Controls.Add(Me.tbVaneAng_04)
        Me.Panel2.Controls.Add(Me.tbVaneAng_05)
        Me.Panel2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Panel2.Location = New System.Drawing.Point(15, 26)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(170, 113)
        Me.Panel2.TabIndex = 81
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(10, 413)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(23, 14)
        Me.Label45.TabIndex = 94
        Me.Label45.Text = "16"
        Me.Label45.Visible = False
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(10, 386)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 14)
        Me.Label46.TabIndex = 93
        Me.Label46.Text = "15"
        Me.Label46.Visible = False
        'Label47
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(10, 359)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(23, 14)
        Me.Label47.TabIndex = 92
        Me.Label47.Text = "14"
        Me.Label47.Visible = False
        'Label48
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(10, 333)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(23, 14)
        Me.Label48.TabIndex = 91
        Me.Label48.Text = "13"
        Me.Label48.Visible = False
        'tbVaneAng_16
        Me.tbVaneAng_16.Location = New System.Drawing.Point(36, 411)
        Me.tbVaneAng_16.Name = "tbVaneAng_16"
        Me.tbVaneAng_16.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_16.TabIndex = 90
        Me.tbVaneAng_16.Text = "337.5"
        Me.tbVaneAng_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_15
        Me.tbVaneAng_15.Location = New System.Drawing.Point(36, 384)
        Me.tbVaneAng_15.Name = "tbVaneAng_15"
        Me.tbVaneAng_15.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_15.TabIndex = 89
        Me.tbVaneAng_15.Text = "315"
        Me.tbVaneAng_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_14
        Me.tbVaneAng_14.Location = New System.Drawing.Point(36, 357)
        Me.tbVaneAng_14.Name = "tbVaneAng_14"
        Me.tbVaneAng_14.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_14.TabIndex = 88
        Me.tbVaneAng_14.Text = "292.5"
        Me.tbVaneAng_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_13
        Me.tbVaneAng_13.Location = New System.Drawing.Point(36, 331)
        Me.tbVaneAng_13.Name = "tbVaneAng_13"
        Me.tbVaneAng_13.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_13.TabIndex = 87
        Me.tbVaneAng_13.Text = "270"
        Me.tbVaneAng_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 306)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 14)
        Me.Label7.TabIndex = 86
        Me.Label7.Text = "12"
        Me.Label7.Visible = False
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(10, 279)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(23, 14)
        Me.Label32.TabIndex = 85
        Me.Label32.Text = "11"
        Me.Label32.Visible = False
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(10, 252)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(23, 14)
        Me.Label33.TabIndex = 84
        Me.Label33.Text = "10"
        Me.Label33.Visible = False
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(15, 226)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(15, 14)
        Me.Label34.TabIndex = 83
        Me.Label34.Text = "9"
        Me.Label34.Visible = False
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(15, 198)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(15, 14)
        Me.Label35.TabIndex = 82
        Me.Label35.Text = "8"
        Me.Label35.Visible = False
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(15, 171)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(15, 14)
        Me.Label36.TabIndex = 81
        Me.Label36.Text = "7"
        Me.Label36.Visible = False
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(15, 144)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 14)
        Me.Label37.TabIndex = 80
        Me.Label37.Text = "6"
        Me.Label37.Visible = False
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(15, 118)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(15, 14)
        Me.Label38.TabIndex = 79
        Me.Label38.Text = "5"
        Me.Label38.Visible = False
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(15, 91)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(15, 14)
        Me.Label39.TabIndex = 78
        Me.Label39.Text = "4"
        Me.Label39.Visible = False
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(15, 64)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(15, 14)
        Me.Label40.TabIndex = 77
        Me.Label40.Text = "3"
        Me.Label40.Visible = False
        'Label41
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(15, 37)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(15, 14)
        Me.Label41.TabIndex = 76
        Me.Label41.Text = "2"
        Me.Label41.Visible = False
        'Label42
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(15, 10)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(15, 14)
        Me.Label42.TabIndex = 75
        Me.Label42.Text = "1"
        Me.Label42.Visible = False
        'tbVaneAng_12
        Me.tbVaneAng_12.Location = New System.Drawing.Point(36, 304)
        Me.tbVaneAng_12.Name = "tbVaneAng_12"
        Me.tbVaneAng_12.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_12.TabIndex = 74
        Me.tbVaneAng_12.Text = "247.5"
        Me.tbVaneAng_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_11
        Me.tbVaneAng_11.Location = New System.Drawing.Point(36, 277)
        Me.tbVaneAng_11.Name = "tbVaneAng_11"
        Me.tbVaneAng_11.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_11.TabIndex = 72
        Me.tbVaneAng_11.Text = "225"
        Me.tbVaneAng_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_10
        Me.tbVaneAng_10.Location = New System.Drawing.Point(36, 250)
        Me.tbVaneAng_10.Name = "tbVaneAng_10"
        Me.tbVaneAng_10.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_10.TabIndex = 70
        Me.tbVaneAng_10.Text = "202.5"
        Me.tbVaneAng_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_09
        Me.tbVaneAng_09.Location = New System.Drawing.Point(36, 224)
        Me.tbVaneAng_09.Name = "tbVaneAng_09"
        Me.tbVaneAng_09.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_09.TabIndex = 68
        Me.tbVaneAng_09.Text = "180"
        Me.tbVaneAng_09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_02
        Me.tbVaneAng_02.Location = New System.Drawing.Point(36, 35)
        Me.tbVaneAng_02.Name = "tbVaneAng_02"
        Me.tbVaneAng_02.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_02.TabIndex = 54
        Me.tbVaneAng_02.Text = "22.5"
        Me.tbVaneAng_02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_08
        Me.tbVaneAng_08.Location = New System.Drawing.Point(36, 196)
        Me.tbVaneAng_08.Name = "tbVaneAng_08"
        Me.tbVaneAng_08.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_08.TabIndex = 66
        Me.tbVaneAng_08.Text = "157.5"
        Me.tbVaneAng_08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_07
        Me.tbVaneAng_07.Location = New System.Drawing.Point(36, 169)
        Me.tbVaneAng_07.Name = "tbVaneAng_07"
        Me.tbVaneAng_07.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_07.TabIndex = 64
        Me.tbVaneAng_07.Text = "135"
        Me.tbVaneAng_07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_01
        Me.tbVaneAng_01.AllowDrop = True
        Me.tbVaneAng_01.Location = New System.Drawing.Point(36, 8)
        Me.tbVaneAng_01.Name = "tbVaneAng_01"
        Me.tbVaneAng_01.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_01.TabIndex = 42
        Me.tbVaneAng_01.Text = "0"
        Me.tbVaneAng_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_03
        Me.tbVaneAng_03.Location = New System.Drawing.Point(36, 62)
        Me.tbVaneAng_03.Name = "tbVaneAng_03"
        Me.tbVaneAng_03.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_03.TabIndex = 56
        Me.tbVaneAng_03.Text = "45"
        Me.tbVaneAng_03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_06
        Me.tbVaneAng_06.Location = New System.Drawing.Point(36, 142)
        Me.tbVaneAng_06.Name = "tbVaneAng_06"
        Me.tbVaneAng_06.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_06.TabIndex = 62
        Me.tbVaneAng_06.Text = "112.5"
        Me.tbVaneAng_06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'tbVaneAng_04
        Me.tbVaneAng_04.Location = New System.Drawing.Point(36, 89)
        Me.tbVaneAng_04.Name = "tbVaneAng_04"
        Me.tbVaneAng_04.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_04.TabIndex = 58
        Me.tbVaneAng_04.Text = "67.5"
        Me.tbVaneAng_04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbVaneAng_04.WordWrap = False
        'tbVaneAng_05
        Me.tbVaneAng_05.Location = New System.Drawing.Point(36, 116)
        Me.tbVaneAng_05.Name = "tbVaneAng_05"
        Me.tbVaneAng_05.Size = New System.Drawing.Size(100, 21)
        Me.tbVaneAng_05.TabIndex = 60
        Me.tbVaneAng_05.Text = "90"
        Me.tbVaneAng_05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'GroupBox6
        Me.GroupBox6.Controls.Add(Me.nudVaneNumber)
        Me.GroupBox6.Location = New System.Drawing.Point(77, 198)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(200, 56)
        Me.GroupBox6.TabIndex = 85
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Number of Vanes"
        'nudVaneNumber
        Me.nudVaneNumber.Location = New System.Drawing.Point(78, 22)
        Me.nudVaneNumber.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudVaneNumber.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudVaneNumber.Name = "nudVaneNumber"
        Me.nudVaneNumber.Size = New System.Drawing.Size(46, 21)
        Me.nudVaneNumber.TabIndex = 80
        Me.nudVaneNumber.Value = New Decimal(New Integer() {16, 0, 0, 0})
        'GroupBox5
        Me.GroupBox5.Controls.Add(Me.tbZ2)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.tbX1)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.tbZ1)
        Me.GroupBox5.Controls.Add(Me.tbX2)
        Me.GroupBox5.Controls.Add(Me.tbX3)
        Me.GroupBox5.Controls.Add(Me.tbZ4)
        Me.GroupBox5.Controls.Add(Me.tbZ3)
        Me.GroupBox5.Controls.Add(Me.tbX4)
        Me.GroupBox5.Location = New System.Drawing.Point(77, 29)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 163)
        Me.GroupBox5.TabIndex = 84
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Bezier Curve Control Points"
        Me.ToolTip1.SetToolTip(Me.GroupBox5, "Tank axis is along the z direction")
        'tbZ2
        Me.tbZ2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbZ2.Location = New System.Drawing.Point(106, 71)
        Me.tbZ2.Name = "tbZ2"
        Me.tbZ2.Size = New System.Drawing.Size(60, 20)
        Me.tbZ2.TabIndex = 72
        Me.tbZ2.Text = "0.6"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(48, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 12)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "X"
        'tbX1
        Me.tbX1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbX1.Location = New System.Drawing.Point(26, 45)
        Me.tbX1.Name = "tbX1"
        Me.tbX1.Size = New System.Drawing.Size(60, 20)
        Me.tbX1.TabIndex = 67
        Me.tbX1.Text = "0.1"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(129, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 12)
        Me.Label1.TabIndex = 70
        Me.Label1.Text = "Z"
        'tbZ1
        Me.tbZ1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbZ1.Location = New System.Drawing.Point(106, 45)
        Me.tbZ1.Name = "tbZ1"
        Me.tbZ1.Size = New System.Drawing.Size(60, 20)
        Me.tbZ1.TabIndex = 69
        Me.tbZ1.Text = "0.5"
        'tbX2
        Me.tbX2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbX2.Location = New System.Drawing.Point(26, 71)
        Me.tbX2.Name = "tbX2"
        Me.tbX2.Size = New System.Drawing.Size(60, 20)
        Me.tbX2.TabIndex = 71
        Me.tbX2.Text = "1"
        'tbX3
        Me.tbX3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbX3.Location = New System.Drawing.Point(26, 97)
        Me.tbX3.Name = "tbX3"
        Me.tbX3.Size = New System.Drawing.Size(60, 20)
        Me.tbX3.TabIndex = 73
        Me.tbX3.Text = "1"
        'tbZ4
        Me.tbZ4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbZ4.Location = New System.Drawing.Point(106, 123)
        Me.tbZ4.Name = "tbZ4"
        Me.tbZ4.Size = New System.Drawing.Size(60, 20)
        Me.tbZ4.TabIndex = 76
        Me.tbZ4.Text = "-0.8"
        'tbZ3
        Me.tbZ3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbZ3.Location = New System.Drawing.Point(106, 97)
        Me.tbZ3.Name = "tbZ3"
        Me.tbZ3.Size = New System.Drawing.Size(60, 20)
        Me.tbZ3.TabIndex = 74
        Me.tbZ3.Text = "-0.6"
        'tbX4
        Me.tbX4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbX4.Location = New System.Drawing.Point(26, 123)
        Me.tbX4.Name = "tbX4"
        Me.tbX4.Size = New System.Drawing.Size(60, 20)
        Me.tbX4.TabIndex = 75
        Me.tbX4.Text = "0.1"
        'btnVanePreview
        Me.btnVanePreview.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnVanePreview.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVanePreview.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnVanePreview.Location = New System.Drawing.Point(300, 410)
        Me.btnVanePreview.Name = "btnVanePreview"
        Me.btnVanePreview.Size = New System.Drawing.Size(75, 23)
        Me.btnVanePreview.TabIndex = 77
        Me.btnVanePreview.Text = "Add"
        Me.btnVanePreview.UseVisualStyleBackColor = False
        'tabPageFreeSurf
        Me.tabPageFreeSurf.AutoScroll = True
        Me.tabPageFreeSurf.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabPageFreeSurf.Controls.Add(Me.chbConAdjRingBaf)
        Me.tabPageFreeSurf.Controls.Add(Me.btnShowPic)
        Me.tabPageFreeSurf.Controls.Add(Me.btnClose)
        Me.tabPageFreeSurf.Controls.Add(Me.btnOK)
        Me.tabPageFreeSurf.Controls.Add(Me.GroupBox10)
        Me.tabPageFreeSurf.Controls.Add(Me.GroupBox9)
        Me.tabPageFreeSurf.Controls.Add(Me.btnCancel)
        Me.tabPageFreeSurf.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageFreeSurf.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabPageFreeSurf.Location = New System.Drawing.Point(4, 22)
        Me.tabPageFreeSurf.Name = "tabPageFreeSurf"
        Me.tabPageFreeSurf.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageFreeSurf.Size = New System.Drawing.Size(491, 600)
        Me.tabPageFreeSurf.TabIndex = 3
        Me.tabPageFreeSurf.Text = "Free Surface"
        'chbConAdjRingBaf
        Me.chbConAdjRingBaf.AutoSize = True
        Me.chbConAdjRingBaf.Enabled = False
        Me.chbConAdjRingBaf.Location = New System.Drawing.Point(34, 545)
        Me.chbConAdjRingBaf.Name = "chbConAdjRingBaf"
        Me.chbConAdjRingBaf.Size = New System.Drawing.Size(211, 16)
        Me.chbConAdjRingBaf.TabIndex = 123
        Me.chbConAdjRingBaf.Text = "Constraint Adjustment on Baffles"
        Me.chbConAdjRingBaf.UseVisualStyleBackColor = True
        Me.chbConAdjRingBaf.Visible = False
        'btnShowPic
        Me.btnShowPic.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnShowPic.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowPic.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnShowPic.Location = New System.Drawing.Point(34, 519)
        Me.btnShowPic.Name = "btnShowPic"
        Me.btnShowPic.Size = New System.Drawing.Size(90, 20)
        Me.btnShowPic.TabIndex = 122
        Me.btnShowPic.Text = "Show Picture"
        Me.btnShowPic.UseVisualStyleBackColor = False
        Me.btnShowPic.Visible = False
        'btnClose
        Me.btnClose.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnClose.Location = New System.Drawing.Point(325, 402)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 121
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        'btnOK
        Me.btnOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnOK.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOK.Location = New System.Drawing.Point(244, 402)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 120
        Me.btnOK.Text = "Initialize"
        Me.btnOK.UseVisualStyleBackColor = False
        'GroupBox10
        Me.GroupBox10.Controls.Add(Me.btnGravEnergy)
        Me.GroupBox10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox10.Location = New System.Drawing.Point(34, 319)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(336, 66)
        Me.GroupBox10.TabIndex = 119
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Potential Energies"
        'btnGravEnergy
        Me.btnGravEnergy.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnGravEnergy.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGravEnergy.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnGravEnergy.Location = New System.Drawing.Point(82, 26)
        Me.btnGravEnergy.Name = "btnGravEnergy"
        Me.btnGravEnergy.Size = New System.Drawing.Size(188, 20)
        Me.btnGravEnergy.TabIndex = 115
        Me.btnGravEnergy.Text = "Body Potential Energy Setup"
        Me.btnGravEnergy.UseMnemonic = False
        Me.btnGravEnergy.UseVisualStyleBackColor = True
        'GroupBox9
        Me.GroupBox9.Controls.Add(Me.rbHybridInterface)
        Me.GroupBox9.Controls.Add(Me.rbClosedSurfCL)
        Me.GroupBox9.Controls.Add(Me.labZCenter)
        Me.GroupBox9.Controls.Add(Me.labYCenter)
        Me.GroupBox9.Controls.Add(Me.labXCenter)
        Me.GroupBox9.Controls.Add(Me.tbFSCentZ)
        Me.GroupBox9.Controls.Add(Me.tbFSCentY)
        Me.GroupBox9.Controls.Add(Me.rbTorusInterface)
        Me.GroupBox9.Controls.Add(Me.tbFSCentX)
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.labCloseInterfaceCenter)
        Me.GroupBox9.Controls.Add(Me.tbFillRatio)
        Me.GroupBox9.Controls.Add(Me.rbBubbleInterface)
        Me.GroupBox9.Controls.Add(Me.rbCLInterface)
        Me.GroupBox9.Controls.Add(Me.btnFreeSurfPrev)
        Me.GroupBox9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox9.Location = New System.Drawing.Point(34, 25)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(336, 288)
        Me.GroupBox9.TabIndex = 57
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Free Surface"
        'rbClosedSurfCL
        Me.rbClosedSurfCL.AutoSize = True
        Me.rbClosedSurfCL.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbClosedSurfCL.Location = New System.Drawing.Point(15, 131)
        Me.rbClosedSurfCL.Name = "rbClosedSurfCL"
        Me.rbClosedSurfCL.Size = New System.Drawing.Size(211, 16)
        Me.rbClosedSurfCL.TabIndex = 125
        Me.rbClosedSurfCL.Text = "Closed interface with contact line"
        Me.rbClosedSurfCL.UseVisualStyleBackColor = True
        'labZCenter
        Me.labZCenter.AutoSize = True
        Me.labZCenter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labZCenter.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labZCenter.Location = New System.Drawing.Point(208, 58)
        Me.labZCenter.Name = "labZCenter"
        Me.labZCenter.Size = New System.Drawing.Size(52, 12)
        Me.labZCenter.TabIndex = 124
        Me.labZCenter.Text = "z_center"
        'labYCenter
        Me.labYCenter.AutoSize = True
        Me.labYCenter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labYCenter.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labYCenter.Location = New System.Drawing.Point(131, 58)
        Me.labYCenter.Name = "labYCenter"
        Me.labYCenter.Size = New System.Drawing.Size(51, 12)
        Me.labYCenter.TabIndex = 124
        Me.labYCenter.Text = "y_center"
        'labXCenter
        Me.labXCenter.AutoSize = True
        Me.labXCenter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labXCenter.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labXCenter.Location = New System.Drawing.Point(50, 58)
        Me.labXCenter.Name = "labXCenter"
        Me.labXCenter.Size = New System.Drawing.Size(52, 12)
        Me.labXCenter.TabIndex = 124
        Me.labXCenter.Text = "x_center"
        'tbFSCentZ
        Me.tbFSCentZ.Location = New System.Drawing.Point(210, 78)
        Me.tbFSCentZ.Name = "tbFSCentZ"
        Me.tbFSCentZ.Size = New System.Drawing.Size(60, 20)
        Me.tbFSCentZ.TabIndex = 59
        Me.tbFSCentZ.Text = "0"
        'tbFSCentY
        Me.tbFSCentY.Location = New System.Drawing.Point(130, 78)
        Me.tbFSCentY.Name = "tbFSCentY"
        Me.tbFSCentY.Size = New System.Drawing.Size(60, 20)
        Me.tbFSCentY.TabIndex = 58
        Me.tbFSCentY.Text = "0"
        'rbTorusInterface
        Me.rbTorusInterface.AutoSize = True
        Me.rbTorusInterface.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbTorusInterface.Location = New System.Drawing.Point(15, 153)
        Me.rbTorusInterface.Name = "rbTorusInterface"
        Me.rbTorusInterface.Size = New System.Drawing.Size(249, 16)
        Me.rbTorusInterface.TabIndex = 57
        Me.rbTorusInterface.Text = "Torus shaped interface with contact line"
        Me.rbTorusInterface.UseVisualStyleBackColor = True
        'tbFSCentX
        Me.tbFSCentX.Location = New System.Drawing.Point(52, 78)
        Me.tbFSCentX.Name = "tbFSCentX"
        Me.tbFSCentX.Size = New System.Drawing.Size(60, 20)
        Me.tbFSCentX.TabIndex = 56
        Me.tbFSCentX.Text = "0"
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(136, 217)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 12)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Fill Ratio"
        'labCloseInterfaceCenter
        Me.labCloseInterfaceCenter.AutoSize = True
        Me.labCloseInterfaceCenter.Enabled = False
        Me.labCloseInterfaceCenter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCloseInterfaceCenter.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labCloseInterfaceCenter.Location = New System.Drawing.Point(32, 41)
        Me.labCloseInterfaceCenter.Name = "labCloseInterfaceCenter"
        Me.labCloseInterfaceCenter.Size = New System.Drawing.Size(150, 12)
        Me.labCloseInterfaceCenter.TabIndex = 55
        Me.labCloseInterfaceCenter.Text = "Center of closed interface"
        'tbFillRatio
        Me.tbFillRatio.Location = New System.Drawing.Point(210, 214)
        Me.tbFillRatio.Name = "tbFillRatio"
        Me.tbFillRatio.Size = New System.Drawing.Size(60, 20)
        Me.tbFillRatio.TabIndex = 49
        Me.tbFillRatio.Text = "0.5"
        'rbBubbleInterface
        Me.rbBubbleInterface.AutoSize = True
        Me.rbBubbleInterface.Checked = True
        Me.rbBubbleInterface.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbBubbleInterface.Location = New System.Drawing.Point(15, 22)
        Me.rbBubbleInterface.Name = "rbBubbleInterface"
        Me.rbBubbleInterface.Size = New System.Drawing.Size(285, 16)
        Me.rbBubbleInterface.TabIndex = 52
        Me.rbBubbleInterface.TabStop = True
        Me.rbBubbleInterface.Text = "Closed interface without contact lines (bubble)"
        Me.rbBubbleInterface.UseVisualStyleBackColor = True
        'rbCLInterface
        Me.rbCLInterface.AutoSize = True
        Me.rbCLInterface.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbCLInterface.Location = New System.Drawing.Point(15, 109)
        Me.rbCLInterface.Name = "rbCLInterface"
        Me.rbCLInterface.Size = New System.Drawing.Size(175, 16)
        Me.rbCLInterface.TabIndex = 53
        Me.rbCLInterface.Text = "Interface with contact lines"
        Me.rbCLInterface.UseVisualStyleBackColor = True
        'btnFreeSurfPrev
        Me.btnFreeSurfPrev.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnFreeSurfPrev.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFreeSurfPrev.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnFreeSurfPrev.Location = New System.Drawing.Point(210, 249)
        Me.btnFreeSurfPrev.Name = "btnFreeSurfPrev"
        Me.btnFreeSurfPrev.Size = New System.Drawing.Size(75, 23)
        Me.btnFreeSurfPrev.TabIndex = 45
        Me.btnFreeSurfPrev.Text = "Preview"
        Me.btnFreeSurfPrev.UseVisualStyleBackColor = False
        'btnCancel
        Me.btnCancel.Enabled = False
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Red
        Me.btnCancel.Location = New System.Drawing.Point(141, 567)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 50
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Visible = False
        'rbHybridInterface
        Me.rbHybridInterface.AutoSize = True
        Me.rbHybridInterface.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbHybridInterface.Location = New System.Drawing.Point(15, 175)
        Me.rbHybridInterface.Name = "rbHybridInterface"
        Me.rbHybridInterface.Size = New System.Drawing.Size(118, 16)
        Me.rbHybridInterface.TabIndex = 126
        Me.rbHybridInterface.Text = "Hybrid interface "
        Me.rbHybridInterface.UseVisualStyleBackColor = True
        'frmPrebNCTank
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(499, 626)
        Me.Controls.Add(Me.tabCylTank)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(770, 81)
        Me.Name = "frmPrebNCTank"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cylindrical/Spherical Container Setup"
        Me.tabCylTank.ResumeLayout(False)
        Me.tabPageMain.ResumeLayout(False)
        Me.tabPageMain.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.PB_preb_ellip_cap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_preb_cyl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageRingBaf.ResumeLayout(False)
        Me.tabPageRingBaf.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPageCenterPost.ResumeLayout(False)
        Me.gbCylinder.ResumeLayout(False)
        Me.gbCylinder.PerformLayout()
        Me.gbRectVane.ResumeLayout(False)
        Me.gbRectVane.PerformLayout()
        Me.tabVane.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.nudVaneNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tabPageFreeSurf.ResumeLayout(False)
        Me.tabPageFreeSurf.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
