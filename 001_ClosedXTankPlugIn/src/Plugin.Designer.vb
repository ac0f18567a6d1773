Partial Class Plugin
    Inherits System.Windows.Forms.Form

    ' The window's layout: 002's layout lines for the names both tank plug-ins share, plain
    ' lines for the rest. Pictures are blank.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.PB_preb_cyl = New System.Windows.Forms.PictureBox
        Me.PB_preb_ellip_cap = New System.Windows.Forms.PictureBox
        Me.tbRadius = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbLength = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbSemiMajorUp = New System.Windows.Forms.TextBox
        Me.tbSemiMajorLow = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnPrevew = New System.Windows.Forms.Button
        Me.dlgSaveDMPFile = New System.Windows.Forms.SaveFileDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tabCylTank = New System.Windows.Forms.TabControl
        Me.tabPageMain = New System.Windows.Forms.TabPage
        Me.tabPageRingBaf = New System.Windows.Forms.TabPage
        Me.tabPageCylTube = New System.Windows.Forms.TabPage
        Me.btnRemove = New System.Windows.Forms.Button
        Me.tbInnerRad_1 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_1 = New System.Windows.Forms.TextBox
        Me.btnPrev = New System.Windows.Forms.Button
        Me.tbZLocation = New System.Windows.Forms.TextBox
        Me.tbRBSpacing = New System.Windows.Forms.TextBox
        Me.tbNumberRingBaf = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.tabPageFreeSurf = New System.Windows.Forms.TabPage
        Me.tbFillRatio = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.btnFreeSurfPrev = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnRingBafAdd = New System.Windows.Forms.Button
        Me.tbInnerRad_5 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_5 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_4 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_4 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_3 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_3 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_2 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_2 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_8 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_7 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_8 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_7 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_6 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_6 = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.tbInnerRad_12 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_11 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_12 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_11 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_10 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_9 = New System.Windows.Forms.TextBox
        Me.tbMultipZLoc_10 = New System.Windows.Forms.TextBox
        Me.tbInnerRad_9 = New System.Windows.Forms.TextBox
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
        Me.Label6 = New System.Windows.Forms.Label
        Me.rbCLInterface = New System.Windows.Forms.RadioButton
        Me.rbBubbleInterface = New System.Windows.Forms.RadioButton
        Me.tbFSCent = New System.Windows.Forms.TextBox
        Me.labPosition = New System.Windows.Forms.Label
        Me.tabOperation = New System.Windows.Forms.TabPage
        Me.btnClose = New System.Windows.Forms.Button
        Me.chbConAdjRingBaf = New System.Windows.Forms.CheckBox
        Me.btnInitialize = New System.Windows.Forms.Button
        Me.tbFillRatio1 = New System.Windows.Forms.TextBox
        Me.tbGphi = New System.Windows.Forms.TextBox
        Me.tbBond = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbFillLevel = New System.Windows.Forms.RadioButton
        Me.rbZLoc = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbWidth = New System.Windows.Forms.RadioButton
        Me.rbInnerRad = New System.Windows.Forms.RadioButton
        Me.btnGetProperty = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbUpperCone = New System.Windows.Forms.RadioButton
        Me.rbUpperEllipse = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbLowerCone = New System.Windows.Forms.RadioButton
        Me.rbLowerEllipse = New System.Windows.Forms.RadioButton
        Me.tbWeberZ = New System.Windows.Forms.TextBox
        Me.tbWeberY = New System.Windows.Forms.TextBox
        Me.tbWeberX = New System.Windows.Forms.TextBox
        Me.tbCRYx = New System.Windows.Forms.TextBox
        Me.tbCRXz = New System.Windows.Forms.TextBox
        Me.tbCRXy = New System.Windows.Forms.TextBox
        Me.tbCRZy = New System.Windows.Forms.TextBox
        Me.tbCRZx = New System.Windows.Forms.TextBox
        Me.tbCRYz = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.tbWeberYZ = New System.Windows.Forms.TextBox
        Me.tbWeberZX = New System.Windows.Forms.TextBox
        Me.tbWeberXY = New System.Windows.Forms.TextBox
        Me.btnShowPic = New System.Windows.Forms.Button
        Me.rbCentrCyl = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.rbCentrSph = New System.Windows.Forms.RadioButton
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.tbCTRad = New System.Windows.Forms.TextBox
        Me.tbCTLen = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.tbCTZLoc = New System.Windows.Forms.TextBox
        Me.btnCylTubePrev = New System.Windows.Forms.Button
        Me.btnMA07 = New System.Windows.Forms.Button
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.tbCTOffset = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbHybridInterface = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'PB_preb_cyl
        '
        Me.PB_preb_cyl.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PB_preb_cyl.Location = New System.Drawing.Point(48, 10)
        Me.PB_preb_cyl.Name = "PB_preb_cyl"
        Me.PB_preb_cyl.Size = New System.Drawing.Size(135, 180)
        Me.PB_preb_cyl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_preb_cyl.TabIndex = 1
        Me.PB_preb_cyl.TabStop = False
        '
        'PB_preb_ellip_cap
        '
        Me.PB_preb_ellip_cap.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.PB_preb_ellip_cap.Location = New System.Drawing.Point(246, 10)
        Me.PB_preb_ellip_cap.Name = "PB_preb_ellip_cap"
        Me.PB_preb_ellip_cap.Size = New System.Drawing.Size(135, 180)
        Me.PB_preb_ellip_cap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_preb_ellip_cap.TabIndex = 2
        Me.PB_preb_ellip_cap.TabStop = False
        '
        'tbRadius
        '
        Me.tbRadius.Location = New System.Drawing.Point(115, 69)
        Me.tbRadius.Name = "tbRadius"
        Me.tbRadius.Size = New System.Drawing.Size(60, 20)
        Me.tbRadius.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(17, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.Text = "Radius"
        '
        'tbLength
        '
        Me.tbLength.Location = New System.Drawing.Point(115, 121)
        Me.tbLength.Name = "tbLength"
        Me.tbLength.Size = New System.Drawing.Size(60, 20)
        Me.tbLength.TabIndex = 5
        Me.tbLength.Text = "3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(17, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Length"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(18, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(300, 13)
        Me.Label3.Text = "Tank axis along x: upper dome at +x, lower dome at -x"
        '
        'tbSemiMajorUp
        '
        Me.tbSemiMajorUp.Location = New System.Drawing.Point(73, 31)
        Me.tbSemiMajorUp.Name = "tbSemiMajorUp"
        Me.tbSemiMajorUp.Size = New System.Drawing.Size(60, 20)
        Me.tbSemiMajorUp.TabIndex = 8
        Me.tbSemiMajorUp.Text = "0"
        '
        'tbSemiMajorLow
        '
        Me.tbSemiMajorLow.Location = New System.Drawing.Point(73, 29)
        Me.tbSemiMajorLow.Name = "tbSemiMajorLow"
        Me.tbSemiMajorLow.Size = New System.Drawing.Size(60, 20)
        Me.tbSemiMajorLow.TabIndex = 9
        Me.tbSemiMajorLow.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(18, 385)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(300, 13)
        Me.Label4.Text = "Length: cylinder length; dome lengths: semi-axes along x"
        '
        'btnPrevew
        '
        Me.btnPrevew.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPrevew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevew.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPrevew.Location = New System.Drawing.Point(219, 423)
        Me.btnPrevew.Name = "btnPrevew"
        Me.btnPrevew.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevew.TabIndex = 11
        Me.btnPrevew.Text = "Preview"
        Me.btnPrevew.UseVisualStyleBackColor = False
        '
        'dlgSaveDMPFile
        '
        Me.dlgSaveDMPFile.DefaultExt = "dmp"
        Me.dlgSaveDMPFile.Filter = "dmp files(*.dmp)|*.dmp"
        Me.dlgSaveDMPFile.InitialDirectory = "c:\evolver\dmp"
        Me.dlgSaveDMPFile.Title = "Save .dmp file"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(142, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 87)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'tabCylTank
        '
        Me.tabCylTank.Controls.Add(Me.tabPageMain)
        Me.tabCylTank.Controls.Add(Me.tabPageRingBaf)
        Me.tabCylTank.Controls.Add(Me.tabPageCylTube)
        Me.tabCylTank.Controls.Add(Me.tabPageFreeSurf)
        Me.tabCylTank.Controls.Add(Me.tabOperation)
        Me.tabCylTank.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCylTank.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabCylTank.Location = New System.Drawing.Point(0, 0)
        Me.tabCylTank.Name = "tabCylTank"
        Me.tabCylTank.SelectedIndex = 0
        Me.tabCylTank.Size = New System.Drawing.Size(489, 511)
        Me.tabCylTank.TabIndex = 21
        '
        'tabPageMain
        '
        Me.tabPageMain.Controls.Add(Me.PB_preb_cyl)
        Me.tabPageMain.Controls.Add(Me.PB_preb_ellip_cap)
        Me.tabPageMain.Controls.Add(Me.Label3)
        Me.tabPageMain.Controls.Add(Me.Label4)
        Me.tabPageMain.Controls.Add(Me.btnPrevew)
        Me.tabPageMain.Controls.Add(Me.GroupBox3)
        Me.tabPageMain.Controls.Add(Me.GroupBox4)
        Me.tabPageMain.Controls.Add(Me.GroupBox7)
        Me.tabPageMain.AutoScroll = True
        Me.tabPageMain.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabPageMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageMain.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabPageMain.Location = New System.Drawing.Point(4, 22)
        Me.tabPageMain.Name = "tabPageMain"
        Me.tabPageMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageMain.Size = New System.Drawing.Size(481, 485)
        Me.tabPageMain.TabIndex = 0
        Me.tabPageMain.Text = "Main"
        '
        'tabPageRingBaf
        '
        Me.tabPageRingBaf.Controls.Add(Me.PictureBox1)
        Me.tabPageRingBaf.Controls.Add(Me.btnRemove)
        Me.tabPageRingBaf.Controls.Add(Me.btnPrev)
        Me.tabPageRingBaf.Controls.Add(Me.tbZLocation)
        Me.tabPageRingBaf.Controls.Add(Me.tbRBSpacing)
        Me.tabPageRingBaf.Controls.Add(Me.tbNumberRingBaf)
        Me.tabPageRingBaf.Controls.Add(Me.Label9)
        Me.tabPageRingBaf.Controls.Add(Me.Label10)
        Me.tabPageRingBaf.Controls.Add(Me.Label11)
        Me.tabPageRingBaf.Controls.Add(Me.btnRingBafAdd)
        Me.tabPageRingBaf.Controls.Add(Me.Panel1)
        Me.tabPageRingBaf.Controls.Add(Me.GroupBox2)
        Me.tabPageRingBaf.Controls.Add(Me.GroupBox1)
        Me.tabPageRingBaf.AutoScroll = True
        Me.tabPageRingBaf.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabPageRingBaf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageRingBaf.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabPageRingBaf.Location = New System.Drawing.Point(4, 22)
        Me.tabPageRingBaf.Name = "tabPageRingBaf"
        Me.tabPageRingBaf.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageRingBaf.Size = New System.Drawing.Size(481, 485)
        Me.tabPageRingBaf.TabIndex = 1
        Me.tabPageRingBaf.Text = "Ring Baffle"
        '
        'tabPageCylTube
        '
        Me.tabPageCylTube.Controls.Add(Me.GroupBox8)
        Me.tabPageCylTube.AutoScroll = True
        Me.tabPageCylTube.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabPageCylTube.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageCylTube.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabPageCylTube.Location = New System.Drawing.Point(4, 22)
        Me.tabPageCylTube.Name = "tabPageCylTube"
        Me.tabPageCylTube.Size = New System.Drawing.Size(481, 485)
        Me.tabPageCylTube.Text = "Central Tube"
        '
        'btnRemove
        '
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Location = New System.Drawing.Point(316, 400)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(75, 23)
        Me.btnRemove.TabIndex = 44
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'tbInnerRad_1
        '
        Me.tbInnerRad_1.AllowDrop = True
        Me.tbInnerRad_1.Location = New System.Drawing.Point(36, 8)
        Me.tbInnerRad_1.Name = "tbInnerRad_1"
        Me.tbInnerRad_1.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_1.TabIndex = 42
        Me.tbInnerRad_1.Text = "0.667"
        Me.tbInnerRad_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_1
        '
        Me.tbMultipZLoc_1.Location = New System.Drawing.Point(150, 8)
        Me.tbMultipZLoc_1.Name = "tbMultipZLoc_1"
        Me.tbMultipZLoc_1.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_1.TabIndex = 40
        Me.tbMultipZLoc_1.Text = "0.45"
        Me.tbMultipZLoc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPrev
        '
        Me.btnPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrev.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.ForeColor = System.Drawing.Color.ForestGreen
        Me.btnPrev.Location = New System.Drawing.Point(235, 400)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(75, 23)
        Me.btnPrev.TabIndex = 38
        Me.btnPrev.Text = "Preview"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'tbZLocation
        '
        Me.tbZLocation.Location = New System.Drawing.Point(58, 487)
        Me.tbZLocation.Name = "tbZLocation"
        Me.tbZLocation.Size = New System.Drawing.Size(100, 20)
        Me.tbZLocation.TabIndex = 37
        Me.tbZLocation.Text = "0.8"
        '
        'tbRBSpacing
        '
        Me.tbRBSpacing.Location = New System.Drawing.Point(56, 539)
        Me.tbRBSpacing.Name = "tbRBSpacing"
        Me.tbRBSpacing.Size = New System.Drawing.Size(100, 20)
        Me.tbRBSpacing.TabIndex = 36
        Me.tbRBSpacing.Text = "0"
        '
        'tbNumberRingBaf
        '
        Me.tbNumberRingBaf.Location = New System.Drawing.Point(174, 143)
        Me.tbNumberRingBaf.Name = "tbNumberRingBaf"
        Me.tbNumberRingBaf.Size = New System.Drawing.Size(36, 20)
        Me.tbNumberRingBaf.TabIndex = 35
        Me.tbNumberRingBaf.Text = "1"
        Me.tbNumberRingBaf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label9.Location = New System.Drawing.Point(55, 468)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "z-location of lowest baffle"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label10.Location = New System.Drawing.Point(53, 521)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Spacing"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(139, 127)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(106, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Number of Baffles"
        '
        'tabPageFreeSurf
        '
        Me.tabPageFreeSurf.Controls.Add(Me.tbFillRatio)
        Me.tabPageFreeSurf.Controls.Add(Me.Label5)
        Me.tabPageFreeSurf.Controls.Add(Me.Button2)
        Me.tabPageFreeSurf.Controls.Add(Me.btnFreeSurfPrev)
        Me.tabPageFreeSurf.Controls.Add(Me.btnSave)
        Me.tabPageFreeSurf.Controls.Add(Me.Label6)
        Me.tabPageFreeSurf.Controls.Add(Me.rbCLInterface)
        Me.tabPageFreeSurf.Controls.Add(Me.rbBubbleInterface)
        Me.tabPageFreeSurf.Controls.Add(Me.tbFSCent)
        Me.tabPageFreeSurf.Controls.Add(Me.labPosition)
        Me.tabPageFreeSurf.Controls.Add(Me.RichTextBox1)
        Me.tabPageFreeSurf.Controls.Add(Me.rbHybridInterface)
        Me.tabPageFreeSurf.AutoScroll = True
        Me.tabPageFreeSurf.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabPageFreeSurf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPageFreeSurf.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabPageFreeSurf.Location = New System.Drawing.Point(4, 22)
        Me.tabPageFreeSurf.Name = "tabPageFreeSurf"
        Me.tabPageFreeSurf.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageFreeSurf.Size = New System.Drawing.Size(481, 485)
        Me.tabPageFreeSurf.TabIndex = 3
        Me.tabPageFreeSurf.Text = "Free Surface"
        '
        'tbFillRatio
        '
        Me.tbFillRatio.Location = New System.Drawing.Point(245, 230)
        Me.tbFillRatio.Name = "tbFillRatio"
        Me.tbFillRatio.Size = New System.Drawing.Size(60, 20)
        Me.tbFillRatio.TabIndex = 49
        Me.tbFillRatio.Text = "0.5"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(171, 233)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Fill Ratio"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Button2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button2.Location = New System.Drawing.Point(120, 380)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.Text = "Button2"
        '
        'btnFreeSurfPrev
        '
        Me.btnFreeSurfPrev.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnFreeSurfPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFreeSurfPrev.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnFreeSurfPrev.Location = New System.Drawing.Point(244, 256)
        Me.btnFreeSurfPrev.Name = "btnFreeSurfPrev"
        Me.btnFreeSurfPrev.Size = New System.Drawing.Size(75, 23)
        Me.btnFreeSurfPrev.TabIndex = 45
        Me.btnFreeSurfPrev.Text = "Preview"
        Me.btnFreeSurfPrev.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Red
        Me.btnCancel.Location = New System.Drawing.Point(120, 430)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 50
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSave.Location = New System.Drawing.Point(34, 380)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.Text = "Save"
        '
        'btnRingBafAdd
        '
        Me.btnRingBafAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRingBafAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRingBafAdd.Location = New System.Drawing.Point(196, 487)
        Me.btnRingBafAdd.Name = "btnRingBafAdd"
        Me.btnRingBafAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnRingBafAdd.TabIndex = 52
        Me.btnRingBafAdd.Text = "Add"
        Me.btnRingBafAdd.UseVisualStyleBackColor = True
        '
        'tbInnerRad_5
        '
        Me.tbInnerRad_5.Location = New System.Drawing.Point(36, 116)
        Me.tbInnerRad_5.Name = "tbInnerRad_5"
        Me.tbInnerRad_5.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_5.TabIndex = 60
        Me.tbInnerRad_5.Text = "0.3"
        Me.tbInnerRad_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_5
        '
        Me.tbMultipZLoc_5.Location = New System.Drawing.Point(150, 116)
        Me.tbMultipZLoc_5.Name = "tbMultipZLoc_5"
        Me.tbMultipZLoc_5.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_5.TabIndex = 59
        Me.tbMultipZLoc_5.Text = "0.4"
        Me.tbMultipZLoc_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInnerRad_4
        '
        Me.tbInnerRad_4.Location = New System.Drawing.Point(36, 89)
        Me.tbInnerRad_4.Name = "tbInnerRad_4"
        Me.tbInnerRad_4.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_4.TabIndex = 58
        Me.tbInnerRad_4.Text = "0.3"
        Me.tbInnerRad_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbInnerRad_4.WordWrap = False
        '
        'tbMultipZLoc_4
        '
        Me.tbMultipZLoc_4.Location = New System.Drawing.Point(150, 89)
        Me.tbMultipZLoc_4.Name = "tbMultipZLoc_4"
        Me.tbMultipZLoc_4.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_4.TabIndex = 57
        Me.tbMultipZLoc_4.Text = "1.2"
        Me.tbMultipZLoc_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbMultipZLoc_4.WordWrap = False
        '
        'tbInnerRad_3
        '
        Me.tbInnerRad_3.Location = New System.Drawing.Point(36, 62)
        Me.tbInnerRad_3.Name = "tbInnerRad_3"
        Me.tbInnerRad_3.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_3.TabIndex = 56
        Me.tbInnerRad_3.Text = "0.6"
        Me.tbInnerRad_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_3
        '
        Me.tbMultipZLoc_3.Location = New System.Drawing.Point(150, 62)
        Me.tbMultipZLoc_3.Name = "tbMultipZLoc_3"
        Me.tbMultipZLoc_3.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_3.TabIndex = 55
        Me.tbMultipZLoc_3.Text = "0.5"
        Me.tbMultipZLoc_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInnerRad_2
        '
        Me.tbInnerRad_2.Location = New System.Drawing.Point(36, 35)
        Me.tbInnerRad_2.Name = "tbInnerRad_2"
        Me.tbInnerRad_2.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_2.TabIndex = 54
        Me.tbInnerRad_2.Text = "0.6"
        Me.tbInnerRad_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_2
        '
        Me.tbMultipZLoc_2.Location = New System.Drawing.Point(150, 35)
        Me.tbMultipZLoc_2.Name = "tbMultipZLoc_2"
        Me.tbMultipZLoc_2.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_2.TabIndex = 53
        Me.tbMultipZLoc_2.Text = "0"
        Me.tbMultipZLoc_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInnerRad_8
        '
        Me.tbInnerRad_8.Location = New System.Drawing.Point(36, 196)
        Me.tbInnerRad_8.Name = "tbInnerRad_8"
        Me.tbInnerRad_8.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_8.TabIndex = 66
        Me.tbInnerRad_8.Text = "0.4"
        Me.tbInnerRad_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInnerRad_7
        '
        Me.tbInnerRad_7.Location = New System.Drawing.Point(36, 169)
        Me.tbInnerRad_7.Name = "tbInnerRad_7"
        Me.tbInnerRad_7.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_7.TabIndex = 64
        Me.tbInnerRad_7.Text = "0.3"
        Me.tbInnerRad_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_8
        '
        Me.tbMultipZLoc_8.Location = New System.Drawing.Point(150, 197)
        Me.tbMultipZLoc_8.Name = "tbMultipZLoc_8"
        Me.tbMultipZLoc_8.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_8.TabIndex = 65
        Me.tbMultipZLoc_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_7
        '
        Me.tbMultipZLoc_7.Location = New System.Drawing.Point(150, 169)
        Me.tbMultipZLoc_7.Name = "tbMultipZLoc_7"
        Me.tbMultipZLoc_7.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_7.TabIndex = 63
        Me.tbMultipZLoc_7.Text = "1.2"
        Me.tbMultipZLoc_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInnerRad_6
        '
        Me.tbInnerRad_6.Location = New System.Drawing.Point(36, 142)
        Me.tbInnerRad_6.Name = "tbInnerRad_6"
        Me.tbInnerRad_6.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_6.TabIndex = 62
        Me.tbInnerRad_6.Text = "0.3"
        Me.tbInnerRad_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_6
        '
        Me.tbMultipZLoc_6.Location = New System.Drawing.Point(150, 143)
        Me.tbMultipZLoc_6.Name = "tbMultipZLoc_6"
        Me.tbMultipZLoc_6.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_6.TabIndex = 61
        Me.tbMultipZLoc_6.Text = "0.8"
        Me.tbMultipZLoc_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tbInnerRad_1)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_1)
        Me.Panel1.Controls.Add(Me.tbInnerRad_5)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_5)
        Me.Panel1.Controls.Add(Me.tbInnerRad_4)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_4)
        Me.Panel1.Controls.Add(Me.tbInnerRad_3)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_3)
        Me.Panel1.Controls.Add(Me.tbInnerRad_2)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_2)
        Me.Panel1.Controls.Add(Me.tbInnerRad_8)
        Me.Panel1.Controls.Add(Me.tbInnerRad_7)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_8)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_7)
        Me.Panel1.Controls.Add(Me.tbInnerRad_6)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_6)
        Me.Panel1.Controls.Add(Me.tbInnerRad_12)
        Me.Panel1.Controls.Add(Me.tbInnerRad_11)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_12)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_11)
        Me.Panel1.Controls.Add(Me.tbInnerRad_10)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_9)
        Me.Panel1.Controls.Add(Me.tbMultipZLoc_10)
        Me.Panel1.Controls.Add(Me.tbInnerRad_9)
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
        Me.Panel1.AutoScroll = True
        Me.Panel1.Location = New System.Drawing.Point(56, 243)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(271, 141)
        Me.Panel1.TabIndex = 67
        '
        'tbInnerRad_12
        '
        Me.tbInnerRad_12.Location = New System.Drawing.Point(36, 304)
        Me.tbInnerRad_12.Name = "tbInnerRad_12"
        Me.tbInnerRad_12.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_12.TabIndex = 74
        Me.tbInnerRad_12.Text = "0.4"
        Me.tbInnerRad_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInnerRad_11
        '
        Me.tbInnerRad_11.Location = New System.Drawing.Point(36, 277)
        Me.tbInnerRad_11.Name = "tbInnerRad_11"
        Me.tbInnerRad_11.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_11.TabIndex = 72
        Me.tbInnerRad_11.Text = "0.4"
        Me.tbInnerRad_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_12
        '
        Me.tbMultipZLoc_12.Location = New System.Drawing.Point(150, 304)
        Me.tbMultipZLoc_12.Name = "tbMultipZLoc_12"
        Me.tbMultipZLoc_12.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_12.TabIndex = 73
        Me.tbMultipZLoc_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_11
        '
        Me.tbMultipZLoc_11.Location = New System.Drawing.Point(150, 277)
        Me.tbMultipZLoc_11.Name = "tbMultipZLoc_11"
        Me.tbMultipZLoc_11.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_11.TabIndex = 71
        Me.tbMultipZLoc_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInnerRad_10
        '
        Me.tbInnerRad_10.Location = New System.Drawing.Point(36, 250)
        Me.tbInnerRad_10.Name = "tbInnerRad_10"
        Me.tbInnerRad_10.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_10.TabIndex = 70
        Me.tbInnerRad_10.Text = "0.4"
        Me.tbInnerRad_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_9
        '
        Me.tbMultipZLoc_9.Location = New System.Drawing.Point(150, 223)
        Me.tbMultipZLoc_9.Name = "tbMultipZLoc_9"
        Me.tbMultipZLoc_9.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_9.TabIndex = 67
        Me.tbMultipZLoc_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbMultipZLoc_10
        '
        Me.tbMultipZLoc_10.Location = New System.Drawing.Point(150, 250)
        Me.tbMultipZLoc_10.Name = "tbMultipZLoc_10"
        Me.tbMultipZLoc_10.Size = New System.Drawing.Size(100, 20)
        Me.tbMultipZLoc_10.TabIndex = 69
        Me.tbMultipZLoc_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbInnerRad_9
        '
        Me.tbInnerRad_9.Location = New System.Drawing.Point(36, 224)
        Me.tbInnerRad_9.Name = "tbInnerRad_9"
        Me.tbInnerRad_9.Size = New System.Drawing.Size(100, 20)
        Me.tbInnerRad_9.TabIndex = 68
        Me.tbInnerRad_9.Text = "0.4"
        Me.tbInnerRad_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labRingBaf_12
        '
        Me.labRingBaf_12.AutoSize = True
        Me.labRingBaf_12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_12.Location = New System.Drawing.Point(10, 306)
        Me.labRingBaf_12.Name = "labRingBaf_12"
        Me.labRingBaf_12.Size = New System.Drawing.Size(23, 14)
        Me.labRingBaf_12.TabIndex = 86
        Me.labRingBaf_12.Text = "12"
        '
        'labRingBaf_11
        '
        Me.labRingBaf_11.AutoSize = True
        Me.labRingBaf_11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_11.Location = New System.Drawing.Point(10, 279)
        Me.labRingBaf_11.Name = "labRingBaf_11"
        Me.labRingBaf_11.Size = New System.Drawing.Size(23, 14)
        Me.labRingBaf_11.TabIndex = 85
        Me.labRingBaf_11.Text = "11"
        '
        'labRingBaf_10
        '
        Me.labRingBaf_10.AutoSize = True
        Me.labRingBaf_10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_10.Location = New System.Drawing.Point(10, 252)
        Me.labRingBaf_10.Name = "labRingBaf_10"
        Me.labRingBaf_10.Size = New System.Drawing.Size(23, 14)
        Me.labRingBaf_10.TabIndex = 84
        Me.labRingBaf_10.Text = "10"
        '
        'labRingBaf_9
        '
        Me.labRingBaf_9.AutoSize = True
        Me.labRingBaf_9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_9.Location = New System.Drawing.Point(15, 226)
        Me.labRingBaf_9.Name = "labRingBaf_9"
        Me.labRingBaf_9.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_9.TabIndex = 83
        Me.labRingBaf_9.Text = "9"
        '
        'labRingBaf_8
        '
        Me.labRingBaf_8.AutoSize = True
        Me.labRingBaf_8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_8.Location = New System.Drawing.Point(15, 198)
        Me.labRingBaf_8.Name = "labRingBaf_8"
        Me.labRingBaf_8.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_8.TabIndex = 82
        Me.labRingBaf_8.Text = "8"
        '
        'labRingBaf_7
        '
        Me.labRingBaf_7.AutoSize = True
        Me.labRingBaf_7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_7.Location = New System.Drawing.Point(15, 171)
        Me.labRingBaf_7.Name = "labRingBaf_7"
        Me.labRingBaf_7.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_7.TabIndex = 81
        Me.labRingBaf_7.Text = "7"
        '
        'labRingBaf_6
        '
        Me.labRingBaf_6.AutoSize = True
        Me.labRingBaf_6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_6.Location = New System.Drawing.Point(15, 144)
        Me.labRingBaf_6.Name = "labRingBaf_6"
        Me.labRingBaf_6.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_6.TabIndex = 80
        Me.labRingBaf_6.Text = "6"
        '
        'labRingBaf_5
        '
        Me.labRingBaf_5.AutoSize = True
        Me.labRingBaf_5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_5.Location = New System.Drawing.Point(15, 118)
        Me.labRingBaf_5.Name = "labRingBaf_5"
        Me.labRingBaf_5.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_5.TabIndex = 79
        Me.labRingBaf_5.Text = "5"
        '
        'labRingBaf_4
        '
        Me.labRingBaf_4.AutoSize = True
        Me.labRingBaf_4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_4.Location = New System.Drawing.Point(15, 91)
        Me.labRingBaf_4.Name = "labRingBaf_4"
        Me.labRingBaf_4.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_4.TabIndex = 78
        Me.labRingBaf_4.Text = "4"
        '
        'labRingBaf_3
        '
        Me.labRingBaf_3.AutoSize = True
        Me.labRingBaf_3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_3.Location = New System.Drawing.Point(15, 64)
        Me.labRingBaf_3.Name = "labRingBaf_3"
        Me.labRingBaf_3.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_3.TabIndex = 77
        Me.labRingBaf_3.Text = "3"
        '
        'labRingBaf_2
        '
        Me.labRingBaf_2.AutoSize = True
        Me.labRingBaf_2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_2.Location = New System.Drawing.Point(15, 37)
        Me.labRingBaf_2.Name = "labRingBaf_2"
        Me.labRingBaf_2.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_2.TabIndex = 76
        Me.labRingBaf_2.Text = "2"
        '
        'labRingBaf_1
        '
        Me.labRingBaf_1.AutoSize = True
        Me.labRingBaf_1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRingBaf_1.Location = New System.Drawing.Point(15, 10)
        Me.labRingBaf_1.Name = "labRingBaf_1"
        Me.labRingBaf_1.Size = New System.Drawing.Size(15, 14)
        Me.labRingBaf_1.TabIndex = 75
        Me.labRingBaf_1.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Location = New System.Drawing.Point(70, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(400, 13)
        Me.Label6.Text = "(Contact lines need the central tube)"
        '
        'rbCLInterface
        '
        Me.rbCLInterface.AutoSize = True
        Me.rbCLInterface.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbCLInterface.Location = New System.Drawing.Point(49, 134)
        Me.rbCLInterface.Name = "rbCLInterface"
        Me.rbCLInterface.Size = New System.Drawing.Size(180, 17)
        Me.rbCLInterface.TabIndex = 53
        Me.rbCLInterface.Text = "Interface with contact lines"
        Me.rbCLInterface.UseVisualStyleBackColor = True
        '
        'rbBubbleInterface
        '
        Me.rbBubbleInterface.AutoSize = True
        Me.rbBubbleInterface.Checked = True
        Me.rbBubbleInterface.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbBubbleInterface.Location = New System.Drawing.Point(49, 47)
        Me.rbBubbleInterface.Name = "rbBubbleInterface"
        Me.rbBubbleInterface.Size = New System.Drawing.Size(289, 17)
        Me.rbBubbleInterface.TabIndex = 52
        Me.rbBubbleInterface.TabStop = True
        Me.rbBubbleInterface.Text = "Closed interface without contact lines (bubble)"
        Me.rbBubbleInterface.UseVisualStyleBackColor = True
        '
        'tbFSCent
        '
        Me.tbFSCent.Location = New System.Drawing.Point(245, 72)
        Me.tbFSCent.Name = "tbFSCent"
        Me.tbFSCent.Size = New System.Drawing.Size(60, 20)
        Me.tbFSCent.Text = "0"
        '
        'labPosition
        '
        Me.labPosition.AutoSize = True
        Me.labPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPosition.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labPosition.Location = New System.Drawing.Point(49, 75)
        Me.labPosition.Name = "labPosition"
        Me.labPosition.Size = New System.Drawing.Size(200, 13)
        Me.labPosition.Text = "Center of closed interface"
        '
        'tabOperation
        '
        Me.tabOperation.Controls.Add(Me.btnCancel)
        Me.tabOperation.Controls.Add(Me.btnClose)
        Me.tabOperation.Controls.Add(Me.chbConAdjRingBaf)
        Me.tabOperation.Controls.Add(Me.btnInitialize)
        Me.tabOperation.Controls.Add(Me.tbFillRatio1)
        Me.tabOperation.Controls.Add(Me.tbGphi)
        Me.tabOperation.Controls.Add(Me.tbBond)
        Me.tabOperation.Controls.Add(Me.Label14)
        Me.tabOperation.Controls.Add(Me.Label15)
        Me.tabOperation.Controls.Add(Me.Label16)
        Me.tabOperation.Controls.Add(Me.btnGetProperty)
        Me.tabOperation.Controls.Add(Me.PictureBox2)
        Me.tabOperation.Controls.Add(Me.RichTextBox2)
        Me.tabOperation.Controls.Add(Me.GroupBox5)
        Me.tabOperation.Controls.Add(Me.GroupBox6)
        Me.tabOperation.Controls.Add(Me.Label25)
        Me.tabOperation.Controls.Add(Me.Label28)
        Me.tabOperation.Controls.Add(Me.Label27)
        Me.tabOperation.Controls.Add(Me.btnShowPic)
        Me.tabOperation.AutoScroll = True
        Me.tabOperation.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.tabOperation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabOperation.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tabOperation.Location = New System.Drawing.Point(4, 22)
        Me.tabOperation.Name = "tabOperation"
        Me.tabOperation.Size = New System.Drawing.Size(481, 485)
        Me.tabOperation.Text = "Operation"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnClose.Location = New System.Drawing.Point(325, 402)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 121
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'chbConAdjRingBaf
        '
        Me.chbConAdjRingBaf.AutoSize = True
        Me.chbConAdjRingBaf.Location = New System.Drawing.Point(34, 400)
        Me.chbConAdjRingBaf.Name = "chbConAdjRingBaf"
        Me.chbConAdjRingBaf.Size = New System.Drawing.Size(210, 17)
        Me.chbConAdjRingBaf.TabIndex = 123
        Me.chbConAdjRingBaf.Text = "Constraint Adjustment on Baffles"
        Me.chbConAdjRingBaf.UseVisualStyleBackColor = True
        '
        'btnInitialize
        '
        Me.btnInitialize.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnInitialize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInitialize.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnInitialize.Location = New System.Drawing.Point(244, 402)
        Me.btnInitialize.Name = "btnInitialize"
        Me.btnInitialize.Size = New System.Drawing.Size(75, 23)
        Me.btnInitialize.TabIndex = 120
        Me.btnInitialize.Text = "Initialize"
        Me.btnInitialize.UseVisualStyleBackColor = False
        '
        'tbFillRatio1
        '
        Me.tbFillRatio1.Location = New System.Drawing.Point(200, 67)
        Me.tbFillRatio1.Name = "tbFillRatio1"
        Me.tbFillRatio1.Size = New System.Drawing.Size(60, 20)
        Me.tbFillRatio1.Text = ""
        '
        'tbGphi
        '
        Me.tbGphi.Location = New System.Drawing.Point(200, 42)
        Me.tbGphi.Name = "tbGphi"
        Me.tbGphi.Size = New System.Drawing.Size(60, 20)
        Me.tbGphi.Text = "0"
        '
        'tbBond
        '
        Me.tbBond.Location = New System.Drawing.Point(200, 17)
        Me.tbBond.Name = "tbBond"
        Me.tbBond.Size = New System.Drawing.Size(60, 20)
        Me.tbBond.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(34, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 13)
        Me.Label14.Text = "Bond number"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label15.Location = New System.Drawing.Point(34, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 13)
        Me.Label15.Text = "Gravity direction (phi)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Location = New System.Drawing.Point(34, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 13)
        Me.Label16.Text = "Fill ratio"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbFillLevel)
        Me.GroupBox2.Controls.Add(Me.rbZLoc)
        Me.GroupBox2.Location = New System.Drawing.Point(206, 173)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(95, 64)
        Me.GroupBox2.TabIndex = 70
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Location"
        '
        'rbFillLevel
        '
        Me.rbFillLevel.AutoSize = True
        Me.rbFillLevel.Checked = True
        Me.rbFillLevel.Location = New System.Drawing.Point(6, 43)
        Me.rbFillLevel.Name = "rbFillLevel"
        Me.rbFillLevel.Size = New System.Drawing.Size(69, 17)
        Me.rbFillLevel.TabIndex = 1
        Me.rbFillLevel.TabStop = True
        Me.rbFillLevel.Text = "fill level"
        Me.rbFillLevel.UseVisualStyleBackColor = True
        '
        'rbZLoc
        '
        Me.rbZLoc.AutoSize = True
        Me.rbZLoc.Location = New System.Drawing.Point(6, 20)
        Me.rbZLoc.Name = "rbZLoc"
        Me.rbZLoc.Size = New System.Drawing.Size(86, 17)
        Me.rbZLoc.TabIndex = 0
        Me.rbZLoc.TabStop = True
        Me.rbZLoc.Text = "z-locations"
        Me.rbZLoc.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbWidth)
        Me.GroupBox1.Controls.Add(Me.rbInnerRad)
        Me.GroupBox1.Location = New System.Drawing.Point(92, 172)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(102, 65)
        Me.GroupBox1.TabIndex = 69
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Size"
        '
        'rbWidth
        '
        Me.rbWidth.AutoSize = True
        Me.rbWidth.Checked = True
        Me.rbWidth.Location = New System.Drawing.Point(6, 42)
        Me.rbWidth.Name = "rbWidth"
        Me.rbWidth.Size = New System.Drawing.Size(55, 17)
        Me.rbWidth.TabIndex = 1
        Me.rbWidth.TabStop = True
        Me.rbWidth.Text = "width"
        Me.rbWidth.UseVisualStyleBackColor = True
        '
        'rbInnerRad
        '
        Me.rbInnerRad.AutoSize = True
        Me.rbInnerRad.Location = New System.Drawing.Point(6, 19)
        Me.rbInnerRad.Name = "rbInnerRad"
        Me.rbInnerRad.Size = New System.Drawing.Size(91, 17)
        Me.rbInnerRad.TabIndex = 0
        Me.rbInnerRad.TabStop = True
        Me.rbInnerRad.Text = "inner radius"
        Me.rbInnerRad.UseVisualStyleBackColor = True
        '
        'btnGetProperty
        '
        Me.btnGetProperty.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnGetProperty.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnGetProperty.Location = New System.Drawing.Point(200, 305)
        Me.btnGetProperty.Name = "btnGetProperty"
        Me.btnGetProperty.Size = New System.Drawing.Size(90, 23)
        Me.btnGetProperty.Text = "Setup"
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(320, 300)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 60)
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(34, 300)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(400, 60)
        Me.RichTextBox1.Text = "Fill ratio: liquid share of the tank volume."
        Me.RichTextBox1.ReadOnly = True
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Location = New System.Drawing.Point(34, 340)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.Size = New System.Drawing.Size(250, 45)
        Me.RichTextBox2.Text = "Initialize sets up the free surface and runs it to convergence."
        Me.RichTextBox2.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.tbSemiMajorUp)
        Me.GroupBox3.Controls.Add(Me.rbUpperCone)
        Me.GroupBox3.Controls.Add(Me.rbUpperEllipse)
        Me.GroupBox3.Location = New System.Drawing.Point(248, 225)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(153, 70)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Upper Dome Length"
        '
        'rbUpperCone
        '
        Me.rbUpperCone.AutoSize = True
        Me.rbUpperCone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUpperCone.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbUpperCone.Location = New System.Drawing.Point(6, 43)
        Me.rbUpperCone.Name = "rbUpperCone"
        Me.rbUpperCone.Size = New System.Drawing.Size(54, 17)
        Me.rbUpperCone.TabIndex = 1
        Me.rbUpperCone.Text = "Cone"
        Me.rbUpperCone.UseVisualStyleBackColor = True
        '
        'rbUpperEllipse
        '
        Me.rbUpperEllipse.AutoSize = True
        Me.rbUpperEllipse.Checked = True
        Me.rbUpperEllipse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUpperEllipse.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbUpperEllipse.Location = New System.Drawing.Point(6, 22)
        Me.rbUpperEllipse.Name = "rbUpperEllipse"
        Me.rbUpperEllipse.Size = New System.Drawing.Size(62, 17)
        Me.rbUpperEllipse.TabIndex = 0
        Me.rbUpperEllipse.TabStop = True
        Me.rbUpperEllipse.Text = "Ellipse"
        Me.rbUpperEllipse.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.tbSemiMajorLow)
        Me.GroupBox4.Controls.Add(Me.rbLowerCone)
        Me.GroupBox4.Controls.Add(Me.rbLowerEllipse)
        Me.GroupBox4.Location = New System.Drawing.Point(248, 305)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(153, 70)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Lower Dome Length"
        '
        'rbLowerCone
        '
        Me.rbLowerCone.AutoSize = True
        Me.rbLowerCone.Checked = True
        Me.rbLowerCone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLowerCone.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbLowerCone.Location = New System.Drawing.Point(6, 43)
        Me.rbLowerCone.Name = "rbLowerCone"
        Me.rbLowerCone.Size = New System.Drawing.Size(54, 17)
        Me.rbLowerCone.TabIndex = 1
        Me.rbLowerCone.TabStop = True
        Me.rbLowerCone.Text = "Cone"
        Me.rbLowerCone.UseVisualStyleBackColor = True
        '
        'rbLowerEllipse
        '
        Me.rbLowerEllipse.AutoSize = True
        Me.rbLowerEllipse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbLowerEllipse.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbLowerEllipse.Location = New System.Drawing.Point(6, 20)
        Me.rbLowerEllipse.Name = "rbLowerEllipse"
        Me.rbLowerEllipse.Size = New System.Drawing.Size(62, 17)
        Me.rbLowerEllipse.TabIndex = 0
        Me.rbLowerEllipse.Text = "Ellipse"
        Me.rbLowerEllipse.UseVisualStyleBackColor = True
        '
        'tbWeberZ
        '
        Me.tbWeberZ.Location = New System.Drawing.Point(100, 70)
        Me.tbWeberZ.Name = "tbWeberZ"
        Me.tbWeberZ.Size = New System.Drawing.Size(60, 20)
        Me.tbWeberZ.Text = ""
        '
        'tbWeberY
        '
        Me.tbWeberY.Location = New System.Drawing.Point(100, 46)
        Me.tbWeberY.Name = "tbWeberY"
        Me.tbWeberY.Size = New System.Drawing.Size(60, 20)
        Me.tbWeberY.Text = ""
        '
        'tbWeberX
        '
        Me.tbWeberX.Location = New System.Drawing.Point(100, 22)
        Me.tbWeberX.Name = "tbWeberX"
        Me.tbWeberX.Size = New System.Drawing.Size(60, 20)
        Me.tbWeberX.Text = ""
        '
        'tbCRYx
        '
        Me.tbCRYx.Location = New System.Drawing.Point(110, 70)
        Me.tbCRYx.Name = "tbCRYx"
        Me.tbCRYx.Size = New System.Drawing.Size(60, 20)
        Me.tbCRYx.Text = ""
        '
        'tbCRXz
        '
        Me.tbCRXz.Location = New System.Drawing.Point(110, 46)
        Me.tbCRXz.Name = "tbCRXz"
        Me.tbCRXz.Size = New System.Drawing.Size(60, 20)
        Me.tbCRXz.Text = ""
        '
        'tbCRXy
        '
        Me.tbCRXy.Location = New System.Drawing.Point(110, 22)
        Me.tbCRXy.Name = "tbCRXy"
        Me.tbCRXy.Size = New System.Drawing.Size(60, 20)
        Me.tbCRXy.Text = ""
        '
        'tbCRZy
        '
        Me.tbCRZy.Location = New System.Drawing.Point(110, 142)
        Me.tbCRZy.Name = "tbCRZy"
        Me.tbCRZy.Size = New System.Drawing.Size(60, 20)
        Me.tbCRZy.Text = ""
        '
        'tbCRZx
        '
        Me.tbCRZx.Location = New System.Drawing.Point(110, 118)
        Me.tbCRZx.Name = "tbCRZx"
        Me.tbCRZx.Size = New System.Drawing.Size(60, 20)
        Me.tbCRZx.Text = ""
        '
        'tbCRYz
        '
        Me.tbCRYz.Location = New System.Drawing.Point(110, 94)
        Me.tbCRYz.Name = "tbCRYz"
        Me.tbCRYz.Size = New System.Drawing.Size(60, 20)
        Me.tbCRYz.Text = ""
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label18.Location = New System.Drawing.Point(15, 121)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 13)
        Me.Label18.Text = "Weber_zx"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label17.Location = New System.Drawing.Point(15, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.Text = "Weber_yz"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label13.Location = New System.Drawing.Point(15, 73)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.Text = "Weber_z"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Location = New System.Drawing.Point(15, 49)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.Text = "Weber_y"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Location = New System.Drawing.Point(15, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.Text = "Weber_x"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label20.Location = New System.Drawing.Point(15, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 13)
        Me.Label20.Text = "x axis: y"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label19.Location = New System.Drawing.Point(15, 145)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.Text = "Weber_xy"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label22.Location = New System.Drawing.Point(15, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 13)
        Me.Label22.Text = "y axis: x"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(15, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 13)
        Me.Label21.Text = "x axis: z"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.tbWeberZ)
        Me.GroupBox5.Controls.Add(Me.tbWeberY)
        Me.GroupBox5.Controls.Add(Me.tbWeberX)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.tbWeberYZ)
        Me.GroupBox5.Controls.Add(Me.tbWeberZX)
        Me.GroupBox5.Controls.Add(Me.tbWeberXY)
        Me.GroupBox5.Location = New System.Drawing.Point(34, 95)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(200, 175)
        Me.GroupBox5.Text = "Weber Number"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.tbCRYx)
        Me.GroupBox6.Controls.Add(Me.tbCRXz)
        Me.GroupBox6.Controls.Add(Me.tbCRXy)
        Me.GroupBox6.Controls.Add(Me.tbCRZy)
        Me.GroupBox6.Controls.Add(Me.tbCRZx)
        Me.GroupBox6.Controls.Add(Me.tbCRYz)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label22)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Label23)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Location = New System.Drawing.Point(245, 95)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(200, 175)
        Me.GroupBox6.Text = "Rotating Center"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(15, 97)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 13)
        Me.Label23.Text = "y axis: z"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label24.Location = New System.Drawing.Point(15, 121)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 13)
        Me.Label24.Text = "z axis: x"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label25.Location = New System.Drawing.Point(34, 310)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 13)
        Me.Label25.Text = "Body energy"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label28.Location = New System.Drawing.Point(34, 280)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(400, 13)
        Me.Label28.Text = "A Weber number needs the two rotating-center coordinates of its axis"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label27.Location = New System.Drawing.Point(265, 45)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(30, 13)
        Me.Label27.Text = "deg"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(15, 145)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 13)
        Me.Label26.Text = "z axis: y"
        '
        'tbWeberYZ
        '
        Me.tbWeberYZ.Location = New System.Drawing.Point(100, 94)
        Me.tbWeberYZ.Name = "tbWeberYZ"
        Me.tbWeberYZ.Size = New System.Drawing.Size(60, 20)
        Me.tbWeberYZ.Text = ""
        '
        'tbWeberZX
        '
        Me.tbWeberZX.Location = New System.Drawing.Point(100, 118)
        Me.tbWeberZX.Name = "tbWeberZX"
        Me.tbWeberZX.Size = New System.Drawing.Size(60, 20)
        Me.tbWeberZX.Text = ""
        '
        'tbWeberXY
        '
        Me.tbWeberXY.Location = New System.Drawing.Point(100, 142)
        Me.tbWeberXY.Name = "tbWeberXY"
        Me.tbWeberXY.Size = New System.Drawing.Size(60, 20)
        Me.tbWeberXY.Text = ""
        '
        'btnShowPic
        '
        Me.btnShowPic.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnShowPic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowPic.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnShowPic.Location = New System.Drawing.Point(34, 430)
        Me.btnShowPic.Name = "btnShowPic"
        Me.btnShowPic.Size = New System.Drawing.Size(90, 20)
        Me.btnShowPic.TabIndex = 122
        Me.btnShowPic.Text = "Show Picture"
        Me.btnShowPic.UseVisualStyleBackColor = False
        '
        'rbCentrCyl
        '
        Me.rbCentrCyl.AutoSize = True
        Me.rbCentrCyl.Checked = True
        Me.rbCentrCyl.Location = New System.Drawing.Point(19, 20)
        Me.rbCentrCyl.Name = "rbCentrCyl"
        Me.rbCentrCyl.Size = New System.Drawing.Size(83, 17)
        Me.rbCentrCyl.TabIndex = 16
        Me.rbCentrCyl.TabStop = True
        Me.rbCentrCyl.Text = "Cylindrical"
        Me.rbCentrCyl.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.tbRadius)
        Me.GroupBox7.Controls.Add(Me.Label1)
        Me.GroupBox7.Controls.Add(Me.tbLength)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.rbCentrCyl)
        Me.GroupBox7.Controls.Add(Me.rbCentrSph)
        Me.GroupBox7.Location = New System.Drawing.Point(18, 225)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(194, 150)
        Me.GroupBox7.TabIndex = 17
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Central Segment"
        '
        'rbCentrSph
        '
        Me.rbCentrSph.AutoSize = True
        Me.rbCentrSph.Location = New System.Drawing.Point(19, 41)
        Me.rbCentrSph.Name = "rbCentrSph"
        Me.rbCentrSph.Size = New System.Drawing.Size(78, 17)
        Me.rbCentrSph.TabIndex = 17
        Me.rbCentrSph.Text = "Spherical"
        Me.rbCentrSph.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label29.Location = New System.Drawing.Point(17, 30)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 13)
        Me.Label29.Text = "Radius"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label30.Location = New System.Drawing.Point(17, 60)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 13)
        Me.Label30.Text = "Length"
        '
        'tbCTRad
        '
        Me.tbCTRad.Location = New System.Drawing.Point(200, 27)
        Me.tbCTRad.Name = "tbCTRad"
        Me.tbCTRad.Size = New System.Drawing.Size(60, 20)
        Me.tbCTRad.Text = "0.333"
        '
        'tbCTLen
        '
        Me.tbCTLen.Location = New System.Drawing.Point(200, 57)
        Me.tbCTLen.Name = "tbCTLen"
        Me.tbCTLen.Size = New System.Drawing.Size(60, 20)
        Me.tbCTLen.Text = "1.052"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label31.Location = New System.Drawing.Point(17, 120)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(180, 13)
        Me.Label31.Text = "z location of lower end"
        '
        'tbCTZLoc
        '
        Me.tbCTZLoc.Location = New System.Drawing.Point(200, 117)
        Me.tbCTZLoc.Name = "tbCTZLoc"
        Me.tbCTZLoc.Size = New System.Drawing.Size(60, 20)
        Me.tbCTZLoc.Text = "-0.9"
        '
        'btnCylTubePrev
        '
        Me.btnCylTubePrev.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCylTubePrev.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCylTubePrev.Location = New System.Drawing.Point(200, 190)
        Me.btnCylTubePrev.Name = "btnCylTubePrev"
        Me.btnCylTubePrev.Size = New System.Drawing.Size(75, 23)
        Me.btnCylTubePrev.Text = "Preview"
        '
        'btnMA07
        '
        Me.btnMA07.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnMA07.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnMA07.Location = New System.Drawing.Point(17, 190)
        Me.btnMA07.Name = "btnMA07"
        Me.btnMA07.Size = New System.Drawing.Size(75, 23)
        Me.btnMA07.Text = "MA07"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(17, 150)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(120, 17)
        Me.RadioButton1.Text = "Open tube"
        Me.RadioButton1.Checked = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.tbCTRad)
        Me.GroupBox8.Controls.Add(Me.tbCTLen)
        Me.GroupBox8.Controls.Add(Me.Label31)
        Me.GroupBox8.Controls.Add(Me.tbCTZLoc)
        Me.GroupBox8.Controls.Add(Me.btnCylTubePrev)
        Me.GroupBox8.Controls.Add(Me.btnMA07)
        Me.GroupBox8.Controls.Add(Me.RadioButton1)
        Me.GroupBox8.Controls.Add(Me.RadioButton2)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.tbCTOffset)
        Me.GroupBox8.Location = New System.Drawing.Point(34, 25)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(400, 230)
        Me.GroupBox8.Text = "Cylindrical Tube"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(150, 150)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(120, 17)
        Me.RadioButton2.Text = "Closed tube"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label12.Location = New System.Drawing.Point(17, 90)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 13)
        Me.Label12.Text = "Offset"
        '
        'tbCTOffset
        '
        Me.tbCTOffset.Location = New System.Drawing.Point(200, 87)
        Me.tbCTOffset.Name = "tbCTOffset"
        Me.tbCTOffset.Size = New System.Drawing.Size(60, 20)
        Me.tbCTOffset.Text = "0"
        '
        'rbHybridInterface
        '
        Me.rbHybridInterface.AutoSize = True
        Me.rbHybridInterface.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbHybridInterface.Location = New System.Drawing.Point(49, 200)
        Me.rbHybridInterface.Name = "rbHybridInterface"
        Me.rbHybridInterface.Size = New System.Drawing.Size(119, 17)
        Me.rbHybridInterface.TabIndex = 126
        Me.rbHybridInterface.Text = "Hybrid interface "
        Me.rbHybridInterface.UseVisualStyleBackColor = True
        '
        'Plugin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 511)
        Me.Controls.Add(Me.tabCylTank)
        Me.MaximizeBox = False
        Me.Name = "Plugin"
        Me.ShowInTaskbar = False
        Me.Text = "Prebuilt Closed Container"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
End Class
