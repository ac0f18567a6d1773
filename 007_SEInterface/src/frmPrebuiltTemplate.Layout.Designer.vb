Partial Class frmPrebuiltTemplate
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrebuiltTemplate))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPageMain = New System.Windows.Forms.TabPage()
        Me.labNote24 = New System.Windows.Forms.Label()
        Me.labNote23 = New System.Windows.Forms.Label()
        Me.labNote22 = New System.Windows.Forms.Label()
        Me.labNote21 = New System.Windows.Forms.Label()
        Me.labNote20 = New System.Windows.Forms.Label()
        Me.labNote19 = New System.Windows.Forms.Label()
        Me.labNote18 = New System.Windows.Forms.Label()
        Me.labNote17 = New System.Windows.Forms.Label()
        Me.labNote16 = New System.Windows.Forms.Label()
        Me.tbParVal23 = New System.Windows.Forms.TextBox()
        Me.labPar23 = New System.Windows.Forms.Label()
        Me.tbParVal24 = New System.Windows.Forms.TextBox()
        Me.labPar24 = New System.Windows.Forms.Label()
        Me.tbParVal22 = New System.Windows.Forms.TextBox()
        Me.labPar22 = New System.Windows.Forms.Label()
        Me.tbParVal16 = New System.Windows.Forms.TextBox()
        Me.labPar16 = New System.Windows.Forms.Label()
        Me.tbParVal17 = New System.Windows.Forms.TextBox()
        Me.labPar17 = New System.Windows.Forms.Label()
        Me.tbParVal18 = New System.Windows.Forms.TextBox()
        Me.labPar18 = New System.Windows.Forms.Label()
        Me.tbParVal19 = New System.Windows.Forms.TextBox()
        Me.labPar19 = New System.Windows.Forms.Label()
        Me.tbParVal20 = New System.Windows.Forms.TextBox()
        Me.labPar20 = New System.Windows.Forms.Label()
        Me.tbParVal21 = New System.Windows.Forms.TextBox()
        Me.labPar21 = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.labNote15 = New System.Windows.Forms.Label()
        Me.labNote14 = New System.Windows.Forms.Label()
        Me.labNote13 = New System.Windows.Forms.Label()
        Me.labNote12 = New System.Windows.Forms.Label()
        Me.labNote11 = New System.Windows.Forms.Label()
        Me.labNote10 = New System.Windows.Forms.Label()
        Me.labNote09 = New System.Windows.Forms.Label()
        Me.labNote08 = New System.Windows.Forms.Label()
        Me.labNote07 = New System.Windows.Forms.Label()
        Me.labNote06 = New System.Windows.Forms.Label()
        Me.labNote05 = New System.Windows.Forms.Label()
        Me.labNote04 = New System.Windows.Forms.Label()
        Me.labNote03 = New System.Windows.Forms.Label()
        Me.labNote02 = New System.Windows.Forms.Label()
        Me.labNote01 = New System.Windows.Forms.Label()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.tbParVal15 = New System.Windows.Forms.TextBox()
        Me.labPar15 = New System.Windows.Forms.Label()
        Me.tbParVal13 = New System.Windows.Forms.TextBox()
        Me.labPar13 = New System.Windows.Forms.Label()
        Me.tbParVal14 = New System.Windows.Forms.TextBox()
        Me.labPar14 = New System.Windows.Forms.Label()
        Me.tbParVal12 = New System.Windows.Forms.TextBox()
        Me.labPar12 = New System.Windows.Forms.Label()
        Me.tbParVal02 = New System.Windows.Forms.TextBox()
        Me.labPar02 = New System.Windows.Forms.Label()
        Me.tbParVal03 = New System.Windows.Forms.TextBox()
        Me.labPar03 = New System.Windows.Forms.Label()
        Me.tbParVal04 = New System.Windows.Forms.TextBox()
        Me.labPar04 = New System.Windows.Forms.Label()
        Me.tbParVal05 = New System.Windows.Forms.TextBox()
        Me.labPar05 = New System.Windows.Forms.Label()
        Me.tbParVal06 = New System.Windows.Forms.TextBox()
        Me.labPar06 = New System.Windows.Forms.Label()
        Me.tbParVal07 = New System.Windows.Forms.TextBox()
        Me.labPar07 = New System.Windows.Forms.Label()
        Me.tbParVal08 = New System.Windows.Forms.TextBox()
        Me.labPar08 = New System.Windows.Forms.Label()
        Me.tbParVal09 = New System.Windows.Forms.TextBox()
        Me.labPar09 = New System.Windows.Forms.Label()
        Me.tbParVal10 = New System.Windows.Forms.TextBox()
        Me.labPar10 = New System.Windows.Forms.Label()
        Me.tbParVal11 = New System.Windows.Forms.TextBox()
        Me.labPar11 = New System.Windows.Forms.Label()
        Me.tbParVal01 = New System.Windows.Forms.TextBox()
        Me.labPar01 = New System.Windows.Forms.Label()
        Me.tabPageNotes = New System.Windows.Forms.TabPage()
        Me.rtBox = New System.Windows.Forms.RichTextBox()
        Me.tabPageScript = New System.Windows.Forms.TabPage()
        Me.btnScript48 = New System.Windows.Forms.Button()
        Me.btnScript35 = New System.Windows.Forms.Button()
        Me.btnScript36 = New System.Windows.Forms.Button()
        Me.btnScript37 = New System.Windows.Forms.Button()
        Me.btnScript38 = New System.Windows.Forms.Button()
        Me.btnScript39 = New System.Windows.Forms.Button()
        Me.btnScript40 = New System.Windows.Forms.Button()
        Me.btnScript41 = New System.Windows.Forms.Button()
        Me.btnScript42 = New System.Windows.Forms.Button()
        Me.btnScript43 = New System.Windows.Forms.Button()
        Me.btnScript44 = New System.Windows.Forms.Button()
        Me.btnScript45 = New System.Windows.Forms.Button()
        Me.btnScript46 = New System.Windows.Forms.Button()
        Me.btnScript47 = New System.Windows.Forms.Button()
        Me.btnScript33 = New System.Windows.Forms.Button()
        Me.btnScript34 = New System.Windows.Forms.Button()
        Me.btnScript32 = New System.Windows.Forms.Button()
        Me.btnScript19 = New System.Windows.Forms.Button()
        Me.btnScript20 = New System.Windows.Forms.Button()
        Me.btnScript21 = New System.Windows.Forms.Button()
        Me.btnScript22 = New System.Windows.Forms.Button()
        Me.btnScript23 = New System.Windows.Forms.Button()
        Me.btnScript24 = New System.Windows.Forms.Button()
        Me.btnScript25 = New System.Windows.Forms.Button()
        Me.btnScript26 = New System.Windows.Forms.Button()
        Me.btnScript27 = New System.Windows.Forms.Button()
        Me.btnScript28 = New System.Windows.Forms.Button()
        Me.btnScript29 = New System.Windows.Forms.Button()
        Me.btnScript30 = New System.Windows.Forms.Button()
        Me.btnScript31 = New System.Windows.Forms.Button()
        Me.btnScript17 = New System.Windows.Forms.Button()
        Me.btnScript18 = New System.Windows.Forms.Button()
        Me.btnScript16 = New System.Windows.Forms.Button()
        Me.btnScript03 = New System.Windows.Forms.Button()
        Me.btnScript04 = New System.Windows.Forms.Button()
        Me.btnScript05 = New System.Windows.Forms.Button()
        Me.btnScript06 = New System.Windows.Forms.Button()
        Me.btnScript07 = New System.Windows.Forms.Button()
        Me.btnScript08 = New System.Windows.Forms.Button()
        Me.btnScript09 = New System.Windows.Forms.Button()
        Me.btnScript10 = New System.Windows.Forms.Button()
        Me.btnScript11 = New System.Windows.Forms.Button()
        Me.btnScript12 = New System.Windows.Forms.Button()
        Me.btnScript13 = New System.Windows.Forms.Button()
        Me.btnScript14 = New System.Windows.Forms.Button()
        Me.btnScript15 = New System.Windows.Forms.Button()
        Me.btnScript01 = New System.Windows.Forms.Button()
        Me.btnScript02 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tabPageMain.SuspendLayout()
        Me.tabPageNotes.SuspendLayout()
        Me.tabPageScript.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabPageMain)
        Me.TabControl1.Controls.Add(Me.tabPageNotes)
        Me.TabControl1.Controls.Add(Me.tabPageScript)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(497, 621)
        Me.TabControl1.TabIndex = 0
        '
        'tabPageMain
        '
        Me.tabPageMain.AutoScroll = True
        Me.tabPageMain.Controls.Add(Me.labNote24)
        Me.tabPageMain.Controls.Add(Me.labNote23)
        Me.tabPageMain.Controls.Add(Me.labNote22)
        Me.tabPageMain.Controls.Add(Me.labNote21)
        Me.tabPageMain.Controls.Add(Me.labNote20)
        Me.tabPageMain.Controls.Add(Me.labNote19)
        Me.tabPageMain.Controls.Add(Me.labNote18)
        Me.tabPageMain.Controls.Add(Me.labNote17)
        Me.tabPageMain.Controls.Add(Me.labNote16)
        Me.tabPageMain.Controls.Add(Me.tbParVal23)
        Me.tabPageMain.Controls.Add(Me.labPar23)
        Me.tabPageMain.Controls.Add(Me.tbParVal24)
        Me.tabPageMain.Controls.Add(Me.labPar24)
        Me.tabPageMain.Controls.Add(Me.tbParVal22)
        Me.tabPageMain.Controls.Add(Me.labPar22)
        Me.tabPageMain.Controls.Add(Me.tbParVal16)
        Me.tabPageMain.Controls.Add(Me.labPar16)
        Me.tabPageMain.Controls.Add(Me.tbParVal17)
        Me.tabPageMain.Controls.Add(Me.labPar17)
        Me.tabPageMain.Controls.Add(Me.tbParVal18)
        Me.tabPageMain.Controls.Add(Me.labPar18)
        Me.tabPageMain.Controls.Add(Me.tbParVal19)
        Me.tabPageMain.Controls.Add(Me.labPar19)
        Me.tabPageMain.Controls.Add(Me.tbParVal20)
        Me.tabPageMain.Controls.Add(Me.labPar20)
        Me.tabPageMain.Controls.Add(Me.tbParVal21)
        Me.tabPageMain.Controls.Add(Me.labPar21)
        Me.tabPageMain.Controls.Add(Me.btnHelp)
        Me.tabPageMain.Controls.Add(Me.labNote15)
        Me.tabPageMain.Controls.Add(Me.labNote14)
        Me.tabPageMain.Controls.Add(Me.labNote13)
        Me.tabPageMain.Controls.Add(Me.labNote12)
        Me.tabPageMain.Controls.Add(Me.labNote11)
        Me.tabPageMain.Controls.Add(Me.labNote10)
        Me.tabPageMain.Controls.Add(Me.labNote09)
        Me.tabPageMain.Controls.Add(Me.labNote08)
        Me.tabPageMain.Controls.Add(Me.labNote07)
        Me.tabPageMain.Controls.Add(Me.labNote06)
        Me.tabPageMain.Controls.Add(Me.labNote05)
        Me.tabPageMain.Controls.Add(Me.labNote04)
        Me.tabPageMain.Controls.Add(Me.labNote03)
        Me.tabPageMain.Controls.Add(Me.labNote02)
        Me.tabPageMain.Controls.Add(Me.labNote01)
        Me.tabPageMain.Controls.Add(Me.btnReload)
        Me.tabPageMain.Controls.Add(Me.tbParVal15)
        Me.tabPageMain.Controls.Add(Me.labPar15)
        Me.tabPageMain.Controls.Add(Me.tbParVal13)
        Me.tabPageMain.Controls.Add(Me.labPar13)
        Me.tabPageMain.Controls.Add(Me.tbParVal14)
        Me.tabPageMain.Controls.Add(Me.labPar14)
        Me.tabPageMain.Controls.Add(Me.tbParVal12)
        Me.tabPageMain.Controls.Add(Me.labPar12)
        Me.tabPageMain.Controls.Add(Me.tbParVal02)
        Me.tabPageMain.Controls.Add(Me.labPar02)
        Me.tabPageMain.Controls.Add(Me.tbParVal03)
        Me.tabPageMain.Controls.Add(Me.labPar03)
        Me.tabPageMain.Controls.Add(Me.tbParVal04)
        Me.tabPageMain.Controls.Add(Me.labPar04)
        Me.tabPageMain.Controls.Add(Me.tbParVal05)
        Me.tabPageMain.Controls.Add(Me.labPar05)
        Me.tabPageMain.Controls.Add(Me.tbParVal06)
        Me.tabPageMain.Controls.Add(Me.labPar06)
        Me.tabPageMain.Controls.Add(Me.tbParVal07)
        Me.tabPageMain.Controls.Add(Me.labPar07)
        Me.tabPageMain.Controls.Add(Me.tbParVal08)
        Me.tabPageMain.Controls.Add(Me.labPar08)
        Me.tabPageMain.Controls.Add(Me.tbParVal09)
        Me.tabPageMain.Controls.Add(Me.labPar09)
        Me.tabPageMain.Controls.Add(Me.tbParVal10)
        Me.tabPageMain.Controls.Add(Me.labPar10)
        Me.tabPageMain.Controls.Add(Me.tbParVal11)
        Me.tabPageMain.Controls.Add(Me.labPar11)
        Me.tabPageMain.Controls.Add(Me.tbParVal01)
        Me.tabPageMain.Controls.Add(Me.labPar01)
        Me.tabPageMain.Location = New System.Drawing.Point(4, 22)
        Me.tabPageMain.Name = "tabPageMain"
        Me.tabPageMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageMain.Size = New System.Drawing.Size(489, 595)
        Me.tabPageMain.TabIndex = 0
        Me.tabPageMain.Text = "Main"
        Me.tabPageMain.UseVisualStyleBackColor = True
        '
        'labNote24
        '
        Me.labNote24.AutoSize = True
        Me.labNote24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote24.Location = New System.Drawing.Point(248, 655)
        Me.labNote24.Name = "labNote24"
        Me.labNote24.Size = New System.Drawing.Size(51, 16)
        Me.labNote24.TabIndex = 121
        Me.labNote24.Text = "note 24"
        Me.labNote24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote23
        '
        Me.labNote23.AutoSize = True
        Me.labNote23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote23.Location = New System.Drawing.Point(248, 629)
        Me.labNote23.Name = "labNote23"
        Me.labNote23.Size = New System.Drawing.Size(51, 16)
        Me.labNote23.TabIndex = 120
        Me.labNote23.Text = "note 23"
        Me.labNote23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote22
        '
        Me.labNote22.AutoSize = True
        Me.labNote22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote22.Location = New System.Drawing.Point(248, 603)
        Me.labNote22.Name = "labNote22"
        Me.labNote22.Size = New System.Drawing.Size(51, 16)
        Me.labNote22.TabIndex = 119
        Me.labNote22.Text = "note 22"
        Me.labNote22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote21
        '
        Me.labNote21.AutoSize = True
        Me.labNote21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote21.Location = New System.Drawing.Point(248, 577)
        Me.labNote21.Name = "labNote21"
        Me.labNote21.Size = New System.Drawing.Size(51, 16)
        Me.labNote21.TabIndex = 118
        Me.labNote21.Text = "note 21"
        Me.labNote21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote20
        '
        Me.labNote20.AutoSize = True
        Me.labNote20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote20.Location = New System.Drawing.Point(248, 551)
        Me.labNote20.Name = "labNote20"
        Me.labNote20.Size = New System.Drawing.Size(51, 16)
        Me.labNote20.TabIndex = 117
        Me.labNote20.Text = "note 20"
        Me.labNote20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote19
        '
        Me.labNote19.AutoSize = True
        Me.labNote19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote19.Location = New System.Drawing.Point(248, 525)
        Me.labNote19.Name = "labNote19"
        Me.labNote19.Size = New System.Drawing.Size(51, 16)
        Me.labNote19.TabIndex = 116
        Me.labNote19.Text = "note 19"
        Me.labNote19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote18
        '
        Me.labNote18.AutoSize = True
        Me.labNote18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote18.Location = New System.Drawing.Point(248, 499)
        Me.labNote18.Name = "labNote18"
        Me.labNote18.Size = New System.Drawing.Size(51, 16)
        Me.labNote18.TabIndex = 115
        Me.labNote18.Text = "note 18"
        Me.labNote18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote17
        '
        Me.labNote17.AutoSize = True
        Me.labNote17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote17.Location = New System.Drawing.Point(248, 473)
        Me.labNote17.Name = "labNote17"
        Me.labNote17.Size = New System.Drawing.Size(51, 16)
        Me.labNote17.TabIndex = 114
        Me.labNote17.Text = "note 17"
        Me.labNote17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote16
        '
        Me.labNote16.AutoSize = True
        Me.labNote16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote16.Location = New System.Drawing.Point(248, 447)
        Me.labNote16.Name = "labNote16"
        Me.labNote16.Size = New System.Drawing.Size(51, 16)
        Me.labNote16.TabIndex = 113
        Me.labNote16.Text = "note 16"
        Me.labNote16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbParVal23
        '
        Me.tbParVal23.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal23.Location = New System.Drawing.Point(142, 627)
        Me.tbParVal23.Name = "tbParVal23"
        Me.tbParVal23.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal23.TabIndex = 112
        '
        'labPar23
        '
        Me.labPar23.AutoSize = True
        Me.labPar23.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar23.Location = New System.Drawing.Point(24, 630)
        Me.labPar23.Name = "labPar23"
        Me.labPar23.Size = New System.Drawing.Size(105, 15)
        Me.labPar23.TabIndex = 111
        Me.labPar23.Text = "Parameter name 23"
        Me.labPar23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal24
        '
        Me.tbParVal24.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal24.Location = New System.Drawing.Point(142, 653)
        Me.tbParVal24.Name = "tbParVal24"
        Me.tbParVal24.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal24.TabIndex = 110
        '
        'labPar24
        '
        Me.labPar24.AutoSize = True
        Me.labPar24.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar24.Location = New System.Drawing.Point(24, 656)
        Me.labPar24.Name = "labPar24"
        Me.labPar24.Size = New System.Drawing.Size(105, 15)
        Me.labPar24.TabIndex = 109
        Me.labPar24.Text = "Parameter name 24"
        Me.labPar24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal22
        '
        Me.tbParVal22.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal22.Location = New System.Drawing.Point(142, 601)
        Me.tbParVal22.Name = "tbParVal22"
        Me.tbParVal22.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal22.TabIndex = 108
        '
        'labPar22
        '
        Me.labPar22.AutoSize = True
        Me.labPar22.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar22.Location = New System.Drawing.Point(24, 604)
        Me.labPar22.Name = "labPar22"
        Me.labPar22.Size = New System.Drawing.Size(105, 15)
        Me.labPar22.TabIndex = 107
        Me.labPar22.Text = "Parameter name 22"
        Me.labPar22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal16
        '
        Me.tbParVal16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal16.Location = New System.Drawing.Point(142, 445)
        Me.tbParVal16.Name = "tbParVal16"
        Me.tbParVal16.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal16.TabIndex = 106
        '
        'labPar16
        '
        Me.labPar16.AutoSize = True
        Me.labPar16.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar16.Location = New System.Drawing.Point(24, 448)
        Me.labPar16.Name = "labPar16"
        Me.labPar16.Size = New System.Drawing.Size(105, 15)
        Me.labPar16.TabIndex = 105
        Me.labPar16.Text = "Parameter name 16"
        Me.labPar16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal17
        '
        Me.tbParVal17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal17.Location = New System.Drawing.Point(142, 471)
        Me.tbParVal17.Name = "tbParVal17"
        Me.tbParVal17.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal17.TabIndex = 104
        '
        'labPar17
        '
        Me.labPar17.AutoSize = True
        Me.labPar17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar17.Location = New System.Drawing.Point(24, 474)
        Me.labPar17.Name = "labPar17"
        Me.labPar17.Size = New System.Drawing.Size(105, 15)
        Me.labPar17.TabIndex = 103
        Me.labPar17.Text = "Parameter name 17"
        Me.labPar17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal18
        '
        Me.tbParVal18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal18.Location = New System.Drawing.Point(142, 497)
        Me.tbParVal18.Name = "tbParVal18"
        Me.tbParVal18.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal18.TabIndex = 102
        '
        'labPar18
        '
        Me.labPar18.AutoSize = True
        Me.labPar18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar18.Location = New System.Drawing.Point(24, 500)
        Me.labPar18.Name = "labPar18"
        Me.labPar18.Size = New System.Drawing.Size(105, 15)
        Me.labPar18.TabIndex = 101
        Me.labPar18.Text = "Parameter name 18"
        Me.labPar18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal19
        '
        Me.tbParVal19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal19.Location = New System.Drawing.Point(142, 523)
        Me.tbParVal19.Name = "tbParVal19"
        Me.tbParVal19.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal19.TabIndex = 100
        '
        'labPar19
        '
        Me.labPar19.AutoSize = True
        Me.labPar19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar19.Location = New System.Drawing.Point(24, 526)
        Me.labPar19.Name = "labPar19"
        Me.labPar19.Size = New System.Drawing.Size(105, 15)
        Me.labPar19.TabIndex = 99
        Me.labPar19.Text = "Parameter name 19"
        Me.labPar19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal20
        '
        Me.tbParVal20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal20.Location = New System.Drawing.Point(142, 549)
        Me.tbParVal20.Name = "tbParVal20"
        Me.tbParVal20.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal20.TabIndex = 98
        '
        'labPar20
        '
        Me.labPar20.AutoSize = True
        Me.labPar20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar20.Location = New System.Drawing.Point(24, 552)
        Me.labPar20.Name = "labPar20"
        Me.labPar20.Size = New System.Drawing.Size(105, 15)
        Me.labPar20.TabIndex = 97
        Me.labPar20.Text = "Parameter name 20"
        Me.labPar20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal21
        '
        Me.tbParVal21.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal21.Location = New System.Drawing.Point(142, 575)
        Me.tbParVal21.Name = "tbParVal21"
        Me.tbParVal21.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal21.TabIndex = 96
        '
        'labPar21
        '
        Me.labPar21.AutoSize = True
        Me.labPar21.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar21.Location = New System.Drawing.Point(24, 578)
        Me.labPar21.Name = "labPar21"
        Me.labPar21.Size = New System.Drawing.Size(105, 15)
        Me.labPar21.TabIndex = 95
        Me.labPar21.Text = "Parameter name 21"
        Me.labPar21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(108, 16)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 94
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'labNote15
        '
        Me.labNote15.AutoSize = True
        Me.labNote15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote15.Location = New System.Drawing.Point(248, 419)
        Me.labNote15.Name = "labNote15"
        Me.labNote15.Size = New System.Drawing.Size(51, 16)
        Me.labNote15.TabIndex = 93
        Me.labNote15.Text = "note 15"
        Me.labNote15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote14
        '
        Me.labNote14.AutoSize = True
        Me.labNote14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote14.Location = New System.Drawing.Point(248, 393)
        Me.labNote14.Name = "labNote14"
        Me.labNote14.Size = New System.Drawing.Size(51, 16)
        Me.labNote14.TabIndex = 92
        Me.labNote14.Text = "note 14"
        Me.labNote14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote13
        '
        Me.labNote13.AutoSize = True
        Me.labNote13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote13.Location = New System.Drawing.Point(248, 367)
        Me.labNote13.Name = "labNote13"
        Me.labNote13.Size = New System.Drawing.Size(51, 16)
        Me.labNote13.TabIndex = 91
        Me.labNote13.Text = "note 13"
        Me.labNote13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote12
        '
        Me.labNote12.AutoSize = True
        Me.labNote12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote12.Location = New System.Drawing.Point(248, 341)
        Me.labNote12.Name = "labNote12"
        Me.labNote12.Size = New System.Drawing.Size(51, 16)
        Me.labNote12.TabIndex = 90
        Me.labNote12.Text = "note 12"
        Me.labNote12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote11
        '
        Me.labNote11.AutoSize = True
        Me.labNote11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote11.Location = New System.Drawing.Point(248, 315)
        Me.labNote11.Name = "labNote11"
        Me.labNote11.Size = New System.Drawing.Size(51, 16)
        Me.labNote11.TabIndex = 89
        Me.labNote11.Text = "note 11"
        Me.labNote11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote10
        '
        Me.labNote10.AutoSize = True
        Me.labNote10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote10.Location = New System.Drawing.Point(248, 289)
        Me.labNote10.Name = "labNote10"
        Me.labNote10.Size = New System.Drawing.Size(51, 16)
        Me.labNote10.TabIndex = 88
        Me.labNote10.Text = "note 10"
        Me.labNote10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote09
        '
        Me.labNote09.AutoSize = True
        Me.labNote09.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote09.Location = New System.Drawing.Point(248, 263)
        Me.labNote09.Name = "labNote09"
        Me.labNote09.Size = New System.Drawing.Size(44, 16)
        Me.labNote09.TabIndex = 87
        Me.labNote09.Text = "note 9"
        Me.labNote09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote08
        '
        Me.labNote08.AutoSize = True
        Me.labNote08.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote08.Location = New System.Drawing.Point(248, 237)
        Me.labNote08.Name = "labNote08"
        Me.labNote08.Size = New System.Drawing.Size(44, 16)
        Me.labNote08.TabIndex = 86
        Me.labNote08.Text = "note 8"
        Me.labNote08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote07
        '
        Me.labNote07.AutoSize = True
        Me.labNote07.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote07.Location = New System.Drawing.Point(248, 211)
        Me.labNote07.Name = "labNote07"
        Me.labNote07.Size = New System.Drawing.Size(44, 16)
        Me.labNote07.TabIndex = 85
        Me.labNote07.Text = "note 7"
        Me.labNote07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote06
        '
        Me.labNote06.AutoSize = True
        Me.labNote06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote06.Location = New System.Drawing.Point(248, 185)
        Me.labNote06.Name = "labNote06"
        Me.labNote06.Size = New System.Drawing.Size(44, 16)
        Me.labNote06.TabIndex = 84
        Me.labNote06.Text = "note 6"
        Me.labNote06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote05
        '
        Me.labNote05.AutoSize = True
        Me.labNote05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote05.Location = New System.Drawing.Point(248, 159)
        Me.labNote05.Name = "labNote05"
        Me.labNote05.Size = New System.Drawing.Size(44, 16)
        Me.labNote05.TabIndex = 83
        Me.labNote05.Text = "note 5"
        Me.labNote05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote04
        '
        Me.labNote04.AutoSize = True
        Me.labNote04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote04.Location = New System.Drawing.Point(248, 133)
        Me.labNote04.Name = "labNote04"
        Me.labNote04.Size = New System.Drawing.Size(44, 16)
        Me.labNote04.TabIndex = 82
        Me.labNote04.Text = "note 4"
        Me.labNote04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote03
        '
        Me.labNote03.AutoSize = True
        Me.labNote03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote03.Location = New System.Drawing.Point(248, 107)
        Me.labNote03.Name = "labNote03"
        Me.labNote03.Size = New System.Drawing.Size(44, 16)
        Me.labNote03.TabIndex = 81
        Me.labNote03.Text = "note 3"
        Me.labNote03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote02
        '
        Me.labNote02.AutoSize = True
        Me.labNote02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote02.Location = New System.Drawing.Point(248, 81)
        Me.labNote02.Name = "labNote02"
        Me.labNote02.Size = New System.Drawing.Size(44, 16)
        Me.labNote02.TabIndex = 80
        Me.labNote02.Text = "note 2"
        Me.labNote02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labNote01
        '
        Me.labNote01.AutoSize = True
        Me.labNote01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote01.Location = New System.Drawing.Point(248, 55)
        Me.labNote01.Name = "labNote01"
        Me.labNote01.Size = New System.Drawing.Size(44, 16)
        Me.labNote01.TabIndex = 79
        Me.labNote01.Text = "note 1"
        Me.labNote01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnReload
        '
        Me.btnReload.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnReload.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReload.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnReload.Location = New System.Drawing.Point(27, 16)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(75, 23)
        Me.btnReload.TabIndex = 78
        Me.btnReload.Text = "Reload"
        Me.btnReload.UseVisualStyleBackColor = False
        '
        'tbParVal15
        '
        Me.tbParVal15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal15.Location = New System.Drawing.Point(142, 417)
        Me.tbParVal15.Name = "tbParVal15"
        Me.tbParVal15.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal15.TabIndex = 29
        '
        'labPar15
        '
        Me.labPar15.AutoSize = True
        Me.labPar15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar15.Location = New System.Drawing.Point(24, 420)
        Me.labPar15.Name = "labPar15"
        Me.labPar15.Size = New System.Drawing.Size(105, 15)
        Me.labPar15.TabIndex = 28
        Me.labPar15.Text = "Parameter name 15"
        Me.labPar15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal13
        '
        Me.tbParVal13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal13.Location = New System.Drawing.Point(142, 365)
        Me.tbParVal13.Name = "tbParVal13"
        Me.tbParVal13.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal13.TabIndex = 27
        '
        'labPar13
        '
        Me.labPar13.AutoSize = True
        Me.labPar13.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar13.Location = New System.Drawing.Point(24, 368)
        Me.labPar13.Name = "labPar13"
        Me.labPar13.Size = New System.Drawing.Size(105, 15)
        Me.labPar13.TabIndex = 26
        Me.labPar13.Text = "Parameter name 13"
        Me.labPar13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal14
        '
        Me.tbParVal14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal14.Location = New System.Drawing.Point(142, 391)
        Me.tbParVal14.Name = "tbParVal14"
        Me.tbParVal14.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal14.TabIndex = 25
        '
        'labPar14
        '
        Me.labPar14.AutoSize = True
        Me.labPar14.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar14.Location = New System.Drawing.Point(24, 394)
        Me.labPar14.Name = "labPar14"
        Me.labPar14.Size = New System.Drawing.Size(105, 15)
        Me.labPar14.TabIndex = 24
        Me.labPar14.Text = "Parameter name 14"
        Me.labPar14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal12
        '
        Me.tbParVal12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal12.Location = New System.Drawing.Point(142, 339)
        Me.tbParVal12.Name = "tbParVal12"
        Me.tbParVal12.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal12.TabIndex = 23
        '
        'labPar12
        '
        Me.labPar12.AutoSize = True
        Me.labPar12.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar12.Location = New System.Drawing.Point(24, 342)
        Me.labPar12.Name = "labPar12"
        Me.labPar12.Size = New System.Drawing.Size(105, 15)
        Me.labPar12.TabIndex = 22
        Me.labPar12.Text = "Parameter name 12"
        Me.labPar12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal02
        '
        Me.tbParVal02.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal02.Location = New System.Drawing.Point(142, 79)
        Me.tbParVal02.Name = "tbParVal02"
        Me.tbParVal02.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal02.TabIndex = 21
        '
        'labPar02
        '
        Me.labPar02.AutoSize = True
        Me.labPar02.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar02.Location = New System.Drawing.Point(24, 82)
        Me.labPar02.Name = "labPar02"
        Me.labPar02.Size = New System.Drawing.Size(99, 15)
        Me.labPar02.TabIndex = 20
        Me.labPar02.Text = "Parameter name 2"
        Me.labPar02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal03
        '
        Me.tbParVal03.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal03.Location = New System.Drawing.Point(142, 105)
        Me.tbParVal03.Name = "tbParVal03"
        Me.tbParVal03.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal03.TabIndex = 19
        '
        'labPar03
        '
        Me.labPar03.AutoSize = True
        Me.labPar03.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar03.Location = New System.Drawing.Point(24, 108)
        Me.labPar03.Name = "labPar03"
        Me.labPar03.Size = New System.Drawing.Size(99, 15)
        Me.labPar03.TabIndex = 18
        Me.labPar03.Text = "Parameter name 3"
        Me.labPar03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal04
        '
        Me.tbParVal04.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal04.Location = New System.Drawing.Point(142, 131)
        Me.tbParVal04.Name = "tbParVal04"
        Me.tbParVal04.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal04.TabIndex = 17
        '
        'labPar04
        '
        Me.labPar04.AutoSize = True
        Me.labPar04.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar04.Location = New System.Drawing.Point(24, 134)
        Me.labPar04.Name = "labPar04"
        Me.labPar04.Size = New System.Drawing.Size(99, 15)
        Me.labPar04.TabIndex = 16
        Me.labPar04.Text = "Parameter name 4"
        Me.labPar04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal05
        '
        Me.tbParVal05.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal05.Location = New System.Drawing.Point(142, 157)
        Me.tbParVal05.Name = "tbParVal05"
        Me.tbParVal05.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal05.TabIndex = 15
        '
        'labPar05
        '
        Me.labPar05.AutoSize = True
        Me.labPar05.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar05.Location = New System.Drawing.Point(24, 160)
        Me.labPar05.Name = "labPar05"
        Me.labPar05.Size = New System.Drawing.Size(99, 15)
        Me.labPar05.TabIndex = 14
        Me.labPar05.Text = "Parameter name 5"
        Me.labPar05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal06
        '
        Me.tbParVal06.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal06.Location = New System.Drawing.Point(142, 183)
        Me.tbParVal06.Name = "tbParVal06"
        Me.tbParVal06.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal06.TabIndex = 13
        '
        'labPar06
        '
        Me.labPar06.AutoSize = True
        Me.labPar06.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar06.Location = New System.Drawing.Point(24, 186)
        Me.labPar06.Name = "labPar06"
        Me.labPar06.Size = New System.Drawing.Size(99, 15)
        Me.labPar06.TabIndex = 12
        Me.labPar06.Text = "Parameter name 6"
        Me.labPar06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal07
        '
        Me.tbParVal07.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal07.Location = New System.Drawing.Point(142, 209)
        Me.tbParVal07.Name = "tbParVal07"
        Me.tbParVal07.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal07.TabIndex = 11
        '
        'labPar07
        '
        Me.labPar07.AutoSize = True
        Me.labPar07.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar07.Location = New System.Drawing.Point(24, 212)
        Me.labPar07.Name = "labPar07"
        Me.labPar07.Size = New System.Drawing.Size(99, 15)
        Me.labPar07.TabIndex = 10
        Me.labPar07.Text = "Parameter name 7"
        Me.labPar07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal08
        '
        Me.tbParVal08.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal08.Location = New System.Drawing.Point(142, 235)
        Me.tbParVal08.Name = "tbParVal08"
        Me.tbParVal08.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal08.TabIndex = 9
        '
        'labPar08
        '
        Me.labPar08.AutoSize = True
        Me.labPar08.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar08.Location = New System.Drawing.Point(24, 238)
        Me.labPar08.Name = "labPar08"
        Me.labPar08.Size = New System.Drawing.Size(99, 15)
        Me.labPar08.TabIndex = 8
        Me.labPar08.Text = "Parameter name 8"
        Me.labPar08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal09
        '
        Me.tbParVal09.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal09.Location = New System.Drawing.Point(142, 261)
        Me.tbParVal09.Name = "tbParVal09"
        Me.tbParVal09.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal09.TabIndex = 7
        '
        'labPar09
        '
        Me.labPar09.AutoSize = True
        Me.labPar09.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar09.Location = New System.Drawing.Point(24, 264)
        Me.labPar09.Name = "labPar09"
        Me.labPar09.Size = New System.Drawing.Size(99, 15)
        Me.labPar09.TabIndex = 6
        Me.labPar09.Text = "Parameter name 9"
        Me.labPar09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal10
        '
        Me.tbParVal10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal10.Location = New System.Drawing.Point(142, 287)
        Me.tbParVal10.Name = "tbParVal10"
        Me.tbParVal10.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal10.TabIndex = 5
        '
        'labPar10
        '
        Me.labPar10.AutoSize = True
        Me.labPar10.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar10.Location = New System.Drawing.Point(24, 290)
        Me.labPar10.Name = "labPar10"
        Me.labPar10.Size = New System.Drawing.Size(105, 15)
        Me.labPar10.TabIndex = 4
        Me.labPar10.Text = "Parameter name 10"
        Me.labPar10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal11
        '
        Me.tbParVal11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal11.Location = New System.Drawing.Point(142, 313)
        Me.tbParVal11.Name = "tbParVal11"
        Me.tbParVal11.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal11.TabIndex = 3
        '
        'labPar11
        '
        Me.labPar11.AutoSize = True
        Me.labPar11.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar11.Location = New System.Drawing.Point(24, 316)
        Me.labPar11.Name = "labPar11"
        Me.labPar11.Size = New System.Drawing.Size(105, 15)
        Me.labPar11.TabIndex = 2
        Me.labPar11.Text = "Parameter name 11"
        Me.labPar11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbParVal01
        '
        Me.tbParVal01.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal01.Location = New System.Drawing.Point(142, 53)
        Me.tbParVal01.Name = "tbParVal01"
        Me.tbParVal01.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal01.TabIndex = 1
        '
        'labPar01
        '
        Me.labPar01.AutoSize = True
        Me.labPar01.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar01.Location = New System.Drawing.Point(24, 56)
        Me.labPar01.Name = "labPar01"
        Me.labPar01.Size = New System.Drawing.Size(99, 15)
        Me.labPar01.TabIndex = 0
        Me.labPar01.Text = "Parameter name 1"
        Me.labPar01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tabPageNotes
        '
        Me.tabPageNotes.Controls.Add(Me.rtBox)
        Me.tabPageNotes.Location = New System.Drawing.Point(4, 22)
        Me.tabPageNotes.Name = "tabPageNotes"
        Me.tabPageNotes.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageNotes.Size = New System.Drawing.Size(489, 595)
        Me.tabPageNotes.TabIndex = 1
        Me.tabPageNotes.Text = "Notes"
        Me.tabPageNotes.UseVisualStyleBackColor = True
        '
        'rtBox
        '
        Me.rtBox.BackColor = System.Drawing.SystemColors.Control
        Me.rtBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtBox.Location = New System.Drawing.Point(81, 53)
        Me.rtBox.Name = "rtBox"
        Me.rtBox.Size = New System.Drawing.Size(333, 238)
        Me.rtBox.TabIndex = 0
        Me.rtBox.Text = ""
        '
        'tabPageScript
        '
        Me.tabPageScript.Controls.Add(Me.btnScript48)
        Me.tabPageScript.Controls.Add(Me.btnScript35)
        Me.tabPageScript.Controls.Add(Me.btnScript36)
        Me.tabPageScript.Controls.Add(Me.btnScript37)
        Me.tabPageScript.Controls.Add(Me.btnScript38)
        Me.tabPageScript.Controls.Add(Me.btnScript39)
        Me.tabPageScript.Controls.Add(Me.btnScript40)
        Me.tabPageScript.Controls.Add(Me.btnScript41)
        Me.tabPageScript.Controls.Add(Me.btnScript42)
        Me.tabPageScript.Controls.Add(Me.btnScript43)
        Me.tabPageScript.Controls.Add(Me.btnScript44)
        Me.tabPageScript.Controls.Add(Me.btnScript45)
        Me.tabPageScript.Controls.Add(Me.btnScript46)
        Me.tabPageScript.Controls.Add(Me.btnScript47)
        Me.tabPageScript.Controls.Add(Me.btnScript33)
        Me.tabPageScript.Controls.Add(Me.btnScript34)
        Me.tabPageScript.Controls.Add(Me.btnScript32)
        Me.tabPageScript.Controls.Add(Me.btnScript19)
        Me.tabPageScript.Controls.Add(Me.btnScript20)
        Me.tabPageScript.Controls.Add(Me.btnScript21)
        Me.tabPageScript.Controls.Add(Me.btnScript22)
        Me.tabPageScript.Controls.Add(Me.btnScript23)
        Me.tabPageScript.Controls.Add(Me.btnScript24)
        Me.tabPageScript.Controls.Add(Me.btnScript25)
        Me.tabPageScript.Controls.Add(Me.btnScript26)
        Me.tabPageScript.Controls.Add(Me.btnScript27)
        Me.tabPageScript.Controls.Add(Me.btnScript28)
        Me.tabPageScript.Controls.Add(Me.btnScript29)
        Me.tabPageScript.Controls.Add(Me.btnScript30)
        Me.tabPageScript.Controls.Add(Me.btnScript31)
        Me.tabPageScript.Controls.Add(Me.btnScript17)
        Me.tabPageScript.Controls.Add(Me.btnScript18)
        Me.tabPageScript.Controls.Add(Me.btnScript16)
        Me.tabPageScript.Controls.Add(Me.btnScript03)
        Me.tabPageScript.Controls.Add(Me.btnScript04)
        Me.tabPageScript.Controls.Add(Me.btnScript05)
        Me.tabPageScript.Controls.Add(Me.btnScript06)
        Me.tabPageScript.Controls.Add(Me.btnScript07)
        Me.tabPageScript.Controls.Add(Me.btnScript08)
        Me.tabPageScript.Controls.Add(Me.btnScript09)
        Me.tabPageScript.Controls.Add(Me.btnScript10)
        Me.tabPageScript.Controls.Add(Me.btnScript11)
        Me.tabPageScript.Controls.Add(Me.btnScript12)
        Me.tabPageScript.Controls.Add(Me.btnScript13)
        Me.tabPageScript.Controls.Add(Me.btnScript14)
        Me.tabPageScript.Controls.Add(Me.btnScript15)
        Me.tabPageScript.Controls.Add(Me.btnScript01)
        Me.tabPageScript.Controls.Add(Me.btnScript02)
        Me.tabPageScript.Location = New System.Drawing.Point(4, 22)
        Me.tabPageScript.Name = "tabPageScript"
        Me.tabPageScript.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageScript.Size = New System.Drawing.Size(489, 595)
        Me.tabPageScript.TabIndex = 2
        Me.tabPageScript.Text = "Scripts"
        Me.tabPageScript.UseVisualStyleBackColor = True
        '
        'btnScript48
        '
        Me.btnScript48.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript48.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript48.Location = New System.Drawing.Point(271, 473)
        Me.btnScript48.Name = "btnScript48"
        Me.btnScript48.Size = New System.Drawing.Size(85, 23)
        Me.btnScript48.TabIndex = 127
        Me.btnScript48.Text = "Script 48"
        Me.btnScript48.UseVisualStyleBackColor = False
        '
        'btnScript35
        '
        Me.btnScript35.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript35.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript35.Location = New System.Drawing.Point(271, 96)
        Me.btnScript35.Name = "btnScript35"
        Me.btnScript35.Size = New System.Drawing.Size(85, 23)
        Me.btnScript35.TabIndex = 126
        Me.btnScript35.Text = "Script 35"
        Me.btnScript35.UseVisualStyleBackColor = False
        '
        'btnScript36
        '
        Me.btnScript36.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript36.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript36.Location = New System.Drawing.Point(271, 125)
        Me.btnScript36.Name = "btnScript36"
        Me.btnScript36.Size = New System.Drawing.Size(85, 23)
        Me.btnScript36.TabIndex = 125
        Me.btnScript36.Text = "Script 36"
        Me.btnScript36.UseVisualStyleBackColor = False
        '
        'btnScript37
        '
        Me.btnScript37.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript37.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript37.Location = New System.Drawing.Point(271, 154)
        Me.btnScript37.Name = "btnScript37"
        Me.btnScript37.Size = New System.Drawing.Size(85, 23)
        Me.btnScript37.TabIndex = 124
        Me.btnScript37.Text = "Script 37"
        Me.btnScript37.UseVisualStyleBackColor = False
        '
        'btnScript38
        '
        Me.btnScript38.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript38.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript38.Location = New System.Drawing.Point(271, 183)
        Me.btnScript38.Name = "btnScript38"
        Me.btnScript38.Size = New System.Drawing.Size(85, 23)
        Me.btnScript38.TabIndex = 123
        Me.btnScript38.Text = "Script 38"
        Me.btnScript38.UseVisualStyleBackColor = False
        '
        'btnScript39
        '
        Me.btnScript39.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript39.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript39.Location = New System.Drawing.Point(271, 212)
        Me.btnScript39.Name = "btnScript39"
        Me.btnScript39.Size = New System.Drawing.Size(85, 23)
        Me.btnScript39.TabIndex = 122
        Me.btnScript39.Text = "Script 39"
        Me.btnScript39.UseVisualStyleBackColor = False
        '
        'btnScript40
        '
        Me.btnScript40.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript40.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript40.Location = New System.Drawing.Point(271, 241)
        Me.btnScript40.Name = "btnScript40"
        Me.btnScript40.Size = New System.Drawing.Size(85, 23)
        Me.btnScript40.TabIndex = 121
        Me.btnScript40.Text = "Script 40"
        Me.btnScript40.UseVisualStyleBackColor = False
        '
        'btnScript41
        '
        Me.btnScript41.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript41.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript41.Location = New System.Drawing.Point(271, 270)
        Me.btnScript41.Name = "btnScript41"
        Me.btnScript41.Size = New System.Drawing.Size(85, 23)
        Me.btnScript41.TabIndex = 120
        Me.btnScript41.Text = "Script 41"
        Me.btnScript41.UseVisualStyleBackColor = False
        '
        'btnScript42
        '
        Me.btnScript42.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript42.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript42.Location = New System.Drawing.Point(271, 299)
        Me.btnScript42.Name = "btnScript42"
        Me.btnScript42.Size = New System.Drawing.Size(85, 23)
        Me.btnScript42.TabIndex = 119
        Me.btnScript42.Text = "Script 42"
        Me.btnScript42.UseVisualStyleBackColor = False
        '
        'btnScript43
        '
        Me.btnScript43.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript43.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript43.Location = New System.Drawing.Point(271, 328)
        Me.btnScript43.Name = "btnScript43"
        Me.btnScript43.Size = New System.Drawing.Size(85, 23)
        Me.btnScript43.TabIndex = 118
        Me.btnScript43.Text = "Script 43"
        Me.btnScript43.UseVisualStyleBackColor = False
        '
        'btnScript44
        '
        Me.btnScript44.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript44.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript44.Location = New System.Drawing.Point(271, 357)
        Me.btnScript44.Name = "btnScript44"
        Me.btnScript44.Size = New System.Drawing.Size(85, 23)
        Me.btnScript44.TabIndex = 117
        Me.btnScript44.Text = "Script 44"
        Me.btnScript44.UseVisualStyleBackColor = False
        '
        'btnScript45
        '
        Me.btnScript45.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript45.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript45.Location = New System.Drawing.Point(271, 386)
        Me.btnScript45.Name = "btnScript45"
        Me.btnScript45.Size = New System.Drawing.Size(85, 23)
        Me.btnScript45.TabIndex = 116
        Me.btnScript45.Text = "Script 45"
        Me.btnScript45.UseVisualStyleBackColor = False
        '
        'btnScript46
        '
        Me.btnScript46.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript46.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript46.Location = New System.Drawing.Point(271, 415)
        Me.btnScript46.Name = "btnScript46"
        Me.btnScript46.Size = New System.Drawing.Size(85, 23)
        Me.btnScript46.TabIndex = 115
        Me.btnScript46.Text = "Script 46"
        Me.btnScript46.UseVisualStyleBackColor = False
        '
        'btnScript47
        '
        Me.btnScript47.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript47.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript47.Location = New System.Drawing.Point(271, 444)
        Me.btnScript47.Name = "btnScript47"
        Me.btnScript47.Size = New System.Drawing.Size(85, 23)
        Me.btnScript47.TabIndex = 114
        Me.btnScript47.Text = "Script 47"
        Me.btnScript47.UseVisualStyleBackColor = False
        '
        'btnScript33
        '
        Me.btnScript33.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript33.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript33.Location = New System.Drawing.Point(271, 38)
        Me.btnScript33.Name = "btnScript33"
        Me.btnScript33.Size = New System.Drawing.Size(85, 23)
        Me.btnScript33.TabIndex = 113
        Me.btnScript33.Text = "Script 33"
        Me.btnScript33.UseVisualStyleBackColor = False
        '
        'btnScript34
        '
        Me.btnScript34.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript34.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript34.Location = New System.Drawing.Point(271, 67)
        Me.btnScript34.Name = "btnScript34"
        Me.btnScript34.Size = New System.Drawing.Size(85, 23)
        Me.btnScript34.TabIndex = 112
        Me.btnScript34.Text = "Script 34"
        Me.btnScript34.UseVisualStyleBackColor = False
        '
        'btnScript32
        '
        Me.btnScript32.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript32.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript32.Location = New System.Drawing.Point(180, 473)
        Me.btnScript32.Name = "btnScript32"
        Me.btnScript32.Size = New System.Drawing.Size(85, 23)
        Me.btnScript32.TabIndex = 111
        Me.btnScript32.Text = "Script 32"
        Me.btnScript32.UseVisualStyleBackColor = False
        '
        'btnScript19
        '
        Me.btnScript19.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript19.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript19.Location = New System.Drawing.Point(180, 96)
        Me.btnScript19.Name = "btnScript19"
        Me.btnScript19.Size = New System.Drawing.Size(85, 23)
        Me.btnScript19.TabIndex = 110
        Me.btnScript19.Text = "Script 19"
        Me.btnScript19.UseVisualStyleBackColor = False
        '
        'btnScript20
        '
        Me.btnScript20.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript20.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript20.Location = New System.Drawing.Point(180, 125)
        Me.btnScript20.Name = "btnScript20"
        Me.btnScript20.Size = New System.Drawing.Size(85, 23)
        Me.btnScript20.TabIndex = 109
        Me.btnScript20.Text = "Script 20"
        Me.btnScript20.UseVisualStyleBackColor = False
        '
        'btnScript21
        '
        Me.btnScript21.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript21.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript21.Location = New System.Drawing.Point(180, 154)
        Me.btnScript21.Name = "btnScript21"
        Me.btnScript21.Size = New System.Drawing.Size(85, 23)
        Me.btnScript21.TabIndex = 108
        Me.btnScript21.Text = "Script 21"
        Me.btnScript21.UseVisualStyleBackColor = False
        '
        'btnScript22
        '
        Me.btnScript22.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript22.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript22.Location = New System.Drawing.Point(180, 183)
        Me.btnScript22.Name = "btnScript22"
        Me.btnScript22.Size = New System.Drawing.Size(85, 23)
        Me.btnScript22.TabIndex = 107
        Me.btnScript22.Text = "Script 22"
        Me.btnScript22.UseVisualStyleBackColor = False
        '
        'btnScript23
        '
        Me.btnScript23.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript23.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript23.Location = New System.Drawing.Point(180, 212)
        Me.btnScript23.Name = "btnScript23"
        Me.btnScript23.Size = New System.Drawing.Size(85, 23)
        Me.btnScript23.TabIndex = 106
        Me.btnScript23.Text = "Script 23"
        Me.btnScript23.UseVisualStyleBackColor = False
        '
        'btnScript24
        '
        Me.btnScript24.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript24.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript24.Location = New System.Drawing.Point(180, 241)
        Me.btnScript24.Name = "btnScript24"
        Me.btnScript24.Size = New System.Drawing.Size(85, 23)
        Me.btnScript24.TabIndex = 105
        Me.btnScript24.Text = "Script 24"
        Me.btnScript24.UseVisualStyleBackColor = False
        '
        'btnScript25
        '
        Me.btnScript25.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript25.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript25.Location = New System.Drawing.Point(180, 270)
        Me.btnScript25.Name = "btnScript25"
        Me.btnScript25.Size = New System.Drawing.Size(85, 23)
        Me.btnScript25.TabIndex = 104
        Me.btnScript25.Text = "Script 25"
        Me.btnScript25.UseVisualStyleBackColor = False
        '
        'btnScript26
        '
        Me.btnScript26.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript26.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript26.Location = New System.Drawing.Point(180, 299)
        Me.btnScript26.Name = "btnScript26"
        Me.btnScript26.Size = New System.Drawing.Size(85, 23)
        Me.btnScript26.TabIndex = 103
        Me.btnScript26.Text = "Script 26"
        Me.btnScript26.UseVisualStyleBackColor = False
        '
        'btnScript27
        '
        Me.btnScript27.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript27.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript27.Location = New System.Drawing.Point(180, 328)
        Me.btnScript27.Name = "btnScript27"
        Me.btnScript27.Size = New System.Drawing.Size(85, 23)
        Me.btnScript27.TabIndex = 102
        Me.btnScript27.Text = "Script 27"
        Me.btnScript27.UseVisualStyleBackColor = False
        '
        'btnScript28
        '
        Me.btnScript28.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript28.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript28.Location = New System.Drawing.Point(180, 357)
        Me.btnScript28.Name = "btnScript28"
        Me.btnScript28.Size = New System.Drawing.Size(85, 23)
        Me.btnScript28.TabIndex = 101
        Me.btnScript28.Text = "Script 28"
        Me.btnScript28.UseVisualStyleBackColor = False
        '
        'btnScript29
        '
        Me.btnScript29.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript29.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript29.Location = New System.Drawing.Point(180, 386)
        Me.btnScript29.Name = "btnScript29"
        Me.btnScript29.Size = New System.Drawing.Size(85, 23)
        Me.btnScript29.TabIndex = 100
        Me.btnScript29.Text = "Script 29"
        Me.btnScript29.UseVisualStyleBackColor = False
        '
        'btnScript30
        '
        Me.btnScript30.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript30.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript30.Location = New System.Drawing.Point(180, 415)
        Me.btnScript30.Name = "btnScript30"
        Me.btnScript30.Size = New System.Drawing.Size(85, 23)
        Me.btnScript30.TabIndex = 99
        Me.btnScript30.Text = "Script 30"
        Me.btnScript30.UseVisualStyleBackColor = False
        '
        'btnScript31
        '
        Me.btnScript31.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript31.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript31.Location = New System.Drawing.Point(180, 444)
        Me.btnScript31.Name = "btnScript31"
        Me.btnScript31.Size = New System.Drawing.Size(85, 23)
        Me.btnScript31.TabIndex = 98
        Me.btnScript31.Text = "Script 31"
        Me.btnScript31.UseVisualStyleBackColor = False
        '
        'btnScript17
        '
        Me.btnScript17.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript17.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript17.Location = New System.Drawing.Point(180, 38)
        Me.btnScript17.Name = "btnScript17"
        Me.btnScript17.Size = New System.Drawing.Size(85, 23)
        Me.btnScript17.TabIndex = 97
        Me.btnScript17.Text = "Script 17"
        Me.btnScript17.UseVisualStyleBackColor = False
        '
        'btnScript18
        '
        Me.btnScript18.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript18.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript18.Location = New System.Drawing.Point(180, 67)
        Me.btnScript18.Name = "btnScript18"
        Me.btnScript18.Size = New System.Drawing.Size(85, 23)
        Me.btnScript18.TabIndex = 96
        Me.btnScript18.Text = "Script 18"
        Me.btnScript18.UseVisualStyleBackColor = False
        '
        'btnScript16
        '
        Me.btnScript16.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript16.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript16.Location = New System.Drawing.Point(89, 473)
        Me.btnScript16.Name = "btnScript16"
        Me.btnScript16.Size = New System.Drawing.Size(85, 23)
        Me.btnScript16.TabIndex = 95
        Me.btnScript16.Text = "Script 16"
        Me.btnScript16.UseVisualStyleBackColor = False
        '
        'btnScript03
        '
        Me.btnScript03.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript03.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript03.Location = New System.Drawing.Point(89, 96)
        Me.btnScript03.Name = "btnScript03"
        Me.btnScript03.Size = New System.Drawing.Size(85, 23)
        Me.btnScript03.TabIndex = 94
        Me.btnScript03.Text = "Script 3"
        Me.btnScript03.UseVisualStyleBackColor = False
        '
        'btnScript04
        '
        Me.btnScript04.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript04.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript04.Location = New System.Drawing.Point(89, 125)
        Me.btnScript04.Name = "btnScript04"
        Me.btnScript04.Size = New System.Drawing.Size(85, 23)
        Me.btnScript04.TabIndex = 93
        Me.btnScript04.Text = "Script 4"
        Me.btnScript04.UseVisualStyleBackColor = False
        '
        'btnScript05
        '
        Me.btnScript05.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript05.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript05.Location = New System.Drawing.Point(89, 154)
        Me.btnScript05.Name = "btnScript05"
        Me.btnScript05.Size = New System.Drawing.Size(85, 23)
        Me.btnScript05.TabIndex = 92
        Me.btnScript05.Text = "Script 5"
        Me.btnScript05.UseVisualStyleBackColor = False
        '
        'btnScript06
        '
        Me.btnScript06.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript06.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript06.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript06.Location = New System.Drawing.Point(89, 183)
        Me.btnScript06.Name = "btnScript06"
        Me.btnScript06.Size = New System.Drawing.Size(85, 23)
        Me.btnScript06.TabIndex = 91
        Me.btnScript06.Text = "Script 6"
        Me.btnScript06.UseVisualStyleBackColor = False
        '
        'btnScript07
        '
        Me.btnScript07.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript07.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript07.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript07.Location = New System.Drawing.Point(89, 212)
        Me.btnScript07.Name = "btnScript07"
        Me.btnScript07.Size = New System.Drawing.Size(85, 23)
        Me.btnScript07.TabIndex = 90
        Me.btnScript07.Text = "Script 7"
        Me.btnScript07.UseVisualStyleBackColor = False
        '
        'btnScript08
        '
        Me.btnScript08.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript08.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript08.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript08.Location = New System.Drawing.Point(89, 241)
        Me.btnScript08.Name = "btnScript08"
        Me.btnScript08.Size = New System.Drawing.Size(85, 23)
        Me.btnScript08.TabIndex = 89
        Me.btnScript08.Text = "Script 8"
        Me.btnScript08.UseVisualStyleBackColor = False
        '
        'btnScript09
        '
        Me.btnScript09.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript09.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript09.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript09.Location = New System.Drawing.Point(89, 270)
        Me.btnScript09.Name = "btnScript09"
        Me.btnScript09.Size = New System.Drawing.Size(85, 23)
        Me.btnScript09.TabIndex = 88
        Me.btnScript09.Text = "Script 9"
        Me.btnScript09.UseVisualStyleBackColor = False
        '
        'btnScript10
        '
        Me.btnScript10.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript10.Location = New System.Drawing.Point(89, 299)
        Me.btnScript10.Name = "btnScript10"
        Me.btnScript10.Size = New System.Drawing.Size(85, 23)
        Me.btnScript10.TabIndex = 87
        Me.btnScript10.Text = "Script 10"
        Me.btnScript10.UseVisualStyleBackColor = False
        '
        'btnScript11
        '
        Me.btnScript11.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript11.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript11.Location = New System.Drawing.Point(89, 328)
        Me.btnScript11.Name = "btnScript11"
        Me.btnScript11.Size = New System.Drawing.Size(85, 23)
        Me.btnScript11.TabIndex = 86
        Me.btnScript11.Text = "Script 11"
        Me.btnScript11.UseVisualStyleBackColor = False
        '
        'btnScript12
        '
        Me.btnScript12.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript12.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript12.Location = New System.Drawing.Point(89, 357)
        Me.btnScript12.Name = "btnScript12"
        Me.btnScript12.Size = New System.Drawing.Size(85, 23)
        Me.btnScript12.TabIndex = 85
        Me.btnScript12.Text = "Script 12"
        Me.btnScript12.UseVisualStyleBackColor = False
        '
        'btnScript13
        '
        Me.btnScript13.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript13.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript13.Location = New System.Drawing.Point(89, 386)
        Me.btnScript13.Name = "btnScript13"
        Me.btnScript13.Size = New System.Drawing.Size(85, 23)
        Me.btnScript13.TabIndex = 84
        Me.btnScript13.Text = "Script 13"
        Me.btnScript13.UseVisualStyleBackColor = False
        '
        'btnScript14
        '
        Me.btnScript14.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript14.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript14.Location = New System.Drawing.Point(89, 415)
        Me.btnScript14.Name = "btnScript14"
        Me.btnScript14.Size = New System.Drawing.Size(85, 23)
        Me.btnScript14.TabIndex = 83
        Me.btnScript14.Text = "Script 14"
        Me.btnScript14.UseVisualStyleBackColor = False
        '
        'btnScript15
        '
        Me.btnScript15.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript15.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript15.Location = New System.Drawing.Point(89, 444)
        Me.btnScript15.Name = "btnScript15"
        Me.btnScript15.Size = New System.Drawing.Size(85, 23)
        Me.btnScript15.TabIndex = 82
        Me.btnScript15.Text = "Script 15"
        Me.btnScript15.UseVisualStyleBackColor = False
        '
        'btnScript01
        '
        Me.btnScript01.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript01.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript01.Location = New System.Drawing.Point(89, 38)
        Me.btnScript01.Name = "btnScript01"
        Me.btnScript01.Size = New System.Drawing.Size(85, 23)
        Me.btnScript01.TabIndex = 80
        Me.btnScript01.Text = "Script 1"
        Me.btnScript01.UseVisualStyleBackColor = False
        '
        'btnScript02
        '
        Me.btnScript02.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnScript02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScript02.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnScript02.Location = New System.Drawing.Point(89, 67)
        Me.btnScript02.Name = "btnScript02"
        Me.btnScript02.Size = New System.Drawing.Size(85, 23)
        Me.btnScript02.TabIndex = 79
        Me.btnScript02.Text = "Script 2"
        Me.btnScript02.UseVisualStyleBackColor = False
        '
        'frmPrebuiltTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 621)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrebuiltTemplate"
        Me.ShowInTaskbar = False
        Me.Text = "Build"
        Me.TabControl1.ResumeLayout(False)
        Me.tabPageMain.ResumeLayout(False)
        Me.tabPageMain.PerformLayout()
        Me.tabPageNotes.ResumeLayout(False)
        Me.tabPageScript.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
