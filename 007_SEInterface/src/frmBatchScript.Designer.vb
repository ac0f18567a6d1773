<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBatchScript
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
        Me.btnSetPath = New System.Windows.Forms.Button()
        Me.btnGenerateScript = New System.Windows.Forms.Button()
        Me.btnLoadScript = New System.Windows.Forms.Button()
        Me.btnSaveScript = New System.Windows.Forms.Button()
        Me.tbPath = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.nudSideNumber = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnRecordScript = New System.Windows.Forms.Button()
        Me.cbFEfile = New System.Windows.Forms.CheckBox()
        Me.cbDMPfile = New System.Windows.Forms.CheckBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnSavePNG = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbVertexFileName = New System.Windows.Forms.CheckBox()
        Me.cbEdgeFileName = New System.Windows.Forms.CheckBox()
        Me.cbFacetFileName = New System.Windows.Forms.CheckBox()
        Me.btnCurrent = New System.Windows.Forms.Button()
        Me.cbGenerateNewDumpName = New System.Windows.Forms.CheckBox()
        Me.tbDumpFNameSuffix = New System.Windows.Forms.TextBox()
        Me.cbUpdate = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbReportMeanCurvature = New System.Windows.Forms.CheckBox()
        Me.cbAddLoad = New System.Windows.Forms.CheckBox()
        Me.btnExecuteScript = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cbSaveSTLFile = New System.Windows.Forms.CheckBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.nudSideNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSetPath
        '
        Me.btnSetPath.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSetPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetPath.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSetPath.Location = New System.Drawing.Point(108, 13)
        Me.btnSetPath.Name = "btnSetPath"
        Me.btnSetPath.Size = New System.Drawing.Size(90, 20)
        Me.btnSetPath.TabIndex = 1
        Me.btnSetPath.Text = "Browse"
        Me.btnSetPath.UseVisualStyleBackColor = False
        '
        'btnGenerateScript
        '
        Me.btnGenerateScript.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnGenerateScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenerateScript.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnGenerateScript.Location = New System.Drawing.Point(144, 224)
        Me.btnGenerateScript.Name = "btnGenerateScript"
        Me.btnGenerateScript.Size = New System.Drawing.Size(160, 23)
        Me.btnGenerateScript.TabIndex = 2
        Me.btnGenerateScript.Text = "Generate Batch Script"
        Me.btnGenerateScript.UseVisualStyleBackColor = False
        '
        'btnLoadScript
        '
        Me.btnLoadScript.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnLoadScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadScript.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLoadScript.Location = New System.Drawing.Point(233, 195)
        Me.btnLoadScript.Name = "btnLoadScript"
        Me.btnLoadScript.Size = New System.Drawing.Size(160, 23)
        Me.btnLoadScript.TabIndex = 5
        Me.btnLoadScript.Text = "Load From File"
        Me.btnLoadScript.UseVisualStyleBackColor = False
        '
        'btnSaveScript
        '
        Me.btnSaveScript.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSaveScript.Enabled = False
        Me.btnSaveScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveScript.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSaveScript.Location = New System.Drawing.Point(106, 535)
        Me.btnSaveScript.Name = "btnSaveScript"
        Me.btnSaveScript.Size = New System.Drawing.Size(160, 23)
        Me.btnSaveScript.TabIndex = 6
        Me.btnSaveScript.Text = "Save Script"
        Me.btnSaveScript.UseVisualStyleBackColor = False
        Me.btnSaveScript.Visible = False
        '
        'tbPath
        '
        Me.tbPath.Location = New System.Drawing.Point(13, 39)
        Me.tbPath.Name = "tbPath"
        Me.tbPath.Size = New System.Drawing.Size(433, 20)
        Me.tbPath.TabIndex = 7
        Me.tbPath.Text = "C:\Evolver\fe"
        Me.tbPath.WordWrap = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "*.txt"
        Me.SaveFileDialog1.Filter = "Text files|*.txt|All files |*.*"
        Me.SaveFileDialog1.InitialDirectory = "."
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "*.ses"
        Me.OpenFileDialog1.FileName = "*.ses"
        Me.OpenFileDialog1.Filter = "Script files (*.ses)|*.ses|Script files (*.cmd)|*.cmd|Text files (*.txt)|*.txt|A" & _
    "ll files |*.*"
        Me.OpenFileDialog1.InitialDirectory = "."
        '
        'TextBox2
        '
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TextBox2.Location = New System.Drawing.Point(0, 0)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(526, 90)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Text = "{g 5; V; u}100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.TextBox2.WordWrap = False
        '
        'TextBox3
        '
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Location = New System.Drawing.Point(0, 0)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox3.Size = New System.Drawing.Size(526, 487)
        Me.TextBox3.TabIndex = 9
        Me.TextBox3.WordWrap = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitContainer1.Location = New System.Drawing.Point(458, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TextBox2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TextBox3)
        Me.SplitContainer1.Size = New System.Drawing.Size(526, 579)
        Me.SplitContainer1.SplitterDistance = 90
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 15
        '
        'nudSideNumber
        '
        Me.nudSideNumber.Location = New System.Drawing.Point(220, 435)
        Me.nudSideNumber.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSideNumber.Name = "nudSideNumber"
        Me.nudSideNumber.Size = New System.Drawing.Size(46, 20)
        Me.nudSideNumber.TabIndex = 17
        Me.nudSideNumber.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(72, 441)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(133, 13)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Number of Repetitions"
        Me.Label5.Visible = False
        '
        'btnRecordScript
        '
        Me.btnRecordScript.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnRecordScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRecordScript.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRecordScript.Location = New System.Drawing.Point(67, 195)
        Me.btnRecordScript.Name = "btnRecordScript"
        Me.btnRecordScript.Size = New System.Drawing.Size(160, 23)
        Me.btnRecordScript.TabIndex = 19
        Me.btnRecordScript.Text = "Create Script"
        Me.btnRecordScript.UseVisualStyleBackColor = False
        '
        'cbFEfile
        '
        Me.cbFEfile.AutoSize = True
        Me.cbFEfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFEfile.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbFEfile.Location = New System.Drawing.Point(196, 65)
        Me.cbFEfile.Name = "cbFEfile"
        Me.cbFEfile.Size = New System.Drawing.Size(41, 17)
        Me.cbFEfile.TabIndex = 21
        Me.cbFEfile.Text = "FE"
        Me.cbFEfile.UseVisualStyleBackColor = True
        '
        'cbDMPfile
        '
        Me.cbDMPfile.AutoSize = True
        Me.cbDMPfile.Checked = True
        Me.cbDMPfile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDMPfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDMPfile.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDMPfile.Location = New System.Drawing.Point(269, 65)
        Me.cbDMPfile.Name = "cbDMPfile"
        Me.cbDMPfile.Size = New System.Drawing.Size(53, 17)
        Me.cbDMPfile.TabIndex = 22
        Me.cbDMPfile.Text = "DMP"
        Me.cbDMPfile.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(233, 253)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(160, 23)
        Me.btnHelp.TabIndex = 68
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnSavePNG
        '
        Me.btnSavePNG.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSavePNG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSavePNG.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSavePNG.Location = New System.Drawing.Point(113, 484)
        Me.btnSavePNG.Name = "btnSavePNG"
        Me.btnSavePNG.Size = New System.Drawing.Size(130, 23)
        Me.btnSavePNG.TabIndex = 69
        Me.btnSavePNG.Text = "Save PNG"
        Me.btnSavePNG.UseVisualStyleBackColor = False
        Me.btnSavePNG.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(26, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 17)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Geometric elements output"
        Me.Label3.UseCompatibleTextRendering = True
        '
        'cbVertexFileName
        '
        Me.cbVertexFileName.AutoSize = True
        Me.cbVertexFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVertexFileName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbVertexFileName.Location = New System.Drawing.Point(196, 87)
        Me.cbVertexFileName.Name = "cbVertexFileName"
        Me.cbVertexFileName.Size = New System.Drawing.Size(62, 17)
        Me.cbVertexFileName.TabIndex = 71
        Me.cbVertexFileName.Text = "Vertex"
        Me.cbVertexFileName.UseVisualStyleBackColor = True
        '
        'cbEdgeFileName
        '
        Me.cbEdgeFileName.AutoSize = True
        Me.cbEdgeFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEdgeFileName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbEdgeFileName.Location = New System.Drawing.Point(269, 87)
        Me.cbEdgeFileName.Name = "cbEdgeFileName"
        Me.cbEdgeFileName.Size = New System.Drawing.Size(55, 17)
        Me.cbEdgeFileName.TabIndex = 72
        Me.cbEdgeFileName.Text = "Edge"
        Me.cbEdgeFileName.UseVisualStyleBackColor = True
        '
        'cbFacetFileName
        '
        Me.cbFacetFileName.AutoSize = True
        Me.cbFacetFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFacetFileName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbFacetFileName.Location = New System.Drawing.Point(332, 87)
        Me.cbFacetFileName.Name = "cbFacetFileName"
        Me.cbFacetFileName.Size = New System.Drawing.Size(58, 17)
        Me.cbFacetFileName.TabIndex = 73
        Me.cbFacetFileName.Text = "Facet"
        Me.cbFacetFileName.UseVisualStyleBackColor = True
        '
        'btnCurrent
        '
        Me.btnCurrent.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrent.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCurrent.Location = New System.Drawing.Point(12, 13)
        Me.btnCurrent.Name = "btnCurrent"
        Me.btnCurrent.Size = New System.Drawing.Size(90, 20)
        Me.btnCurrent.TabIndex = 74
        Me.btnCurrent.Text = "Current Path"
        Me.btnCurrent.UseVisualStyleBackColor = False
        '
        'cbGenerateNewDumpName
        '
        Me.cbGenerateNewDumpName.AutoSize = True
        Me.cbGenerateNewDumpName.Checked = True
        Me.cbGenerateNewDumpName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbGenerateNewDumpName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cbGenerateNewDumpName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbGenerateNewDumpName.Location = New System.Drawing.Point(22, 134)
        Me.cbGenerateNewDumpName.Name = "cbGenerateNewDumpName"
        Me.cbGenerateNewDumpName.Size = New System.Drawing.Size(305, 17)
        Me.cbGenerateNewDumpName.TabIndex = 75
        Me.cbGenerateNewDumpName.Text = "Generate dump command line with filename suffix"
        Me.cbGenerateNewDumpName.UseVisualStyleBackColor = True
        '
        'tbDumpFNameSuffix
        '
        Me.tbDumpFNameSuffix.Location = New System.Drawing.Point(333, 132)
        Me.tbDumpFNameSuffix.Name = "tbDumpFNameSuffix"
        Me.tbDumpFNameSuffix.Size = New System.Drawing.Size(88, 20)
        Me.tbDumpFNameSuffix.TabIndex = 76
        Me.tbDumpFNameSuffix.Text = "_n"
        '
        'cbUpdate
        '
        Me.cbUpdate.AutoSize = True
        Me.cbUpdate.Checked = True
        Me.cbUpdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbUpdate.Enabled = False
        Me.cbUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cbUpdate.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbUpdate.Location = New System.Drawing.Point(98, 462)
        Me.cbUpdate.Name = "cbUpdate"
        Me.cbUpdate.Size = New System.Drawing.Size(160, 17)
        Me.cbUpdate.TabIndex = 77
        Me.cbUpdate.Text = "Add Parameter Updates"
        Me.cbUpdate.UseVisualStyleBackColor = True
        Me.cbUpdate.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(113, 66)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(63, 17)
        Me.Label4.TabIndex = 78
        Me.Label4.Text = "Target files"
        Me.Label4.UseCompatibleTextRendering = True
        '
        'cbReportMeanCurvature
        '
        Me.cbReportMeanCurvature.AutoSize = True
        Me.cbReportMeanCurvature.Checked = True
        Me.cbReportMeanCurvature.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbReportMeanCurvature.Enabled = False
        Me.cbReportMeanCurvature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cbReportMeanCurvature.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbReportMeanCurvature.Location = New System.Drawing.Point(74, 513)
        Me.cbReportMeanCurvature.Name = "cbReportMeanCurvature"
        Me.cbReportMeanCurvature.Size = New System.Drawing.Size(199, 17)
        Me.cbReportMeanCurvature.TabIndex = 79
        Me.cbReportMeanCurvature.Text = "Report average man curvature"
        Me.cbReportMeanCurvature.UseVisualStyleBackColor = True
        Me.cbReportMeanCurvature.Visible = False
        '
        'cbAddLoad
        '
        Me.cbAddLoad.AutoSize = True
        Me.cbAddLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbAddLoad.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbAddLoad.Location = New System.Drawing.Point(196, 109)
        Me.cbAddLoad.Name = "cbAddLoad"
        Me.cbAddLoad.Size = New System.Drawing.Size(72, 17)
        Me.cbAddLoad.TabIndex = 80
        Me.cbAddLoad.Text = "Addload"
        Me.cbAddLoad.UseVisualStyleBackColor = True
        '
        'btnExecuteScript
        '
        Me.btnExecuteScript.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnExecuteScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecuteScript.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnExecuteScript.Location = New System.Drawing.Point(67, 253)
        Me.btnExecuteScript.Name = "btnExecuteScript"
        Me.btnExecuteScript.Size = New System.Drawing.Size(160, 23)
        Me.btnExecuteScript.TabIndex = 20
        Me.btnExecuteScript.Text = "Execute Batch Script"
        Me.btnExecuteScript.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(333, 158)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(88, 20)
        Me.TextBox1.TabIndex = 82
        Me.TextBox1.Text = "_n"
        '
        'cbSaveSTLFile
        '
        Me.cbSaveSTLFile.AutoSize = True
        Me.cbSaveSTLFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.cbSaveSTLFile.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbSaveSTLFile.Location = New System.Drawing.Point(22, 160)
        Me.cbSaveSTLFile.Name = "cbSaveSTLFile"
        Me.cbSaveSTLFile.Size = New System.Drawing.Size(215, 17)
        Me.cbSaveSTLFile.TabIndex = 81
        Me.cbSaveSTLFile.Text = "Save STL file with filename suffix"
        Me.cbSaveSTLFile.UseVisualStyleBackColor = True
        '
        'frmBatchScript
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 579)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.cbSaveSTLFile)
        Me.Controls.Add(Me.cbAddLoad)
        Me.Controls.Add(Me.cbReportMeanCurvature)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cbDMPfile)
        Me.Controls.Add(Me.cbUpdate)
        Me.Controls.Add(Me.cbFEfile)
        Me.Controls.Add(Me.tbDumpFNameSuffix)
        Me.Controls.Add(Me.cbGenerateNewDumpName)
        Me.Controls.Add(Me.btnCurrent)
        Me.Controls.Add(Me.cbFacetFileName)
        Me.Controls.Add(Me.cbEdgeFileName)
        Me.Controls.Add(Me.cbVertexFileName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnSavePNG)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnGenerateScript)
        Me.Controls.Add(Me.btnExecuteScript)
        Me.Controls.Add(Me.btnRecordScript)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.nudSideNumber)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.tbPath)
        Me.Controls.Add(Me.btnSaveScript)
        Me.Controls.Add(Me.btnLoadScript)
        Me.Controls.Add(Me.btnSetPath)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximumSize = New System.Drawing.Size(1000, 618)
        Me.MinimumSize = New System.Drawing.Size(890, 555)
        Me.Name = "frmBatchScript"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Processing"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.nudSideNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSetPath As System.Windows.Forms.Button
    Friend WithEvents btnGenerateScript As System.Windows.Forms.Button
    Friend WithEvents btnLoadScript As System.Windows.Forms.Button
    Friend WithEvents btnSaveScript As System.Windows.Forms.Button
    Friend WithEvents tbPath As System.Windows.Forms.TextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents nudSideNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnRecordScript As System.Windows.Forms.Button
    Friend WithEvents cbFEfile As System.Windows.Forms.CheckBox
    Friend WithEvents cbDMPfile As System.Windows.Forms.CheckBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnSavePNG As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbVertexFileName As System.Windows.Forms.CheckBox
    Friend WithEvents cbEdgeFileName As System.Windows.Forms.CheckBox
    Friend WithEvents cbFacetFileName As System.Windows.Forms.CheckBox
    Friend WithEvents btnCurrent As System.Windows.Forms.Button
    Friend WithEvents cbGenerateNewDumpName As System.Windows.Forms.CheckBox
    Friend WithEvents tbDumpFNameSuffix As System.Windows.Forms.TextBox
    Friend WithEvents cbUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbReportMeanCurvature As System.Windows.Forms.CheckBox
    Friend WithEvents cbAddLoad As System.Windows.Forms.CheckBox
    Friend WithEvents btnExecuteScript As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cbSaveSTLFile As System.Windows.Forms.CheckBox

End Class
