<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOGLBackColor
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
        Me.btnBlack = New System.Windows.Forms.Button()
        Me.btnBlue = New System.Windows.Forms.Button()
        Me.btnGreen = New System.Windows.Forms.Button()
        Me.btnCyan = New System.Windows.Forms.Button()
        Me.btnRed = New System.Windows.Forms.Button()
        Me.btnLGray = New System.Windows.Forms.Button()
        Me.btnBrown = New System.Windows.Forms.Button()
        Me.btnMagenta = New System.Windows.Forms.Button()
        Me.btnWhite = New System.Windows.Forms.Button()
        Me.btnYellow = New System.Windows.Forms.Button()
        Me.btnLMagenta = New System.Windows.Forms.Button()
        Me.btnLRed = New System.Windows.Forms.Button()
        Me.btnLCyan = New System.Windows.Forms.Button()
        Me.btnLGreen = New System.Windows.Forms.Button()
        Me.btnLBlue = New System.Windows.Forms.Button()
        Me.btnDGray = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.rbEAll = New System.Windows.Forms.RadioButton()
        Me.btnEMoreColor = New System.Windows.Forms.Button()
        Me.rbConstraint = New System.Windows.Forms.RadioButton()
        Me.rbEUnfixed = New System.Windows.Forms.RadioButton()
        Me.rbEFixed = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbHEShow = New System.Windows.Forms.RadioButton()
        Me.rbHENoShow = New System.Windows.Forms.RadioButton()
        Me.btnENoColor = New System.Windows.Forms.Button()
        Me.btnELGreen = New System.Windows.Forms.Button()
        Me.btnEWhite = New System.Windows.Forms.Button()
        Me.btnEBlack = New System.Windows.Forms.Button()
        Me.btnEYellow = New System.Windows.Forms.Button()
        Me.btnEBlue = New System.Windows.Forms.Button()
        Me.btnELMagenta = New System.Windows.Forms.Button()
        Me.btnEGreen = New System.Windows.Forms.Button()
        Me.btnELRed = New System.Windows.Forms.Button()
        Me.btnECyan = New System.Windows.Forms.Button()
        Me.btnELCyan = New System.Windows.Forms.Button()
        Me.btnERed = New System.Windows.Forms.Button()
        Me.btnEMagenta = New System.Windows.Forms.Button()
        Me.btnELBlue = New System.Windows.Forms.Button()
        Me.btnEBrown = New System.Windows.Forms.Button()
        Me.btnEDGray = New System.Windows.Forms.Button()
        Me.btnELGray = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbNFixedFaceOpacity = New System.Windows.Forms.ComboBox()
        Me.btnOpaque = New System.Windows.Forms.Button()
        Me.btnFMoreColor = New System.Windows.Forms.Button()
        Me.rbFAll = New System.Windows.Forms.RadioButton()
        Me.rbFConstraint = New System.Windows.Forms.RadioButton()
        Me.rbFunFixed = New System.Windows.Forms.RadioButton()
        Me.rbFFixed = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbHFShow = New System.Windows.Forms.RadioButton()
        Me.rbHFNoShow = New System.Windows.Forms.RadioButton()
        Me.btnFNoColor = New System.Windows.Forms.Button()
        Me.btnFLGreen = New System.Windows.Forms.Button()
        Me.btnFWhite = New System.Windows.Forms.Button()
        Me.btnFBlack = New System.Windows.Forms.Button()
        Me.btnFYellow = New System.Windows.Forms.Button()
        Me.btnFBlue = New System.Windows.Forms.Button()
        Me.btnFLMagenta = New System.Windows.Forms.Button()
        Me.btnFGreen = New System.Windows.Forms.Button()
        Me.btnFLRed = New System.Windows.Forms.Button()
        Me.btnFCyan = New System.Windows.Forms.Button()
        Me.btnFLCyan = New System.Windows.Forms.Button()
        Me.btnFRed = New System.Windows.Forms.Button()
        Me.btnFMagenta = New System.Windows.Forms.Button()
        Me.btnFLBlue = New System.Windows.Forms.Button()
        Me.btnFBrown = New System.Windows.Forms.Button()
        Me.btnFDGray = New System.Windows.Forms.Button()
        Me.btnFLGray = New System.Windows.Forms.Button()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBlack
        '
        Me.btnBlack.BackColor = System.Drawing.SystemColors.ControlText
        Me.btnBlack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBlack.Location = New System.Drawing.Point(22, 77)
        Me.btnBlack.Name = "btnBlack"
        Me.btnBlack.Size = New System.Drawing.Size(18, 18)
        Me.btnBlack.TabIndex = 0
        Me.btnBlack.UseVisualStyleBackColor = False
        '
        'btnBlue
        '
        Me.btnBlue.BackColor = System.Drawing.Color.Blue
        Me.btnBlue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBlue.Location = New System.Drawing.Point(22, 60)
        Me.btnBlue.Name = "btnBlue"
        Me.btnBlue.Size = New System.Drawing.Size(18, 18)
        Me.btnBlue.TabIndex = 1
        Me.btnBlue.UseVisualStyleBackColor = False
        '
        'btnGreen
        '
        Me.btnGreen.BackColor = System.Drawing.Color.Green
        Me.btnGreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGreen.Location = New System.Drawing.Point(22, 43)
        Me.btnGreen.Name = "btnGreen"
        Me.btnGreen.Size = New System.Drawing.Size(18, 18)
        Me.btnGreen.TabIndex = 2
        Me.btnGreen.UseVisualStyleBackColor = False
        '
        'btnCyan
        '
        Me.btnCyan.BackColor = System.Drawing.Color.Cyan
        Me.btnCyan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCyan.Location = New System.Drawing.Point(56, 43)
        Me.btnCyan.Name = "btnCyan"
        Me.btnCyan.Size = New System.Drawing.Size(18, 18)
        Me.btnCyan.TabIndex = 3
        Me.btnCyan.UseVisualStyleBackColor = False
        '
        'btnRed
        '
        Me.btnRed.BackColor = System.Drawing.Color.Red
        Me.btnRed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRed.Location = New System.Drawing.Point(22, 26)
        Me.btnRed.Name = "btnRed"
        Me.btnRed.Size = New System.Drawing.Size(18, 18)
        Me.btnRed.TabIndex = 4
        Me.btnRed.UseVisualStyleBackColor = False
        '
        'btnLGray
        '
        Me.btnLGray.BackColor = System.Drawing.Color.LightGray
        Me.btnLGray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLGray.Location = New System.Drawing.Point(56, 77)
        Me.btnLGray.Name = "btnLGray"
        Me.btnLGray.Size = New System.Drawing.Size(18, 18)
        Me.btnLGray.TabIndex = 7
        Me.btnLGray.UseVisualStyleBackColor = False
        '
        'btnBrown
        '
        Me.btnBrown.BackColor = System.Drawing.Color.Brown
        Me.btnBrown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBrown.Location = New System.Drawing.Point(56, 26)
        Me.btnBrown.Name = "btnBrown"
        Me.btnBrown.Size = New System.Drawing.Size(18, 18)
        Me.btnBrown.TabIndex = 6
        Me.btnBrown.UseVisualStyleBackColor = False
        '
        'btnMagenta
        '
        Me.btnMagenta.BackColor = System.Drawing.Color.DarkMagenta
        Me.btnMagenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMagenta.Location = New System.Drawing.Point(56, 60)
        Me.btnMagenta.Name = "btnMagenta"
        Me.btnMagenta.Size = New System.Drawing.Size(18, 18)
        Me.btnMagenta.TabIndex = 5
        Me.btnMagenta.UseVisualStyleBackColor = False
        '
        'btnWhite
        '
        Me.btnWhite.BackColor = System.Drawing.Color.White
        Me.btnWhite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWhite.Location = New System.Drawing.Point(73, 77)
        Me.btnWhite.Name = "btnWhite"
        Me.btnWhite.Size = New System.Drawing.Size(18, 18)
        Me.btnWhite.TabIndex = 15
        Me.btnWhite.UseVisualStyleBackColor = False
        '
        'btnYellow
        '
        Me.btnYellow.BackColor = System.Drawing.Color.Yellow
        Me.btnYellow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnYellow.Location = New System.Drawing.Point(73, 26)
        Me.btnYellow.Name = "btnYellow"
        Me.btnYellow.Size = New System.Drawing.Size(18, 18)
        Me.btnYellow.TabIndex = 14
        Me.btnYellow.UseVisualStyleBackColor = False
        '
        'btnLMagenta
        '
        Me.btnLMagenta.BackColor = System.Drawing.Color.Magenta
        Me.btnLMagenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLMagenta.Location = New System.Drawing.Point(73, 60)
        Me.btnLMagenta.Name = "btnLMagenta"
        Me.btnLMagenta.Size = New System.Drawing.Size(18, 18)
        Me.btnLMagenta.TabIndex = 13
        Me.btnLMagenta.UseVisualStyleBackColor = False
        '
        'btnLRed
        '
        Me.btnLRed.BackColor = System.Drawing.Color.LightCoral
        Me.btnLRed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLRed.Location = New System.Drawing.Point(39, 26)
        Me.btnLRed.Name = "btnLRed"
        Me.btnLRed.Size = New System.Drawing.Size(18, 18)
        Me.btnLRed.TabIndex = 12
        Me.btnLRed.UseVisualStyleBackColor = False
        '
        'btnLCyan
        '
        Me.btnLCyan.BackColor = System.Drawing.Color.LightCyan
        Me.btnLCyan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLCyan.Location = New System.Drawing.Point(73, 43)
        Me.btnLCyan.Name = "btnLCyan"
        Me.btnLCyan.Size = New System.Drawing.Size(18, 18)
        Me.btnLCyan.TabIndex = 11
        Me.btnLCyan.UseVisualStyleBackColor = False
        '
        'btnLGreen
        '
        Me.btnLGreen.BackColor = System.Drawing.Color.Lime
        Me.btnLGreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLGreen.Location = New System.Drawing.Point(39, 43)
        Me.btnLGreen.Name = "btnLGreen"
        Me.btnLGreen.Size = New System.Drawing.Size(18, 18)
        Me.btnLGreen.TabIndex = 10
        Me.btnLGreen.UseVisualStyleBackColor = False
        '
        'btnLBlue
        '
        Me.btnLBlue.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnLBlue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLBlue.Location = New System.Drawing.Point(39, 60)
        Me.btnLBlue.Name = "btnLBlue"
        Me.btnLBlue.Size = New System.Drawing.Size(18, 18)
        Me.btnLBlue.TabIndex = 9
        Me.btnLBlue.UseVisualStyleBackColor = False
        '
        'btnDGray
        '
        Me.btnDGray.BackColor = System.Drawing.Color.DarkGray
        Me.btnDGray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDGray.Location = New System.Drawing.Point(39, 77)
        Me.btnDGray.Name = "btnDGray"
        Me.btnDGray.Size = New System.Drawing.Size(18, 18)
        Me.btnDGray.TabIndex = 8
        Me.btnDGray.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(348, 268)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnLGreen)
        Me.TabPage1.Controls.Add(Me.btnWhite)
        Me.TabPage1.Controls.Add(Me.btnBlack)
        Me.TabPage1.Controls.Add(Me.btnYellow)
        Me.TabPage1.Controls.Add(Me.btnBlue)
        Me.TabPage1.Controls.Add(Me.btnLMagenta)
        Me.TabPage1.Controls.Add(Me.btnGreen)
        Me.TabPage1.Controls.Add(Me.btnLRed)
        Me.TabPage1.Controls.Add(Me.btnCyan)
        Me.TabPage1.Controls.Add(Me.btnLCyan)
        Me.TabPage1.Controls.Add(Me.btnRed)
        Me.TabPage1.Controls.Add(Me.btnMagenta)
        Me.TabPage1.Controls.Add(Me.btnLBlue)
        Me.TabPage1.Controls.Add(Me.btnBrown)
        Me.TabPage1.Controls.Add(Me.btnDGray)
        Me.TabPage1.Controls.Add(Me.btnLGray)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(340, 242)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Back"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.rbEAll)
        Me.TabPage2.Controls.Add(Me.btnEMoreColor)
        Me.TabPage2.Controls.Add(Me.rbConstraint)
        Me.TabPage2.Controls.Add(Me.rbEUnfixed)
        Me.TabPage2.Controls.Add(Me.rbEFixed)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Controls.Add(Me.btnENoColor)
        Me.TabPage2.Controls.Add(Me.btnELGreen)
        Me.TabPage2.Controls.Add(Me.btnEWhite)
        Me.TabPage2.Controls.Add(Me.btnEBlack)
        Me.TabPage2.Controls.Add(Me.btnEYellow)
        Me.TabPage2.Controls.Add(Me.btnEBlue)
        Me.TabPage2.Controls.Add(Me.btnELMagenta)
        Me.TabPage2.Controls.Add(Me.btnEGreen)
        Me.TabPage2.Controls.Add(Me.btnELRed)
        Me.TabPage2.Controls.Add(Me.btnECyan)
        Me.TabPage2.Controls.Add(Me.btnELCyan)
        Me.TabPage2.Controls.Add(Me.btnERed)
        Me.TabPage2.Controls.Add(Me.btnEMagenta)
        Me.TabPage2.Controls.Add(Me.btnELBlue)
        Me.TabPage2.Controls.Add(Me.btnEBrown)
        Me.TabPage2.Controls.Add(Me.btnEDGray)
        Me.TabPage2.Controls.Add(Me.btnELGray)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(340, 242)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Edge"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'rbEAll
        '
        Me.rbEAll.AutoSize = True
        Me.rbEAll.Checked = True
        Me.rbEAll.Location = New System.Drawing.Point(12, 80)
        Me.rbEAll.Name = "rbEAll"
        Me.rbEAll.Size = New System.Drawing.Size(36, 17)
        Me.rbEAll.TabIndex = 55
        Me.rbEAll.TabStop = True
        Me.rbEAll.Text = "All"
        Me.rbEAll.UseVisualStyleBackColor = True
        '
        'btnEMoreColor
        '
        Me.btnEMoreColor.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnEMoreColor.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEMoreColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnEMoreColor.Location = New System.Drawing.Point(138, 120)
        Me.btnEMoreColor.Name = "btnEMoreColor"
        Me.btnEMoreColor.Size = New System.Drawing.Size(82, 22)
        Me.btnEMoreColor.TabIndex = 54
        Me.btnEMoreColor.Text = "More Color"
        Me.btnEMoreColor.UseVisualStyleBackColor = False
        '
        'rbConstraint
        '
        Me.rbConstraint.AutoSize = True
        Me.rbConstraint.Location = New System.Drawing.Point(12, 140)
        Me.rbConstraint.Name = "rbConstraint"
        Me.rbConstraint.Size = New System.Drawing.Size(89, 17)
        Me.rbConstraint.TabIndex = 53
        Me.rbConstraint.TabStop = True
        Me.rbConstraint.Text = "On Constraint"
        Me.rbConstraint.UseVisualStyleBackColor = True
        '
        'rbEUnfixed
        '
        Me.rbEUnfixed.AutoSize = True
        Me.rbEUnfixed.Location = New System.Drawing.Point(12, 120)
        Me.rbEUnfixed.Name = "rbEUnfixed"
        Me.rbEUnfixed.Size = New System.Drawing.Size(70, 17)
        Me.rbEUnfixed.TabIndex = 52
        Me.rbEUnfixed.TabStop = True
        Me.rbEUnfixed.Text = "Not Fixed"
        Me.rbEUnfixed.UseVisualStyleBackColor = True
        '
        'rbEFixed
        '
        Me.rbEFixed.AutoSize = True
        Me.rbEFixed.Location = New System.Drawing.Point(12, 100)
        Me.rbEFixed.Name = "rbEFixed"
        Me.rbEFixed.Size = New System.Drawing.Size(50, 17)
        Me.rbEFixed.TabIndex = 51
        Me.rbEFixed.TabStop = True
        Me.rbEFixed.Text = "Fixed"
        Me.rbEFixed.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbHEShow)
        Me.GroupBox2.Controls.Add(Me.rbHENoShow)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(95, 70)
        Me.GroupBox2.TabIndex = 50
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Hidden Edge"
        '
        'rbHEShow
        '
        Me.rbHEShow.AutoSize = True
        Me.rbHEShow.Location = New System.Drawing.Point(6, 19)
        Me.rbHEShow.Name = "rbHEShow"
        Me.rbHEShow.Size = New System.Drawing.Size(52, 17)
        Me.rbHEShow.TabIndex = 0
        Me.rbHEShow.Text = "Show"
        Me.rbHEShow.UseVisualStyleBackColor = True
        '
        'rbHENoShow
        '
        Me.rbHENoShow.AutoSize = True
        Me.rbHENoShow.Checked = True
        Me.rbHENoShow.Location = New System.Drawing.Point(6, 42)
        Me.rbHENoShow.Name = "rbHENoShow"
        Me.rbHENoShow.Size = New System.Drawing.Size(69, 17)
        Me.rbHENoShow.TabIndex = 1
        Me.rbHENoShow.TabStop = True
        Me.rbHENoShow.Text = "No Show"
        Me.rbHENoShow.UseVisualStyleBackColor = True
        '
        'btnENoColor
        '
        Me.btnENoColor.BackColor = System.Drawing.Color.White
        Me.btnENoColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnENoColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnENoColor.ForeColor = System.Drawing.Color.Magenta
        Me.btnENoColor.Location = New System.Drawing.Point(143, 17)
        Me.btnENoColor.Name = "btnENoColor"
        Me.btnENoColor.Size = New System.Drawing.Size(69, 22)
        Me.btnENoColor.TabIndex = 32
        Me.btnENoColor.Text = "No Color"
        Me.btnENoColor.UseVisualStyleBackColor = False
        '
        'btnELGreen
        '
        Me.btnELGreen.BackColor = System.Drawing.Color.Lime
        Me.btnELGreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnELGreen.Location = New System.Drawing.Point(160, 62)
        Me.btnELGreen.Name = "btnELGreen"
        Me.btnELGreen.Size = New System.Drawing.Size(18, 18)
        Me.btnELGreen.TabIndex = 26
        Me.btnELGreen.UseVisualStyleBackColor = False
        '
        'btnEWhite
        '
        Me.btnEWhite.BackColor = System.Drawing.Color.White
        Me.btnEWhite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEWhite.Location = New System.Drawing.Point(194, 96)
        Me.btnEWhite.Name = "btnEWhite"
        Me.btnEWhite.Size = New System.Drawing.Size(18, 18)
        Me.btnEWhite.TabIndex = 31
        Me.btnEWhite.UseVisualStyleBackColor = False
        '
        'btnEBlack
        '
        Me.btnEBlack.BackColor = System.Drawing.SystemColors.ControlText
        Me.btnEBlack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEBlack.Location = New System.Drawing.Point(143, 96)
        Me.btnEBlack.Name = "btnEBlack"
        Me.btnEBlack.Size = New System.Drawing.Size(18, 18)
        Me.btnEBlack.TabIndex = 16
        Me.btnEBlack.UseVisualStyleBackColor = False
        '
        'btnEYellow
        '
        Me.btnEYellow.BackColor = System.Drawing.Color.Yellow
        Me.btnEYellow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEYellow.Location = New System.Drawing.Point(194, 45)
        Me.btnEYellow.Name = "btnEYellow"
        Me.btnEYellow.Size = New System.Drawing.Size(18, 18)
        Me.btnEYellow.TabIndex = 30
        Me.btnEYellow.UseVisualStyleBackColor = False
        '
        'btnEBlue
        '
        Me.btnEBlue.BackColor = System.Drawing.Color.Blue
        Me.btnEBlue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEBlue.Location = New System.Drawing.Point(143, 79)
        Me.btnEBlue.Name = "btnEBlue"
        Me.btnEBlue.Size = New System.Drawing.Size(18, 18)
        Me.btnEBlue.TabIndex = 17
        Me.btnEBlue.UseVisualStyleBackColor = False
        '
        'btnELMagenta
        '
        Me.btnELMagenta.BackColor = System.Drawing.Color.Magenta
        Me.btnELMagenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnELMagenta.Location = New System.Drawing.Point(194, 79)
        Me.btnELMagenta.Name = "btnELMagenta"
        Me.btnELMagenta.Size = New System.Drawing.Size(18, 18)
        Me.btnELMagenta.TabIndex = 29
        Me.btnELMagenta.UseVisualStyleBackColor = False
        '
        'btnEGreen
        '
        Me.btnEGreen.BackColor = System.Drawing.Color.Green
        Me.btnEGreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEGreen.Location = New System.Drawing.Point(143, 62)
        Me.btnEGreen.Name = "btnEGreen"
        Me.btnEGreen.Size = New System.Drawing.Size(18, 18)
        Me.btnEGreen.TabIndex = 18
        Me.btnEGreen.UseVisualStyleBackColor = False
        '
        'btnELRed
        '
        Me.btnELRed.BackColor = System.Drawing.Color.LightCoral
        Me.btnELRed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnELRed.Location = New System.Drawing.Point(160, 45)
        Me.btnELRed.Name = "btnELRed"
        Me.btnELRed.Size = New System.Drawing.Size(18, 18)
        Me.btnELRed.TabIndex = 28
        Me.btnELRed.UseVisualStyleBackColor = False
        '
        'btnECyan
        '
        Me.btnECyan.BackColor = System.Drawing.Color.Cyan
        Me.btnECyan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnECyan.Location = New System.Drawing.Point(177, 62)
        Me.btnECyan.Name = "btnECyan"
        Me.btnECyan.Size = New System.Drawing.Size(18, 18)
        Me.btnECyan.TabIndex = 19
        Me.btnECyan.UseVisualStyleBackColor = False
        '
        'btnELCyan
        '
        Me.btnELCyan.BackColor = System.Drawing.Color.LightCyan
        Me.btnELCyan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnELCyan.Location = New System.Drawing.Point(194, 62)
        Me.btnELCyan.Name = "btnELCyan"
        Me.btnELCyan.Size = New System.Drawing.Size(18, 18)
        Me.btnELCyan.TabIndex = 27
        Me.btnELCyan.UseVisualStyleBackColor = False
        '
        'btnERed
        '
        Me.btnERed.BackColor = System.Drawing.Color.Red
        Me.btnERed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnERed.Location = New System.Drawing.Point(143, 45)
        Me.btnERed.Name = "btnERed"
        Me.btnERed.Size = New System.Drawing.Size(18, 18)
        Me.btnERed.TabIndex = 20
        Me.btnERed.UseVisualStyleBackColor = False
        '
        'btnEMagenta
        '
        Me.btnEMagenta.BackColor = System.Drawing.Color.DarkMagenta
        Me.btnEMagenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEMagenta.Location = New System.Drawing.Point(177, 79)
        Me.btnEMagenta.Name = "btnEMagenta"
        Me.btnEMagenta.Size = New System.Drawing.Size(18, 18)
        Me.btnEMagenta.TabIndex = 21
        Me.btnEMagenta.UseVisualStyleBackColor = False
        '
        'btnELBlue
        '
        Me.btnELBlue.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnELBlue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnELBlue.Location = New System.Drawing.Point(160, 79)
        Me.btnELBlue.Name = "btnELBlue"
        Me.btnELBlue.Size = New System.Drawing.Size(18, 18)
        Me.btnELBlue.TabIndex = 25
        Me.btnELBlue.UseVisualStyleBackColor = False
        '
        'btnEBrown
        '
        Me.btnEBrown.BackColor = System.Drawing.Color.Brown
        Me.btnEBrown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEBrown.Location = New System.Drawing.Point(177, 45)
        Me.btnEBrown.Name = "btnEBrown"
        Me.btnEBrown.Size = New System.Drawing.Size(18, 18)
        Me.btnEBrown.TabIndex = 22
        Me.btnEBrown.UseVisualStyleBackColor = False
        '
        'btnEDGray
        '
        Me.btnEDGray.BackColor = System.Drawing.Color.DarkGray
        Me.btnEDGray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEDGray.Location = New System.Drawing.Point(160, 96)
        Me.btnEDGray.Name = "btnEDGray"
        Me.btnEDGray.Size = New System.Drawing.Size(18, 18)
        Me.btnEDGray.TabIndex = 24
        Me.btnEDGray.UseVisualStyleBackColor = False
        '
        'btnELGray
        '
        Me.btnELGray.BackColor = System.Drawing.Color.LightGray
        Me.btnELGray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnELGray.Location = New System.Drawing.Point(177, 96)
        Me.btnELGray.Name = "btnELGray"
        Me.btnELGray.Size = New System.Drawing.Size(18, 18)
        Me.btnELGray.TabIndex = 23
        Me.btnELGray.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.cbNFixedFaceOpacity)
        Me.TabPage3.Controls.Add(Me.btnOpaque)
        Me.TabPage3.Controls.Add(Me.btnFMoreColor)
        Me.TabPage3.Controls.Add(Me.rbFAll)
        Me.TabPage3.Controls.Add(Me.rbFConstraint)
        Me.TabPage3.Controls.Add(Me.rbFunFixed)
        Me.TabPage3.Controls.Add(Me.rbFFixed)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.btnFNoColor)
        Me.TabPage3.Controls.Add(Me.btnFLGreen)
        Me.TabPage3.Controls.Add(Me.btnFWhite)
        Me.TabPage3.Controls.Add(Me.btnFBlack)
        Me.TabPage3.Controls.Add(Me.btnFYellow)
        Me.TabPage3.Controls.Add(Me.btnFBlue)
        Me.TabPage3.Controls.Add(Me.btnFLMagenta)
        Me.TabPage3.Controls.Add(Me.btnFGreen)
        Me.TabPage3.Controls.Add(Me.btnFLRed)
        Me.TabPage3.Controls.Add(Me.btnFCyan)
        Me.TabPage3.Controls.Add(Me.btnFLCyan)
        Me.TabPage3.Controls.Add(Me.btnFRed)
        Me.TabPage3.Controls.Add(Me.btnFMagenta)
        Me.TabPage3.Controls.Add(Me.btnFLBlue)
        Me.TabPage3.Controls.Add(Me.btnFBrown)
        Me.TabPage3.Controls.Add(Me.btnFDGray)
        Me.TabPage3.Controls.Add(Me.btnFLGray)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(340, 242)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Facet"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(134, 164)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Opacity"
        '
        'cbNFixedFaceOpacity
        '
        Me.cbNFixedFaceOpacity.FormattingEnabled = True
        Me.cbNFixedFaceOpacity.Items.AddRange(New Object() {"0", "0.1", "0.2", "0.3", "0.4", "0.5", "0.6", "0.7", "0.8", "0.9", "1.0"})
        Me.cbNFixedFaceOpacity.Location = New System.Drawing.Point(183, 161)
        Me.cbNFixedFaceOpacity.Name = "cbNFixedFaceOpacity"
        Me.cbNFixedFaceOpacity.Size = New System.Drawing.Size(64, 21)
        Me.cbNFixedFaceOpacity.TabIndex = 62
        Me.cbNFixedFaceOpacity.Text = "0.5"
        '
        'btnOpaque
        '
        Me.btnOpaque.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnOpaque.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpaque.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOpaque.Location = New System.Drawing.Point(253, 160)
        Me.btnOpaque.Name = "btnOpaque"
        Me.btnOpaque.Size = New System.Drawing.Size(54, 22)
        Me.btnOpaque.TabIndex = 61
        Me.btnOpaque.Text = "Set"
        Me.btnOpaque.UseVisualStyleBackColor = False
        '
        'btnFMoreColor
        '
        Me.btnFMoreColor.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnFMoreColor.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFMoreColor.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnFMoreColor.Location = New System.Drawing.Point(138, 120)
        Me.btnFMoreColor.Name = "btnFMoreColor"
        Me.btnFMoreColor.Size = New System.Drawing.Size(84, 22)
        Me.btnFMoreColor.TabIndex = 60
        Me.btnFMoreColor.Text = "More Color"
        Me.btnFMoreColor.UseVisualStyleBackColor = False
        '
        'rbFAll
        '
        Me.rbFAll.AutoSize = True
        Me.rbFAll.Checked = True
        Me.rbFAll.Location = New System.Drawing.Point(12, 80)
        Me.rbFAll.Name = "rbFAll"
        Me.rbFAll.Size = New System.Drawing.Size(36, 17)
        Me.rbFAll.TabIndex = 59
        Me.rbFAll.TabStop = True
        Me.rbFAll.Text = "All"
        Me.rbFAll.UseVisualStyleBackColor = True
        '
        'rbFConstraint
        '
        Me.rbFConstraint.AutoSize = True
        Me.rbFConstraint.Location = New System.Drawing.Point(12, 140)
        Me.rbFConstraint.Name = "rbFConstraint"
        Me.rbFConstraint.Size = New System.Drawing.Size(89, 17)
        Me.rbFConstraint.TabIndex = 58
        Me.rbFConstraint.TabStop = True
        Me.rbFConstraint.Text = "On Constraint"
        Me.rbFConstraint.UseVisualStyleBackColor = True
        '
        'rbFunFixed
        '
        Me.rbFunFixed.AutoSize = True
        Me.rbFunFixed.Location = New System.Drawing.Point(12, 120)
        Me.rbFunFixed.Name = "rbFunFixed"
        Me.rbFunFixed.Size = New System.Drawing.Size(70, 17)
        Me.rbFunFixed.TabIndex = 57
        Me.rbFunFixed.TabStop = True
        Me.rbFunFixed.Text = "Not Fixed"
        Me.rbFunFixed.UseVisualStyleBackColor = True
        '
        'rbFFixed
        '
        Me.rbFFixed.AutoSize = True
        Me.rbFFixed.Location = New System.Drawing.Point(12, 100)
        Me.rbFFixed.Name = "rbFFixed"
        Me.rbFFixed.Size = New System.Drawing.Size(50, 17)
        Me.rbFFixed.TabIndex = 56
        Me.rbFFixed.TabStop = True
        Me.rbFFixed.Text = "Fixed"
        Me.rbFFixed.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbHFShow)
        Me.GroupBox1.Controls.Add(Me.rbHFNoShow)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(95, 70)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Hidden Facet"
        '
        'rbHFShow
        '
        Me.rbHFShow.AutoSize = True
        Me.rbHFShow.Location = New System.Drawing.Point(6, 19)
        Me.rbHFShow.Name = "rbHFShow"
        Me.rbHFShow.Size = New System.Drawing.Size(52, 17)
        Me.rbHFShow.TabIndex = 0
        Me.rbHFShow.Text = "Show"
        Me.rbHFShow.UseVisualStyleBackColor = True
        '
        'rbHFNoShow
        '
        Me.rbHFNoShow.AutoSize = True
        Me.rbHFNoShow.Checked = True
        Me.rbHFNoShow.Location = New System.Drawing.Point(6, 42)
        Me.rbHFNoShow.Name = "rbHFNoShow"
        Me.rbHFNoShow.Size = New System.Drawing.Size(69, 17)
        Me.rbHFNoShow.TabIndex = 1
        Me.rbHFNoShow.TabStop = True
        Me.rbHFNoShow.Text = "No Show"
        Me.rbHFNoShow.UseVisualStyleBackColor = True
        '
        'btnFNoColor
        '
        Me.btnFNoColor.BackColor = System.Drawing.Color.White
        Me.btnFNoColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFNoColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFNoColor.ForeColor = System.Drawing.Color.Magenta
        Me.btnFNoColor.Location = New System.Drawing.Point(143, 17)
        Me.btnFNoColor.Name = "btnFNoColor"
        Me.btnFNoColor.Size = New System.Drawing.Size(69, 22)
        Me.btnFNoColor.TabIndex = 48
        Me.btnFNoColor.Text = "No Color"
        Me.btnFNoColor.UseVisualStyleBackColor = False
        '
        'btnFLGreen
        '
        Me.btnFLGreen.BackColor = System.Drawing.Color.Lime
        Me.btnFLGreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFLGreen.Location = New System.Drawing.Point(160, 62)
        Me.btnFLGreen.Name = "btnFLGreen"
        Me.btnFLGreen.Size = New System.Drawing.Size(18, 18)
        Me.btnFLGreen.TabIndex = 42
        Me.btnFLGreen.UseVisualStyleBackColor = False
        '
        'btnFWhite
        '
        Me.btnFWhite.BackColor = System.Drawing.Color.White
        Me.btnFWhite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFWhite.Location = New System.Drawing.Point(194, 96)
        Me.btnFWhite.Name = "btnFWhite"
        Me.btnFWhite.Size = New System.Drawing.Size(18, 18)
        Me.btnFWhite.TabIndex = 47
        Me.btnFWhite.UseVisualStyleBackColor = False
        '
        'btnFBlack
        '
        Me.btnFBlack.BackColor = System.Drawing.SystemColors.ControlText
        Me.btnFBlack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFBlack.Location = New System.Drawing.Point(143, 96)
        Me.btnFBlack.Name = "btnFBlack"
        Me.btnFBlack.Size = New System.Drawing.Size(18, 18)
        Me.btnFBlack.TabIndex = 32
        Me.btnFBlack.UseVisualStyleBackColor = False
        '
        'btnFYellow
        '
        Me.btnFYellow.BackColor = System.Drawing.Color.Yellow
        Me.btnFYellow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFYellow.Location = New System.Drawing.Point(194, 45)
        Me.btnFYellow.Name = "btnFYellow"
        Me.btnFYellow.Size = New System.Drawing.Size(18, 18)
        Me.btnFYellow.TabIndex = 46
        Me.btnFYellow.UseVisualStyleBackColor = False
        '
        'btnFBlue
        '
        Me.btnFBlue.BackColor = System.Drawing.Color.Blue
        Me.btnFBlue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFBlue.Location = New System.Drawing.Point(143, 79)
        Me.btnFBlue.Name = "btnFBlue"
        Me.btnFBlue.Size = New System.Drawing.Size(18, 18)
        Me.btnFBlue.TabIndex = 33
        Me.btnFBlue.UseVisualStyleBackColor = False
        '
        'btnFLMagenta
        '
        Me.btnFLMagenta.BackColor = System.Drawing.Color.Magenta
        Me.btnFLMagenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFLMagenta.Location = New System.Drawing.Point(194, 79)
        Me.btnFLMagenta.Name = "btnFLMagenta"
        Me.btnFLMagenta.Size = New System.Drawing.Size(18, 18)
        Me.btnFLMagenta.TabIndex = 45
        Me.btnFLMagenta.UseVisualStyleBackColor = False
        '
        'btnFGreen
        '
        Me.btnFGreen.BackColor = System.Drawing.Color.Green
        Me.btnFGreen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFGreen.Location = New System.Drawing.Point(143, 62)
        Me.btnFGreen.Name = "btnFGreen"
        Me.btnFGreen.Size = New System.Drawing.Size(18, 18)
        Me.btnFGreen.TabIndex = 34
        Me.btnFGreen.UseVisualStyleBackColor = False
        '
        'btnFLRed
        '
        Me.btnFLRed.BackColor = System.Drawing.Color.LightCoral
        Me.btnFLRed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFLRed.Location = New System.Drawing.Point(160, 45)
        Me.btnFLRed.Name = "btnFLRed"
        Me.btnFLRed.Size = New System.Drawing.Size(18, 18)
        Me.btnFLRed.TabIndex = 44
        Me.btnFLRed.UseVisualStyleBackColor = False
        '
        'btnFCyan
        '
        Me.btnFCyan.BackColor = System.Drawing.Color.Cyan
        Me.btnFCyan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFCyan.Location = New System.Drawing.Point(177, 62)
        Me.btnFCyan.Name = "btnFCyan"
        Me.btnFCyan.Size = New System.Drawing.Size(18, 18)
        Me.btnFCyan.TabIndex = 35
        Me.btnFCyan.UseVisualStyleBackColor = False
        '
        'btnFLCyan
        '
        Me.btnFLCyan.BackColor = System.Drawing.Color.LightCyan
        Me.btnFLCyan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFLCyan.Location = New System.Drawing.Point(194, 62)
        Me.btnFLCyan.Name = "btnFLCyan"
        Me.btnFLCyan.Size = New System.Drawing.Size(18, 18)
        Me.btnFLCyan.TabIndex = 43
        Me.btnFLCyan.UseVisualStyleBackColor = False
        '
        'btnFRed
        '
        Me.btnFRed.BackColor = System.Drawing.Color.Red
        Me.btnFRed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFRed.Location = New System.Drawing.Point(143, 45)
        Me.btnFRed.Name = "btnFRed"
        Me.btnFRed.Size = New System.Drawing.Size(18, 18)
        Me.btnFRed.TabIndex = 36
        Me.btnFRed.UseVisualStyleBackColor = False
        '
        'btnFMagenta
        '
        Me.btnFMagenta.BackColor = System.Drawing.Color.DarkMagenta
        Me.btnFMagenta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFMagenta.Location = New System.Drawing.Point(177, 79)
        Me.btnFMagenta.Name = "btnFMagenta"
        Me.btnFMagenta.Size = New System.Drawing.Size(18, 18)
        Me.btnFMagenta.TabIndex = 37
        Me.btnFMagenta.UseVisualStyleBackColor = False
        '
        'btnFLBlue
        '
        Me.btnFLBlue.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnFLBlue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFLBlue.Location = New System.Drawing.Point(160, 79)
        Me.btnFLBlue.Name = "btnFLBlue"
        Me.btnFLBlue.Size = New System.Drawing.Size(18, 18)
        Me.btnFLBlue.TabIndex = 41
        Me.btnFLBlue.UseVisualStyleBackColor = False
        '
        'btnFBrown
        '
        Me.btnFBrown.BackColor = System.Drawing.Color.Brown
        Me.btnFBrown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFBrown.Location = New System.Drawing.Point(177, 45)
        Me.btnFBrown.Name = "btnFBrown"
        Me.btnFBrown.Size = New System.Drawing.Size(18, 18)
        Me.btnFBrown.TabIndex = 38
        Me.btnFBrown.UseVisualStyleBackColor = False
        '
        'btnFDGray
        '
        Me.btnFDGray.BackColor = System.Drawing.Color.DarkGray
        Me.btnFDGray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFDGray.Location = New System.Drawing.Point(160, 96)
        Me.btnFDGray.Name = "btnFDGray"
        Me.btnFDGray.Size = New System.Drawing.Size(18, 18)
        Me.btnFDGray.TabIndex = 40
        Me.btnFDGray.UseVisualStyleBackColor = False
        '
        'btnFLGray
        '
        Me.btnFLGray.BackColor = System.Drawing.Color.LightGray
        Me.btnFLGray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFLGray.Location = New System.Drawing.Point(177, 96)
        Me.btnFLGray.Name = "btnFLGray"
        Me.btnFLGray.Size = New System.Drawing.Size(18, 18)
        Me.btnFLGray.TabIndex = 39
        Me.btnFLGray.UseVisualStyleBackColor = False
        '
        'frmOGLBackColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(348, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(795, 115)
        Me.Name = "frmOGLBackColor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Color Setup"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBlack As System.Windows.Forms.Button
    Friend WithEvents btnBlue As System.Windows.Forms.Button
    Friend WithEvents btnGreen As System.Windows.Forms.Button
    Friend WithEvents btnCyan As System.Windows.Forms.Button
    Friend WithEvents btnRed As System.Windows.Forms.Button
    Friend WithEvents btnLGray As System.Windows.Forms.Button
    Friend WithEvents btnBrown As System.Windows.Forms.Button
    Friend WithEvents btnMagenta As System.Windows.Forms.Button
    Friend WithEvents btnWhite As System.Windows.Forms.Button
    Friend WithEvents btnYellow As System.Windows.Forms.Button
    Friend WithEvents btnLMagenta As System.Windows.Forms.Button
    Friend WithEvents btnLRed As System.Windows.Forms.Button
    Friend WithEvents btnLCyan As System.Windows.Forms.Button
    Friend WithEvents btnLGreen As System.Windows.Forms.Button
    Friend WithEvents btnLBlue As System.Windows.Forms.Button
    Friend WithEvents btnDGray As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnELGreen As System.Windows.Forms.Button
    Friend WithEvents btnEWhite As System.Windows.Forms.Button
    Friend WithEvents btnEBlack As System.Windows.Forms.Button
    Friend WithEvents btnEYellow As System.Windows.Forms.Button
    Friend WithEvents btnEBlue As System.Windows.Forms.Button
    Friend WithEvents btnELMagenta As System.Windows.Forms.Button
    Friend WithEvents btnEGreen As System.Windows.Forms.Button
    Friend WithEvents btnELRed As System.Windows.Forms.Button
    Friend WithEvents btnECyan As System.Windows.Forms.Button
    Friend WithEvents btnELCyan As System.Windows.Forms.Button
    Friend WithEvents btnERed As System.Windows.Forms.Button
    Friend WithEvents btnEMagenta As System.Windows.Forms.Button
    Friend WithEvents btnELBlue As System.Windows.Forms.Button
    Friend WithEvents btnEBrown As System.Windows.Forms.Button
    Friend WithEvents btnEDGray As System.Windows.Forms.Button
    Friend WithEvents btnELGray As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnFLGreen As System.Windows.Forms.Button
    Friend WithEvents btnFWhite As System.Windows.Forms.Button
    Friend WithEvents btnFBlack As System.Windows.Forms.Button
    Friend WithEvents btnFYellow As System.Windows.Forms.Button
    Friend WithEvents btnFBlue As System.Windows.Forms.Button
    Friend WithEvents btnFLMagenta As System.Windows.Forms.Button
    Friend WithEvents btnFGreen As System.Windows.Forms.Button
    Friend WithEvents btnFLRed As System.Windows.Forms.Button
    Friend WithEvents btnFCyan As System.Windows.Forms.Button
    Friend WithEvents btnFLCyan As System.Windows.Forms.Button
    Friend WithEvents btnFRed As System.Windows.Forms.Button
    Friend WithEvents btnFMagenta As System.Windows.Forms.Button
    Friend WithEvents btnFLBlue As System.Windows.Forms.Button
    Friend WithEvents btnFBrown As System.Windows.Forms.Button
    Friend WithEvents btnFDGray As System.Windows.Forms.Button
    Friend WithEvents btnFLGray As System.Windows.Forms.Button
    Friend WithEvents btnENoColor As System.Windows.Forms.Button
    Friend WithEvents btnFNoColor As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbHFShow As System.Windows.Forms.RadioButton
    Friend WithEvents rbHFNoShow As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbHEShow As System.Windows.Forms.RadioButton
    Friend WithEvents rbHENoShow As System.Windows.Forms.RadioButton
    Friend WithEvents rbConstraint As System.Windows.Forms.RadioButton
    Friend WithEvents rbEUnfixed As System.Windows.Forms.RadioButton
    Friend WithEvents rbEFixed As System.Windows.Forms.RadioButton
    Friend WithEvents btnEMoreColor As System.Windows.Forms.Button
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents rbEAll As System.Windows.Forms.RadioButton
    Friend WithEvents btnFMoreColor As System.Windows.Forms.Button
    Friend WithEvents rbFAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbFConstraint As System.Windows.Forms.RadioButton
    Friend WithEvents rbFunFixed As System.Windows.Forms.RadioButton
    Friend WithEvents rbFFixed As System.Windows.Forms.RadioButton
    Friend WithEvents btnOpaque As System.Windows.Forms.Button
    Friend WithEvents cbNFixedFaceOpacity As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
