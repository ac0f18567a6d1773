Partial Class frmOpenStar
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpenStar))
        Me.tabPagePendent = New System.Windows.Forms.TabPage()
        Me.rtBox = New System.Windows.Forms.RichTextBox()
        Me.tabPageMain = New System.Windows.Forms.TabPage()
        Me.labCharLength = New System.Windows.Forms.Label()
        Me.tbx2py2Limit = New System.Windows.Forms.TextBox()
        Me.tbCylinderRadius = New System.Windows.Forms.TextBox()
        Me.tbCylinderHeight = New System.Windows.Forms.TextBox()
        Me.labCylinderRadius = New System.Windows.Forms.Label()
        Me.labCylinderHeight = New System.Windows.Forms.Label()
        Me.cbCentralCylinder = New System.Windows.Forms.CheckBox()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.ComboBox = New System.Windows.Forms.ComboBox()
        Me.tbVaneWidth = New System.Windows.Forms.TextBox()
        Me.tbVaneThickness = New System.Windows.Forms.TextBox()
        Me.tbDisplacement = New System.Windows.Forms.TextBox()
        Me.tbVaneCount = New System.Windows.Forms.TextBox()
        Me.tbContactAngle = New System.Windows.Forms.TextBox()
        Me.tbBond = New System.Windows.Forms.TextBox()
        Me.tbGx = New System.Windows.Forms.TextBox()
        Me.tbPhiG = New System.Windows.Forms.TextBox()
        Me.tbGz = New System.Windows.Forms.TextBox()
        Me.tbVolume = New System.Windows.Forms.TextBox()
        Me.tbVaneLength = New System.Windows.Forms.TextBox()
        Me.labVaneWidth = New System.Windows.Forms.Label()
        Me.labVaneThickness = New System.Windows.Forms.Label()
        Me.labDisplacement = New System.Windows.Forms.Label()
        Me.labVaneCount = New System.Windows.Forms.Label()
        Me.labContactAngle = New System.Windows.Forms.Label()
        Me.labBond = New System.Windows.Forms.Label()
        Me.labGx = New System.Windows.Forms.Label()
        Me.labPhiG = New System.Windows.Forms.Label()
        Me.labGz = New System.Windows.Forms.Label()
        Me.labVolume = New System.Windows.Forms.Label()
        Me.labVaneLength = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPagePendent.SuspendLayout()
        Me.tabPageMain.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabPagePendent
        '
        Me.tabPagePendent.AutoScroll = True
        Me.tabPagePendent.Controls.Add(Me.rtBox)
        Me.tabPagePendent.Location = New System.Drawing.Point(4, 22)
        Me.tabPagePendent.Name = "tabPagePendent"
        Me.tabPagePendent.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPagePendent.Size = New System.Drawing.Size(457, 527)
        Me.tabPagePendent.TabIndex = 1
        Me.tabPagePendent.Text = "Notes"
        Me.tabPagePendent.UseVisualStyleBackColor = True
        '
        'rtBox
        '
        Me.rtBox.BackColor = System.Drawing.SystemColors.Control
        Me.rtBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtBox.Dock = System.Windows.Forms.DockStyle.Left
        Me.rtBox.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtBox.ForeColor = System.Drawing.Color.Black
        Me.rtBox.Location = New System.Drawing.Point(3, 3)
        Me.rtBox.Name = "rtBox"
        Me.rtBox.Size = New System.Drawing.Size(333, 521)
        Me.rtBox.TabIndex = 1
        Me.rtBox.Text = ""
        '
        'tabPageMain
        '
        Me.tabPageMain.AutoScroll = True
        Me.tabPageMain.Controls.Add(Me.labCharLength)
        Me.tabPageMain.Controls.Add(Me.tbx2py2Limit)
        Me.tabPageMain.Controls.Add(Me.tbCylinderRadius)
        Me.tabPageMain.Controls.Add(Me.tbCylinderHeight)
        Me.tabPageMain.Controls.Add(Me.labCylinderRadius)
        Me.tabPageMain.Controls.Add(Me.labCylinderHeight)
        Me.tabPageMain.Controls.Add(Me.cbCentralCylinder)
        Me.tabPageMain.Controls.Add(Me.btnCreate)
        Me.tabPageMain.Controls.Add(Me.ComboBox)
        Me.tabPageMain.Controls.Add(Me.tbVaneWidth)
        Me.tabPageMain.Controls.Add(Me.tbVaneThickness)
        Me.tabPageMain.Controls.Add(Me.tbDisplacement)
        Me.tabPageMain.Controls.Add(Me.tbVaneCount)
        Me.tabPageMain.Controls.Add(Me.tbContactAngle)
        Me.tabPageMain.Controls.Add(Me.tbBond)
        Me.tabPageMain.Controls.Add(Me.tbGx)
        Me.tabPageMain.Controls.Add(Me.tbPhiG)
        Me.tabPageMain.Controls.Add(Me.tbGz)
        Me.tabPageMain.Controls.Add(Me.tbVolume)
        Me.tabPageMain.Controls.Add(Me.tbVaneLength)
        Me.tabPageMain.Controls.Add(Me.labVaneWidth)
        Me.tabPageMain.Controls.Add(Me.labVaneThickness)
        Me.tabPageMain.Controls.Add(Me.labDisplacement)
        Me.tabPageMain.Controls.Add(Me.labVaneCount)
        Me.tabPageMain.Controls.Add(Me.labContactAngle)
        Me.tabPageMain.Controls.Add(Me.labBond)
        Me.tabPageMain.Controls.Add(Me.labGx)
        Me.tabPageMain.Controls.Add(Me.labPhiG)
        Me.tabPageMain.Controls.Add(Me.labGz)
        Me.tabPageMain.Controls.Add(Me.labVolume)
        Me.tabPageMain.Controls.Add(Me.labVaneLength)
        Me.tabPageMain.Location = New System.Drawing.Point(4, 22)
        Me.tabPageMain.Name = "tabPageMain"
        Me.tabPageMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageMain.Size = New System.Drawing.Size(457, 527)
        Me.tabPageMain.TabIndex = 0
        Me.tabPageMain.Text = "Main"
        Me.tabPageMain.UseVisualStyleBackColor = True
        '
        'labCharLength
        '
        Me.labCharLength.AutoSize = True
        Me.labCharLength.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCharLength.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labCharLength.Location = New System.Drawing.Point(54, 267)
        Me.labCharLength.Name = "labCharLength"
        Me.labCharLength.Size = New System.Drawing.Size(83, 12)
        Me.labCharLength.TabIndex = 148
        Me.labCharLength.Text = "x^2+y^2 limit"
        Me.labCharLength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbx2py2Limit
        '
        Me.tbx2py2Limit.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbx2py2Limit.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbx2py2Limit.Location = New System.Drawing.Point(143, 264)
        Me.tbx2py2Limit.Name = "tbx2py2Limit"
        Me.tbx2py2Limit.Size = New System.Drawing.Size(80, 20)
        Me.tbx2py2Limit.TabIndex = 147
        Me.tbx2py2Limit.Text = "7"
        '
        'tbCylinderRadius
        '
        Me.tbCylinderRadius.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCylinderRadius.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbCylinderRadius.Location = New System.Drawing.Point(143, 322)
        Me.tbCylinderRadius.Name = "tbCylinderRadius"
        Me.tbCylinderRadius.Size = New System.Drawing.Size(80, 20)
        Me.tbCylinderRadius.TabIndex = 146
        Me.tbCylinderRadius.Text = "2"
        '
        'tbCylinderHeight
        '
        Me.tbCylinderHeight.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCylinderHeight.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbCylinderHeight.Location = New System.Drawing.Point(143, 347)
        Me.tbCylinderHeight.Name = "tbCylinderHeight"
        Me.tbCylinderHeight.Size = New System.Drawing.Size(80, 20)
        Me.tbCylinderHeight.TabIndex = 144
        Me.tbCylinderHeight.Text = "10"
        '
        'labCylinderRadius
        '
        Me.labCylinderRadius.AutoSize = True
        Me.labCylinderRadius.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCylinderRadius.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labCylinderRadius.Location = New System.Drawing.Point(41, 325)
        Me.labCylinderRadius.Name = "labCylinderRadius"
        Me.labCylinderRadius.Size = New System.Drawing.Size(96, 12)
        Me.labCylinderRadius.TabIndex = 145
        Me.labCylinderRadius.Text = "Cylinder radius"
        Me.labCylinderRadius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labCylinderHeight
        '
        Me.labCylinderHeight.AutoSize = True
        Me.labCylinderHeight.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCylinderHeight.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labCylinderHeight.Location = New System.Drawing.Point(39, 350)
        Me.labCylinderHeight.Name = "labCylinderHeight"
        Me.labCylinderHeight.Size = New System.Drawing.Size(98, 12)
        Me.labCylinderHeight.TabIndex = 143
        Me.labCylinderHeight.Text = "Cylinder height"
        Me.labCylinderHeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbCentralCylinder
        '
        Me.cbCentralCylinder.AutoSize = True
        Me.cbCentralCylinder.Location = New System.Drawing.Point(38, 294)
        Me.cbCentralCylinder.Name = "cbCentralCylinder"
        Me.cbCentralCylinder.Size = New System.Drawing.Size(99, 17)
        Me.cbCentralCylinder.TabIndex = 142
        Me.cbCentralCylinder.Text = "Central Cylinder"
        Me.cbCentralCylinder.UseVisualStyleBackColor = True
        Me.cbCentralCylinder.Visible = False
        '
        'btnCreate
        '
        Me.btnCreate.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCreate.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCreate.Location = New System.Drawing.Point(148, 384)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(75, 23)
        Me.btnCreate.TabIndex = 141
        Me.btnCreate.Text = "Create"
        Me.btnCreate.UseVisualStyleBackColor = False
        '
        'ComboBox
        '
        Me.ComboBox.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox.ForeColor = System.Drawing.Color.RoyalBlue
        Me.ComboBox.FormattingEnabled = True
        Me.ComboBox.Items.AddRange(New Object() {"With lids", "Without lids"})
        Me.ComboBox.Location = New System.Drawing.Point(242, 6)
        Me.ComboBox.Name = "ComboBox"
        Me.ComboBox.Size = New System.Drawing.Size(209, 20)
        Me.ComboBox.TabIndex = 140
        '
        'tbVaneWidth
        '
        Me.tbVaneWidth.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVaneWidth.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbVaneWidth.Location = New System.Drawing.Point(143, 82)
        Me.tbVaneWidth.Name = "tbVaneWidth"
        Me.tbVaneWidth.Size = New System.Drawing.Size(80, 20)
        Me.tbVaneWidth.TabIndex = 115
        Me.tbVaneWidth.Text = "5"
        '
        'tbVaneThickness
        '
        Me.tbVaneThickness.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVaneThickness.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbVaneThickness.Location = New System.Drawing.Point(143, 108)
        Me.tbVaneThickness.Name = "tbVaneThickness"
        Me.tbVaneThickness.Size = New System.Drawing.Size(80, 20)
        Me.tbVaneThickness.TabIndex = 113
        Me.tbVaneThickness.Text = "0"
        '
        'tbDisplacement
        '
        Me.tbDisplacement.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDisplacement.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbDisplacement.Location = New System.Drawing.Point(143, 134)
        Me.tbDisplacement.Name = "tbDisplacement"
        Me.tbDisplacement.Size = New System.Drawing.Size(80, 20)
        Me.tbDisplacement.TabIndex = 111
        Me.tbDisplacement.Text = "0.5"
        '
        'tbVaneCount
        '
        Me.tbVaneCount.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVaneCount.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbVaneCount.Location = New System.Drawing.Point(143, 31)
        Me.tbVaneCount.Name = "tbVaneCount"
        Me.tbVaneCount.Size = New System.Drawing.Size(80, 20)
        Me.tbVaneCount.TabIndex = 109
        Me.tbVaneCount.Text = "8"
        '
        'tbContactAngle
        '
        Me.tbContactAngle.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbContactAngle.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbContactAngle.Location = New System.Drawing.Point(143, 160)
        Me.tbContactAngle.Name = "tbContactAngle"
        Me.tbContactAngle.Size = New System.Drawing.Size(80, 20)
        Me.tbContactAngle.TabIndex = 107
        Me.tbContactAngle.Text = "30"
        '
        'tbBond
        '
        Me.tbBond.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBond.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbBond.Location = New System.Drawing.Point(143, 186)
        Me.tbBond.Name = "tbBond"
        Me.tbBond.Size = New System.Drawing.Size(80, 20)
        Me.tbBond.TabIndex = 105
        Me.tbBond.Text = "0"
        '
        'tbGx
        '
        Me.tbGx.Enabled = False
        Me.tbGx.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGx.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbGx.Location = New System.Drawing.Point(233, 461)
        Me.tbGx.Name = "tbGx"
        Me.tbGx.Size = New System.Drawing.Size(80, 20)
        Me.tbGx.TabIndex = 103
        Me.tbGx.Text = "0"
        Me.tbGx.Visible = False
        '
        'tbPhiG
        '
        Me.tbPhiG.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPhiG.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbPhiG.Location = New System.Drawing.Point(143, 212)
        Me.tbPhiG.Name = "tbPhiG"
        Me.tbPhiG.Size = New System.Drawing.Size(80, 20)
        Me.tbPhiG.TabIndex = 101
        Me.tbPhiG.Text = "0"
        '
        'tbGz
        '
        Me.tbGz.Enabled = False
        Me.tbGz.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGz.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbGz.Location = New System.Drawing.Point(233, 487)
        Me.tbGz.Name = "tbGz"
        Me.tbGz.Size = New System.Drawing.Size(80, 20)
        Me.tbGz.TabIndex = 99
        Me.tbGz.Text = "-1"
        Me.tbGz.Visible = False
        '
        'tbVolume
        '
        Me.tbVolume.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVolume.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbVolume.Location = New System.Drawing.Point(143, 238)
        Me.tbVolume.Name = "tbVolume"
        Me.tbVolume.Size = New System.Drawing.Size(80, 20)
        Me.tbVolume.TabIndex = 97
        Me.tbVolume.Text = "800"
        '
        'tbVaneLength
        '
        Me.tbVaneLength.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbVaneLength.ForeColor = System.Drawing.Color.RoyalBlue
        Me.tbVaneLength.Location = New System.Drawing.Point(143, 56)
        Me.tbVaneLength.Name = "tbVaneLength"
        Me.tbVaneLength.Size = New System.Drawing.Size(80, 20)
        Me.tbVaneLength.TabIndex = 95
        Me.tbVaneLength.Text = "10"
        '
        'labVaneWidth
        '
        Me.labVaneWidth.AutoSize = True
        Me.labVaneWidth.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVaneWidth.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labVaneWidth.Location = New System.Drawing.Point(64, 85)
        Me.labVaneWidth.Name = "labVaneWidth"
        Me.labVaneWidth.Size = New System.Drawing.Size(73, 12)
        Me.labVaneWidth.TabIndex = 114
        Me.labVaneWidth.Text = "Vane width"
        Me.labVaneWidth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labVaneThickness
        '
        Me.labVaneThickness.AutoSize = True
        Me.labVaneThickness.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVaneThickness.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labVaneThickness.Location = New System.Drawing.Point(43, 111)
        Me.labVaneThickness.Name = "labVaneThickness"
        Me.labVaneThickness.Size = New System.Drawing.Size(94, 12)
        Me.labVaneThickness.TabIndex = 112
        Me.labVaneThickness.Text = "Vane thickness"
        Me.labVaneThickness.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labDisplacement
        '
        Me.labDisplacement.AutoSize = True
        Me.labDisplacement.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDisplacement.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labDisplacement.Location = New System.Drawing.Point(50, 137)
        Me.labDisplacement.Name = "labDisplacement"
        Me.labDisplacement.Size = New System.Drawing.Size(87, 12)
        Me.labDisplacement.TabIndex = 110
        Me.labDisplacement.Text = "Displacement"
        Me.labDisplacement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labVaneCount
        '
        Me.labVaneCount.AutoSize = True
        Me.labVaneCount.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVaneCount.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labVaneCount.Location = New System.Drawing.Point(65, 34)
        Me.labVaneCount.Name = "labVaneCount"
        Me.labVaneCount.Size = New System.Drawing.Size(72, 12)
        Me.labVaneCount.TabIndex = 108
        Me.labVaneCount.Text = "Vane count"
        Me.labVaneCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labContactAngle
        '
        Me.labContactAngle.AutoSize = True
        Me.labContactAngle.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labContactAngle.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labContactAngle.Location = New System.Drawing.Point(46, 163)
        Me.labContactAngle.Name = "labContactAngle"
        Me.labContactAngle.Size = New System.Drawing.Size(91, 12)
        Me.labContactAngle.TabIndex = 106
        Me.labContactAngle.Text = "Contact angle"
        Me.labContactAngle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labBond
        '
        Me.labBond.AutoSize = True
        Me.labBond.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBond.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labBond.Location = New System.Drawing.Point(70, 189)
        Me.labBond.Name = "labBond"
        Me.labBond.Size = New System.Drawing.Size(67, 12)
        Me.labBond.TabIndex = 104
        Me.labBond.Text = "Bond/area"
        Me.labBond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labGx
        '
        Me.labGx.AutoSize = True
        Me.labGx.Enabled = False
        Me.labGx.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGx.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labGx.Location = New System.Drawing.Point(102, 464)
        Me.labGx.Name = "labGx"
        Me.labGx.Size = New System.Drawing.Size(20, 12)
        Me.labGx.TabIndex = 102
        Me.labGx.Text = "Gx"
        Me.labGx.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labGx.Visible = False
        '
        'labPhiG
        '
        Me.labPhiG.AutoSize = True
        Me.labPhiG.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPhiG.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labPhiG.Location = New System.Drawing.Point(99, 215)
        Me.labPhiG.Name = "labPhiG"
        Me.labPhiG.Size = New System.Drawing.Size(38, 12)
        Me.labPhiG.TabIndex = 100
        Me.labPhiG.Text = "phi_g"
        Me.labPhiG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labGz
        '
        Me.labGz.AutoSize = True
        Me.labGz.Enabled = False
        Me.labGz.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGz.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labGz.Location = New System.Drawing.Point(102, 490)
        Me.labGz.Name = "labGz"
        Me.labGz.Size = New System.Drawing.Size(19, 12)
        Me.labGz.TabIndex = 98
        Me.labGz.Text = "Gz"
        Me.labGz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labGz.Visible = False
        '
        'labVolume
        '
        Me.labVolume.AutoSize = True
        Me.labVolume.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVolume.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labVolume.Location = New System.Drawing.Point(89, 241)
        Me.labVolume.Name = "labVolume"
        Me.labVolume.Size = New System.Drawing.Size(48, 12)
        Me.labVolume.TabIndex = 96
        Me.labVolume.Text = "Volume"
        Me.labVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labVaneLength
        '
        Me.labVaneLength.AutoSize = True
        Me.labVaneLength.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVaneLength.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labVaneLength.Location = New System.Drawing.Point(61, 59)
        Me.labVaneLength.Name = "labVaneLength"
        Me.labVaneLength.Size = New System.Drawing.Size(76, 12)
        Me.labVaneLength.TabIndex = 94
        Me.labVaneLength.Text = "Vane length"
        Me.labVaneLength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabPageMain)
        Me.TabControl1.Controls.Add(Me.tabPagePendent)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(465, 553)
        Me.TabControl1.TabIndex = 1
        '
        'frmOpenStar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(465, 553)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOpenStar"
        Me.Text = "Open Star Vane Array"
        Me.tabPagePendent.ResumeLayout(False)
        Me.tabPageMain.ResumeLayout(False)
        Me.tabPageMain.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tabPagePendent As System.Windows.Forms.TabPage
    Friend WithEvents rtBox As System.Windows.Forms.RichTextBox
    Friend WithEvents tabPageMain As System.Windows.Forms.TabPage
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents tbVaneWidth As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneThickness As System.Windows.Forms.TextBox
    Friend WithEvents tbDisplacement As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneCount As System.Windows.Forms.TextBox
    Friend WithEvents tbContactAngle As System.Windows.Forms.TextBox
    Friend WithEvents tbBond As System.Windows.Forms.TextBox
End Class
