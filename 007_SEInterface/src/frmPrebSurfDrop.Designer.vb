Partial Class frmPrebSurfDrop
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrebSurfDrop))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabSolidDrop = New System.Windows.Forms.TabPage()
        Me.NumUpDownSD = New System.Windows.Forms.NumericUpDown()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.labSDDensity = New System.Windows.Forms.Label()
        Me.tbSDDensity = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbSDDia = New System.Windows.Forms.RadioButton()
        Me.rbSDMass = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tbLSDropCA_12 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_11 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_10 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_9 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_8 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_7 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_6 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_5 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_4 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_3 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_2 = New System.Windows.Forms.TextBox()
        Me.tbLSDropCA_1 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_12 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_11 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_12 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_11 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_10 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_9 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_10 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_9 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_8 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_7 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_8 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_7 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_6 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_6 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_2 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_1 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_3 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_1 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_3 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_2 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_4 = New System.Windows.Forms.TextBox()
        Me.tbDropYLoc_5 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_4 = New System.Windows.Forms.TextBox()
        Me.tbDropXLoc_5 = New System.Windows.Forms.TextBox()
        Me.labSolidDrop_12 = New System.Windows.Forms.Label()
        Me.labSolidDrop_11 = New System.Windows.Forms.Label()
        Me.labSolidDrop_10 = New System.Windows.Forms.Label()
        Me.labSolidDrop_9 = New System.Windows.Forms.Label()
        Me.labSolidDrop_8 = New System.Windows.Forms.Label()
        Me.labSolidDrop_7 = New System.Windows.Forms.Label()
        Me.labSolidDrop_6 = New System.Windows.Forms.Label()
        Me.labSolidDrop_5 = New System.Windows.Forms.Label()
        Me.labSolidDrop_4 = New System.Windows.Forms.Label()
        Me.labSolidDrop_3 = New System.Windows.Forms.Label()
        Me.labSolidDrop_2 = New System.Windows.Forms.Label()
        Me.labSolidDrop_1 = New System.Windows.Forms.Label()
        Me.tbDropSize_12 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_11 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_12 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_11 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_10 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_9 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_10 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_9 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_2 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_8 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_1 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_7 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_3 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_8 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_1 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_3 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_7 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_2 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_4 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_6 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_5 = New System.Windows.Forms.TextBox()
        Me.tbDropCA_6 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_4 = New System.Windows.Forms.TextBox()
        Me.tbDropSize_5 = New System.Windows.Forms.TextBox()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbVolRatio = New System.Windows.Forms.TextBox()
        Me.NumUpDownLD = New System.Windows.Forms.NumericUpDown()
        Me.btnHelp1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tbLDropXLoc_12 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_11 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_12 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_11 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_10 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_9 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_10 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_9 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_8 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_7 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_8 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_7 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_6 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_6 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_2 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_1 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_3 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_1 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_3 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_2 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_4 = New System.Windows.Forms.TextBox()
        Me.tbLDropYLoc_5 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_4 = New System.Windows.Forms.TextBox()
        Me.tbLDropXLoc_5 = New System.Windows.Forms.TextBox()
        Me.labLiquidDrop_12 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_11 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_10 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_9 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_8 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_7 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_6 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_5 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_4 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_3 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_2 = New System.Windows.Forms.Label()
        Me.labLiquidDrop_1 = New System.Windows.Forms.Label()
        Me.btnLDAdd = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tabSolidDrop.SuspendLayout()
        CType(Me.NumUpDownSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NumUpDownLD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabSolidDrop)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(499, 626)
        Me.TabControl1.TabIndex = 0
        '
        'tabSolidDrop
        '
        Me.tabSolidDrop.AutoScroll = True
        Me.tabSolidDrop.Controls.Add(Me.NumUpDownSD)
        Me.tabSolidDrop.Controls.Add(Me.btnHelp)
        Me.tabSolidDrop.Controls.Add(Me.Label6)
        Me.tabSolidDrop.Controls.Add(Me.Label7)
        Me.tabSolidDrop.Controls.Add(Me.Label5)
        Me.tabSolidDrop.Controls.Add(Me.labSDDensity)
        Me.tabSolidDrop.Controls.Add(Me.tbSDDensity)
        Me.tabSolidDrop.Controls.Add(Me.Label3)
        Me.tabSolidDrop.Controls.Add(Me.Label1)
        Me.tabSolidDrop.Controls.Add(Me.Label2)
        Me.tabSolidDrop.Controls.Add(Me.GroupBox1)
        Me.tabSolidDrop.Controls.Add(Me.Panel1)
        Me.tabSolidDrop.Controls.Add(Me.btnPrev)
        Me.tabSolidDrop.Controls.Add(Me.Label11)
        Me.tabSolidDrop.Controls.Add(Me.PictureBox1)
        Me.tabSolidDrop.Location = New System.Drawing.Point(4, 22)
        Me.tabSolidDrop.Name = "tabSolidDrop"
        Me.tabSolidDrop.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSolidDrop.Size = New System.Drawing.Size(491, 600)
        Me.tabSolidDrop.TabIndex = 0
        Me.tabSolidDrop.Text = "Solid Drops"
        Me.tabSolidDrop.UseVisualStyleBackColor = True
        '
        'NumUpDownSD
        '
        Me.NumUpDownSD.Location = New System.Drawing.Point(220, 160)
        Me.NumUpDownSD.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumUpDownSD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDownSD.Name = "NumUpDownSD"
        Me.NumUpDownSD.Size = New System.Drawing.Size(41, 20)
        Me.NumUpDownSD.TabIndex = 98
        Me.NumUpDownSD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(280, 400)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 95
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(396, 235)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 86
        Me.Label6.Text = "on solid drop"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(395, 219)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 85
        Me.Label7.Text = "Contact angle"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(162, 235)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 84
        Me.Label5.Text = "on substrate"
        '
        'labSDDensity
        '
        Me.labSDDensity.AutoSize = True
        Me.labSDDensity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSDDensity.Location = New System.Drawing.Point(67, 140)
        Me.labSDDensity.Name = "labSDDensity"
        Me.labSDDensity.Size = New System.Drawing.Size(50, 13)
        Me.labSDDensity.TabIndex = 83
        Me.labSDDensity.Text = "Density"
        '
        'tbSDDensity
        '
        Me.tbSDDensity.Location = New System.Drawing.Point(56, 159)
        Me.tbSDDensity.Name = "tbSDDensity"
        Me.tbSDDensity.Size = New System.Drawing.Size(70, 20)
        Me.tbSDDensity.TabIndex = 82
        Me.tbSDDensity.Text = "0.45"
        Me.tbSDDensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(161, 219)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 81
        Me.Label3.Text = "Contact angle"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(325, 235)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 80
        Me.Label1.Text = "Y-location"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(248, 235)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 79
        Me.Label2.Text = "X-location"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbSDDia)
        Me.GroupBox1.Controls.Add(Me.rbSDMass)
        Me.GroupBox1.Location = New System.Drawing.Point(46, 187)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(103, 65)
        Me.GroupBox1.TabIndex = 77
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Size"
        '
        'rbSDDia
        '
        Me.rbSDDia.AutoSize = True
        Me.rbSDDia.Checked = True
        Me.rbSDDia.Location = New System.Drawing.Point(6, 42)
        Me.rbSDDia.Name = "rbSDDia"
        Me.rbSDDia.Size = New System.Drawing.Size(91, 17)
        Me.rbSDDia.TabIndex = 1
        Me.rbSDDia.TabStop = True
        Me.rbSDDia.Text = "base diameter"
        Me.rbSDDia.UseVisualStyleBackColor = True
        '
        'rbSDMass
        '
        Me.rbSDMass.AutoSize = True
        Me.rbSDMass.Location = New System.Drawing.Point(6, 19)
        Me.rbSDMass.Name = "rbSDMass"
        Me.rbSDMass.Size = New System.Drawing.Size(49, 17)
        Me.rbSDMass.TabIndex = 0
        Me.rbSDMass.Text = "mass"
        Me.rbSDMass.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.tbLSDropCA_12)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_11)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_10)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_9)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_8)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_7)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_6)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_5)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_4)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_3)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_2)
        Me.Panel1.Controls.Add(Me.tbLSDropCA_1)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_12)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_11)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_12)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_11)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_10)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_9)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_10)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_9)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_8)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_7)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_8)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_7)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_6)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_6)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_2)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_1)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_3)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_1)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_3)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_2)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_4)
        Me.Panel1.Controls.Add(Me.tbDropYLoc_5)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_4)
        Me.Panel1.Controls.Add(Me.tbDropXLoc_5)
        Me.Panel1.Controls.Add(Me.labSolidDrop_12)
        Me.Panel1.Controls.Add(Me.labSolidDrop_11)
        Me.Panel1.Controls.Add(Me.labSolidDrop_10)
        Me.Panel1.Controls.Add(Me.labSolidDrop_9)
        Me.Panel1.Controls.Add(Me.labSolidDrop_8)
        Me.Panel1.Controls.Add(Me.labSolidDrop_7)
        Me.Panel1.Controls.Add(Me.labSolidDrop_6)
        Me.Panel1.Controls.Add(Me.labSolidDrop_5)
        Me.Panel1.Controls.Add(Me.labSolidDrop_4)
        Me.Panel1.Controls.Add(Me.labSolidDrop_3)
        Me.Panel1.Controls.Add(Me.labSolidDrop_2)
        Me.Panel1.Controls.Add(Me.labSolidDrop_1)
        Me.Panel1.Controls.Add(Me.tbDropSize_12)
        Me.Panel1.Controls.Add(Me.tbDropSize_11)
        Me.Panel1.Controls.Add(Me.tbDropCA_12)
        Me.Panel1.Controls.Add(Me.tbDropCA_11)
        Me.Panel1.Controls.Add(Me.tbDropSize_10)
        Me.Panel1.Controls.Add(Me.tbDropCA_9)
        Me.Panel1.Controls.Add(Me.tbDropCA_10)
        Me.Panel1.Controls.Add(Me.tbDropSize_9)
        Me.Panel1.Controls.Add(Me.tbDropSize_2)
        Me.Panel1.Controls.Add(Me.tbDropSize_8)
        Me.Panel1.Controls.Add(Me.tbDropCA_1)
        Me.Panel1.Controls.Add(Me.tbDropSize_7)
        Me.Panel1.Controls.Add(Me.tbDropCA_3)
        Me.Panel1.Controls.Add(Me.tbDropCA_8)
        Me.Panel1.Controls.Add(Me.tbDropSize_1)
        Me.Panel1.Controls.Add(Me.tbDropSize_3)
        Me.Panel1.Controls.Add(Me.tbDropCA_7)
        Me.Panel1.Controls.Add(Me.tbDropCA_2)
        Me.Panel1.Controls.Add(Me.tbDropCA_4)
        Me.Panel1.Controls.Add(Me.tbDropSize_6)
        Me.Panel1.Controls.Add(Me.tbDropCA_5)
        Me.Panel1.Controls.Add(Me.tbDropCA_6)
        Me.Panel1.Controls.Add(Me.tbDropSize_4)
        Me.Panel1.Controls.Add(Me.tbDropSize_5)
        Me.Panel1.Location = New System.Drawing.Point(20, 258)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(463, 114)
        Me.Panel1.TabIndex = 76
        '
        'tbLSDropCA_12
        '
        Me.tbLSDropCA_12.Location = New System.Drawing.Point(391, 304)
        Me.tbLSDropCA_12.Name = "tbLSDropCA_12"
        Me.tbLSDropCA_12.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_12.TabIndex = 122
        Me.tbLSDropCA_12.Text = "20"
        Me.tbLSDropCA_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_11
        '
        Me.tbLSDropCA_11.Location = New System.Drawing.Point(391, 277)
        Me.tbLSDropCA_11.Name = "tbLSDropCA_11"
        Me.tbLSDropCA_11.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_11.TabIndex = 121
        Me.tbLSDropCA_11.Text = "20"
        Me.tbLSDropCA_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_10
        '
        Me.tbLSDropCA_10.Location = New System.Drawing.Point(391, 250)
        Me.tbLSDropCA_10.Name = "tbLSDropCA_10"
        Me.tbLSDropCA_10.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_10.TabIndex = 120
        Me.tbLSDropCA_10.Text = "20"
        Me.tbLSDropCA_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_9
        '
        Me.tbLSDropCA_9.Location = New System.Drawing.Point(391, 224)
        Me.tbLSDropCA_9.Name = "tbLSDropCA_9"
        Me.tbLSDropCA_9.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_9.TabIndex = 119
        Me.tbLSDropCA_9.Text = "20"
        Me.tbLSDropCA_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_8
        '
        Me.tbLSDropCA_8.Location = New System.Drawing.Point(391, 197)
        Me.tbLSDropCA_8.Name = "tbLSDropCA_8"
        Me.tbLSDropCA_8.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_8.TabIndex = 118
        Me.tbLSDropCA_8.Text = "20"
        Me.tbLSDropCA_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_7
        '
        Me.tbLSDropCA_7.Location = New System.Drawing.Point(391, 169)
        Me.tbLSDropCA_7.Name = "tbLSDropCA_7"
        Me.tbLSDropCA_7.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_7.TabIndex = 117
        Me.tbLSDropCA_7.Text = "20"
        Me.tbLSDropCA_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_6
        '
        Me.tbLSDropCA_6.Location = New System.Drawing.Point(391, 142)
        Me.tbLSDropCA_6.Name = "tbLSDropCA_6"
        Me.tbLSDropCA_6.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_6.TabIndex = 116
        Me.tbLSDropCA_6.Text = "5"
        Me.tbLSDropCA_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_5
        '
        Me.tbLSDropCA_5.Location = New System.Drawing.Point(391, 115)
        Me.tbLSDropCA_5.Name = "tbLSDropCA_5"
        Me.tbLSDropCA_5.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_5.TabIndex = 115
        Me.tbLSDropCA_5.Text = "5"
        Me.tbLSDropCA_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_4
        '
        Me.tbLSDropCA_4.Location = New System.Drawing.Point(391, 88)
        Me.tbLSDropCA_4.Name = "tbLSDropCA_4"
        Me.tbLSDropCA_4.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_4.TabIndex = 114
        Me.tbLSDropCA_4.Text = "5"
        Me.tbLSDropCA_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_3
        '
        Me.tbLSDropCA_3.Location = New System.Drawing.Point(391, 61)
        Me.tbLSDropCA_3.Name = "tbLSDropCA_3"
        Me.tbLSDropCA_3.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_3.TabIndex = 113
        Me.tbLSDropCA_3.Text = "5"
        Me.tbLSDropCA_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_2
        '
        Me.tbLSDropCA_2.Location = New System.Drawing.Point(391, 34)
        Me.tbLSDropCA_2.Name = "tbLSDropCA_2"
        Me.tbLSDropCA_2.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_2.TabIndex = 112
        Me.tbLSDropCA_2.Text = "5"
        Me.tbLSDropCA_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLSDropCA_1
        '
        Me.tbLSDropCA_1.Location = New System.Drawing.Point(391, 8)
        Me.tbLSDropCA_1.Name = "tbLSDropCA_1"
        Me.tbLSDropCA_1.Size = New System.Drawing.Size(50, 20)
        Me.tbLSDropCA_1.TabIndex = 111
        Me.tbLSDropCA_1.Text = "5"
        Me.tbLSDropCA_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropXLoc_12
        '
        Me.tbDropXLoc_12.Location = New System.Drawing.Point(231, 304)
        Me.tbDropXLoc_12.Name = "tbDropXLoc_12"
        Me.tbDropXLoc_12.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_12.TabIndex = 110
        Me.tbDropXLoc_12.Text = "0.4"
        Me.tbDropXLoc_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_12.Visible = False
        '
        'tbDropXLoc_11
        '
        Me.tbDropXLoc_11.Location = New System.Drawing.Point(231, 277)
        Me.tbDropXLoc_11.Name = "tbDropXLoc_11"
        Me.tbDropXLoc_11.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_11.TabIndex = 108
        Me.tbDropXLoc_11.Text = "0.4"
        Me.tbDropXLoc_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_11.Visible = False
        '
        'tbDropYLoc_12
        '
        Me.tbDropYLoc_12.Location = New System.Drawing.Point(311, 304)
        Me.tbDropYLoc_12.Name = "tbDropYLoc_12"
        Me.tbDropYLoc_12.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_12.TabIndex = 109
        Me.tbDropYLoc_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_12.Visible = False
        '
        'tbDropYLoc_11
        '
        Me.tbDropYLoc_11.Location = New System.Drawing.Point(311, 277)
        Me.tbDropYLoc_11.Name = "tbDropYLoc_11"
        Me.tbDropYLoc_11.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_11.TabIndex = 107
        Me.tbDropYLoc_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_11.Visible = False
        '
        'tbDropXLoc_10
        '
        Me.tbDropXLoc_10.Location = New System.Drawing.Point(231, 250)
        Me.tbDropXLoc_10.Name = "tbDropXLoc_10"
        Me.tbDropXLoc_10.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_10.TabIndex = 106
        Me.tbDropXLoc_10.Text = "0.4"
        Me.tbDropXLoc_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_10.Visible = False
        '
        'tbDropYLoc_9
        '
        Me.tbDropYLoc_9.Location = New System.Drawing.Point(311, 223)
        Me.tbDropYLoc_9.Name = "tbDropYLoc_9"
        Me.tbDropYLoc_9.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_9.TabIndex = 103
        Me.tbDropYLoc_9.Text = "1"
        Me.tbDropYLoc_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_9.Visible = False
        '
        'tbDropYLoc_10
        '
        Me.tbDropYLoc_10.Location = New System.Drawing.Point(311, 250)
        Me.tbDropYLoc_10.Name = "tbDropYLoc_10"
        Me.tbDropYLoc_10.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_10.TabIndex = 105
        Me.tbDropYLoc_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_10.Visible = False
        '
        'tbDropXLoc_9
        '
        Me.tbDropXLoc_9.Location = New System.Drawing.Point(231, 224)
        Me.tbDropXLoc_9.Name = "tbDropXLoc_9"
        Me.tbDropXLoc_9.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_9.TabIndex = 104
        Me.tbDropXLoc_9.Text = "-1"
        Me.tbDropXLoc_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_9.Visible = False
        '
        'tbDropXLoc_8
        '
        Me.tbDropXLoc_8.Location = New System.Drawing.Point(231, 196)
        Me.tbDropXLoc_8.Name = "tbDropXLoc_8"
        Me.tbDropXLoc_8.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_8.TabIndex = 102
        Me.tbDropXLoc_8.Text = "-1"
        Me.tbDropXLoc_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_8.Visible = False
        '
        'tbDropXLoc_7
        '
        Me.tbDropXLoc_7.Location = New System.Drawing.Point(231, 169)
        Me.tbDropXLoc_7.Name = "tbDropXLoc_7"
        Me.tbDropXLoc_7.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_7.TabIndex = 100
        Me.tbDropXLoc_7.Text = "-1"
        Me.tbDropXLoc_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_7.Visible = False
        '
        'tbDropYLoc_8
        '
        Me.tbDropYLoc_8.Location = New System.Drawing.Point(311, 197)
        Me.tbDropYLoc_8.Name = "tbDropYLoc_8"
        Me.tbDropYLoc_8.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_8.TabIndex = 101
        Me.tbDropYLoc_8.Text = "0"
        Me.tbDropYLoc_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_8.Visible = False
        '
        'tbDropYLoc_7
        '
        Me.tbDropYLoc_7.Location = New System.Drawing.Point(311, 169)
        Me.tbDropYLoc_7.Name = "tbDropYLoc_7"
        Me.tbDropYLoc_7.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_7.TabIndex = 99
        Me.tbDropYLoc_7.Text = "-1"
        Me.tbDropYLoc_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_7.Visible = False
        '
        'tbDropXLoc_6
        '
        Me.tbDropXLoc_6.Location = New System.Drawing.Point(231, 142)
        Me.tbDropXLoc_6.Name = "tbDropXLoc_6"
        Me.tbDropXLoc_6.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_6.TabIndex = 98
        Me.tbDropXLoc_6.Text = "0"
        Me.tbDropXLoc_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_6.Visible = False
        '
        'tbDropYLoc_6
        '
        Me.tbDropYLoc_6.Location = New System.Drawing.Point(311, 143)
        Me.tbDropYLoc_6.Name = "tbDropYLoc_6"
        Me.tbDropYLoc_6.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_6.TabIndex = 97
        Me.tbDropYLoc_6.Text = "-2.4"
        Me.tbDropYLoc_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_6.Visible = False
        '
        'tbDropXLoc_2
        '
        Me.tbDropXLoc_2.Location = New System.Drawing.Point(231, 35)
        Me.tbDropXLoc_2.Name = "tbDropXLoc_2"
        Me.tbDropXLoc_2.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_2.TabIndex = 90
        Me.tbDropXLoc_2.Text = "0"
        Me.tbDropXLoc_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropYLoc_1
        '
        Me.tbDropYLoc_1.Location = New System.Drawing.Point(311, 8)
        Me.tbDropYLoc_1.Name = "tbDropYLoc_1"
        Me.tbDropYLoc_1.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_1.TabIndex = 87
        Me.tbDropYLoc_1.Text = "0.6"
        Me.tbDropYLoc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropYLoc_3
        '
        Me.tbDropYLoc_3.Location = New System.Drawing.Point(311, 61)
        Me.tbDropYLoc_3.Name = "tbDropYLoc_3"
        Me.tbDropYLoc_3.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_3.TabIndex = 91
        Me.tbDropYLoc_3.Text = "-0.6"
        Me.tbDropYLoc_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropXLoc_1
        '
        Me.tbDropXLoc_1.AllowDrop = True
        Me.tbDropXLoc_1.Location = New System.Drawing.Point(231, 8)
        Me.tbDropXLoc_1.Name = "tbDropXLoc_1"
        Me.tbDropXLoc_1.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_1.TabIndex = 88
        Me.tbDropXLoc_1.Text = "0"
        Me.tbDropXLoc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropXLoc_3
        '
        Me.tbDropXLoc_3.Location = New System.Drawing.Point(231, 62)
        Me.tbDropXLoc_3.Name = "tbDropXLoc_3"
        Me.tbDropXLoc_3.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_3.TabIndex = 92
        Me.tbDropXLoc_3.Text = "0"
        Me.tbDropXLoc_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropYLoc_2
        '
        Me.tbDropYLoc_2.Location = New System.Drawing.Point(311, 34)
        Me.tbDropYLoc_2.Name = "tbDropYLoc_2"
        Me.tbDropYLoc_2.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_2.TabIndex = 89
        Me.tbDropYLoc_2.Text = "0"
        Me.tbDropYLoc_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropYLoc_4
        '
        Me.tbDropYLoc_4.Location = New System.Drawing.Point(311, 88)
        Me.tbDropYLoc_4.Name = "tbDropYLoc_4"
        Me.tbDropYLoc_4.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_4.TabIndex = 93
        Me.tbDropYLoc_4.Text = "-1.2"
        Me.tbDropYLoc_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_4.WordWrap = False
        '
        'tbDropYLoc_5
        '
        Me.tbDropYLoc_5.Location = New System.Drawing.Point(311, 115)
        Me.tbDropYLoc_5.Name = "tbDropYLoc_5"
        Me.tbDropYLoc_5.Size = New System.Drawing.Size(50, 20)
        Me.tbDropYLoc_5.TabIndex = 95
        Me.tbDropYLoc_5.Text = "-1.8"
        Me.tbDropYLoc_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropYLoc_5.Visible = False
        '
        'tbDropXLoc_4
        '
        Me.tbDropXLoc_4.Location = New System.Drawing.Point(231, 89)
        Me.tbDropXLoc_4.Name = "tbDropXLoc_4"
        Me.tbDropXLoc_4.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_4.TabIndex = 94
        Me.tbDropXLoc_4.Text = "0"
        Me.tbDropXLoc_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_4.WordWrap = False
        '
        'tbDropXLoc_5
        '
        Me.tbDropXLoc_5.Location = New System.Drawing.Point(231, 116)
        Me.tbDropXLoc_5.Name = "tbDropXLoc_5"
        Me.tbDropXLoc_5.Size = New System.Drawing.Size(50, 20)
        Me.tbDropXLoc_5.TabIndex = 96
        Me.tbDropXLoc_5.Text = "0"
        Me.tbDropXLoc_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropXLoc_5.Visible = False
        '
        'labSolidDrop_12
        '
        Me.labSolidDrop_12.AutoSize = True
        Me.labSolidDrop_12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_12.Location = New System.Drawing.Point(10, 306)
        Me.labSolidDrop_12.Name = "labSolidDrop_12"
        Me.labSolidDrop_12.Size = New System.Drawing.Size(23, 14)
        Me.labSolidDrop_12.TabIndex = 86
        Me.labSolidDrop_12.Text = "12"
        Me.labSolidDrop_12.Visible = False
        '
        'labSolidDrop_11
        '
        Me.labSolidDrop_11.AutoSize = True
        Me.labSolidDrop_11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_11.Location = New System.Drawing.Point(10, 279)
        Me.labSolidDrop_11.Name = "labSolidDrop_11"
        Me.labSolidDrop_11.Size = New System.Drawing.Size(23, 14)
        Me.labSolidDrop_11.TabIndex = 85
        Me.labSolidDrop_11.Text = "11"
        Me.labSolidDrop_11.Visible = False
        '
        'labSolidDrop_10
        '
        Me.labSolidDrop_10.AutoSize = True
        Me.labSolidDrop_10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_10.Location = New System.Drawing.Point(10, 252)
        Me.labSolidDrop_10.Name = "labSolidDrop_10"
        Me.labSolidDrop_10.Size = New System.Drawing.Size(23, 14)
        Me.labSolidDrop_10.TabIndex = 84
        Me.labSolidDrop_10.Text = "10"
        Me.labSolidDrop_10.Visible = False
        '
        'labSolidDrop_9
        '
        Me.labSolidDrop_9.AutoSize = True
        Me.labSolidDrop_9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_9.Location = New System.Drawing.Point(15, 226)
        Me.labSolidDrop_9.Name = "labSolidDrop_9"
        Me.labSolidDrop_9.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_9.TabIndex = 83
        Me.labSolidDrop_9.Text = "9"
        Me.labSolidDrop_9.Visible = False
        '
        'labSolidDrop_8
        '
        Me.labSolidDrop_8.AutoSize = True
        Me.labSolidDrop_8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_8.Location = New System.Drawing.Point(15, 198)
        Me.labSolidDrop_8.Name = "labSolidDrop_8"
        Me.labSolidDrop_8.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_8.TabIndex = 82
        Me.labSolidDrop_8.Text = "8"
        Me.labSolidDrop_8.Visible = False
        '
        'labSolidDrop_7
        '
        Me.labSolidDrop_7.AutoSize = True
        Me.labSolidDrop_7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_7.Location = New System.Drawing.Point(15, 171)
        Me.labSolidDrop_7.Name = "labSolidDrop_7"
        Me.labSolidDrop_7.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_7.TabIndex = 81
        Me.labSolidDrop_7.Text = "7"
        Me.labSolidDrop_7.Visible = False
        '
        'labSolidDrop_6
        '
        Me.labSolidDrop_6.AutoSize = True
        Me.labSolidDrop_6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_6.Location = New System.Drawing.Point(15, 144)
        Me.labSolidDrop_6.Name = "labSolidDrop_6"
        Me.labSolidDrop_6.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_6.TabIndex = 80
        Me.labSolidDrop_6.Text = "6"
        Me.labSolidDrop_6.Visible = False
        '
        'labSolidDrop_5
        '
        Me.labSolidDrop_5.AutoSize = True
        Me.labSolidDrop_5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_5.Location = New System.Drawing.Point(15, 118)
        Me.labSolidDrop_5.Name = "labSolidDrop_5"
        Me.labSolidDrop_5.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_5.TabIndex = 79
        Me.labSolidDrop_5.Text = "5"
        Me.labSolidDrop_5.Visible = False
        '
        'labSolidDrop_4
        '
        Me.labSolidDrop_4.AutoSize = True
        Me.labSolidDrop_4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_4.Location = New System.Drawing.Point(15, 91)
        Me.labSolidDrop_4.Name = "labSolidDrop_4"
        Me.labSolidDrop_4.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_4.TabIndex = 78
        Me.labSolidDrop_4.Text = "4"
        Me.labSolidDrop_4.Visible = False
        '
        'labSolidDrop_3
        '
        Me.labSolidDrop_3.AutoSize = True
        Me.labSolidDrop_3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_3.Location = New System.Drawing.Point(15, 64)
        Me.labSolidDrop_3.Name = "labSolidDrop_3"
        Me.labSolidDrop_3.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_3.TabIndex = 77
        Me.labSolidDrop_3.Text = "3"
        Me.labSolidDrop_3.Visible = False
        '
        'labSolidDrop_2
        '
        Me.labSolidDrop_2.AutoSize = True
        Me.labSolidDrop_2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_2.Location = New System.Drawing.Point(15, 37)
        Me.labSolidDrop_2.Name = "labSolidDrop_2"
        Me.labSolidDrop_2.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_2.TabIndex = 76
        Me.labSolidDrop_2.Text = "2"
        Me.labSolidDrop_2.Visible = False
        '
        'labSolidDrop_1
        '
        Me.labSolidDrop_1.AutoSize = True
        Me.labSolidDrop_1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSolidDrop_1.Location = New System.Drawing.Point(15, 10)
        Me.labSolidDrop_1.Name = "labSolidDrop_1"
        Me.labSolidDrop_1.Size = New System.Drawing.Size(15, 14)
        Me.labSolidDrop_1.TabIndex = 75
        Me.labSolidDrop_1.Text = "1"
        Me.labSolidDrop_1.Visible = False
        '
        'tbDropSize_12
        '
        Me.tbDropSize_12.Location = New System.Drawing.Point(50, 304)
        Me.tbDropSize_12.Name = "tbDropSize_12"
        Me.tbDropSize_12.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_12.TabIndex = 74
        Me.tbDropSize_12.Text = "0.4"
        Me.tbDropSize_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_12.Visible = False
        '
        'tbDropSize_11
        '
        Me.tbDropSize_11.Location = New System.Drawing.Point(50, 277)
        Me.tbDropSize_11.Name = "tbDropSize_11"
        Me.tbDropSize_11.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_11.TabIndex = 72
        Me.tbDropSize_11.Text = "0.4"
        Me.tbDropSize_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_11.Visible = False
        '
        'tbDropCA_12
        '
        Me.tbDropCA_12.Location = New System.Drawing.Point(151, 304)
        Me.tbDropCA_12.Name = "tbDropCA_12"
        Me.tbDropCA_12.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_12.TabIndex = 73
        Me.tbDropCA_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_12.Visible = False
        '
        'tbDropCA_11
        '
        Me.tbDropCA_11.Location = New System.Drawing.Point(151, 277)
        Me.tbDropCA_11.Name = "tbDropCA_11"
        Me.tbDropCA_11.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_11.TabIndex = 71
        Me.tbDropCA_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_11.Visible = False
        '
        'tbDropSize_10
        '
        Me.tbDropSize_10.Location = New System.Drawing.Point(50, 250)
        Me.tbDropSize_10.Name = "tbDropSize_10"
        Me.tbDropSize_10.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_10.TabIndex = 70
        Me.tbDropSize_10.Text = "0.4"
        Me.tbDropSize_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_10.Visible = False
        '
        'tbDropCA_9
        '
        Me.tbDropCA_9.Location = New System.Drawing.Point(151, 223)
        Me.tbDropCA_9.Name = "tbDropCA_9"
        Me.tbDropCA_9.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_9.TabIndex = 67
        Me.tbDropCA_9.Text = "30"
        Me.tbDropCA_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_9.Visible = False
        '
        'tbDropCA_10
        '
        Me.tbDropCA_10.Location = New System.Drawing.Point(151, 250)
        Me.tbDropCA_10.Name = "tbDropCA_10"
        Me.tbDropCA_10.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_10.TabIndex = 69
        Me.tbDropCA_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_10.Visible = False
        '
        'tbDropSize_9
        '
        Me.tbDropSize_9.Location = New System.Drawing.Point(50, 224)
        Me.tbDropSize_9.Name = "tbDropSize_9"
        Me.tbDropSize_9.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_9.TabIndex = 68
        Me.tbDropSize_9.Text = "0.5"
        Me.tbDropSize_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_9.Visible = False
        '
        'tbDropSize_2
        '
        Me.tbDropSize_2.Location = New System.Drawing.Point(50, 35)
        Me.tbDropSize_2.Name = "tbDropSize_2"
        Me.tbDropSize_2.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_2.TabIndex = 54
        Me.tbDropSize_2.Text = "0.5"
        Me.tbDropSize_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropSize_8
        '
        Me.tbDropSize_8.Location = New System.Drawing.Point(50, 196)
        Me.tbDropSize_8.Name = "tbDropSize_8"
        Me.tbDropSize_8.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_8.TabIndex = 66
        Me.tbDropSize_8.Text = "0.5"
        Me.tbDropSize_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_8.Visible = False
        '
        'tbDropCA_1
        '
        Me.tbDropCA_1.Location = New System.Drawing.Point(150, 8)
        Me.tbDropCA_1.Name = "tbDropCA_1"
        Me.tbDropCA_1.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_1.TabIndex = 40
        Me.tbDropCA_1.Text = "40.5"
        Me.tbDropCA_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropSize_7
        '
        Me.tbDropSize_7.Location = New System.Drawing.Point(50, 169)
        Me.tbDropSize_7.Name = "tbDropSize_7"
        Me.tbDropSize_7.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_7.TabIndex = 64
        Me.tbDropSize_7.Text = "0.5"
        Me.tbDropSize_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_7.Visible = False
        '
        'tbDropCA_3
        '
        Me.tbDropCA_3.Location = New System.Drawing.Point(151, 62)
        Me.tbDropCA_3.Name = "tbDropCA_3"
        Me.tbDropCA_3.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_3.TabIndex = 55
        Me.tbDropCA_3.Text = "40.5"
        Me.tbDropCA_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropCA_8
        '
        Me.tbDropCA_8.Location = New System.Drawing.Point(151, 197)
        Me.tbDropCA_8.Name = "tbDropCA_8"
        Me.tbDropCA_8.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_8.TabIndex = 65
        Me.tbDropCA_8.Text = "30"
        Me.tbDropCA_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_8.Visible = False
        '
        'tbDropSize_1
        '
        Me.tbDropSize_1.AllowDrop = True
        Me.tbDropSize_1.Location = New System.Drawing.Point(50, 8)
        Me.tbDropSize_1.Name = "tbDropSize_1"
        Me.tbDropSize_1.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_1.TabIndex = 42
        Me.tbDropSize_1.Text = "0.5"
        Me.tbDropSize_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropSize_3
        '
        Me.tbDropSize_3.Location = New System.Drawing.Point(50, 62)
        Me.tbDropSize_3.Name = "tbDropSize_3"
        Me.tbDropSize_3.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_3.TabIndex = 56
        Me.tbDropSize_3.Text = "0.5"
        Me.tbDropSize_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropCA_7
        '
        Me.tbDropCA_7.Location = New System.Drawing.Point(151, 169)
        Me.tbDropCA_7.Name = "tbDropCA_7"
        Me.tbDropCA_7.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_7.TabIndex = 63
        Me.tbDropCA_7.Text = "30"
        Me.tbDropCA_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_7.Visible = False
        '
        'tbDropCA_2
        '
        Me.tbDropCA_2.Location = New System.Drawing.Point(151, 35)
        Me.tbDropCA_2.Name = "tbDropCA_2"
        Me.tbDropCA_2.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_2.TabIndex = 53
        Me.tbDropCA_2.Text = "40.5"
        Me.tbDropCA_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbDropCA_4
        '
        Me.tbDropCA_4.Location = New System.Drawing.Point(151, 89)
        Me.tbDropCA_4.Name = "tbDropCA_4"
        Me.tbDropCA_4.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_4.TabIndex = 57
        Me.tbDropCA_4.Text = "40.5"
        Me.tbDropCA_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_4.WordWrap = False
        '
        'tbDropSize_6
        '
        Me.tbDropSize_6.Location = New System.Drawing.Point(50, 142)
        Me.tbDropSize_6.Name = "tbDropSize_6"
        Me.tbDropSize_6.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_6.TabIndex = 62
        Me.tbDropSize_6.Text = "0.5"
        Me.tbDropSize_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_6.Visible = False
        '
        'tbDropCA_5
        '
        Me.tbDropCA_5.Location = New System.Drawing.Point(151, 116)
        Me.tbDropCA_5.Name = "tbDropCA_5"
        Me.tbDropCA_5.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_5.TabIndex = 59
        Me.tbDropCA_5.Text = "40.5"
        Me.tbDropCA_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_5.Visible = False
        '
        'tbDropCA_6
        '
        Me.tbDropCA_6.Location = New System.Drawing.Point(151, 143)
        Me.tbDropCA_6.Name = "tbDropCA_6"
        Me.tbDropCA_6.Size = New System.Drawing.Size(50, 20)
        Me.tbDropCA_6.TabIndex = 61
        Me.tbDropCA_6.Text = "40.5"
        Me.tbDropCA_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropCA_6.Visible = False
        '
        'tbDropSize_4
        '
        Me.tbDropSize_4.Location = New System.Drawing.Point(50, 89)
        Me.tbDropSize_4.Name = "tbDropSize_4"
        Me.tbDropSize_4.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_4.TabIndex = 58
        Me.tbDropSize_4.Text = "0.5"
        Me.tbDropSize_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_4.WordWrap = False
        '
        'tbDropSize_5
        '
        Me.tbDropSize_5.Location = New System.Drawing.Point(50, 116)
        Me.tbDropSize_5.Name = "tbDropSize_5"
        Me.tbDropSize_5.Size = New System.Drawing.Size(50, 20)
        Me.tbDropSize_5.TabIndex = 60
        Me.tbDropSize_5.Text = "0.5"
        Me.tbDropSize_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbDropSize_5.Visible = False
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPrev.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPrev.Location = New System.Drawing.Point(361, 400)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(75, 23)
        Me.btnPrev.TabIndex = 74
        Me.btnPrev.Text = "Load"
        Me.btnPrev.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(193, 143)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 13)
        Me.Label11.TabIndex = 72
        Me.Label11.Text = "Number of Drops"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(196, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 87)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 71
        Me.PictureBox1.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.tbVolRatio)
        Me.TabPage2.Controls.Add(Me.NumUpDownLD)
        Me.TabPage2.Controls.Add(Me.btnHelp1)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Controls.Add(Me.btnLDAdd)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(491, 600)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Liquid Drops"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(48, 130)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 13)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Volume ratio"
        '
        'tbVolRatio
        '
        Me.tbVolRatio.Location = New System.Drawing.Point(51, 149)
        Me.tbVolRatio.Name = "tbVolRatio"
        Me.tbVolRatio.Size = New System.Drawing.Size(70, 20)
        Me.tbVolRatio.TabIndex = 98
        Me.tbVolRatio.Text = "1"
        Me.tbVolRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NumUpDownLD
        '
        Me.NumUpDownLD.Location = New System.Drawing.Point(183, 149)
        Me.NumUpDownLD.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumUpDownLD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDownLD.Name = "NumUpDownLD"
        Me.NumUpDownLD.Size = New System.Drawing.Size(41, 20)
        Me.NumUpDownLD.TabIndex = 97
        Me.NumUpDownLD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btnHelp1
        '
        Me.btnHelp1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp1.Location = New System.Drawing.Point(280, 400)
        Me.btnHelp1.Name = "btnHelp1"
        Me.btnHelp1.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp1.TabIndex = 96
        Me.btnHelp1.Text = "Help"
        Me.btnHelp1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(136, 130)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 13)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Number of Liquid Drops"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(216, 196)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 82
        Me.Label21.Text = "Y-location"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(137, 196)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(64, 13)
        Me.Label22.TabIndex = 81
        Me.Label22.Text = "X-location"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_12)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_11)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_12)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_11)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_10)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_9)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_10)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_9)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_8)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_7)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_8)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_7)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_6)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_6)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_2)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_1)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_3)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_1)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_3)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_2)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_4)
        Me.Panel2.Controls.Add(Me.tbLDropYLoc_5)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_4)
        Me.Panel2.Controls.Add(Me.tbLDropXLoc_5)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_12)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_11)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_10)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_9)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_8)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_7)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_6)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_5)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_4)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_3)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_2)
        Me.Panel2.Controls.Add(Me.labLiquidDrop_1)
        Me.Panel2.Location = New System.Drawing.Point(101, 212)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(219, 177)
        Me.Panel2.TabIndex = 77
        '
        'tbLDropXLoc_12
        '
        Me.tbLDropXLoc_12.Location = New System.Drawing.Point(39, 303)
        Me.tbLDropXLoc_12.Name = "tbLDropXLoc_12"
        Me.tbLDropXLoc_12.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_12.TabIndex = 110
        Me.tbLDropXLoc_12.Text = "0.4"
        Me.tbLDropXLoc_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_12.Visible = False
        '
        'tbLDropXLoc_11
        '
        Me.tbLDropXLoc_11.Location = New System.Drawing.Point(39, 276)
        Me.tbLDropXLoc_11.Name = "tbLDropXLoc_11"
        Me.tbLDropXLoc_11.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_11.TabIndex = 108
        Me.tbLDropXLoc_11.Text = "0.4"
        Me.tbLDropXLoc_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_11.Visible = False
        '
        'tbLDropYLoc_12
        '
        Me.tbLDropYLoc_12.Location = New System.Drawing.Point(119, 303)
        Me.tbLDropYLoc_12.Name = "tbLDropYLoc_12"
        Me.tbLDropYLoc_12.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_12.TabIndex = 109
        Me.tbLDropYLoc_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_12.Visible = False
        '
        'tbLDropYLoc_11
        '
        Me.tbLDropYLoc_11.Location = New System.Drawing.Point(119, 276)
        Me.tbLDropYLoc_11.Name = "tbLDropYLoc_11"
        Me.tbLDropYLoc_11.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_11.TabIndex = 107
        Me.tbLDropYLoc_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_11.Visible = False
        '
        'tbLDropXLoc_10
        '
        Me.tbLDropXLoc_10.Location = New System.Drawing.Point(39, 249)
        Me.tbLDropXLoc_10.Name = "tbLDropXLoc_10"
        Me.tbLDropXLoc_10.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_10.TabIndex = 106
        Me.tbLDropXLoc_10.Text = "0.4"
        Me.tbLDropXLoc_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_10.Visible = False
        '
        'tbLDropYLoc_9
        '
        Me.tbLDropYLoc_9.Location = New System.Drawing.Point(119, 222)
        Me.tbLDropYLoc_9.Name = "tbLDropYLoc_9"
        Me.tbLDropYLoc_9.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_9.TabIndex = 103
        Me.tbLDropYLoc_9.Text = "1"
        Me.tbLDropYLoc_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_9.Visible = False
        '
        'tbLDropYLoc_10
        '
        Me.tbLDropYLoc_10.Location = New System.Drawing.Point(119, 249)
        Me.tbLDropYLoc_10.Name = "tbLDropYLoc_10"
        Me.tbLDropYLoc_10.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_10.TabIndex = 105
        Me.tbLDropYLoc_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_10.Visible = False
        '
        'tbLDropXLoc_9
        '
        Me.tbLDropXLoc_9.Location = New System.Drawing.Point(39, 223)
        Me.tbLDropXLoc_9.Name = "tbLDropXLoc_9"
        Me.tbLDropXLoc_9.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_9.TabIndex = 104
        Me.tbLDropXLoc_9.Text = "-1"
        Me.tbLDropXLoc_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_9.Visible = False
        '
        'tbLDropXLoc_8
        '
        Me.tbLDropXLoc_8.Location = New System.Drawing.Point(39, 195)
        Me.tbLDropXLoc_8.Name = "tbLDropXLoc_8"
        Me.tbLDropXLoc_8.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_8.TabIndex = 102
        Me.tbLDropXLoc_8.Text = "-1"
        Me.tbLDropXLoc_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_8.Visible = False
        '
        'tbLDropXLoc_7
        '
        Me.tbLDropXLoc_7.Location = New System.Drawing.Point(39, 168)
        Me.tbLDropXLoc_7.Name = "tbLDropXLoc_7"
        Me.tbLDropXLoc_7.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_7.TabIndex = 100
        Me.tbLDropXLoc_7.Text = "-1"
        Me.tbLDropXLoc_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_7.Visible = False
        '
        'tbLDropYLoc_8
        '
        Me.tbLDropYLoc_8.Location = New System.Drawing.Point(119, 196)
        Me.tbLDropYLoc_8.Name = "tbLDropYLoc_8"
        Me.tbLDropYLoc_8.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_8.TabIndex = 101
        Me.tbLDropYLoc_8.Text = "0"
        Me.tbLDropYLoc_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_8.Visible = False
        '
        'tbLDropYLoc_7
        '
        Me.tbLDropYLoc_7.Location = New System.Drawing.Point(119, 168)
        Me.tbLDropYLoc_7.Name = "tbLDropYLoc_7"
        Me.tbLDropYLoc_7.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_7.TabIndex = 99
        Me.tbLDropYLoc_7.Text = "-1"
        Me.tbLDropYLoc_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_7.Visible = False
        '
        'tbLDropXLoc_6
        '
        Me.tbLDropXLoc_6.Location = New System.Drawing.Point(39, 141)
        Me.tbLDropXLoc_6.Name = "tbLDropXLoc_6"
        Me.tbLDropXLoc_6.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_6.TabIndex = 98
        Me.tbLDropXLoc_6.Text = "0.32"
        Me.tbLDropXLoc_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_6.Visible = False
        '
        'tbLDropYLoc_6
        '
        Me.tbLDropYLoc_6.Location = New System.Drawing.Point(119, 142)
        Me.tbLDropYLoc_6.Name = "tbLDropYLoc_6"
        Me.tbLDropYLoc_6.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_6.TabIndex = 97
        Me.tbLDropYLoc_6.Text = "-1"
        Me.tbLDropYLoc_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_6.Visible = False
        '
        'tbLDropXLoc_2
        '
        Me.tbLDropXLoc_2.Location = New System.Drawing.Point(39, 34)
        Me.tbLDropXLoc_2.Name = "tbLDropXLoc_2"
        Me.tbLDropXLoc_2.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_2.TabIndex = 90
        Me.tbLDropXLoc_2.Text = "0.32"
        Me.tbLDropXLoc_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLDropYLoc_1
        '
        Me.tbLDropYLoc_1.Location = New System.Drawing.Point(119, 7)
        Me.tbLDropYLoc_1.Name = "tbLDropYLoc_1"
        Me.tbLDropYLoc_1.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_1.TabIndex = 87
        Me.tbLDropYLoc_1.Text = "0.3"
        Me.tbLDropYLoc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLDropYLoc_3
        '
        Me.tbLDropYLoc_3.Location = New System.Drawing.Point(119, 60)
        Me.tbLDropYLoc_3.Name = "tbLDropYLoc_3"
        Me.tbLDropYLoc_3.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_3.TabIndex = 91
        Me.tbLDropYLoc_3.Text = "-0.9"
        Me.tbLDropYLoc_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_3.Visible = False
        '
        'tbLDropXLoc_1
        '
        Me.tbLDropXLoc_1.AllowDrop = True
        Me.tbLDropXLoc_1.Location = New System.Drawing.Point(39, 7)
        Me.tbLDropXLoc_1.Name = "tbLDropXLoc_1"
        Me.tbLDropXLoc_1.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_1.TabIndex = 88
        Me.tbLDropXLoc_1.Text = "0.32"
        Me.tbLDropXLoc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLDropXLoc_3
        '
        Me.tbLDropXLoc_3.Location = New System.Drawing.Point(39, 61)
        Me.tbLDropXLoc_3.Name = "tbLDropXLoc_3"
        Me.tbLDropXLoc_3.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_3.TabIndex = 92
        Me.tbLDropXLoc_3.Text = "0.32"
        Me.tbLDropXLoc_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_3.Visible = False
        '
        'tbLDropYLoc_2
        '
        Me.tbLDropYLoc_2.Location = New System.Drawing.Point(119, 33)
        Me.tbLDropYLoc_2.Name = "tbLDropYLoc_2"
        Me.tbLDropYLoc_2.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_2.TabIndex = 89
        Me.tbLDropYLoc_2.Text = "-0.3"
        Me.tbLDropYLoc_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbLDropYLoc_4
        '
        Me.tbLDropYLoc_4.Location = New System.Drawing.Point(119, 87)
        Me.tbLDropYLoc_4.Name = "tbLDropYLoc_4"
        Me.tbLDropYLoc_4.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_4.TabIndex = 93
        Me.tbLDropYLoc_4.Text = "0"
        Me.tbLDropYLoc_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_4.WordWrap = False
        '
        'tbLDropYLoc_5
        '
        Me.tbLDropYLoc_5.Location = New System.Drawing.Point(119, 114)
        Me.tbLDropYLoc_5.Name = "tbLDropYLoc_5"
        Me.tbLDropYLoc_5.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropYLoc_5.TabIndex = 95
        Me.tbLDropYLoc_5.Text = "-1"
        Me.tbLDropYLoc_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropYLoc_5.Visible = False
        '
        'tbLDropXLoc_4
        '
        Me.tbLDropXLoc_4.Location = New System.Drawing.Point(39, 88)
        Me.tbLDropXLoc_4.Name = "tbLDropXLoc_4"
        Me.tbLDropXLoc_4.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_4.TabIndex = 94
        Me.tbLDropXLoc_4.Text = "0.32"
        Me.tbLDropXLoc_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_4.WordWrap = False
        '
        'tbLDropXLoc_5
        '
        Me.tbLDropXLoc_5.Location = New System.Drawing.Point(39, 115)
        Me.tbLDropXLoc_5.Name = "tbLDropXLoc_5"
        Me.tbLDropXLoc_5.Size = New System.Drawing.Size(70, 20)
        Me.tbLDropXLoc_5.TabIndex = 96
        Me.tbLDropXLoc_5.Text = "0.32"
        Me.tbLDropXLoc_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tbLDropXLoc_5.Visible = False
        '
        'labLiquidDrop_12
        '
        Me.labLiquidDrop_12.AutoSize = True
        Me.labLiquidDrop_12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_12.Location = New System.Drawing.Point(10, 307)
        Me.labLiquidDrop_12.Name = "labLiquidDrop_12"
        Me.labLiquidDrop_12.Size = New System.Drawing.Size(23, 14)
        Me.labLiquidDrop_12.TabIndex = 86
        Me.labLiquidDrop_12.Text = "12"
        Me.labLiquidDrop_12.Visible = False
        '
        'labLiquidDrop_11
        '
        Me.labLiquidDrop_11.AutoSize = True
        Me.labLiquidDrop_11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_11.Location = New System.Drawing.Point(10, 280)
        Me.labLiquidDrop_11.Name = "labLiquidDrop_11"
        Me.labLiquidDrop_11.Size = New System.Drawing.Size(23, 14)
        Me.labLiquidDrop_11.TabIndex = 85
        Me.labLiquidDrop_11.Text = "11"
        Me.labLiquidDrop_11.Visible = False
        '
        'labLiquidDrop_10
        '
        Me.labLiquidDrop_10.AutoSize = True
        Me.labLiquidDrop_10.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_10.Location = New System.Drawing.Point(10, 253)
        Me.labLiquidDrop_10.Name = "labLiquidDrop_10"
        Me.labLiquidDrop_10.Size = New System.Drawing.Size(23, 14)
        Me.labLiquidDrop_10.TabIndex = 84
        Me.labLiquidDrop_10.Text = "10"
        Me.labLiquidDrop_10.Visible = False
        '
        'labLiquidDrop_9
        '
        Me.labLiquidDrop_9.AutoSize = True
        Me.labLiquidDrop_9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_9.Location = New System.Drawing.Point(18, 229)
        Me.labLiquidDrop_9.Name = "labLiquidDrop_9"
        Me.labLiquidDrop_9.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_9.TabIndex = 83
        Me.labLiquidDrop_9.Text = "9"
        Me.labLiquidDrop_9.Visible = False
        '
        'labLiquidDrop_8
        '
        Me.labLiquidDrop_8.AutoSize = True
        Me.labLiquidDrop_8.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_8.Location = New System.Drawing.Point(18, 201)
        Me.labLiquidDrop_8.Name = "labLiquidDrop_8"
        Me.labLiquidDrop_8.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_8.TabIndex = 82
        Me.labLiquidDrop_8.Text = "8"
        Me.labLiquidDrop_8.Visible = False
        '
        'labLiquidDrop_7
        '
        Me.labLiquidDrop_7.AutoSize = True
        Me.labLiquidDrop_7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_7.Location = New System.Drawing.Point(18, 174)
        Me.labLiquidDrop_7.Name = "labLiquidDrop_7"
        Me.labLiquidDrop_7.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_7.TabIndex = 81
        Me.labLiquidDrop_7.Text = "7"
        Me.labLiquidDrop_7.Visible = False
        '
        'labLiquidDrop_6
        '
        Me.labLiquidDrop_6.AutoSize = True
        Me.labLiquidDrop_6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_6.Location = New System.Drawing.Point(18, 147)
        Me.labLiquidDrop_6.Name = "labLiquidDrop_6"
        Me.labLiquidDrop_6.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_6.TabIndex = 80
        Me.labLiquidDrop_6.Text = "6"
        Me.labLiquidDrop_6.Visible = False
        '
        'labLiquidDrop_5
        '
        Me.labLiquidDrop_5.AutoSize = True
        Me.labLiquidDrop_5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_5.Location = New System.Drawing.Point(18, 121)
        Me.labLiquidDrop_5.Name = "labLiquidDrop_5"
        Me.labLiquidDrop_5.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_5.TabIndex = 79
        Me.labLiquidDrop_5.Text = "5"
        Me.labLiquidDrop_5.Visible = False
        '
        'labLiquidDrop_4
        '
        Me.labLiquidDrop_4.AutoSize = True
        Me.labLiquidDrop_4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_4.Location = New System.Drawing.Point(18, 94)
        Me.labLiquidDrop_4.Name = "labLiquidDrop_4"
        Me.labLiquidDrop_4.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_4.TabIndex = 78
        Me.labLiquidDrop_4.Text = "4"
        Me.labLiquidDrop_4.Visible = False
        '
        'labLiquidDrop_3
        '
        Me.labLiquidDrop_3.AutoSize = True
        Me.labLiquidDrop_3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_3.Location = New System.Drawing.Point(18, 67)
        Me.labLiquidDrop_3.Name = "labLiquidDrop_3"
        Me.labLiquidDrop_3.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_3.TabIndex = 77
        Me.labLiquidDrop_3.Text = "3"
        Me.labLiquidDrop_3.Visible = False
        '
        'labLiquidDrop_2
        '
        Me.labLiquidDrop_2.AutoSize = True
        Me.labLiquidDrop_2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_2.Location = New System.Drawing.Point(18, 40)
        Me.labLiquidDrop_2.Name = "labLiquidDrop_2"
        Me.labLiquidDrop_2.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_2.TabIndex = 76
        Me.labLiquidDrop_2.Text = "2"
        Me.labLiquidDrop_2.Visible = False
        '
        'labLiquidDrop_1
        '
        Me.labLiquidDrop_1.AutoSize = True
        Me.labLiquidDrop_1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLiquidDrop_1.Location = New System.Drawing.Point(18, 13)
        Me.labLiquidDrop_1.Name = "labLiquidDrop_1"
        Me.labLiquidDrop_1.Size = New System.Drawing.Size(15, 14)
        Me.labLiquidDrop_1.TabIndex = 75
        Me.labLiquidDrop_1.Text = "1"
        Me.labLiquidDrop_1.Visible = False
        '
        'btnLDAdd
        '
        Me.btnLDAdd.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnLDAdd.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLDAdd.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLDAdd.Location = New System.Drawing.Point(361, 400)
        Me.btnLDAdd.Name = "btnLDAdd"
        Me.btnLDAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnLDAdd.TabIndex = 75
        Me.btnLDAdd.Text = "Load"
        Me.btnLDAdd.UseVisualStyleBackColor = False
        '
        'frmPrebSurfDrop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(499, 626)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(770, 81)
        Me.Name = "frmPrebSurfDrop"
        Me.Text = resources.GetString("$this.Text")
        Me.TabControl1.ResumeLayout(False)
        Me.tabSolidDrop.ResumeLayout(False)
        Me.tabSolidDrop.PerformLayout()
        CType(Me.NumUpDownSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NumUpDownLD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
