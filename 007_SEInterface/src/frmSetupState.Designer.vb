<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupState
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupState))
        Me.labWorkDir = New System.Windows.Forms.Label
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txbWorkDir = New System.Windows.Forms.TextBox
        Me.txbTEGraphFreq = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txbInterDelay = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.fbdDir = New System.Windows.Forms.FolderBrowserDialog
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.cbOptionA = New System.Windows.Forms.CheckBox
        Me.cbOptionB = New System.Windows.Forms.CheckBox
        Me.cbOptionC = New System.Windows.Forms.CheckBox
        Me.cbOptionD = New System.Windows.Forms.CheckBox
        Me.cbOptionE = New System.Windows.Forms.CheckBox
        Me.cbOptionF = New System.Windows.Forms.CheckBox
        Me.cbOptionG = New System.Windows.Forms.CheckBox
        Me.cbOptionH = New System.Windows.Forms.CheckBox
        Me.cbOptionI = New System.Windows.Forms.CheckBox
        Me.cbOptionJ = New System.Windows.Forms.CheckBox
        Me.cbOptionK = New System.Windows.Forms.CheckBox
        Me.cbOptionL = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbNProcess = New System.Windows.Forms.TextBox
        Me.tbFilename = New System.Windows.Forms.TextBox
        Me.cbQuietLoad = New System.Windows.Forms.CheckBox
        Me.cbCommandWinOutputShow = New System.Windows.Forms.CheckBox
        Me.cbDmpAfterCmd = New System.Windows.Forms.CheckBox
        Me.cbLoadOPScripts = New System.Windows.Forms.CheckBox
        Me.cbInheritOpenGL = New System.Windows.Forms.CheckBox
        Me.cbTotalEnergyLog = New System.Windows.Forms.CheckBox
        Me.cbSavete = New System.Windows.Forms.CheckBox
        Me.cbSave2gv = New System.Windows.Forms.CheckBox
        Me.cbFinalDmp = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'labWorkDir
        '
        Me.labWorkDir.AutoSize = True
        Me.labWorkDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labWorkDir.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labWorkDir.Location = New System.Drawing.Point(142, 53)
        Me.labWorkDir.Name = "labWorkDir"
        Me.labWorkDir.Size = New System.Drawing.Size(92, 13)
        Me.labWorkDir.TabIndex = 0
        Me.labWorkDir.Text = "Work Directory"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBrowse.Location = New System.Drawing.Point(258, 21)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'txbWorkDir
        '
        Me.txbWorkDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbWorkDir.Location = New System.Drawing.Point(248, 50)
        Me.txbWorkDir.Name = "txbWorkDir"
        Me.txbWorkDir.Size = New System.Drawing.Size(410, 20)
        Me.txbWorkDir.TabIndex = 2
        '
        'txbTEGraphFreq
        '
        Me.txbTEGraphFreq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbTEGraphFreq.Location = New System.Drawing.Point(248, 90)
        Me.txbTEGraphFreq.Name = "txbTEGraphFreq"
        Me.txbTEGraphFreq.Size = New System.Drawing.Size(107, 20)
        Me.txbTEGraphFreq.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(17, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Total Energy Graph Update Frequency"
        '
        'txbInterDelay
        '
        Me.txbInterDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbInterDelay.Location = New System.Drawing.Point(248, 135)
        Me.txbInterDelay.Name = "txbInterDelay"
        Me.txbInterDelay.Size = New System.Drawing.Size(107, 20)
        Me.txbInterDelay.TabIndex = 18
        Me.txbInterDelay.Text = "50"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(151, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Interrupt Delay"
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnUpdate.Location = New System.Drawing.Point(209, 551)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 21
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Location = New System.Drawing.Point(290, 551)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(361, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(171, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "(every 1 to 10,000 iterations)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(361, 138)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(346, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "(500 max, 0 to disable;  must click 'Reset' button to update)"
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnClose.Location = New System.Drawing.Point(371, 551)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 25
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(452, 551)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 27
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'cbOptionA
        '
        Me.cbOptionA.AutoSize = True
        Me.cbOptionA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionA.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionA.Location = New System.Drawing.Point(129, 310)
        Me.cbOptionA.Name = "cbOptionA"
        Me.cbOptionA.Size = New System.Drawing.Size(355, 17)
        Me.cbOptionA.TabIndex = 28
        Me.cbOptionA.Text = "-a-, does not enable automatic conversion (for debugging)"
        Me.cbOptionA.UseVisualStyleBackColor = True
        '
        'cbOptionB
        '
        Me.cbOptionB.AutoSize = True
        Me.cbOptionB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionB.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionB.Location = New System.Drawing.Point(129, 332)
        Me.cbOptionB.Name = "cbOptionB"
        Me.cbOptionB.Size = New System.Drawing.Size(208, 17)
        Me.cbOptionB.TabIndex = 29
        Me.cbOptionB.Text = "-d, prints YACC debugging trace"
        Me.cbOptionB.UseVisualStyleBackColor = True
        '
        'cbOptionC
        '
        Me.cbOptionC.AutoSize = True
        Me.cbOptionC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionC.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionC.Location = New System.Drawing.Point(129, 354)
        Me.cbOptionC.Name = "cbOptionC"
        Me.cbOptionC.Size = New System.Drawing.Size(105, 17)
        Me.cbOptionC.TabIndex = 30
        Me.cbOptionC.Text = "-e, echo input"
        Me.cbOptionC.UseVisualStyleBackColor = True
        '
        'cbOptionD
        '
        Me.cbOptionD.AutoSize = True
        Me.cbOptionD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionD.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionD.Location = New System.Drawing.Point(129, 376)
        Me.cbOptionD.Name = "cbOptionD"
        Me.cbOptionD.Size = New System.Drawing.Size(463, 17)
        Me.cbOptionD.TabIndex = 31
        Me.cbOptionD.Text = "-fFILENAME, specifies the name of a command input file after datafile is read"
        Me.cbOptionD.UseVisualStyleBackColor = True
        '
        'cbOptionE
        '
        Me.cbOptionE.AutoSize = True
        Me.cbOptionE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionE.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionE.Location = New System.Drawing.Point(129, 398)
        Me.cbOptionE.Name = "cbOptionE"
        Me.cbOptionE.Size = New System.Drawing.Size(313, 17)
        Me.cbOptionE.TabIndex = 32
        Me.cbOptionE.Text = "-i, keeps elements numbers as listed in the datafile"
        Me.cbOptionE.UseVisualStyleBackColor = True
        '
        'cbOptionF
        '
        Me.cbOptionF.AutoSize = True
        Me.cbOptionF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionF.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionF.Location = New System.Drawing.Point(129, 420)
        Me.cbOptionF.Name = "cbOptionF"
        Me.cbOptionF.Size = New System.Drawing.Size(202, 17)
        Me.cbOptionF.TabIndex = 33
        Me.cbOptionF.Text = "-m, turns memory debugging on"
        Me.cbOptionF.UseVisualStyleBackColor = True
        '
        'cbOptionG
        '
        Me.cbOptionG.AutoSize = True
        Me.cbOptionG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionG.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionG.Location = New System.Drawing.Point(129, 442)
        Me.cbOptionG.Name = "cbOptionG"
        Me.cbOptionG.Size = New System.Drawing.Size(202, 17)
        Me.cbOptionG.TabIndex = 34
        Me.cbOptionG.Text = "-pN, forces use of N processes"
        Me.cbOptionG.UseVisualStyleBackColor = True
        '
        'cbOptionH
        '
        Me.cbOptionH.AutoSize = True
        Me.cbOptionH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionH.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionH.Location = New System.Drawing.Point(129, 464)
        Me.cbOptionH.Name = "cbOptionH"
        Me.cbOptionH.Size = New System.Drawing.Size(330, 17)
        Me.cbOptionH.TabIndex = 35
        Me.cbOptionH.Text = "-q, converts everything to named_quantities internally"
        Me.cbOptionH.UseVisualStyleBackColor = True
        '
        'cbOptionI
        '
        Me.cbOptionI.AutoSize = True
        Me.cbOptionI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionI.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionI.Location = New System.Drawing.Point(129, 580)
        Me.cbOptionI.Name = "cbOptionI"
        Me.cbOptionI.Size = New System.Drawing.Size(418, 17)
        Me.cbOptionI.TabIndex = 36
        Me.cbOptionI.Text = "-Q, suppresses echoing of 'read' section and any file input with 'read'"
        Me.cbOptionI.UseVisualStyleBackColor = True
        Me.cbOptionI.Visible = False
        '
        'cbOptionJ
        '
        Me.cbOptionJ.AutoSize = True
        Me.cbOptionJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionJ.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionJ.Location = New System.Drawing.Point(129, 486)
        Me.cbOptionJ.Name = "cbOptionJ"
        Me.cbOptionJ.Size = New System.Drawing.Size(333, 17)
        Me.cbOptionJ.TabIndex = 37
        Me.cbOptionJ.Text = "-w, causes Evovler to exit whenever a warning occurs"
        Me.cbOptionJ.UseVisualStyleBackColor = True
        '
        'cbOptionK
        '
        Me.cbOptionK.AutoSize = True
        Me.cbOptionK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionK.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionK.Location = New System.Drawing.Point(129, 508)
        Me.cbOptionK.Name = "cbOptionK"
        Me.cbOptionK.Size = New System.Drawing.Size(319, 17)
        Me.cbOptionK.TabIndex = 38
        Me.cbOptionK.Text = "-x, causes Evovler to exit whenever an error occurs"
        Me.cbOptionK.UseVisualStyleBackColor = True
        '
        'cbOptionL
        '
        Me.cbOptionL.AutoSize = True
        Me.cbOptionL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOptionL.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOptionL.Location = New System.Drawing.Point(129, 530)
        Me.cbOptionL.Name = "cbOptionL"
        Me.cbOptionL.Size = New System.Drawing.Size(476, 17)
        Me.cbOptionL.TabIndex = 39
        Me.cbOptionL.Text = "-y, causes Evolver to cease execution of commands after any warning message"
        Me.cbOptionL.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Crimson
        Me.Label5.Location = New System.Drawing.Point(77, 289)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 13)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Evolver command line options"
        '
        'tbNProcess
        '
        Me.tbNProcess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbNProcess.Location = New System.Drawing.Point(341, 440)
        Me.tbNProcess.Name = "tbNProcess"
        Me.tbNProcess.Size = New System.Drawing.Size(59, 20)
        Me.tbNProcess.TabIndex = 42
        Me.tbNProcess.Visible = False
        '
        'tbFilename
        '
        Me.tbFilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbFilename.Location = New System.Drawing.Point(624, 374)
        Me.tbFilename.Name = "tbFilename"
        Me.tbFilename.Size = New System.Drawing.Size(150, 20)
        Me.tbFilename.TabIndex = 43
        Me.tbFilename.Visible = False
        '
        'cbQuietLoad
        '
        Me.cbQuietLoad.AutoSize = True
        Me.cbQuietLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbQuietLoad.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbQuietLoad.Location = New System.Drawing.Point(129, 181)
        Me.cbQuietLoad.Name = "cbQuietLoad"
        Me.cbQuietLoad.Size = New System.Drawing.Size(84, 17)
        Me.cbQuietLoad.TabIndex = 44
        Me.cbQuietLoad.Text = "Quiet load"
        Me.cbQuietLoad.UseVisualStyleBackColor = True
        '
        'cbCommandWinOutputShow
        '
        Me.cbCommandWinOutputShow.AutoSize = True
        Me.cbCommandWinOutputShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCommandWinOutputShow.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbCommandWinOutputShow.Location = New System.Drawing.Point(129, 203)
        Me.cbCommandWinOutputShow.Name = "cbCommandWinOutputShow"
        Me.cbCommandWinOutputShow.Size = New System.Drawing.Size(199, 17)
        Me.cbCommandWinOutputShow.TabIndex = 45
        Me.cbCommandWinOutputShow.Text = "Command window output show"
        Me.cbCommandWinOutputShow.UseVisualStyleBackColor = True
        '
        'cbDmpAfterCmd
        '
        Me.cbDmpAfterCmd.AutoSize = True
        Me.cbDmpAfterCmd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDmpAfterCmd.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDmpAfterCmd.Location = New System.Drawing.Point(129, 225)
        Me.cbDmpAfterCmd.Name = "cbDmpAfterCmd"
        Me.cbDmpAfterCmd.Size = New System.Drawing.Size(195, 17)
        Me.cbDmpAfterCmd.TabIndex = 46
        Me.cbDmpAfterCmd.Text = "Dumping after each Command"
        Me.cbDmpAfterCmd.UseVisualStyleBackColor = True
        '
        'cbLoadOPScripts
        '
        Me.cbLoadOPScripts.AutoSize = True
        Me.cbLoadOPScripts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLoadOPScripts.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbLoadOPScripts.Location = New System.Drawing.Point(369, 181)
        Me.cbLoadOPScripts.Name = "cbLoadOPScripts"
        Me.cbLoadOPScripts.Size = New System.Drawing.Size(294, 17)
        Me.cbLoadOPScripts.TabIndex = 47
        Me.cbLoadOPScripts.Text = "Read SE-FIT script files after loading an FE file"
        Me.cbLoadOPScripts.UseVisualStyleBackColor = True
        '
        'cbInheritOpenGL
        '
        Me.cbInheritOpenGL.AutoSize = True
        Me.cbInheritOpenGL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInheritOpenGL.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbInheritOpenGL.Location = New System.Drawing.Point(369, 203)
        Me.cbInheritOpenGL.Name = "cbInheritOpenGL"
        Me.cbInheritOpenGL.Size = New System.Drawing.Size(188, 17)
        Me.cbInheritOpenGL.TabIndex = 48
        Me.cbInheritOpenGL.Text = "Inherit OpenGL window view"
        Me.cbInheritOpenGL.UseVisualStyleBackColor = True
        '
        'cbTotalEnergyLog
        '
        Me.cbTotalEnergyLog.AutoSize = True
        Me.cbTotalEnergyLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTotalEnergyLog.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbTotalEnergyLog.Location = New System.Drawing.Point(369, 225)
        Me.cbTotalEnergyLog.Name = "cbTotalEnergyLog"
        Me.cbTotalEnergyLog.Size = New System.Drawing.Size(142, 17)
        Me.cbTotalEnergyLog.TabIndex = 49
        Me.cbTotalEnergyLog.Text = "Total energy logging"
        Me.cbTotalEnergyLog.UseVisualStyleBackColor = True
        '
        'cbSavete
        '
        Me.cbSavete.AutoSize = True
        Me.cbSavete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSavete.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbSavete.Location = New System.Drawing.Point(369, 247)
        Me.cbSavete.Name = "cbSavete"
        Me.cbSavete.Size = New System.Drawing.Size(156, 17)
        Me.cbSavete.TabIndex = 50
        Me.cbSavete.Text = "Save "".te"" with "".dmp"""
        Me.cbSavete.UseVisualStyleBackColor = True
        '
        'cbSave2gv
        '
        Me.cbSave2gv.AutoSize = True
        Me.cbSave2gv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSave2gv.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbSave2gv.Location = New System.Drawing.Point(129, 270)
        Me.cbSave2gv.Name = "cbSave2gv"
        Me.cbSave2gv.Size = New System.Drawing.Size(166, 17)
        Me.cbSave2gv.TabIndex = 51
        Me.cbSave2gv.Text = "Save "".2gv"" with "".dmp"""
        Me.cbSave2gv.UseVisualStyleBackColor = True
        '
        'cbFinalDmp
        '
        Me.cbFinalDmp.AutoSize = True
        Me.cbFinalDmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFinalDmp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbFinalDmp.Location = New System.Drawing.Point(129, 247)
        Me.cbFinalDmp.Name = "cbFinalDmp"
        Me.cbFinalDmp.Size = New System.Drawing.Size(104, 17)
        Me.cbFinalDmp.TabIndex = 52
        Me.cbFinalDmp.Text = "Final dumping"
        Me.cbFinalDmp.UseVisualStyleBackColor = True
        '
        'frmSetupState
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(786, 601)
        Me.Controls.Add(Me.cbFinalDmp)
        Me.Controls.Add(Me.cbSave2gv)
        Me.Controls.Add(Me.cbSavete)
        Me.Controls.Add(Me.cbTotalEnergyLog)
        Me.Controls.Add(Me.cbInheritOpenGL)
        Me.Controls.Add(Me.cbLoadOPScripts)
        Me.Controls.Add(Me.cbDmpAfterCmd)
        Me.Controls.Add(Me.cbCommandWinOutputShow)
        Me.Controls.Add(Me.cbQuietLoad)
        Me.Controls.Add(Me.tbFilename)
        Me.Controls.Add(Me.tbNProcess)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbOptionL)
        Me.Controls.Add(Me.cbOptionK)
        Me.Controls.Add(Me.cbOptionJ)
        Me.Controls.Add(Me.cbOptionI)
        Me.Controls.Add(Me.cbOptionH)
        Me.Controls.Add(Me.cbOptionG)
        Me.Controls.Add(Me.cbOptionF)
        Me.Controls.Add(Me.cbOptionE)
        Me.Controls.Add(Me.cbOptionD)
        Me.Controls.Add(Me.cbOptionC)
        Me.Controls.Add(Me.cbOptionB)
        Me.Controls.Add(Me.cbOptionA)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.txbInterDelay)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txbTEGraphFreq)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txbWorkDir)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.labWorkDir)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetupState"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SE-FIT Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labWorkDir As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txbWorkDir As System.Windows.Forms.TextBox
    Friend WithEvents txbTEGraphFreq As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txbInterDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents fbdDir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents cbOptionA As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionB As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionC As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionD As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionE As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionF As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionG As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionH As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionI As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionJ As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionK As System.Windows.Forms.CheckBox
    Friend WithEvents cbOptionL As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbNProcess As System.Windows.Forms.TextBox
    Friend WithEvents tbFilename As System.Windows.Forms.TextBox
    Friend WithEvents cbQuietLoad As System.Windows.Forms.CheckBox
    Friend WithEvents cbCommandWinOutputShow As System.Windows.Forms.CheckBox
    Friend WithEvents cbDmpAfterCmd As System.Windows.Forms.CheckBox
    Friend WithEvents cbLoadOPScripts As System.Windows.Forms.CheckBox
    Friend WithEvents cbInheritOpenGL As System.Windows.Forms.CheckBox
    Friend WithEvents cbTotalEnergyLog As System.Windows.Forms.CheckBox
    Friend WithEvents cbSavete As System.Windows.Forms.CheckBox
    Friend WithEvents cbSave2gv As System.Windows.Forms.CheckBox
    Friend WithEvents cbFinalDmp As System.Windows.Forms.CheckBox
End Class
