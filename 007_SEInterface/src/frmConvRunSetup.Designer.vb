<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvRunSetup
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
        Me.components = New System.ComponentModel.Container()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cbDoEigenvalue = New System.Windows.Forms.CheckBox()
        Me.cbDoHessianSeek = New System.Windows.Forms.CheckBox()
        Me.rbHesLagOrder2 = New System.Windows.Forms.RadioButton()
        Me.cbVertFixHes = New System.Windows.Forms.CheckBox()
        Me.rbHesLagOrder1 = New System.Windows.Forms.RadioButton()
        Me.cbDoHessian = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbBondPrint = New System.Windows.Forms.CheckBox()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.tbOutFileName = New System.Windows.Forms.TextBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.cbXMax = New System.Windows.Forms.CheckBox()
        Me.cbXMin = New System.Windows.Forms.CheckBox()
        Me.cbYMax = New System.Windows.Forms.CheckBox()
        Me.cbZMin = New System.Windows.Forms.CheckBox()
        Me.cbZMax = New System.Windows.Forms.CheckBox()
        Me.cbYMin = New System.Windows.Forms.CheckBox()
        Me.cbXSym = New System.Windows.Forms.CheckBox()
        Me.cbYSym = New System.Windows.Forms.CheckBox()
        Me.cbZSym = New System.Windows.Forms.CheckBox()
        Me.cbJiggle = New System.Windows.Forms.CheckBox()
        Me.cbCLRefine = New System.Windows.Forms.CheckBox()
        Me.tbCLConstrName = New System.Windows.Forms.TextBox()
        Me.cbConstrAdj = New System.Windows.Forms.CheckBox()
        Me.cbOutFileName = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbzmin = New System.Windows.Forms.TextBox()
        Me.tbymin = New System.Windows.Forms.TextBox()
        Me.tbzmax = New System.Windows.Forms.TextBox()
        Me.tbxmin = New System.Windows.Forms.TextBox()
        Me.tbymax = New System.Windows.Forms.TextBox()
        Me.tbxmax = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnUserDefPostProcess = New System.Windows.Forms.Button()
        Me.cbStlExp = New System.Windows.Forms.CheckBox()
        Me.cbMinDataLog = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnGetCompTol = New System.Windows.Forms.Button()
        Me.btnGetEdgeLength = New System.Windows.Forms.Button()
        Me.btnGetVertexNumber = New System.Windows.Forms.Button()
        Me.labCompTol = New System.Windows.Forms.Label()
        Me.cbUSMax1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbUSMax2 = New System.Windows.Forms.CheckBox()
        Me.cbUSMax3 = New System.Windows.Forms.CheckBox()
        Me.cbUSMin1 = New System.Windows.Forms.CheckBox()
        Me.cbUSMin2 = New System.Windows.Forms.CheckBox()
        Me.cbUSMin3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tbUSMinPar1 = New System.Windows.Forms.TextBox()
        Me.tbUSMinPar2 = New System.Windows.Forms.TextBox()
        Me.tbUSMinPar3 = New System.Windows.Forms.TextBox()
        Me.tbUSMaxVal2 = New System.Windows.Forms.TextBox()
        Me.tbUSMaxVal3 = New System.Windows.Forms.TextBox()
        Me.tbUSMinVal1 = New System.Windows.Forms.TextBox()
        Me.tbUSMaxPar1 = New System.Windows.Forms.TextBox()
        Me.tbUSMinVal2 = New System.Windows.Forms.TextBox()
        Me.tbUSMaxVal1 = New System.Windows.Forms.TextBox()
        Me.tbUSMinVal3 = New System.Windows.Forms.TextBox()
        Me.tbUSMaxPar2 = New System.Windows.Forms.TextBox()
        Me.tbUSMaxPar3 = New System.Windows.Forms.TextBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cbXDim = New System.Windows.Forms.CheckBox()
        Me.cbYDim = New System.Windows.Forms.CheckBox()
        Me.cbZDim = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.tbVOnConstraint = New System.Windows.Forms.TextBox()
        Me.cbVOnConstraint = New System.Windows.Forms.CheckBox()
        Me.labDMPFreq = New System.Windows.Forms.Label()
        Me.tbDMPFreq = New System.Windows.Forms.TextBox()
        Me.cbDMP = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.labFineMesh = New System.Windows.Forms.Label()
        Me.tbVertNumberF = New System.Windows.Forms.TextBox()
        Me.tbMaxEdgeLenF = New System.Windows.Forms.TextBox()
        Me.tbCompTolF = New System.Windows.Forms.TextBox()
        Me.rbVertNumber = New System.Windows.Forms.RadioButton()
        Me.rbMaxEdgeLen = New System.Windows.Forms.RadioButton()
        Me.tbVertNumberC = New System.Windows.Forms.TextBox()
        Me.tbMaxEdgeLenC = New System.Windows.Forms.TextBox()
        Me.labRoughMesh = New System.Windows.Forms.Label()
        Me.tbCompTolC = New System.Windows.Forms.TextBox()
        Me.btnAdvSettings = New System.Windows.Forms.Button()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSave.Location = New System.Drawing.Point(237, 381)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 20)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Location = New System.Drawing.Point(303, 381)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 20)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbDoEigenvalue)
        Me.GroupBox5.Controls.Add(Me.cbDoHessianSeek)
        Me.GroupBox5.Controls.Add(Me.rbHesLagOrder2)
        Me.GroupBox5.Controls.Add(Me.cbVertFixHes)
        Me.GroupBox5.Controls.Add(Me.rbHesLagOrder1)
        Me.GroupBox5.Controls.Add(Me.cbDoHessian)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.cbBondPrint)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox5.Location = New System.Drawing.Point(21, 610)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(422, 122)
        Me.GroupBox5.TabIndex = 30
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Hessian Settings"
        '
        'cbDoEigenvalue
        '
        Me.cbDoEigenvalue.AutoSize = True
        Me.cbDoEigenvalue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoEigenvalue.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDoEigenvalue.Location = New System.Drawing.Point(17, 73)
        Me.cbDoEigenvalue.Name = "cbDoEigenvalue"
        Me.cbDoEigenvalue.Size = New System.Drawing.Size(138, 17)
        Me.cbDoEigenvalue.TabIndex = 78
        Me.cbDoEigenvalue.Text = "Do Eigenvalue stuff"
        Me.cbDoEigenvalue.UseVisualStyleBackColor = True
        '
        'cbDoHessianSeek
        '
        Me.cbDoHessianSeek.AutoSize = True
        Me.cbDoHessianSeek.Checked = True
        Me.cbDoHessianSeek.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDoHessianSeek.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoHessianSeek.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDoHessianSeek.Location = New System.Drawing.Point(17, 51)
        Me.cbDoHessianSeek.Name = "cbDoHessianSeek"
        Me.cbDoHessianSeek.Size = New System.Drawing.Size(132, 17)
        Me.cbDoHessianSeek.TabIndex = 77
        Me.cbDoHessianSeek.Text = "Run Hessian_seek"
        Me.cbDoHessianSeek.UseVisualStyleBackColor = True
        '
        'rbHesLagOrder2
        '
        Me.rbHesLagOrder2.AutoSize = True
        Me.rbHesLagOrder2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbHesLagOrder2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbHesLagOrder2.Location = New System.Drawing.Point(250, 25)
        Me.rbHesLagOrder2.Name = "rbHesLagOrder2"
        Me.rbHesLagOrder2.Size = New System.Drawing.Size(32, 17)
        Me.rbHesLagOrder2.TabIndex = 1
        Me.rbHesLagOrder2.Text = "2"
        Me.rbHesLagOrder2.UseVisualStyleBackColor = True
        '
        'cbVertFixHes
        '
        Me.cbVertFixHes.AutoSize = True
        Me.cbVertFixHes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVertFixHes.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbVertFixHes.Location = New System.Drawing.Point(194, 73)
        Me.cbVertFixHes.Name = "cbVertFixHes"
        Me.cbVertFixHes.Size = New System.Drawing.Size(161, 17)
        Me.cbVertFixHes.TabIndex = 73
        Me.cbVertFixHes.Text = "Vertex Fixing for Saddle"
        Me.cbVertFixHes.UseVisualStyleBackColor = True
        '
        'rbHesLagOrder1
        '
        Me.rbHesLagOrder1.AutoSize = True
        Me.rbHesLagOrder1.Checked = True
        Me.rbHesLagOrder1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbHesLagOrder1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbHesLagOrder1.Location = New System.Drawing.Point(210, 25)
        Me.rbHesLagOrder1.Name = "rbHesLagOrder1"
        Me.rbHesLagOrder1.Size = New System.Drawing.Size(32, 17)
        Me.rbHesLagOrder1.TabIndex = 0
        Me.rbHesLagOrder1.TabStop = True
        Me.rbHesLagOrder1.Text = "1"
        Me.rbHesLagOrder1.UseVisualStyleBackColor = True
        '
        'cbDoHessian
        '
        Me.cbDoHessian.AutoSize = True
        Me.cbDoHessian.Checked = True
        Me.cbDoHessian.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDoHessian.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoHessian.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDoHessian.Location = New System.Drawing.Point(194, 51)
        Me.cbDoHessian.Name = "cbDoHessian"
        Me.cbDoHessian.Size = New System.Drawing.Size(98, 17)
        Me.cbDoHessian.TabIndex = 73
        Me.cbDoHessian.Text = "Run Hessian"
        Me.cbDoHessian.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(15, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(185, 26)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Order of Geometric Elements"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbBondPrint
        '
        Me.cbBondPrint.AutoSize = True
        Me.cbBondPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBondPrint.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbBondPrint.Location = New System.Drawing.Point(17, 95)
        Me.cbBondPrint.Name = "cbBondPrint"
        Me.cbBondPrint.Size = New System.Drawing.Size(168, 17)
        Me.cbBondPrint.TabIndex = 63
        Me.cbBondPrint.Text = "Print ""Bond, Eigenvalue"""
        Me.cbBondPrint.UseVisualStyleBackColor = True
        '
        'btnRun
        '
        Me.btnRun.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnRun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRun.Location = New System.Drawing.Point(217, 738)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(60, 20)
        Me.btnRun.TabIndex = 31
        Me.btnRun.Text = "Run"
        Me.btnRun.UseVisualStyleBackColor = False
        '
        'tbOutFileName
        '
        Me.tbOutFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbOutFileName.Location = New System.Drawing.Point(149, 86)
        Me.tbOutFileName.Name = "tbOutFileName"
        Me.tbOutFileName.Size = New System.Drawing.Size(211, 20)
        Me.tbOutFileName.TabIndex = 34
        Me.tbOutFileName.Visible = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(369, 381)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(60, 20)
        Me.btnHelp.TabIndex = 35
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'cbXMax
        '
        Me.cbXMax.AutoSize = True
        Me.cbXMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbXMax.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbXMax.Location = New System.Drawing.Point(105, 42)
        Me.cbXMax.Name = "cbXMax"
        Me.cbXMax.Size = New System.Drawing.Size(36, 17)
        Me.cbXMax.TabIndex = 54
        Me.cbXMax.Text = " x"
        Me.cbXMax.UseVisualStyleBackColor = True
        '
        'cbXMin
        '
        Me.cbXMin.AutoSize = True
        Me.cbXMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbXMin.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbXMin.Location = New System.Drawing.Point(298, 42)
        Me.cbXMin.Name = "cbXMin"
        Me.cbXMin.Size = New System.Drawing.Size(36, 17)
        Me.cbXMin.TabIndex = 55
        Me.cbXMin.Text = " x"
        Me.cbXMin.UseVisualStyleBackColor = True
        '
        'cbYMax
        '
        Me.cbYMax.AutoSize = True
        Me.cbYMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbYMax.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbYMax.Location = New System.Drawing.Point(105, 68)
        Me.cbYMax.Name = "cbYMax"
        Me.cbYMax.Size = New System.Drawing.Size(36, 17)
        Me.cbYMax.TabIndex = 56
        Me.cbYMax.Text = " y"
        Me.cbYMax.UseVisualStyleBackColor = True
        '
        'cbZMin
        '
        Me.cbZMin.AutoSize = True
        Me.cbZMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbZMin.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbZMin.Location = New System.Drawing.Point(298, 94)
        Me.cbZMin.Name = "cbZMin"
        Me.cbZMin.Size = New System.Drawing.Size(36, 17)
        Me.cbZMin.TabIndex = 59
        Me.cbZMin.Text = " z"
        Me.cbZMin.UseVisualStyleBackColor = True
        '
        'cbZMax
        '
        Me.cbZMax.AutoSize = True
        Me.cbZMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbZMax.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbZMax.Location = New System.Drawing.Point(105, 94)
        Me.cbZMax.Name = "cbZMax"
        Me.cbZMax.Size = New System.Drawing.Size(36, 17)
        Me.cbZMax.TabIndex = 58
        Me.cbZMax.Text = " z"
        Me.cbZMax.UseVisualStyleBackColor = True
        '
        'cbYMin
        '
        Me.cbYMin.AutoSize = True
        Me.cbYMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbYMin.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbYMin.Location = New System.Drawing.Point(298, 68)
        Me.cbYMin.Name = "cbYMin"
        Me.cbYMin.Size = New System.Drawing.Size(36, 17)
        Me.cbYMin.TabIndex = 57
        Me.cbYMin.Text = " y"
        Me.cbYMin.UseVisualStyleBackColor = True
        '
        'cbXSym
        '
        Me.cbXSym.AutoSize = True
        Me.cbXSym.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbXSym.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbXSym.Location = New System.Drawing.Point(37, 29)
        Me.cbXSym.Name = "cbXSym"
        Me.cbXSym.Size = New System.Drawing.Size(34, 17)
        Me.cbXSym.TabIndex = 60
        Me.cbXSym.Text = "X"
        Me.cbXSym.UseVisualStyleBackColor = True
        '
        'cbYSym
        '
        Me.cbYSym.AutoSize = True
        Me.cbYSym.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbYSym.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbYSym.Location = New System.Drawing.Point(81, 29)
        Me.cbYSym.Name = "cbYSym"
        Me.cbYSym.Size = New System.Drawing.Size(34, 17)
        Me.cbYSym.TabIndex = 61
        Me.cbYSym.Text = "Y"
        Me.cbYSym.UseVisualStyleBackColor = True
        '
        'cbZSym
        '
        Me.cbZSym.AutoSize = True
        Me.cbZSym.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbZSym.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbZSym.Location = New System.Drawing.Point(124, 29)
        Me.cbZSym.Name = "cbZSym"
        Me.cbZSym.Size = New System.Drawing.Size(34, 17)
        Me.cbZSym.TabIndex = 62
        Me.cbZSym.Text = "Z"
        Me.cbZSym.UseVisualStyleBackColor = True
        '
        'cbJiggle
        '
        Me.cbJiggle.AutoSize = True
        Me.cbJiggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbJiggle.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbJiggle.Location = New System.Drawing.Point(15, 22)
        Me.cbJiggle.Name = "cbJiggle"
        Me.cbJiggle.Size = New System.Drawing.Size(177, 17)
        Me.cbJiggle.TabIndex = 66
        Me.cbJiggle.Text = "Do Jiggle for Convergence"
        Me.cbJiggle.UseVisualStyleBackColor = True
        '
        'cbCLRefine
        '
        Me.cbCLRefine.AutoSize = True
        Me.cbCLRefine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCLRefine.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbCLRefine.Location = New System.Drawing.Point(15, 44)
        Me.cbCLRefine.Name = "cbCLRefine"
        Me.cbCLRefine.Size = New System.Drawing.Size(218, 17)
        Me.cbCLRefine.TabIndex = 67
        Me.cbCLRefine.Text = "Refine Contact Line on Constraint"
        Me.cbCLRefine.UseVisualStyleBackColor = True
        '
        'tbCLConstrName
        '
        Me.tbCLConstrName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbCLConstrName.Location = New System.Drawing.Point(251, 43)
        Me.tbCLConstrName.Name = "tbCLConstrName"
        Me.tbCLConstrName.Size = New System.Drawing.Size(100, 20)
        Me.tbCLConstrName.TabIndex = 68
        Me.tbCLConstrName.Visible = False
        '
        'cbConstrAdj
        '
        Me.cbConstrAdj.AutoSize = True
        Me.cbConstrAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbConstrAdj.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbConstrAdj.Location = New System.Drawing.Point(15, 66)
        Me.cbConstrAdj.Name = "cbConstrAdj"
        Me.cbConstrAdj.Size = New System.Drawing.Size(199, 17)
        Me.cbConstrAdj.TabIndex = 72
        Me.cbConstrAdj.Text = "Runtime Constraint Adjustment"
        Me.cbConstrAdj.UseVisualStyleBackColor = True
        '
        'cbOutFileName
        '
        Me.cbOutFileName.AutoSize = True
        Me.cbOutFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbOutFileName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbOutFileName.Location = New System.Drawing.Point(15, 88)
        Me.cbOutFileName.Name = "cbOutFileName"
        Me.cbOutFileName.Size = New System.Drawing.Size(124, 17)
        Me.cbOutFileName.TabIndex = 73
        Me.cbOutFileName.Text = "Output File Name"
        Me.cbOutFileName.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbXSym)
        Me.GroupBox1.Controls.Add(Me.cbYSym)
        Me.GroupBox1.Controls.Add(Me.cbZSym)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox1.Location = New System.Drawing.Point(21, 18)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(205, 65)
        Me.GroupBox1.TabIndex = 74
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Runtime Symmetry Checking"
        '
        'tbzmin
        '
        Me.tbzmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbzmin.Location = New System.Drawing.Point(222, 92)
        Me.tbzmin.Name = "tbzmin"
        Me.tbzmin.Size = New System.Drawing.Size(70, 20)
        Me.tbzmin.TabIndex = 82
        Me.tbzmin.Text = "-1"
        '
        'tbymin
        '
        Me.tbymin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbymin.Location = New System.Drawing.Point(222, 66)
        Me.tbymin.Name = "tbymin"
        Me.tbymin.Size = New System.Drawing.Size(70, 20)
        Me.tbymin.TabIndex = 80
        Me.tbymin.Text = "-5"
        '
        'tbzmax
        '
        Me.tbzmax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbzmax.Location = New System.Drawing.Point(29, 92)
        Me.tbzmax.Name = "tbzmax"
        Me.tbzmax.Size = New System.Drawing.Size(70, 20)
        Me.tbzmax.TabIndex = 81
        Me.tbzmax.Text = "1.8"
        '
        'tbxmin
        '
        Me.tbxmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbxmin.Location = New System.Drawing.Point(222, 40)
        Me.tbxmin.Name = "tbxmin"
        Me.tbxmin.Size = New System.Drawing.Size(70, 20)
        Me.tbxmin.TabIndex = 78
        Me.tbxmin.Text = "-1.4"
        '
        'tbymax
        '
        Me.tbymax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbymax.Location = New System.Drawing.Point(29, 66)
        Me.tbymax.Name = "tbymax"
        Me.tbymax.Size = New System.Drawing.Size(70, 20)
        Me.tbymax.TabIndex = 79
        '
        'tbxmax
        '
        Me.tbxmax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbxmax.Location = New System.Drawing.Point(29, 40)
        Me.tbxmax.Name = "tbxmax"
        Me.tbxmax.Size = New System.Drawing.Size(70, 20)
        Me.tbxmax.TabIndex = 77
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnUserDefPostProcess)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox2.Location = New System.Drawing.Point(418, 432)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(422, 58)
        Me.GroupBox2.TabIndex = 75
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Output"
        '
        'btnUserDefPostProcess
        '
        Me.btnUserDefPostProcess.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnUserDefPostProcess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUserDefPostProcess.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnUserDefPostProcess.Location = New System.Drawing.Point(56, 19)
        Me.btnUserDefPostProcess.Name = "btnUserDefPostProcess"
        Me.btnUserDefPostProcess.Size = New System.Drawing.Size(160, 20)
        Me.btnUserDefPostProcess.TabIndex = 85
        Me.btnUserDefPostProcess.Text = "Geometric Data Output"
        Me.btnUserDefPostProcess.UseVisualStyleBackColor = False
        '
        'cbStlExp
        '
        Me.cbStlExp.AutoSize = True
        Me.cbStlExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbStlExp.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbStlExp.Location = New System.Drawing.Point(36, 564)
        Me.cbStlExp.Name = "cbStlExp"
        Me.cbStlExp.Size = New System.Drawing.Size(89, 17)
        Me.cbStlExp.TabIndex = 80
        Me.cbStlExp.Text = "STL Export"
        Me.cbStlExp.UseVisualStyleBackColor = True
        '
        'cbMinDataLog
        '
        Me.cbMinDataLog.AutoSize = True
        Me.cbMinDataLog.Checked = True
        Me.cbMinDataLog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbMinDataLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbMinDataLog.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbMinDataLog.Location = New System.Drawing.Point(36, 542)
        Me.cbMinDataLog.Name = "cbMinDataLog"
        Me.cbMinDataLog.Size = New System.Drawing.Size(148, 17)
        Me.cbMinDataLog.TabIndex = 79
        Me.cbMinDataLog.Text = "Minimum data logging"
        Me.cbMinDataLog.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbCLRefine)
        Me.GroupBox3.Controls.Add(Me.cbJiggle)
        Me.GroupBox3.Controls.Add(Me.tbCLConstrName)
        Me.GroupBox3.Controls.Add(Me.cbConstrAdj)
        Me.GroupBox3.Controls.Add(Me.cbOutFileName)
        Me.GroupBox3.Controls.Add(Me.tbOutFileName)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox3.Location = New System.Drawing.Point(21, 432)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(422, 103)
        Me.GroupBox3.TabIndex = 76
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Convergence Control"
        '
        'btnGetCompTol
        '
        Me.btnGetCompTol.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnGetCompTol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetCompTol.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnGetCompTol.Location = New System.Drawing.Point(330, 100)
        Me.btnGetCompTol.Name = "btnGetCompTol"
        Me.btnGetCompTol.Size = New System.Drawing.Size(50, 20)
        Me.btnGetCompTol.TabIndex = 79
        Me.btnGetCompTol.Text = "Get"
        Me.ToolTip1.SetToolTip(Me.btnGetCompTol, "Get the value of the current setting")
        Me.btnGetCompTol.UseVisualStyleBackColor = False
        '
        'btnGetEdgeLength
        '
        Me.btnGetEdgeLength.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnGetEdgeLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetEdgeLength.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnGetEdgeLength.Location = New System.Drawing.Point(330, 68)
        Me.btnGetEdgeLength.Name = "btnGetEdgeLength"
        Me.btnGetEdgeLength.Size = New System.Drawing.Size(50, 20)
        Me.btnGetEdgeLength.TabIndex = 78
        Me.btnGetEdgeLength.Text = "Get"
        Me.ToolTip1.SetToolTip(Me.btnGetEdgeLength, "Get the current maximum edge length of the mesh")
        Me.btnGetEdgeLength.UseVisualStyleBackColor = False
        '
        'btnGetVertexNumber
        '
        Me.btnGetVertexNumber.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnGetVertexNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetVertexNumber.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnGetVertexNumber.Location = New System.Drawing.Point(330, 36)
        Me.btnGetVertexNumber.Name = "btnGetVertexNumber"
        Me.btnGetVertexNumber.Size = New System.Drawing.Size(50, 20)
        Me.btnGetVertexNumber.TabIndex = 77
        Me.btnGetVertexNumber.Text = "Get"
        Me.ToolTip1.SetToolTip(Me.btnGetVertexNumber, "Get the current number of vertices")
        Me.btnGetVertexNumber.UseVisualStyleBackColor = False
        Me.btnGetVertexNumber.Visible = False
        '
        'labCompTol
        '
        Me.labCompTol.AutoSize = True
        Me.labCompTol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCompTol.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labCompTol.Location = New System.Drawing.Point(19, 106)
        Me.labCompTol.Name = "labCompTol"
        Me.labCompTol.Size = New System.Drawing.Size(138, 13)
        Me.labCompTol.TabIndex = 12
        Me.labCompTol.Text = "Computation Tolerance"
        Me.ToolTip1.SetToolTip(Me.labCompTol, "Input the exponent (with base 10) only, e.g. -3 for 10^(-3)")
        '
        'cbUSMax1
        '
        Me.cbUSMax1.AutoSize = True
        Me.cbUSMax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUSMax1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbUSMax1.Location = New System.Drawing.Point(105, 120)
        Me.cbUSMax1.Name = "cbUSMax1"
        Me.cbUSMax1.Size = New System.Drawing.Size(15, 14)
        Me.cbUSMax1.TabIndex = 83
        Me.cbUSMax1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(33, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 84
        Me.Label2.Text = "Maximum"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(227, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "Minimum"
        '
        'cbUSMax2
        '
        Me.cbUSMax2.AutoSize = True
        Me.cbUSMax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUSMax2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbUSMax2.Location = New System.Drawing.Point(104, 147)
        Me.cbUSMax2.Name = "cbUSMax2"
        Me.cbUSMax2.Size = New System.Drawing.Size(15, 14)
        Me.cbUSMax2.TabIndex = 87
        Me.cbUSMax2.UseVisualStyleBackColor = True
        '
        'cbUSMax3
        '
        Me.cbUSMax3.AutoSize = True
        Me.cbUSMax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUSMax3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbUSMax3.Location = New System.Drawing.Point(105, 171)
        Me.cbUSMax3.Name = "cbUSMax3"
        Me.cbUSMax3.Size = New System.Drawing.Size(15, 14)
        Me.cbUSMax3.TabIndex = 88
        Me.cbUSMax3.UseVisualStyleBackColor = True
        '
        'cbUSMin1
        '
        Me.cbUSMin1.AutoSize = True
        Me.cbUSMin1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUSMin1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbUSMin1.Location = New System.Drawing.Point(298, 120)
        Me.cbUSMin1.Name = "cbUSMin1"
        Me.cbUSMin1.Size = New System.Drawing.Size(15, 14)
        Me.cbUSMin1.TabIndex = 89
        Me.cbUSMin1.UseVisualStyleBackColor = True
        '
        'cbUSMin2
        '
        Me.cbUSMin2.AutoSize = True
        Me.cbUSMin2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUSMin2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbUSMin2.Location = New System.Drawing.Point(298, 146)
        Me.cbUSMin2.Name = "cbUSMin2"
        Me.cbUSMin2.Size = New System.Drawing.Size(15, 14)
        Me.cbUSMin2.TabIndex = 90
        Me.cbUSMin2.UseVisualStyleBackColor = True
        '
        'cbUSMin3
        '
        Me.cbUSMin3.AutoSize = True
        Me.cbUSMin3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUSMin3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbUSMin3.Location = New System.Drawing.Point(297, 171)
        Me.cbUSMin3.Name = "cbUSMin3"
        Me.cbUSMin3.Size = New System.Drawing.Size(15, 14)
        Me.cbUSMin3.TabIndex = 91
        Me.cbUSMin3.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.PictureBox1)
        Me.GroupBox6.Controls.Add(Me.cbZMin)
        Me.GroupBox6.Controls.Add(Me.tbxmax)
        Me.GroupBox6.Controls.Add(Me.tbUSMinPar1)
        Me.GroupBox6.Controls.Add(Me.tbymin)
        Me.GroupBox6.Controls.Add(Me.tbzmax)
        Me.GroupBox6.Controls.Add(Me.tbUSMinPar2)
        Me.GroupBox6.Controls.Add(Me.Label2)
        Me.GroupBox6.Controls.Add(Me.tbxmin)
        Me.GroupBox6.Controls.Add(Me.tbymax)
        Me.GroupBox6.Controls.Add(Me.tbUSMinPar3)
        Me.GroupBox6.Controls.Add(Me.tbUSMaxVal2)
        Me.GroupBox6.Controls.Add(Me.tbzmin)
        Me.GroupBox6.Controls.Add(Me.tbUSMaxVal3)
        Me.GroupBox6.Controls.Add(Me.tbUSMinVal1)
        Me.GroupBox6.Controls.Add(Me.tbUSMaxPar1)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.tbUSMinVal2)
        Me.GroupBox6.Controls.Add(Me.tbUSMaxVal1)
        Me.GroupBox6.Controls.Add(Me.cbXMin)
        Me.GroupBox6.Controls.Add(Me.cbXMax)
        Me.GroupBox6.Controls.Add(Me.tbUSMinVal3)
        Me.GroupBox6.Controls.Add(Me.cbUSMax1)
        Me.GroupBox6.Controls.Add(Me.cbYMin)
        Me.GroupBox6.Controls.Add(Me.tbUSMaxPar2)
        Me.GroupBox6.Controls.Add(Me.cbUSMin3)
        Me.GroupBox6.Controls.Add(Me.cbZMax)
        Me.GroupBox6.Controls.Add(Me.cbUSMin1)
        Me.GroupBox6.Controls.Add(Me.cbYMax)
        Me.GroupBox6.Controls.Add(Me.cbUSMin2)
        Me.GroupBox6.Controls.Add(Me.cbUSMax3)
        Me.GroupBox6.Controls.Add(Me.tbUSMaxPar3)
        Me.GroupBox6.Controls.Add(Me.cbUSMax2)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox6.Location = New System.Drawing.Point(21, 89)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(422, 206)
        Me.GroupBox6.TabIndex = 77
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Runtime Geometry Limit Checking"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(208, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1, 166)
        Me.PictureBox1.TabIndex = 104
        Me.PictureBox1.TabStop = False
        '
        'tbUSMinPar1
        '
        Me.tbUSMinPar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMinPar1.Enabled = False
        Me.tbUSMinPar1.Location = New System.Drawing.Point(319, 117)
        Me.tbUSMinPar1.Name = "tbUSMinPar1"
        Me.tbUSMinPar1.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMinPar1.TabIndex = 101
        '
        'tbUSMinPar2
        '
        Me.tbUSMinPar2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMinPar2.Enabled = False
        Me.tbUSMinPar2.Location = New System.Drawing.Point(319, 143)
        Me.tbUSMinPar2.Name = "tbUSMinPar2"
        Me.tbUSMinPar2.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMinPar2.TabIndex = 102
        '
        'tbUSMinPar3
        '
        Me.tbUSMinPar3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMinPar3.Enabled = False
        Me.tbUSMinPar3.Location = New System.Drawing.Point(319, 169)
        Me.tbUSMinPar3.Name = "tbUSMinPar3"
        Me.tbUSMinPar3.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMinPar3.TabIndex = 103
        '
        'tbUSMaxVal2
        '
        Me.tbUSMaxVal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMaxVal2.Enabled = False
        Me.tbUSMaxVal2.Location = New System.Drawing.Point(29, 144)
        Me.tbUSMaxVal2.Name = "tbUSMaxVal2"
        Me.tbUSMaxVal2.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMaxVal2.TabIndex = 93
        '
        'tbUSMaxVal3
        '
        Me.tbUSMaxVal3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMaxVal3.Enabled = False
        Me.tbUSMaxVal3.Location = New System.Drawing.Point(29, 170)
        Me.tbUSMaxVal3.Name = "tbUSMaxVal3"
        Me.tbUSMaxVal3.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMaxVal3.TabIndex = 94
        '
        'tbUSMinVal1
        '
        Me.tbUSMinVal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMinVal1.Enabled = False
        Me.tbUSMinVal1.Location = New System.Drawing.Point(222, 118)
        Me.tbUSMinVal1.Name = "tbUSMinVal1"
        Me.tbUSMinVal1.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMinVal1.TabIndex = 95
        '
        'tbUSMaxPar1
        '
        Me.tbUSMaxPar1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMaxPar1.Enabled = False
        Me.tbUSMaxPar1.Location = New System.Drawing.Point(125, 117)
        Me.tbUSMaxPar1.Name = "tbUSMaxPar1"
        Me.tbUSMaxPar1.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMaxPar1.TabIndex = 98
        '
        'tbUSMinVal2
        '
        Me.tbUSMinVal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMinVal2.Enabled = False
        Me.tbUSMinVal2.Location = New System.Drawing.Point(222, 144)
        Me.tbUSMinVal2.Name = "tbUSMinVal2"
        Me.tbUSMinVal2.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMinVal2.TabIndex = 96
        '
        'tbUSMaxVal1
        '
        Me.tbUSMaxVal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMaxVal1.Enabled = False
        Me.tbUSMaxVal1.Location = New System.Drawing.Point(29, 118)
        Me.tbUSMaxVal1.Name = "tbUSMaxVal1"
        Me.tbUSMaxVal1.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMaxVal1.TabIndex = 92
        '
        'tbUSMinVal3
        '
        Me.tbUSMinVal3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMinVal3.Enabled = False
        Me.tbUSMinVal3.Location = New System.Drawing.Point(222, 170)
        Me.tbUSMinVal3.Name = "tbUSMinVal3"
        Me.tbUSMinVal3.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMinVal3.TabIndex = 97
        '
        'tbUSMaxPar2
        '
        Me.tbUSMaxPar2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMaxPar2.Enabled = False
        Me.tbUSMaxPar2.Location = New System.Drawing.Point(125, 143)
        Me.tbUSMaxPar2.Name = "tbUSMaxPar2"
        Me.tbUSMaxPar2.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMaxPar2.TabIndex = 99
        '
        'tbUSMaxPar3
        '
        Me.tbUSMaxPar3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbUSMaxPar3.Enabled = False
        Me.tbUSMaxPar3.Location = New System.Drawing.Point(125, 169)
        Me.tbUSMaxPar3.Name = "tbUSMaxPar3"
        Me.tbUSMaxPar3.Size = New System.Drawing.Size(70, 20)
        Me.tbUSMaxPar3.TabIndex = 100
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cbXDim)
        Me.GroupBox7.Controls.Add(Me.cbYDim)
        Me.GroupBox7.Controls.Add(Me.cbZDim)
        Me.GroupBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox7.Location = New System.Drawing.Point(238, 18)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(205, 65)
        Me.GroupBox7.TabIndex = 78
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Runtime Dimension Checking"
        '
        'cbXDim
        '
        Me.cbXDim.AutoSize = True
        Me.cbXDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbXDim.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbXDim.Location = New System.Drawing.Point(37, 29)
        Me.cbXDim.Name = "cbXDim"
        Me.cbXDim.Size = New System.Drawing.Size(34, 17)
        Me.cbXDim.TabIndex = 60
        Me.cbXDim.Text = "X"
        Me.cbXDim.UseVisualStyleBackColor = True
        '
        'cbYDim
        '
        Me.cbYDim.AutoSize = True
        Me.cbYDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbYDim.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbYDim.Location = New System.Drawing.Point(81, 29)
        Me.cbYDim.Name = "cbYDim"
        Me.cbYDim.Size = New System.Drawing.Size(34, 17)
        Me.cbYDim.TabIndex = 61
        Me.cbYDim.Text = "Y"
        Me.cbYDim.UseVisualStyleBackColor = True
        '
        'cbZDim
        '
        Me.cbZDim.AutoSize = True
        Me.cbZDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbZDim.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbZDim.Location = New System.Drawing.Point(124, 29)
        Me.cbZDim.Name = "cbZDim"
        Me.cbZDim.Size = New System.Drawing.Size(34, 17)
        Me.cbZDim.TabIndex = 62
        Me.cbZDim.Text = "Z"
        Me.cbZDim.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.tbVOnConstraint)
        Me.GroupBox8.Controls.Add(Me.cbVOnConstraint)
        Me.GroupBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox8.Location = New System.Drawing.Point(21, 301)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(422, 60)
        Me.GroupBox8.TabIndex = 79
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Runtime Constraint Checking"
        '
        'tbVOnConstraint
        '
        Me.tbVOnConstraint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbVOnConstraint.Location = New System.Drawing.Point(294, 25)
        Me.tbVOnConstraint.Name = "tbVOnConstraint"
        Me.tbVOnConstraint.Size = New System.Drawing.Size(78, 20)
        Me.tbVOnConstraint.TabIndex = 69
        Me.tbVOnConstraint.Visible = False
        '
        'cbVOnConstraint
        '
        Me.cbVOnConstraint.AutoSize = True
        Me.cbVOnConstraint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVOnConstraint.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbVOnConstraint.Location = New System.Drawing.Point(25, 26)
        Me.cbVOnConstraint.Name = "cbVOnConstraint"
        Me.cbVOnConstraint.Size = New System.Drawing.Size(253, 17)
        Me.cbVOnConstraint.TabIndex = 68
        Me.cbVOnConstraint.Text = "Check number of vertices on constraint "
        Me.cbVOnConstraint.UseVisualStyleBackColor = True
        '
        'labDMPFreq
        '
        Me.labDMPFreq.AutoSize = True
        Me.labDMPFreq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDMPFreq.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labDMPFreq.Location = New System.Drawing.Point(163, 587)
        Me.labDMPFreq.Name = "labDMPFreq"
        Me.labDMPFreq.Size = New System.Drawing.Size(74, 13)
        Me.labDMPFreq.TabIndex = 90
        Me.labDMPFreq.Text = ", Frequency"
        '
        'tbDMPFreq
        '
        Me.tbDMPFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbDMPFreq.Location = New System.Drawing.Point(243, 584)
        Me.tbDMPFreq.Name = "tbDMPFreq"
        Me.tbDMPFreq.Size = New System.Drawing.Size(81, 20)
        Me.tbDMPFreq.TabIndex = 88
        Me.tbDMPFreq.Text = "20"
        '
        'cbDMP
        '
        Me.cbDMP.AutoSize = True
        Me.cbDMP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDMP.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDMP.Location = New System.Drawing.Point(36, 586)
        Me.cbDMP.Name = "cbDMP"
        Me.cbDMP.Size = New System.Drawing.Size(125, 17)
        Me.cbDMP.TabIndex = 89
        Me.cbDMP.Text = "Runtime Dumping"
        Me.cbDMP.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.labFineMesh)
        Me.GroupBox4.Controls.Add(Me.tbVertNumberF)
        Me.GroupBox4.Controls.Add(Me.tbMaxEdgeLenF)
        Me.GroupBox4.Controls.Add(Me.tbCompTolF)
        Me.GroupBox4.Controls.Add(Me.btnGetCompTol)
        Me.GroupBox4.Controls.Add(Me.btnGetEdgeLength)
        Me.GroupBox4.Controls.Add(Me.btnGetVertexNumber)
        Me.GroupBox4.Controls.Add(Me.rbVertNumber)
        Me.GroupBox4.Controls.Add(Me.rbMaxEdgeLen)
        Me.GroupBox4.Controls.Add(Me.tbVertNumberC)
        Me.GroupBox4.Controls.Add(Me.tbMaxEdgeLenC)
        Me.GroupBox4.Controls.Add(Me.labCompTol)
        Me.GroupBox4.Controls.Add(Me.labRoughMesh)
        Me.GroupBox4.Controls.Add(Me.tbCompTolC)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox4.Location = New System.Drawing.Point(418, 549)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(393, 128)
        Me.GroupBox4.TabIndex = 87
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Convergence Criteria"
        '
        'labFineMesh
        '
        Me.labFineMesh.AutoSize = True
        Me.labFineMesh.Location = New System.Drawing.Point(265, 17)
        Me.labFineMesh.Name = "labFineMesh"
        Me.labFineMesh.Size = New System.Drawing.Size(31, 13)
        Me.labFineMesh.TabIndex = 83
        Me.labFineMesh.Text = "Fine"
        Me.labFineMesh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbVertNumberF
        '
        Me.tbVertNumberF.BackColor = System.Drawing.SystemColors.Window
        Me.tbVertNumberF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbVertNumberF.Location = New System.Drawing.Point(251, 36)
        Me.tbVertNumberF.Name = "tbVertNumberF"
        Me.tbVertNumberF.Size = New System.Drawing.Size(61, 20)
        Me.tbVertNumberF.TabIndex = 80
        Me.tbVertNumberF.Visible = False
        '
        'tbMaxEdgeLenF
        '
        Me.tbMaxEdgeLenF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMaxEdgeLenF.Location = New System.Drawing.Point(251, 68)
        Me.tbMaxEdgeLenF.Name = "tbMaxEdgeLenF"
        Me.tbMaxEdgeLenF.Size = New System.Drawing.Size(61, 20)
        Me.tbMaxEdgeLenF.TabIndex = 81
        '
        'tbCompTolF
        '
        Me.tbCompTolF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbCompTolF.Location = New System.Drawing.Point(251, 100)
        Me.tbCompTolF.Name = "tbCompTolF"
        Me.tbCompTolF.Size = New System.Drawing.Size(61, 20)
        Me.tbCompTolF.TabIndex = 82
        '
        'rbVertNumber
        '
        Me.rbVertNumber.AutoSize = True
        Me.rbVertNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVertNumber.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbVertNumber.Location = New System.Drawing.Point(55, 40)
        Me.rbVertNumber.Name = "rbVertNumber"
        Me.rbVertNumber.Size = New System.Drawing.Size(108, 17)
        Me.rbVertNumber.TabIndex = 0
        Me.rbVertNumber.Text = "Vertex Number"
        Me.rbVertNumber.UseVisualStyleBackColor = True
        '
        'rbMaxEdgeLen
        '
        Me.rbMaxEdgeLen.AutoSize = True
        Me.rbMaxEdgeLen.Checked = True
        Me.rbMaxEdgeLen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMaxEdgeLen.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbMaxEdgeLen.Location = New System.Drawing.Point(19, 72)
        Me.rbMaxEdgeLen.Name = "rbMaxEdgeLen"
        Me.rbMaxEdgeLen.Size = New System.Drawing.Size(146, 17)
        Me.rbMaxEdgeLen.TabIndex = 1
        Me.rbMaxEdgeLen.TabStop = True
        Me.rbMaxEdgeLen.Text = "Maximal Edge Length"
        Me.rbMaxEdgeLen.UseVisualStyleBackColor = True
        '
        'tbVertNumberC
        '
        Me.tbVertNumberC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbVertNumberC.Location = New System.Drawing.Point(177, 37)
        Me.tbVertNumberC.Name = "tbVertNumberC"
        Me.tbVertNumberC.Size = New System.Drawing.Size(61, 20)
        Me.tbVertNumberC.TabIndex = 2
        Me.tbVertNumberC.Visible = False
        '
        'tbMaxEdgeLenC
        '
        Me.tbMaxEdgeLenC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbMaxEdgeLenC.Location = New System.Drawing.Point(177, 69)
        Me.tbMaxEdgeLenC.Name = "tbMaxEdgeLenC"
        Me.tbMaxEdgeLenC.Size = New System.Drawing.Size(61, 20)
        Me.tbMaxEdgeLenC.TabIndex = 3
        '
        'labRoughMesh
        '
        Me.labRoughMesh.AutoSize = True
        Me.labRoughMesh.Location = New System.Drawing.Point(184, 18)
        Me.labRoughMesh.Name = "labRoughMesh"
        Me.labRoughMesh.Size = New System.Drawing.Size(44, 13)
        Me.labRoughMesh.TabIndex = 24
        Me.labRoughMesh.Text = "Rough"
        Me.labRoughMesh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbCompTolC
        '
        Me.tbCompTolC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbCompTolC.Location = New System.Drawing.Point(177, 101)
        Me.tbCompTolC.Name = "tbCompTolC"
        Me.tbCompTolC.Size = New System.Drawing.Size(61, 20)
        Me.tbCompTolC.TabIndex = 13
        '
        'btnAdvSettings
        '
        Me.btnAdvSettings.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnAdvSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdvSettings.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnAdvSettings.Location = New System.Drawing.Point(80, 738)
        Me.btnAdvSettings.Name = "btnAdvSettings"
        Me.btnAdvSettings.Size = New System.Drawing.Size(131, 20)
        Me.btnAdvSettings.TabIndex = 91
        Me.btnAdvSettings.Text = "Advanced Settings"
        Me.btnAdvSettings.UseVisualStyleBackColor = False
        '
        'frmConvRunSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(465, 413)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.labDMPFreq)
        Me.Controls.Add(Me.tbDMPFreq)
        Me.Controls.Add(Me.cbStlExp)
        Me.Controls.Add(Me.cbDMP)
        Me.Controls.Add(Me.btnAdvSettings)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.cbMinDataLog)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(277, 228)
        Me.Name = "frmConvRunSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Runtime Checking Settings"
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents tbOutFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbXMax As System.Windows.Forms.CheckBox
    Friend WithEvents cbXMin As System.Windows.Forms.CheckBox
    Friend WithEvents cbYMax As System.Windows.Forms.CheckBox
    Friend WithEvents cbZMin As System.Windows.Forms.CheckBox
    Friend WithEvents cbZMax As System.Windows.Forms.CheckBox
    Friend WithEvents cbYMin As System.Windows.Forms.CheckBox
    Friend WithEvents cbXSym As System.Windows.Forms.CheckBox
    Friend WithEvents cbYSym As System.Windows.Forms.CheckBox
    Friend WithEvents cbZSym As System.Windows.Forms.CheckBox
    Friend WithEvents cbBondPrint As System.Windows.Forms.CheckBox
    Friend WithEvents cbJiggle As System.Windows.Forms.CheckBox
    Friend WithEvents cbCLRefine As System.Windows.Forms.CheckBox
    Friend WithEvents tbCLConstrName As System.Windows.Forms.TextBox
    Friend WithEvents cbConstrAdj As System.Windows.Forms.CheckBox
    Friend WithEvents cbDoHessian As System.Windows.Forms.CheckBox
    Friend WithEvents cbVertFixHes As System.Windows.Forms.CheckBox
    Friend WithEvents cbOutFileName As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbHesLagOrder2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbHesLagOrder1 As System.Windows.Forms.RadioButton
    Friend WithEvents tbxmax As System.Windows.Forms.TextBox
    Friend WithEvents tbymin As System.Windows.Forms.TextBox
    Friend WithEvents tbxmin As System.Windows.Forms.TextBox
    Friend WithEvents tbymax As System.Windows.Forms.TextBox
    Friend WithEvents tbzmin As System.Windows.Forms.TextBox
    Friend WithEvents tbzmax As System.Windows.Forms.TextBox
    Friend WithEvents cbDoEigenvalue As System.Windows.Forms.CheckBox
    Friend WithEvents cbDoHessianSeek As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbUSMax1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUSMin3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUSMin2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUSMin1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUSMax3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbUSMax2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents tbUSMinVal1 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMinVal2 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMinVal3 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMaxVal1 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMaxVal2 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMaxVal3 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMinPar1 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMinPar2 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMinPar3 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMaxPar1 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMaxPar2 As System.Windows.Forms.TextBox
    Friend WithEvents tbUSMaxPar3 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbMinDataLog As System.Windows.Forms.CheckBox
    Friend WithEvents cbStlExp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents cbXDim As System.Windows.Forms.CheckBox
    Friend WithEvents cbYDim As System.Windows.Forms.CheckBox
    Friend WithEvents cbZDim As System.Windows.Forms.CheckBox
    Friend WithEvents btnUserDefPostProcess As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents tbVOnConstraint As System.Windows.Forms.TextBox
    Friend WithEvents cbVOnConstraint As System.Windows.Forms.CheckBox
    Friend WithEvents labDMPFreq As System.Windows.Forms.Label
    Friend WithEvents tbDMPFreq As System.Windows.Forms.TextBox
    Friend WithEvents btnAdvSettings As System.Windows.Forms.Button
    Friend WithEvents cbDMP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents labFineMesh As System.Windows.Forms.Label
    Friend WithEvents tbVertNumberF As System.Windows.Forms.TextBox
    Friend WithEvents tbMaxEdgeLenF As System.Windows.Forms.TextBox
    Friend WithEvents tbCompTolF As System.Windows.Forms.TextBox
    Friend WithEvents btnGetCompTol As System.Windows.Forms.Button
    Friend WithEvents btnGetEdgeLength As System.Windows.Forms.Button
    Friend WithEvents btnGetVertexNumber As System.Windows.Forms.Button
    Friend WithEvents rbVertNumber As System.Windows.Forms.RadioButton
    Friend WithEvents rbMaxEdgeLen As System.Windows.Forms.RadioButton
    Friend WithEvents tbVertNumberC As System.Windows.Forms.TextBox
    Friend WithEvents tbMaxEdgeLenC As System.Windows.Forms.TextBox
    Friend WithEvents labCompTol As System.Windows.Forms.Label
    Friend WithEvents labRoughMesh As System.Windows.Forms.Label
    Friend WithEvents tbCompTolC As System.Windows.Forms.TextBox
End Class
