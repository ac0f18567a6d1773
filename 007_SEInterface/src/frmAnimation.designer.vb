<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnimation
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAnimation))
        Me.btnSavePNG = New System.Windows.Forms.Button()
        Me.txbFolderName = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnPlay = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.btnCurrent = New System.Windows.Forms.Button()
        Me.tbTransformExpr = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbScriptFile = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbConvertUnstable = New System.Windows.Forms.CheckBox()
        Me.cbDisplayFilenames = New System.Windows.Forms.CheckBox()
        Me.rbSavedView = New System.Windows.Forms.RadioButton()
        Me.rbOriginalView = New System.Windows.Forms.RadioButton()
        Me.cbTransView = New System.Windows.Forms.CheckBox()
        Me.cbScript = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbIsPSF = New System.Windows.Forms.CheckBox()
        Me.nudFPS = New System.Windows.Forms.NumericUpDown()
        Me.btnSelectFrames = New System.Windows.Forms.Button()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TabCtrlAnimImgPatch = New System.Windows.Forms.TabControl()
        Me.tpVideoCreation = New System.Windows.Forms.TabPage()
        Me.tpImagePatching = New System.Windows.Forms.TabPage()
        Me.pBarImgPatch = New System.Windows.Forms.ProgressBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbImgPatchConvertUnstable = New System.Windows.Forms.CheckBox()
        Me.btnImgPatchOK = New System.Windows.Forms.Button()
        Me.tbZOffset = New System.Windows.Forms.TextBox()
        Me.tbYOffset = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbXOffset = New System.Windows.Forms.TextBox()
        Me.btnGetHeightandWidth = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudHeight = New System.Windows.Forms.NumericUpDown()
        Me.nudWidth = New System.Windows.Forms.NumericUpDown()
        Me.btnSetHandW = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudFPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCtrlAnimImgPatch.SuspendLayout()
        Me.tpVideoCreation.SuspendLayout()
        Me.tpImagePatching.SuspendLayout()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSavePNG
        '
        Me.btnSavePNG.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSavePNG.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavePNG.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSavePNG.Location = New System.Drawing.Point(15, 195)
        Me.btnSavePNG.Name = "btnSavePNG"
        Me.btnSavePNG.Size = New System.Drawing.Size(118, 20)
        Me.btnSavePNG.TabIndex = 6
        Me.btnSavePNG.Text = "Make PNG Files"
        Me.btnSavePNG.UseVisualStyleBackColor = False
        '
        'txbFolderName
        '
        Me.txbFolderName.BackColor = System.Drawing.Color.White
        Me.txbFolderName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txbFolderName.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbFolderName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txbFolderName.Location = New System.Drawing.Point(15, 38)
        Me.txbFolderName.Name = "txbFolderName"
        Me.txbFolderName.Size = New System.Drawing.Size(310, 20)
        Me.txbFolderName.TabIndex = 7
        '
        'FolderBrowserDialog
        '
        Me.FolderBrowserDialog.SelectedPath = "1"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnBrowse.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBrowse.Location = New System.Drawing.Point(116, 12)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(80, 20)
        Me.btnBrowse.TabIndex = 8
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'btnPlay
        '
        Me.btnPlay.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPlay.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPlay.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPlay.Location = New System.Drawing.Point(113, 368)
        Me.btnPlay.Name = "btnPlay"
        Me.btnPlay.Size = New System.Drawing.Size(80, 20)
        Me.btnPlay.TabIndex = 9
        Me.btnPlay.Text = "Play"
        Me.btnPlay.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnClose.Location = New System.Drawing.Point(214, 546)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 20)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(199, 368)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(80, 20)
        Me.btnHelp.TabIndex = 11
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnCreate
        '
        Me.btnCreate.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCreate.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCreate.Location = New System.Drawing.Point(207, 25)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(64, 21)
        Me.btnCreate.TabIndex = 12
        Me.btnCreate.Text = "Create"
        Me.btnCreate.UseVisualStyleBackColor = False
        Me.btnCreate.Visible = False
        '
        'btnCurrent
        '
        Me.btnCurrent.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCurrent.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrent.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCurrent.Location = New System.Drawing.Point(12, 12)
        Me.btnCurrent.Name = "btnCurrent"
        Me.btnCurrent.Size = New System.Drawing.Size(98, 20)
        Me.btnCurrent.TabIndex = 13
        Me.btnCurrent.Text = "Current Path"
        Me.btnCurrent.UseVisualStyleBackColor = False
        '
        'tbTransformExpr
        '
        Me.tbTransformExpr.BackColor = System.Drawing.Color.White
        Me.tbTransformExpr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTransformExpr.Enabled = False
        Me.tbTransformExpr.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTransformExpr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbTransformExpr.Location = New System.Drawing.Point(15, 117)
        Me.tbTransformExpr.Name = "tbTransformExpr"
        Me.tbTransformExpr.Size = New System.Drawing.Size(80, 20)
        Me.tbTransformExpr.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(15, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Frames per Second"
        '
        'tbScriptFile
        '
        Me.tbScriptFile.BackColor = System.Drawing.Color.White
        Me.tbScriptFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbScriptFile.Enabled = False
        Me.tbScriptFile.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbScriptFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbScriptFile.Location = New System.Drawing.Point(15, 69)
        Me.tbScriptFile.Name = "tbScriptFile"
        Me.tbScriptFile.Size = New System.Drawing.Size(252, 20)
        Me.tbScriptFile.TabIndex = 20
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbConvertUnstable)
        Me.GroupBox2.Controls.Add(Me.cbDisplayFilenames)
        Me.GroupBox2.Controls.Add(Me.rbSavedView)
        Me.GroupBox2.Controls.Add(Me.rbOriginalView)
        Me.GroupBox2.Controls.Add(Me.cbTransView)
        Me.GroupBox2.Controls.Add(Me.cbScript)
        Me.GroupBox2.Controls.Add(Me.btnSavePNG)
        Me.GroupBox2.Controls.Add(Me.tbTransformExpr)
        Me.GroupBox2.Controls.Add(Me.tbScriptFile)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(294, 226)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Image Creation"
        '
        'cbConvertUnstable
        '
        Me.cbConvertUnstable.AutoSize = True
        Me.cbConvertUnstable.Checked = True
        Me.cbConvertUnstable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbConvertUnstable.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbConvertUnstable.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbConvertUnstable.Location = New System.Drawing.Point(15, 166)
        Me.cbConvertUnstable.Name = "cbConvertUnstable"
        Me.cbConvertUnstable.Size = New System.Drawing.Size(167, 16)
        Me.cbConvertUnstable.TabIndex = 27
        Me.cbConvertUnstable.Text = "Convert Unstable Cases"
        Me.cbConvertUnstable.UseVisualStyleBackColor = True
        '
        'cbDisplayFilenames
        '
        Me.cbDisplayFilenames.AutoSize = True
        Me.cbDisplayFilenames.Checked = True
        Me.cbDisplayFilenames.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDisplayFilenames.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDisplayFilenames.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDisplayFilenames.Location = New System.Drawing.Point(15, 146)
        Me.cbDisplayFilenames.Name = "cbDisplayFilenames"
        Me.cbDisplayFilenames.Size = New System.Drawing.Size(131, 16)
        Me.cbDisplayFilenames.TabIndex = 26
        Me.cbDisplayFilenames.Text = "Display Filenames"
        Me.cbDisplayFilenames.UseVisualStyleBackColor = True
        '
        'rbSavedView
        '
        Me.rbSavedView.AutoSize = True
        Me.rbSavedView.Checked = True
        Me.rbSavedView.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSavedView.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbSavedView.Location = New System.Drawing.Point(133, 21)
        Me.rbSavedView.Name = "rbSavedView"
        Me.rbSavedView.Size = New System.Drawing.Size(92, 16)
        Me.rbSavedView.TabIndex = 25
        Me.rbSavedView.TabStop = True
        Me.rbSavedView.Text = "Saved View"
        Me.rbSavedView.UseVisualStyleBackColor = True
        '
        'rbOriginalView
        '
        Me.rbOriginalView.AutoSize = True
        Me.rbOriginalView.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOriginalView.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbOriginalView.Location = New System.Drawing.Point(15, 21)
        Me.rbOriginalView.Name = "rbOriginalView"
        Me.rbOriginalView.Size = New System.Drawing.Size(104, 16)
        Me.rbOriginalView.TabIndex = 24
        Me.rbOriginalView.Text = "Original View"
        Me.rbOriginalView.UseVisualStyleBackColor = True
        '
        'cbTransView
        '
        Me.cbTransView.AutoSize = True
        Me.cbTransView.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTransView.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbTransView.Location = New System.Drawing.Point(15, 95)
        Me.cbTransView.Name = "cbTransView"
        Me.cbTransView.Size = New System.Drawing.Size(187, 16)
        Me.cbTransView.TabIndex = 23
        Me.cbTransView.Text = "Transform View Expression"
        Me.cbTransView.UseVisualStyleBackColor = True
        '
        'cbScript
        '
        Me.cbScript.AutoSize = True
        Me.cbScript.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbScript.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbScript.Location = New System.Drawing.Point(15, 46)
        Me.cbScript.Name = "cbScript"
        Me.cbScript.Size = New System.Drawing.Size(94, 16)
        Me.cbScript.TabIndex = 22
        Me.cbScript.Text = "Load Script"
        Me.cbScript.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbIsPSF)
        Me.GroupBox3.Controls.Add(Me.nudFPS)
        Me.GroupBox3.Controls.Add(Me.btnCreate)
        Me.GroupBox3.Controls.Add(Me.btnSelectFrames)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 238)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(294, 122)
        Me.GroupBox3.TabIndex = 24
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Video Creation"
        '
        'cbIsPSF
        '
        Me.cbIsPSF.AutoSize = True
        Me.cbIsPSF.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cbIsPSF.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbIsPSF.Location = New System.Drawing.Point(15, 51)
        Me.cbIsPSF.Name = "cbIsPSF"
        Me.cbIsPSF.Size = New System.Drawing.Size(152, 16)
        Me.cbIsPSF.TabIndex = 21
        Me.cbIsPSF.Text = "Files from PSF output"
        Me.cbIsPSF.UseVisualStyleBackColor = True
        '
        'nudFPS
        '
        Me.nudFPS.Location = New System.Drawing.Point(143, 24)
        Me.nudFPS.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.nudFPS.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudFPS.Name = "nudFPS"
        Me.nudFPS.Size = New System.Drawing.Size(58, 20)
        Me.nudFPS.TabIndex = 20
        Me.nudFPS.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'btnSelectFrames
        '
        Me.btnSelectFrames.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSelectFrames.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectFrames.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSelectFrames.Location = New System.Drawing.Point(15, 80)
        Me.btnSelectFrames.Name = "btnSelectFrames"
        Me.btnSelectFrames.Size = New System.Drawing.Size(225, 20)
        Me.btnSelectFrames.TabIndex = 19
        Me.btnSelectFrames.Text = "Select Frames and Create Video"
        Me.btnSelectFrames.UseVisualStyleBackColor = False
        '
        'OpenFileDialog
        '
        '
        'TabCtrlAnimImgPatch
        '
        Me.TabCtrlAnimImgPatch.Controls.Add(Me.tpVideoCreation)
        Me.TabCtrlAnimImgPatch.Controls.Add(Me.tpImagePatching)
        Me.TabCtrlAnimImgPatch.Location = New System.Drawing.Point(11, 120)
        Me.TabCtrlAnimImgPatch.Name = "TabCtrlAnimImgPatch"
        Me.TabCtrlAnimImgPatch.SelectedIndex = 0
        Me.TabCtrlAnimImgPatch.Size = New System.Drawing.Size(314, 420)
        Me.TabCtrlAnimImgPatch.TabIndex = 25
        '
        'tpVideoCreation
        '
        Me.tpVideoCreation.Controls.Add(Me.GroupBox2)
        Me.tpVideoCreation.Controls.Add(Me.GroupBox3)
        Me.tpVideoCreation.Controls.Add(Me.btnPlay)
        Me.tpVideoCreation.Controls.Add(Me.btnHelp)
        Me.tpVideoCreation.Location = New System.Drawing.Point(4, 22)
        Me.tpVideoCreation.Name = "tpVideoCreation"
        Me.tpVideoCreation.Padding = New System.Windows.Forms.Padding(3)
        Me.tpVideoCreation.Size = New System.Drawing.Size(306, 394)
        Me.tpVideoCreation.TabIndex = 0
        Me.tpVideoCreation.Text = "Video Creation"
        Me.tpVideoCreation.UseVisualStyleBackColor = True
        '
        'tpImagePatching
        '
        Me.tpImagePatching.Controls.Add(Me.pBarImgPatch)
        Me.tpImagePatching.Controls.Add(Me.Label5)
        Me.tpImagePatching.Controls.Add(Me.Label4)
        Me.tpImagePatching.Controls.Add(Me.Label3)
        Me.tpImagePatching.Controls.Add(Me.cbImgPatchConvertUnstable)
        Me.tpImagePatching.Controls.Add(Me.btnImgPatchOK)
        Me.tpImagePatching.Controls.Add(Me.tbZOffset)
        Me.tpImagePatching.Controls.Add(Me.tbYOffset)
        Me.tpImagePatching.Controls.Add(Me.Label1)
        Me.tpImagePatching.Controls.Add(Me.tbXOffset)
        Me.tpImagePatching.Location = New System.Drawing.Point(4, 22)
        Me.tpImagePatching.Name = "tpImagePatching"
        Me.tpImagePatching.Padding = New System.Windows.Forms.Padding(3)
        Me.tpImagePatching.Size = New System.Drawing.Size(306, 394)
        Me.tpImagePatching.TabIndex = 1
        Me.tpImagePatching.Text = "Image Patching"
        Me.tpImagePatching.UseVisualStyleBackColor = True
        '
        'pBarImgPatch
        '
        Me.pBarImgPatch.Location = New System.Drawing.Point(56, 266)
        Me.pBarImgPatch.Name = "pBarImgPatch"
        Me.pBarImgPatch.Size = New System.Drawing.Size(189, 18)
        Me.pBarImgPatch.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pBarImgPatch.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(86, 78)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(14, 14)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Y"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(86, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 14)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Z"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(86, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(14, 14)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "X"
        '
        'cbImgPatchConvertUnstable
        '
        Me.cbImgPatchConvertUnstable.AutoSize = True
        Me.cbImgPatchConvertUnstable.Checked = True
        Me.cbImgPatchConvertUnstable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbImgPatchConvertUnstable.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbImgPatchConvertUnstable.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbImgPatchConvertUnstable.Location = New System.Drawing.Point(70, 141)
        Me.cbImgPatchConvertUnstable.Name = "cbImgPatchConvertUnstable"
        Me.cbImgPatchConvertUnstable.Size = New System.Drawing.Size(167, 16)
        Me.cbImgPatchConvertUnstable.TabIndex = 28
        Me.cbImgPatchConvertUnstable.Text = "Convert Unstable Cases"
        Me.cbImgPatchConvertUnstable.UseVisualStyleBackColor = True
        '
        'btnImgPatchOK
        '
        Me.btnImgPatchOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnImgPatchOK.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImgPatchOK.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnImgPatchOK.Location = New System.Drawing.Point(106, 210)
        Me.btnImgPatchOK.Name = "btnImgPatchOK"
        Me.btnImgPatchOK.Size = New System.Drawing.Size(75, 20)
        Me.btnImgPatchOK.TabIndex = 17
        Me.btnImgPatchOK.Text = "OK"
        Me.btnImgPatchOK.UseVisualStyleBackColor = False
        '
        'tbZOffset
        '
        Me.tbZOffset.Location = New System.Drawing.Point(106, 99)
        Me.tbZOffset.Name = "tbZOffset"
        Me.tbZOffset.Size = New System.Drawing.Size(100, 20)
        Me.tbZOffset.TabIndex = 14
        '
        'tbYOffset
        '
        Me.tbYOffset.Location = New System.Drawing.Point(106, 75)
        Me.tbYOffset.Name = "tbYOffset"
        Me.tbYOffset.Size = New System.Drawing.Size(100, 20)
        Me.tbYOffset.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(123, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Offset"
        '
        'tbXOffset
        '
        Me.tbXOffset.Location = New System.Drawing.Point(106, 51)
        Me.tbXOffset.Name = "tbXOffset"
        Me.tbXOffset.Size = New System.Drawing.Size(100, 20)
        Me.tbXOffset.TabIndex = 9
        '
        'btnGetHeightandWidth
        '
        Me.btnGetHeightandWidth.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnGetHeightandWidth.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetHeightandWidth.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnGetHeightandWidth.Location = New System.Drawing.Point(142, 93)
        Me.btnGetHeightandWidth.Name = "btnGetHeightandWidth"
        Me.btnGetHeightandWidth.Size = New System.Drawing.Size(80, 21)
        Me.btnGetHeightandWidth.TabIndex = 28
        Me.btnGetHeightandWidth.Text = "Get Size"
        Me.btnGetHeightandWidth.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Location = New System.Drawing.Point(142, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 12)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "H:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Location = New System.Drawing.Point(216, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 12)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "W:"
        '
        'nudHeight
        '
        Me.nudHeight.Location = New System.Drawing.Point(163, 66)
        Me.nudHeight.Maximum = New Decimal(New Integer() {4800, 0, 0, 0})
        Me.nudHeight.Name = "nudHeight"
        Me.nudHeight.Size = New System.Drawing.Size(50, 20)
        Me.nudHeight.TabIndex = 31
        '
        'nudWidth
        '
        Me.nudWidth.Location = New System.Drawing.Point(238, 67)
        Me.nudWidth.Maximum = New Decimal(New Integer() {4800, 0, 0, 0})
        Me.nudWidth.Name = "nudWidth"
        Me.nudWidth.Size = New System.Drawing.Size(50, 20)
        Me.nudWidth.TabIndex = 32
        '
        'btnSetHandW
        '
        Me.btnSetHandW.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSetHandW.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetHandW.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSetHandW.Location = New System.Drawing.Point(228, 93)
        Me.btnSetHandW.Name = "btnSetHandW"
        Me.btnSetHandW.Size = New System.Drawing.Size(80, 21)
        Me.btnSetHandW.TabIndex = 33
        Me.btnSetHandW.Text = "Set Size"
        Me.btnSetHandW.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Location = New System.Drawing.Point(12, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 12)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "OpenGL window size"
        '
        'frmAnimation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 579)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnSetHandW)
        Me.Controls.Add(Me.nudWidth)
        Me.Controls.Add(Me.nudHeight)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnGetHeightandWidth)
        Me.Controls.Add(Me.btnCurrent)
        Me.Controls.Add(Me.TabCtrlAnimImgPatch)
        Me.Controls.Add(Me.txbFolderName)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(354, 630)
        Me.MinimizeBox = False
        Me.Name = "frmAnimation"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Animation and Image Patching"
        Me.TopMost = True
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudFPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCtrlAnimImgPatch.ResumeLayout(False)
        Me.tpVideoCreation.ResumeLayout(False)
        Me.tpImagePatching.ResumeLayout(False)
        Me.tpImagePatching.PerformLayout()
        CType(Me.nudHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSavePNG As System.Windows.Forms.Button
    Friend WithEvents txbFolderName As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnPlay As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents btnCurrent As System.Windows.Forms.Button
    Friend WithEvents tbTransformExpr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbScriptFile As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbScript As System.Windows.Forms.CheckBox
    Friend WithEvents cbTransView As System.Windows.Forms.CheckBox
    Friend WithEvents rbSavedView As System.Windows.Forms.RadioButton
    Friend WithEvents rbOriginalView As System.Windows.Forms.RadioButton
    Friend WithEvents btnSelectFrames As System.Windows.Forms.Button
    Friend WithEvents cbDisplayFilenames As System.Windows.Forms.CheckBox
    Friend WithEvents cbConvertUnstable As System.Windows.Forms.CheckBox
    Friend WithEvents nudFPS As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbIsPSF As System.Windows.Forms.CheckBox
    Friend WithEvents TabCtrlAnimImgPatch As System.Windows.Forms.TabControl
    Friend WithEvents tpVideoCreation As System.Windows.Forms.TabPage
    Friend WithEvents tpImagePatching As System.Windows.Forms.TabPage
    Friend WithEvents tbZOffset As System.Windows.Forms.TextBox
    Friend WithEvents tbYOffset As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbXOffset As System.Windows.Forms.TextBox
    Friend WithEvents btnImgPatchOK As System.Windows.Forms.Button
    Friend WithEvents cbImgPatchConvertUnstable As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pBarImgPatch As System.Windows.Forms.ProgressBar
    Friend WithEvents btnGetHeightandWidth As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSetHandW As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
