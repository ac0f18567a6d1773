Partial Class Plugin
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageProperty = New System.Windows.Forms.TabPage
        Me.tbGAnglePhi = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.tbSurfaceTension = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.tbDensity = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.TabPageRegular = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.labBase = New System.Windows.Forms.Label
        Me.tbBaseCA = New System.Windows.Forms.TextBox
        Me.labTopLid = New System.Windows.Forms.Label
        Me.tbTopLidCA = New System.Windows.Forms.TextBox
        Me.labSide_15 = New System.Windows.Forms.Label
        Me.tbSideCA_15 = New System.Windows.Forms.TextBox
        Me.labSide_12 = New System.Windows.Forms.Label
        Me.tbSideCA_12 = New System.Windows.Forms.TextBox
        Me.labSide_11 = New System.Windows.Forms.Label
        Me.tbSideCA_11 = New System.Windows.Forms.TextBox
        Me.labSide_10 = New System.Windows.Forms.Label
        Me.tbSideCA_10 = New System.Windows.Forms.TextBox
        Me.labSide_9 = New System.Windows.Forms.Label
        Me.tbSideCA_9 = New System.Windows.Forms.TextBox
        Me.labSide_14 = New System.Windows.Forms.Label
        Me.tbSideCA_14 = New System.Windows.Forms.TextBox
        Me.labSide_13 = New System.Windows.Forms.Label
        Me.tbSideCA_13 = New System.Windows.Forms.TextBox
        Me.labSide_8 = New System.Windows.Forms.Label
        Me.tbSideCA_8 = New System.Windows.Forms.TextBox
        Me.labSide_5 = New System.Windows.Forms.Label
        Me.tbSideCA_5 = New System.Windows.Forms.TextBox
        Me.labSide_4 = New System.Windows.Forms.Label
        Me.tbSideCA_4 = New System.Windows.Forms.TextBox
        Me.labSide_3 = New System.Windows.Forms.Label
        Me.tbSideCA_3 = New System.Windows.Forms.TextBox
        Me.labSide_2 = New System.Windows.Forms.Label
        Me.tbSideCA_2 = New System.Windows.Forms.TextBox
        Me.labSide_7 = New System.Windows.Forms.Label
        Me.tbSideCA_7 = New System.Windows.Forms.TextBox
        Me.labSide_6 = New System.Windows.Forms.Label
        Me.tbSideCA_6 = New System.Windows.Forms.TextBox
        Me.labSide_1 = New System.Windows.Forms.Label
        Me.tbSideCA_1 = New System.Windows.Forms.TextBox
        Me.nudSideNumber = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbRadius = New System.Windows.Forms.TextBox
        Me.btnPrevew = New System.Windows.Forms.Button
        Me.labelHeight = New System.Windows.Forms.Label
        Me.tbHeight = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPageIrregular = New System.Windows.Forms.TabPage
        Me.lblBoundaryOrientation = New System.Windows.Forms.Label
        Me.tbIRBaseArea = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.btnIRPrevew = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.tbIRBaseCA = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.tbIRTopLidCA = New System.Windows.Forms.TextBox
        Me.labIRSide_15 = New System.Windows.Forms.Label
        Me.tbIRSideCA_15 = New System.Windows.Forms.TextBox
        Me.labIRSide_12 = New System.Windows.Forms.Label
        Me.tbIRSideCA_12 = New System.Windows.Forms.TextBox
        Me.labIRSide_11 = New System.Windows.Forms.Label
        Me.tbIRSideCA_11 = New System.Windows.Forms.TextBox
        Me.labIRSide_10 = New System.Windows.Forms.Label
        Me.tbIRSideCA_10 = New System.Windows.Forms.TextBox
        Me.labIRSide_09 = New System.Windows.Forms.Label
        Me.tbIRSideCA_09 = New System.Windows.Forms.TextBox
        Me.labIRSide_14 = New System.Windows.Forms.Label
        Me.tbIRSideCA_14 = New System.Windows.Forms.TextBox
        Me.labIRSide_13 = New System.Windows.Forms.Label
        Me.tbIRSideCA_13 = New System.Windows.Forms.TextBox
        Me.labIRSide_08 = New System.Windows.Forms.Label
        Me.tbIRSideCA_08 = New System.Windows.Forms.TextBox
        Me.labIRSide_05 = New System.Windows.Forms.Label
        Me.tbIRSideCA_05 = New System.Windows.Forms.TextBox
        Me.labIRSide_04 = New System.Windows.Forms.Label
        Me.tbIRSideCA_04 = New System.Windows.Forms.TextBox
        Me.labIRSide_03 = New System.Windows.Forms.Label
        Me.tbIRSideCA_03 = New System.Windows.Forms.TextBox
        Me.labIRSide_02 = New System.Windows.Forms.Label
        Me.tbIRSideCA_02 = New System.Windows.Forms.TextBox
        Me.labIRSide_07 = New System.Windows.Forms.Label
        Me.tbIRSideCA_07 = New System.Windows.Forms.TextBox
        Me.labIRSide_06 = New System.Windows.Forms.Label
        Me.tbIRSideCA_06 = New System.Windows.Forms.TextBox
        Me.labIRSide_01 = New System.Windows.Forms.Label
        Me.tbIRSideCA_01 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.tbIRHeight = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tbIRy15 = New System.Windows.Forms.TextBox
        Me.tbIRy12 = New System.Windows.Forms.TextBox
        Me.tbIRy11 = New System.Windows.Forms.TextBox
        Me.tbIRy10 = New System.Windows.Forms.TextBox
        Me.tbIRy09 = New System.Windows.Forms.TextBox
        Me.tbIRy14 = New System.Windows.Forms.TextBox
        Me.tbIRy13 = New System.Windows.Forms.TextBox
        Me.tbIRy08 = New System.Windows.Forms.TextBox
        Me.tbIRy05 = New System.Windows.Forms.TextBox
        Me.tbIRy04 = New System.Windows.Forms.TextBox
        Me.tbIRy03 = New System.Windows.Forms.TextBox
        Me.tbIRy02 = New System.Windows.Forms.TextBox
        Me.tbIRy07 = New System.Windows.Forms.TextBox
        Me.tbIRy06 = New System.Windows.Forms.TextBox
        Me.tbIRy01 = New System.Windows.Forms.TextBox
        Me.labIRVer_15 = New System.Windows.Forms.Label
        Me.tbIRx15 = New System.Windows.Forms.TextBox
        Me.labIRVer_12 = New System.Windows.Forms.Label
        Me.tbIRx12 = New System.Windows.Forms.TextBox
        Me.labIRVer_11 = New System.Windows.Forms.Label
        Me.tbIRx11 = New System.Windows.Forms.TextBox
        Me.labIRVer_10 = New System.Windows.Forms.Label
        Me.tbIRx10 = New System.Windows.Forms.TextBox
        Me.labIRVer_09 = New System.Windows.Forms.Label
        Me.tbIRx09 = New System.Windows.Forms.TextBox
        Me.labIRVer_14 = New System.Windows.Forms.Label
        Me.tbIRx14 = New System.Windows.Forms.TextBox
        Me.labIRVer_13 = New System.Windows.Forms.Label
        Me.tbIRx13 = New System.Windows.Forms.TextBox
        Me.labIRVer_08 = New System.Windows.Forms.Label
        Me.tbIRx08 = New System.Windows.Forms.TextBox
        Me.labIRVer_05 = New System.Windows.Forms.Label
        Me.tbIRx05 = New System.Windows.Forms.TextBox
        Me.labIRVer_04 = New System.Windows.Forms.Label
        Me.tbIRx04 = New System.Windows.Forms.TextBox
        Me.labIRVer_03 = New System.Windows.Forms.Label
        Me.tbIRx03 = New System.Windows.Forms.TextBox
        Me.labIRVer_02 = New System.Windows.Forms.Label
        Me.tbIRx02 = New System.Windows.Forms.TextBox
        Me.labIRVer_07 = New System.Windows.Forms.Label
        Me.tbIRx07 = New System.Windows.Forms.TextBox
        Me.labIRVer_06 = New System.Windows.Forms.Label
        Me.tbIRx06 = New System.Windows.Forms.TextBox
        Me.labIRVer_01 = New System.Windows.Forms.Label
        Me.tbIRx01 = New System.Windows.Forms.TextBox
        Me.nudIRSideNumber = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPagePyramid = New System.Windows.Forms.TabPage
        Me.cbInvertedPyramid = New System.Windows.Forms.CheckBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.tbPYSideLength = New System.Windows.Forms.TextBox
        Me.tbPYHalfAngle = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.btnPyramidPreview = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label15 = New System.Windows.Forms.Label
        Me.tbPYBaseCA = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.tbPYSideCA_15 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.tbPYSideCA_12 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.tbPYSideCA_11 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.tbPYSideCA_10 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.tbPYSideCA_9 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.tbPYSideCA_14 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.tbPYSideCA_13 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.tbPYSideCA_8 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.tbPYSideCA_5 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.tbPYSideCA_4 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.tbPYSideCA_3 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.tbPYSideCA_2 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.tbPYSideCA_7 = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.tbPYSideCA_6 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.tbPYSideCA_1 = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.tbPYHeight = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.TabPageFreeSurface = New System.Windows.Forms.TabPage
        Me.tbFSCenter = New System.Windows.Forms.TextBox
        Me.labFSCenter = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.rbCLMode = New System.Windows.Forms.RadioButton
        Me.rbBubbleMode = New System.Windows.Forms.RadioButton
        Me.tbFillRatio = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnFreeSurfPrev = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPageProperty.SuspendLayout()
        Me.TabPageRegular.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudSideNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageIrregular.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nudIRSideNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPagePyramid.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPageFreeSurface.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageProperty)
        Me.TabControl1.Controls.Add(Me.TabPageRegular)
        Me.TabControl1.Controls.Add(Me.TabPageIrregular)
        Me.TabControl1.Controls.Add(Me.TabPagePyramid)
        Me.TabControl1.Controls.Add(Me.TabPageFreeSurface)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(587, 803)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageProperty
        '
        Me.TabPageProperty.Controls.Add(Me.tbGAnglePhi)
        Me.TabPageProperty.Controls.Add(Me.Label35)
        Me.TabPageProperty.Controls.Add(Me.tbSurfaceTension)
        Me.TabPageProperty.Controls.Add(Me.Label36)
        Me.TabPageProperty.Controls.Add(Me.tbDensity)
        Me.TabPageProperty.Controls.Add(Me.Label37)
        Me.TabPageProperty.Location = New System.Drawing.Point(4, 22)
        Me.TabPageProperty.Name = "TabPageProperty"
        Me.TabPageProperty.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageProperty.Size = New System.Drawing.Size(579, 777)
        Me.TabPageProperty.TabIndex = 4
        Me.TabPageProperty.Text = "Property"
        Me.TabPageProperty.UseVisualStyleBackColor = True
        '
        'tbGAnglePhi
        '
        Me.tbGAnglePhi.Location = New System.Drawing.Point(155, 113)
        Me.tbGAnglePhi.Name = "tbGAnglePhi"
        Me.tbGAnglePhi.Size = New System.Drawing.Size(100, 20)
        Me.tbGAnglePhi.TabIndex = 114
        Me.tbGAnglePhi.Text = "0"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label35.Location = New System.Drawing.Point(107, 117)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(22, 12)
        Me.Label35.TabIndex = 113
        Me.Label35.Text = "Phi"
        '
        'tbSurfaceTension
        '
        Me.tbSurfaceTension.Location = New System.Drawing.Point(155, 61)
        Me.tbSurfaceTension.Name = "tbSurfaceTension"
        Me.tbSurfaceTension.Size = New System.Drawing.Size(100, 20)
        Me.tbSurfaceTension.TabIndex = 112
        Me.tbSurfaceTension.Text = "0.05"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label36.Location = New System.Drawing.Point(59, 65)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(99, 12)
        Me.Label36.TabIndex = 111
        Me.Label36.Text = "Surface tension"
        '
        'tbDensity
        '
        Me.tbDensity.Location = New System.Drawing.Point(155, 87)
        Me.tbDensity.Name = "tbDensity"
        Me.tbDensity.Size = New System.Drawing.Size(100, 20)
        Me.tbDensity.TabIndex = 110
        Me.tbDensity.Text = "1000"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label37.Location = New System.Drawing.Point(107, 91)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(51, 12)
        Me.Label37.TabIndex = 109
        Me.Label37.Text = "Density"
        '
        'TabPageRegular
        '
        Me.TabPageRegular.AutoScroll = True
        Me.TabPageRegular.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageRegular.Controls.Add(Me.Label3)
        Me.TabPageRegular.Controls.Add(Me.Panel1)
        Me.TabPageRegular.Controls.Add(Me.nudSideNumber)
        Me.TabPageRegular.Controls.Add(Me.Label2)
        Me.TabPageRegular.Controls.Add(Me.tbRadius)
        Me.TabPageRegular.Controls.Add(Me.btnPrevew)
        Me.TabPageRegular.Controls.Add(Me.labelHeight)
        Me.TabPageRegular.Controls.Add(Me.tbHeight)
        Me.TabPageRegular.Controls.Add(Me.Label1)
        Me.TabPageRegular.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPageRegular.Location = New System.Drawing.Point(4, 22)
        Me.TabPageRegular.Name = "TabPageRegular"
        Me.TabPageRegular.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageRegular.Size = New System.Drawing.Size(579, 777)
        Me.TabPageRegular.TabIndex = 0
        Me.TabPageRegular.Text = "Regular"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(121, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 12)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Contact Angle (degree)"
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.labBase)
        Me.Panel1.Controls.Add(Me.tbBaseCA)
        Me.Panel1.Controls.Add(Me.labTopLid)
        Me.Panel1.Controls.Add(Me.tbTopLidCA)
        Me.Panel1.Controls.Add(Me.labSide_15)
        Me.Panel1.Controls.Add(Me.tbSideCA_15)
        Me.Panel1.Controls.Add(Me.labSide_12)
        Me.Panel1.Controls.Add(Me.tbSideCA_12)
        Me.Panel1.Controls.Add(Me.labSide_11)
        Me.Panel1.Controls.Add(Me.tbSideCA_11)
        Me.Panel1.Controls.Add(Me.labSide_10)
        Me.Panel1.Controls.Add(Me.tbSideCA_10)
        Me.Panel1.Controls.Add(Me.labSide_9)
        Me.Panel1.Controls.Add(Me.tbSideCA_9)
        Me.Panel1.Controls.Add(Me.labSide_14)
        Me.Panel1.Controls.Add(Me.tbSideCA_14)
        Me.Panel1.Controls.Add(Me.labSide_13)
        Me.Panel1.Controls.Add(Me.tbSideCA_13)
        Me.Panel1.Controls.Add(Me.labSide_8)
        Me.Panel1.Controls.Add(Me.tbSideCA_8)
        Me.Panel1.Controls.Add(Me.labSide_5)
        Me.Panel1.Controls.Add(Me.tbSideCA_5)
        Me.Panel1.Controls.Add(Me.labSide_4)
        Me.Panel1.Controls.Add(Me.tbSideCA_4)
        Me.Panel1.Controls.Add(Me.labSide_3)
        Me.Panel1.Controls.Add(Me.tbSideCA_3)
        Me.Panel1.Controls.Add(Me.labSide_2)
        Me.Panel1.Controls.Add(Me.tbSideCA_2)
        Me.Panel1.Controls.Add(Me.labSide_7)
        Me.Panel1.Controls.Add(Me.tbSideCA_7)
        Me.Panel1.Controls.Add(Me.labSide_6)
        Me.Panel1.Controls.Add(Me.tbSideCA_6)
        Me.Panel1.Controls.Add(Me.labSide_1)
        Me.Panel1.Controls.Add(Me.tbSideCA_1)
        Me.Panel1.Location = New System.Drawing.Point(216, 164)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(191, 167)
        Me.Panel1.TabIndex = 17
        '
        'labBase
        '
        Me.labBase.AutoSize = True
        Me.labBase.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBase.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labBase.Location = New System.Drawing.Point(17, 37)
        Me.labBase.Name = "labBase"
        Me.labBase.Size = New System.Drawing.Size(32, 12)
        Me.labBase.TabIndex = 109
        Me.labBase.Text = "Base"
        '
        'tbBaseCA
        '
        Me.tbBaseCA.AllowDrop = True
        Me.tbBaseCA.Location = New System.Drawing.Point(58, 33)
        Me.tbBaseCA.Name = "tbBaseCA"
        Me.tbBaseCA.Size = New System.Drawing.Size(100, 20)
        Me.tbBaseCA.TabIndex = 108
        Me.tbBaseCA.Text = "0"
        Me.tbBaseCA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labTopLid
        '
        Me.labTopLid.AutoSize = True
        Me.labTopLid.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTopLid.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labTopLid.Location = New System.Drawing.Point(20, 9)
        Me.labTopLid.Name = "labTopLid"
        Me.labTopLid.Size = New System.Drawing.Size(29, 12)
        Me.labTopLid.TabIndex = 107
        Me.labTopLid.Text = "Top"
        '
        'tbTopLidCA
        '
        Me.tbTopLidCA.AllowDrop = True
        Me.tbTopLidCA.Location = New System.Drawing.Point(58, 7)
        Me.tbTopLidCA.Name = "tbTopLidCA"
        Me.tbTopLidCA.Size = New System.Drawing.Size(100, 20)
        Me.tbTopLidCA.TabIndex = 106
        Me.tbTopLidCA.Text = "0"
        Me.tbTopLidCA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_15
        '
        Me.labSide_15.AutoSize = True
        Me.labSide_15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_15.Location = New System.Drawing.Point(32, 428)
        Me.labSide_15.Name = "labSide_15"
        Me.labSide_15.Size = New System.Drawing.Size(19, 12)
        Me.labSide_15.TabIndex = 105
        Me.labSide_15.Text = "15"
        '
        'tbSideCA_15
        '
        Me.tbSideCA_15.AllowDrop = True
        Me.tbSideCA_15.Location = New System.Drawing.Point(58, 426)
        Me.tbSideCA_15.Name = "tbSideCA_15"
        Me.tbSideCA_15.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_15.TabIndex = 104
        Me.tbSideCA_15.Text = "0"
        Me.tbSideCA_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_12
        '
        Me.labSide_12.AutoSize = True
        Me.labSide_12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_12.Location = New System.Drawing.Point(32, 350)
        Me.labSide_12.Name = "labSide_12"
        Me.labSide_12.Size = New System.Drawing.Size(19, 12)
        Me.labSide_12.TabIndex = 103
        Me.labSide_12.Text = "12"
        '
        'tbSideCA_12
        '
        Me.tbSideCA_12.AllowDrop = True
        Me.tbSideCA_12.Location = New System.Drawing.Point(58, 348)
        Me.tbSideCA_12.Name = "tbSideCA_12"
        Me.tbSideCA_12.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_12.TabIndex = 102
        Me.tbSideCA_12.Text = "0"
        Me.tbSideCA_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_11
        '
        Me.labSide_11.AutoSize = True
        Me.labSide_11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_11.Location = New System.Drawing.Point(32, 324)
        Me.labSide_11.Name = "labSide_11"
        Me.labSide_11.Size = New System.Drawing.Size(19, 12)
        Me.labSide_11.TabIndex = 101
        Me.labSide_11.Text = "11"
        '
        'tbSideCA_11
        '
        Me.tbSideCA_11.AllowDrop = True
        Me.tbSideCA_11.Location = New System.Drawing.Point(58, 322)
        Me.tbSideCA_11.Name = "tbSideCA_11"
        Me.tbSideCA_11.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_11.TabIndex = 100
        Me.tbSideCA_11.Text = "0"
        Me.tbSideCA_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_10
        '
        Me.labSide_10.AutoSize = True
        Me.labSide_10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_10.Location = New System.Drawing.Point(32, 298)
        Me.labSide_10.Name = "labSide_10"
        Me.labSide_10.Size = New System.Drawing.Size(19, 12)
        Me.labSide_10.TabIndex = 99
        Me.labSide_10.Text = "10"
        '
        'tbSideCA_10
        '
        Me.tbSideCA_10.AllowDrop = True
        Me.tbSideCA_10.Location = New System.Drawing.Point(58, 296)
        Me.tbSideCA_10.Name = "tbSideCA_10"
        Me.tbSideCA_10.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_10.TabIndex = 98
        Me.tbSideCA_10.Text = "0"
        Me.tbSideCA_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_9
        '
        Me.labSide_9.AutoSize = True
        Me.labSide_9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_9.Location = New System.Drawing.Point(37, 272)
        Me.labSide_9.Name = "labSide_9"
        Me.labSide_9.Size = New System.Drawing.Size(12, 12)
        Me.labSide_9.TabIndex = 97
        Me.labSide_9.Text = "9"
        '
        'tbSideCA_9
        '
        Me.tbSideCA_9.AllowDrop = True
        Me.tbSideCA_9.Location = New System.Drawing.Point(58, 270)
        Me.tbSideCA_9.Name = "tbSideCA_9"
        Me.tbSideCA_9.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_9.TabIndex = 96
        Me.tbSideCA_9.Text = "0"
        Me.tbSideCA_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_14
        '
        Me.labSide_14.AutoSize = True
        Me.labSide_14.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_14.Location = New System.Drawing.Point(32, 402)
        Me.labSide_14.Name = "labSide_14"
        Me.labSide_14.Size = New System.Drawing.Size(19, 12)
        Me.labSide_14.TabIndex = 95
        Me.labSide_14.Text = "14"
        '
        'tbSideCA_14
        '
        Me.tbSideCA_14.AllowDrop = True
        Me.tbSideCA_14.Location = New System.Drawing.Point(58, 400)
        Me.tbSideCA_14.Name = "tbSideCA_14"
        Me.tbSideCA_14.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_14.TabIndex = 94
        Me.tbSideCA_14.Text = "0"
        Me.tbSideCA_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_13
        '
        Me.labSide_13.AutoSize = True
        Me.labSide_13.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_13.Location = New System.Drawing.Point(32, 376)
        Me.labSide_13.Name = "labSide_13"
        Me.labSide_13.Size = New System.Drawing.Size(19, 12)
        Me.labSide_13.TabIndex = 93
        Me.labSide_13.Text = "13"
        '
        'tbSideCA_13
        '
        Me.tbSideCA_13.AllowDrop = True
        Me.tbSideCA_13.Location = New System.Drawing.Point(58, 374)
        Me.tbSideCA_13.Name = "tbSideCA_13"
        Me.tbSideCA_13.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_13.TabIndex = 92
        Me.tbSideCA_13.Text = "0"
        Me.tbSideCA_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_8
        '
        Me.labSide_8.AutoSize = True
        Me.labSide_8.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_8.Location = New System.Drawing.Point(37, 246)
        Me.labSide_8.Name = "labSide_8"
        Me.labSide_8.Size = New System.Drawing.Size(12, 12)
        Me.labSide_8.TabIndex = 91
        Me.labSide_8.Text = "8"
        '
        'tbSideCA_8
        '
        Me.tbSideCA_8.AllowDrop = True
        Me.tbSideCA_8.Location = New System.Drawing.Point(58, 244)
        Me.tbSideCA_8.Name = "tbSideCA_8"
        Me.tbSideCA_8.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_8.TabIndex = 90
        Me.tbSideCA_8.Text = "0"
        Me.tbSideCA_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_5
        '
        Me.labSide_5.AutoSize = True
        Me.labSide_5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_5.Location = New System.Drawing.Point(37, 168)
        Me.labSide_5.Name = "labSide_5"
        Me.labSide_5.Size = New System.Drawing.Size(12, 12)
        Me.labSide_5.TabIndex = 89
        Me.labSide_5.Text = "5"
        '
        'tbSideCA_5
        '
        Me.tbSideCA_5.AllowDrop = True
        Me.tbSideCA_5.Location = New System.Drawing.Point(58, 166)
        Me.tbSideCA_5.Name = "tbSideCA_5"
        Me.tbSideCA_5.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_5.TabIndex = 88
        Me.tbSideCA_5.Text = "0"
        Me.tbSideCA_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_4
        '
        Me.labSide_4.AutoSize = True
        Me.labSide_4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_4.Location = New System.Drawing.Point(37, 142)
        Me.labSide_4.Name = "labSide_4"
        Me.labSide_4.Size = New System.Drawing.Size(12, 12)
        Me.labSide_4.TabIndex = 87
        Me.labSide_4.Text = "4"
        '
        'tbSideCA_4
        '
        Me.tbSideCA_4.AllowDrop = True
        Me.tbSideCA_4.Location = New System.Drawing.Point(58, 140)
        Me.tbSideCA_4.Name = "tbSideCA_4"
        Me.tbSideCA_4.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_4.TabIndex = 86
        Me.tbSideCA_4.Text = "0"
        Me.tbSideCA_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_3
        '
        Me.labSide_3.AutoSize = True
        Me.labSide_3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_3.Location = New System.Drawing.Point(37, 116)
        Me.labSide_3.Name = "labSide_3"
        Me.labSide_3.Size = New System.Drawing.Size(12, 12)
        Me.labSide_3.TabIndex = 85
        Me.labSide_3.Text = "3"
        '
        'tbSideCA_3
        '
        Me.tbSideCA_3.AllowDrop = True
        Me.tbSideCA_3.Location = New System.Drawing.Point(58, 114)
        Me.tbSideCA_3.Name = "tbSideCA_3"
        Me.tbSideCA_3.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_3.TabIndex = 84
        Me.tbSideCA_3.Text = "0"
        Me.tbSideCA_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_2
        '
        Me.labSide_2.AutoSize = True
        Me.labSide_2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_2.Location = New System.Drawing.Point(37, 90)
        Me.labSide_2.Name = "labSide_2"
        Me.labSide_2.Size = New System.Drawing.Size(12, 12)
        Me.labSide_2.TabIndex = 83
        Me.labSide_2.Text = "2"
        '
        'tbSideCA_2
        '
        Me.tbSideCA_2.AllowDrop = True
        Me.tbSideCA_2.Location = New System.Drawing.Point(58, 88)
        Me.tbSideCA_2.Name = "tbSideCA_2"
        Me.tbSideCA_2.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_2.TabIndex = 82
        Me.tbSideCA_2.Text = "0"
        Me.tbSideCA_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_7
        '
        Me.labSide_7.AutoSize = True
        Me.labSide_7.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_7.Location = New System.Drawing.Point(37, 220)
        Me.labSide_7.Name = "labSide_7"
        Me.labSide_7.Size = New System.Drawing.Size(12, 12)
        Me.labSide_7.TabIndex = 81
        Me.labSide_7.Text = "7"
        '
        'tbSideCA_7
        '
        Me.tbSideCA_7.AllowDrop = True
        Me.tbSideCA_7.Location = New System.Drawing.Point(58, 218)
        Me.tbSideCA_7.Name = "tbSideCA_7"
        Me.tbSideCA_7.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_7.TabIndex = 80
        Me.tbSideCA_7.Text = "0"
        Me.tbSideCA_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_6
        '
        Me.labSide_6.AutoSize = True
        Me.labSide_6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_6.Location = New System.Drawing.Point(37, 194)
        Me.labSide_6.Name = "labSide_6"
        Me.labSide_6.Size = New System.Drawing.Size(12, 12)
        Me.labSide_6.TabIndex = 79
        Me.labSide_6.Text = "6"
        '
        'tbSideCA_6
        '
        Me.tbSideCA_6.AllowDrop = True
        Me.tbSideCA_6.Location = New System.Drawing.Point(58, 192)
        Me.tbSideCA_6.Name = "tbSideCA_6"
        Me.tbSideCA_6.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_6.TabIndex = 78
        Me.tbSideCA_6.Text = "0"
        Me.tbSideCA_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labSide_1
        '
        Me.labSide_1.AutoSize = True
        Me.labSide_1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSide_1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSide_1.Location = New System.Drawing.Point(8, 64)
        Me.labSide_1.Name = "labSide_1"
        Me.labSide_1.Size = New System.Drawing.Size(40, 12)
        Me.labSide_1.TabIndex = 77
        Me.labSide_1.Text = "Wall 1"
        '
        'tbSideCA_1
        '
        Me.tbSideCA_1.AllowDrop = True
        Me.tbSideCA_1.Location = New System.Drawing.Point(58, 62)
        Me.tbSideCA_1.Name = "tbSideCA_1"
        Me.tbSideCA_1.Size = New System.Drawing.Size(100, 20)
        Me.tbSideCA_1.TabIndex = 76
        Me.tbSideCA_1.Text = "0"
        Me.tbSideCA_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudSideNumber
        '
        Me.nudSideNumber.Location = New System.Drawing.Point(278, 42)
        Me.nudSideNumber.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudSideNumber.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudSideNumber.Name = "nudSideNumber"
        Me.nudSideNumber.Size = New System.Drawing.Size(46, 20)
        Me.nudSideNumber.TabIndex = 16
        Me.nudSideNumber.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(104, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 12)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Radius of the circumcircle"
        '
        'tbRadius
        '
        Me.tbRadius.Location = New System.Drawing.Point(278, 74)
        Me.tbRadius.Name = "tbRadius"
        Me.tbRadius.Size = New System.Drawing.Size(100, 20)
        Me.tbRadius.TabIndex = 13
        Me.tbRadius.Text = "1"
        '
        'btnPrevew
        '
        Me.btnPrevew.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPrevew.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrevew.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPrevew.Location = New System.Drawing.Point(335, 350)
        Me.btnPrevew.Name = "btnPrevew"
        Me.btnPrevew.Size = New System.Drawing.Size(68, 20)
        Me.btnPrevew.TabIndex = 12
        Me.btnPrevew.Text = "Preview"
        Me.btnPrevew.UseVisualStyleBackColor = False
        '
        'labelHeight
        '
        Me.labelHeight.AutoSize = True
        Me.labelHeight.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelHeight.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labelHeight.Location = New System.Drawing.Point(218, 108)
        Me.labelHeight.Name = "labelHeight"
        Me.labelHeight.Size = New System.Drawing.Size(46, 12)
        Me.labelHeight.TabIndex = 3
        Me.labelHeight.Text = "Height"
        '
        'tbHeight
        '
        Me.tbHeight.Location = New System.Drawing.Point(278, 106)
        Me.tbHeight.Name = "tbHeight"
        Me.tbHeight.Size = New System.Drawing.Size(100, 20)
        Me.tbHeight.TabIndex = 2
        Me.tbHeight.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(2, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(269, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Number of sides of polygonal cross section"
        '
        'TabPageIrregular
        '
        Me.TabPageIrregular.AutoScroll = True
        Me.TabPageIrregular.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageIrregular.Controls.Add(Me.lblBoundaryOrientation)
        Me.TabPageIrregular.Controls.Add(Me.tbIRBaseArea)
        Me.TabPageIrregular.Controls.Add(Me.Label13)
        Me.TabPageIrregular.Controls.Add(Me.btnIRPrevew)
        Me.TabPageIrregular.Controls.Add(Me.Panel3)
        Me.TabPageIrregular.Controls.Add(Me.Label10)
        Me.TabPageIrregular.Controls.Add(Me.tbIRHeight)
        Me.TabPageIrregular.Controls.Add(Me.Label9)
        Me.TabPageIrregular.Controls.Add(Me.Label8)
        Me.TabPageIrregular.Controls.Add(Me.Label7)
        Me.TabPageIrregular.Controls.Add(Me.Panel2)
        Me.TabPageIrregular.Controls.Add(Me.nudIRSideNumber)
        Me.TabPageIrregular.Controls.Add(Me.Label4)
        Me.TabPageIrregular.Location = New System.Drawing.Point(4, 22)
        Me.TabPageIrregular.Name = "TabPageIrregular"
        Me.TabPageIrregular.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageIrregular.Size = New System.Drawing.Size(579, 777)
        Me.TabPageIrregular.TabIndex = 1
        Me.TabPageIrregular.Text = "Irregular"
        '
        'lblBoundaryOrientation
        '
        Me.lblBoundaryOrientation.AutoSize = True
        Me.lblBoundaryOrientation.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBoundaryOrientation.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblBoundaryOrientation.Location = New System.Drawing.Point(408, 96)
        Me.lblBoundaryOrientation.Name = "lblBoundaryOrientation"
        Me.lblBoundaryOrientation.Size = New System.Drawing.Size(143, 135)
        Me.lblBoundaryOrientation.TabIndex = 87
        Me.lblBoundaryOrientation.Text = "Add vertices in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "consistent" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "counterclockwise " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "orientation around " & Global.Microsoft.VisualBasic.ChrW(13) & _
            Global.Microsoft.VisualBasic.ChrW(10) & "boundary curve. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The bounded region" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "should encompass" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the origin but not" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "use it as a vertex."
        '
        'tbIRBaseArea
        '
        Me.tbIRBaseArea.Location = New System.Drawing.Point(268, 249)
        Me.tbIRBaseArea.Name = "tbIRBaseArea"
        Me.tbIRBaseArea.Size = New System.Drawing.Size(100, 20)
        Me.tbIRBaseArea.TabIndex = 86
        Me.tbIRBaseArea.Text = "0.000072"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label13.Location = New System.Drawing.Point(203, 255)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 12)
        Me.Label13.TabIndex = 85
        Me.Label13.Text = "Base area"
        '
        'btnIRPrevew
        '
        Me.btnIRPrevew.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnIRPrevew.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIRPrevew.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnIRPrevew.Location = New System.Drawing.Point(320, 537)
        Me.btnIRPrevew.Name = "btnIRPrevew"
        Me.btnIRPrevew.Size = New System.Drawing.Size(68, 20)
        Me.btnIRPrevew.TabIndex = 84
        Me.btnIRPrevew.Text = "Preview"
        Me.btnIRPrevew.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.tbIRBaseCA)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.tbIRTopLidCA)
        Me.Panel3.Controls.Add(Me.labIRSide_15)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_15)
        Me.Panel3.Controls.Add(Me.labIRSide_12)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_12)
        Me.Panel3.Controls.Add(Me.labIRSide_11)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_11)
        Me.Panel3.Controls.Add(Me.labIRSide_10)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_10)
        Me.Panel3.Controls.Add(Me.labIRSide_09)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_09)
        Me.Panel3.Controls.Add(Me.labIRSide_14)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_14)
        Me.Panel3.Controls.Add(Me.labIRSide_13)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_13)
        Me.Panel3.Controls.Add(Me.labIRSide_08)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_08)
        Me.Panel3.Controls.Add(Me.labIRSide_05)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_05)
        Me.Panel3.Controls.Add(Me.labIRSide_04)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_04)
        Me.Panel3.Controls.Add(Me.labIRSide_03)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_03)
        Me.Panel3.Controls.Add(Me.labIRSide_02)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_02)
        Me.Panel3.Controls.Add(Me.labIRSide_07)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_07)
        Me.Panel3.Controls.Add(Me.labIRSide_06)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_06)
        Me.Panel3.Controls.Add(Me.labIRSide_01)
        Me.Panel3.Controls.Add(Me.tbIRSideCA_01)
        Me.Panel3.Location = New System.Drawing.Point(205, 343)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(191, 167)
        Me.Panel3.TabIndex = 83
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(17, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(32, 12)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "Base"
        '
        'tbIRBaseCA
        '
        Me.tbIRBaseCA.AllowDrop = True
        Me.tbIRBaseCA.Location = New System.Drawing.Point(58, 33)
        Me.tbIRBaseCA.Name = "tbIRBaseCA"
        Me.tbIRBaseCA.Size = New System.Drawing.Size(100, 20)
        Me.tbIRBaseCA.TabIndex = 108
        Me.tbIRBaseCA.Text = "30"
        Me.tbIRBaseCA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label12.Location = New System.Drawing.Point(20, 9)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 12)
        Me.Label12.TabIndex = 107
        Me.Label12.Text = "Top"
        '
        'tbIRTopLidCA
        '
        Me.tbIRTopLidCA.AllowDrop = True
        Me.tbIRTopLidCA.Location = New System.Drawing.Point(58, 7)
        Me.tbIRTopLidCA.Name = "tbIRTopLidCA"
        Me.tbIRTopLidCA.Size = New System.Drawing.Size(100, 20)
        Me.tbIRTopLidCA.TabIndex = 106
        Me.tbIRTopLidCA.Text = "30"
        Me.tbIRTopLidCA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_15
        '
        Me.labIRSide_15.AutoSize = True
        Me.labIRSide_15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_15.Location = New System.Drawing.Point(32, 428)
        Me.labIRSide_15.Name = "labIRSide_15"
        Me.labIRSide_15.Size = New System.Drawing.Size(19, 12)
        Me.labIRSide_15.TabIndex = 105
        Me.labIRSide_15.Text = "15"
        '
        'tbIRSideCA_15
        '
        Me.tbIRSideCA_15.AllowDrop = True
        Me.tbIRSideCA_15.Location = New System.Drawing.Point(58, 426)
        Me.tbIRSideCA_15.Name = "tbIRSideCA_15"
        Me.tbIRSideCA_15.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_15.TabIndex = 104
        Me.tbIRSideCA_15.Text = "0"
        Me.tbIRSideCA_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_12
        '
        Me.labIRSide_12.AutoSize = True
        Me.labIRSide_12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_12.Location = New System.Drawing.Point(32, 350)
        Me.labIRSide_12.Name = "labIRSide_12"
        Me.labIRSide_12.Size = New System.Drawing.Size(19, 12)
        Me.labIRSide_12.TabIndex = 103
        Me.labIRSide_12.Text = "12"
        '
        'tbIRSideCA_12
        '
        Me.tbIRSideCA_12.AllowDrop = True
        Me.tbIRSideCA_12.Location = New System.Drawing.Point(58, 348)
        Me.tbIRSideCA_12.Name = "tbIRSideCA_12"
        Me.tbIRSideCA_12.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_12.TabIndex = 102
        Me.tbIRSideCA_12.Text = "0"
        Me.tbIRSideCA_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_11
        '
        Me.labIRSide_11.AutoSize = True
        Me.labIRSide_11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_11.Location = New System.Drawing.Point(32, 324)
        Me.labIRSide_11.Name = "labIRSide_11"
        Me.labIRSide_11.Size = New System.Drawing.Size(19, 12)
        Me.labIRSide_11.TabIndex = 101
        Me.labIRSide_11.Text = "11"
        '
        'tbIRSideCA_11
        '
        Me.tbIRSideCA_11.AllowDrop = True
        Me.tbIRSideCA_11.Location = New System.Drawing.Point(58, 322)
        Me.tbIRSideCA_11.Name = "tbIRSideCA_11"
        Me.tbIRSideCA_11.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_11.TabIndex = 100
        Me.tbIRSideCA_11.Text = "0"
        Me.tbIRSideCA_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_10
        '
        Me.labIRSide_10.AutoSize = True
        Me.labIRSide_10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_10.Location = New System.Drawing.Point(32, 298)
        Me.labIRSide_10.Name = "labIRSide_10"
        Me.labIRSide_10.Size = New System.Drawing.Size(19, 12)
        Me.labIRSide_10.TabIndex = 99
        Me.labIRSide_10.Text = "10"
        '
        'tbIRSideCA_10
        '
        Me.tbIRSideCA_10.AllowDrop = True
        Me.tbIRSideCA_10.Location = New System.Drawing.Point(58, 296)
        Me.tbIRSideCA_10.Name = "tbIRSideCA_10"
        Me.tbIRSideCA_10.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_10.TabIndex = 98
        Me.tbIRSideCA_10.Text = "0"
        Me.tbIRSideCA_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_09
        '
        Me.labIRSide_09.AutoSize = True
        Me.labIRSide_09.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_09.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_09.Location = New System.Drawing.Point(37, 272)
        Me.labIRSide_09.Name = "labIRSide_09"
        Me.labIRSide_09.Size = New System.Drawing.Size(12, 12)
        Me.labIRSide_09.TabIndex = 97
        Me.labIRSide_09.Text = "9"
        '
        'tbIRSideCA_09
        '
        Me.tbIRSideCA_09.AllowDrop = True
        Me.tbIRSideCA_09.Location = New System.Drawing.Point(58, 270)
        Me.tbIRSideCA_09.Name = "tbIRSideCA_09"
        Me.tbIRSideCA_09.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_09.TabIndex = 96
        Me.tbIRSideCA_09.Text = "0"
        Me.tbIRSideCA_09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_14
        '
        Me.labIRSide_14.AutoSize = True
        Me.labIRSide_14.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_14.Location = New System.Drawing.Point(32, 402)
        Me.labIRSide_14.Name = "labIRSide_14"
        Me.labIRSide_14.Size = New System.Drawing.Size(19, 12)
        Me.labIRSide_14.TabIndex = 95
        Me.labIRSide_14.Text = "14"
        '
        'tbIRSideCA_14
        '
        Me.tbIRSideCA_14.AllowDrop = True
        Me.tbIRSideCA_14.Location = New System.Drawing.Point(58, 400)
        Me.tbIRSideCA_14.Name = "tbIRSideCA_14"
        Me.tbIRSideCA_14.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_14.TabIndex = 94
        Me.tbIRSideCA_14.Text = "0"
        Me.tbIRSideCA_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_13
        '
        Me.labIRSide_13.AutoSize = True
        Me.labIRSide_13.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_13.Location = New System.Drawing.Point(32, 376)
        Me.labIRSide_13.Name = "labIRSide_13"
        Me.labIRSide_13.Size = New System.Drawing.Size(19, 12)
        Me.labIRSide_13.TabIndex = 93
        Me.labIRSide_13.Text = "13"
        '
        'tbIRSideCA_13
        '
        Me.tbIRSideCA_13.AllowDrop = True
        Me.tbIRSideCA_13.Location = New System.Drawing.Point(58, 374)
        Me.tbIRSideCA_13.Name = "tbIRSideCA_13"
        Me.tbIRSideCA_13.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_13.TabIndex = 92
        Me.tbIRSideCA_13.Text = "0"
        Me.tbIRSideCA_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_08
        '
        Me.labIRSide_08.AutoSize = True
        Me.labIRSide_08.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_08.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_08.Location = New System.Drawing.Point(37, 246)
        Me.labIRSide_08.Name = "labIRSide_08"
        Me.labIRSide_08.Size = New System.Drawing.Size(12, 12)
        Me.labIRSide_08.TabIndex = 91
        Me.labIRSide_08.Text = "8"
        '
        'tbIRSideCA_08
        '
        Me.tbIRSideCA_08.AllowDrop = True
        Me.tbIRSideCA_08.Location = New System.Drawing.Point(58, 244)
        Me.tbIRSideCA_08.Name = "tbIRSideCA_08"
        Me.tbIRSideCA_08.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_08.TabIndex = 90
        Me.tbIRSideCA_08.Text = "0"
        Me.tbIRSideCA_08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_05
        '
        Me.labIRSide_05.AutoSize = True
        Me.labIRSide_05.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_05.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_05.Location = New System.Drawing.Point(37, 168)
        Me.labIRSide_05.Name = "labIRSide_05"
        Me.labIRSide_05.Size = New System.Drawing.Size(12, 12)
        Me.labIRSide_05.TabIndex = 89
        Me.labIRSide_05.Text = "5"
        '
        'tbIRSideCA_05
        '
        Me.tbIRSideCA_05.AllowDrop = True
        Me.tbIRSideCA_05.Location = New System.Drawing.Point(58, 166)
        Me.tbIRSideCA_05.Name = "tbIRSideCA_05"
        Me.tbIRSideCA_05.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_05.TabIndex = 88
        Me.tbIRSideCA_05.Text = "0"
        Me.tbIRSideCA_05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_04
        '
        Me.labIRSide_04.AutoSize = True
        Me.labIRSide_04.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_04.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_04.Location = New System.Drawing.Point(37, 142)
        Me.labIRSide_04.Name = "labIRSide_04"
        Me.labIRSide_04.Size = New System.Drawing.Size(12, 12)
        Me.labIRSide_04.TabIndex = 87
        Me.labIRSide_04.Text = "4"
        '
        'tbIRSideCA_04
        '
        Me.tbIRSideCA_04.AllowDrop = True
        Me.tbIRSideCA_04.Location = New System.Drawing.Point(58, 140)
        Me.tbIRSideCA_04.Name = "tbIRSideCA_04"
        Me.tbIRSideCA_04.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_04.TabIndex = 86
        Me.tbIRSideCA_04.Text = "30"
        Me.tbIRSideCA_04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_03
        '
        Me.labIRSide_03.AutoSize = True
        Me.labIRSide_03.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_03.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_03.Location = New System.Drawing.Point(37, 116)
        Me.labIRSide_03.Name = "labIRSide_03"
        Me.labIRSide_03.Size = New System.Drawing.Size(12, 12)
        Me.labIRSide_03.TabIndex = 85
        Me.labIRSide_03.Text = "3"
        '
        'tbIRSideCA_03
        '
        Me.tbIRSideCA_03.AllowDrop = True
        Me.tbIRSideCA_03.Location = New System.Drawing.Point(58, 114)
        Me.tbIRSideCA_03.Name = "tbIRSideCA_03"
        Me.tbIRSideCA_03.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_03.TabIndex = 84
        Me.tbIRSideCA_03.Text = "30"
        Me.tbIRSideCA_03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_02
        '
        Me.labIRSide_02.AutoSize = True
        Me.labIRSide_02.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_02.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_02.Location = New System.Drawing.Point(37, 90)
        Me.labIRSide_02.Name = "labIRSide_02"
        Me.labIRSide_02.Size = New System.Drawing.Size(12, 12)
        Me.labIRSide_02.TabIndex = 83
        Me.labIRSide_02.Text = "2"
        '
        'tbIRSideCA_02
        '
        Me.tbIRSideCA_02.AllowDrop = True
        Me.tbIRSideCA_02.Location = New System.Drawing.Point(58, 88)
        Me.tbIRSideCA_02.Name = "tbIRSideCA_02"
        Me.tbIRSideCA_02.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_02.TabIndex = 82
        Me.tbIRSideCA_02.Text = "30"
        Me.tbIRSideCA_02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_07
        '
        Me.labIRSide_07.AutoSize = True
        Me.labIRSide_07.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_07.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_07.Location = New System.Drawing.Point(37, 220)
        Me.labIRSide_07.Name = "labIRSide_07"
        Me.labIRSide_07.Size = New System.Drawing.Size(12, 12)
        Me.labIRSide_07.TabIndex = 81
        Me.labIRSide_07.Text = "7"
        '
        'tbIRSideCA_07
        '
        Me.tbIRSideCA_07.AllowDrop = True
        Me.tbIRSideCA_07.Location = New System.Drawing.Point(58, 218)
        Me.tbIRSideCA_07.Name = "tbIRSideCA_07"
        Me.tbIRSideCA_07.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_07.TabIndex = 80
        Me.tbIRSideCA_07.Text = "0"
        Me.tbIRSideCA_07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_06
        '
        Me.labIRSide_06.AutoSize = True
        Me.labIRSide_06.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_06.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_06.Location = New System.Drawing.Point(37, 194)
        Me.labIRSide_06.Name = "labIRSide_06"
        Me.labIRSide_06.Size = New System.Drawing.Size(12, 12)
        Me.labIRSide_06.TabIndex = 79
        Me.labIRSide_06.Text = "6"
        '
        'tbIRSideCA_06
        '
        Me.tbIRSideCA_06.AllowDrop = True
        Me.tbIRSideCA_06.Location = New System.Drawing.Point(58, 192)
        Me.tbIRSideCA_06.Name = "tbIRSideCA_06"
        Me.tbIRSideCA_06.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_06.TabIndex = 78
        Me.tbIRSideCA_06.Text = "0"
        Me.tbIRSideCA_06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRSide_01
        '
        Me.labIRSide_01.AutoSize = True
        Me.labIRSide_01.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRSide_01.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRSide_01.Location = New System.Drawing.Point(8, 64)
        Me.labIRSide_01.Name = "labIRSide_01"
        Me.labIRSide_01.Size = New System.Drawing.Size(40, 12)
        Me.labIRSide_01.TabIndex = 77
        Me.labIRSide_01.Text = "Wall 1"
        '
        'tbIRSideCA_01
        '
        Me.tbIRSideCA_01.AllowDrop = True
        Me.tbIRSideCA_01.Location = New System.Drawing.Point(58, 62)
        Me.tbIRSideCA_01.Name = "tbIRSideCA_01"
        Me.tbIRSideCA_01.Size = New System.Drawing.Size(100, 20)
        Me.tbIRSideCA_01.TabIndex = 76
        Me.tbIRSideCA_01.Text = "30"
        Me.tbIRSideCA_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label10.Location = New System.Drawing.Point(121, 314)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(146, 12)
        Me.Label10.TabIndex = 82
        Me.Label10.Text = "Contact Angle (degree)"
        '
        'tbIRHeight
        '
        Me.tbIRHeight.Location = New System.Drawing.Point(268, 281)
        Me.tbIRHeight.Name = "tbIRHeight"
        Me.tbIRHeight.Size = New System.Drawing.Size(100, 20)
        Me.tbIRHeight.TabIndex = 81
        Me.tbIRHeight.Text = "0.01"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label9.Location = New System.Drawing.Point(218, 285)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 12)
        Me.Label9.TabIndex = 80
        Me.Label9.Text = "Height"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label8.Location = New System.Drawing.Point(313, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 15)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "Y"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label7.Location = New System.Drawing.Point(203, 86)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 15)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = "X"
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.tbIRy15)
        Me.Panel2.Controls.Add(Me.tbIRy12)
        Me.Panel2.Controls.Add(Me.tbIRy11)
        Me.Panel2.Controls.Add(Me.tbIRy10)
        Me.Panel2.Controls.Add(Me.tbIRy09)
        Me.Panel2.Controls.Add(Me.tbIRy14)
        Me.Panel2.Controls.Add(Me.tbIRy13)
        Me.Panel2.Controls.Add(Me.tbIRy08)
        Me.Panel2.Controls.Add(Me.tbIRy05)
        Me.Panel2.Controls.Add(Me.tbIRy04)
        Me.Panel2.Controls.Add(Me.tbIRy03)
        Me.Panel2.Controls.Add(Me.tbIRy02)
        Me.Panel2.Controls.Add(Me.tbIRy07)
        Me.Panel2.Controls.Add(Me.tbIRy06)
        Me.Panel2.Controls.Add(Me.tbIRy01)
        Me.Panel2.Controls.Add(Me.labIRVer_15)
        Me.Panel2.Controls.Add(Me.tbIRx15)
        Me.Panel2.Controls.Add(Me.labIRVer_12)
        Me.Panel2.Controls.Add(Me.tbIRx12)
        Me.Panel2.Controls.Add(Me.labIRVer_11)
        Me.Panel2.Controls.Add(Me.tbIRx11)
        Me.Panel2.Controls.Add(Me.labIRVer_10)
        Me.Panel2.Controls.Add(Me.tbIRx10)
        Me.Panel2.Controls.Add(Me.labIRVer_09)
        Me.Panel2.Controls.Add(Me.tbIRx09)
        Me.Panel2.Controls.Add(Me.labIRVer_14)
        Me.Panel2.Controls.Add(Me.tbIRx14)
        Me.Panel2.Controls.Add(Me.labIRVer_13)
        Me.Panel2.Controls.Add(Me.tbIRx13)
        Me.Panel2.Controls.Add(Me.labIRVer_08)
        Me.Panel2.Controls.Add(Me.tbIRx08)
        Me.Panel2.Controls.Add(Me.labIRVer_05)
        Me.Panel2.Controls.Add(Me.tbIRx05)
        Me.Panel2.Controls.Add(Me.labIRVer_04)
        Me.Panel2.Controls.Add(Me.tbIRx04)
        Me.Panel2.Controls.Add(Me.labIRVer_03)
        Me.Panel2.Controls.Add(Me.tbIRx03)
        Me.Panel2.Controls.Add(Me.labIRVer_02)
        Me.Panel2.Controls.Add(Me.tbIRx02)
        Me.Panel2.Controls.Add(Me.labIRVer_07)
        Me.Panel2.Controls.Add(Me.tbIRx07)
        Me.Panel2.Controls.Add(Me.labIRVer_06)
        Me.Panel2.Controls.Add(Me.tbIRx06)
        Me.Panel2.Controls.Add(Me.labIRVer_01)
        Me.Panel2.Controls.Add(Me.tbIRx01)
        Me.Panel2.Location = New System.Drawing.Point(90, 107)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(306, 119)
        Me.Panel2.TabIndex = 18
        '
        'tbIRy15
        '
        Me.tbIRy15.AllowDrop = True
        Me.tbIRy15.Location = New System.Drawing.Point(174, 376)
        Me.tbIRy15.Name = "tbIRy15"
        Me.tbIRy15.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy15.TabIndex = 120
        Me.tbIRy15.Text = "0"
        Me.tbIRy15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy12
        '
        Me.tbIRy12.AllowDrop = True
        Me.tbIRy12.Location = New System.Drawing.Point(174, 298)
        Me.tbIRy12.Name = "tbIRy12"
        Me.tbIRy12.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy12.TabIndex = 119
        Me.tbIRy12.Text = "0"
        Me.tbIRy12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy11
        '
        Me.tbIRy11.AllowDrop = True
        Me.tbIRy11.Location = New System.Drawing.Point(174, 272)
        Me.tbIRy11.Name = "tbIRy11"
        Me.tbIRy11.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy11.TabIndex = 118
        Me.tbIRy11.Text = "0"
        Me.tbIRy11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy10
        '
        Me.tbIRy10.AllowDrop = True
        Me.tbIRy10.Location = New System.Drawing.Point(174, 246)
        Me.tbIRy10.Name = "tbIRy10"
        Me.tbIRy10.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy10.TabIndex = 117
        Me.tbIRy10.Text = "0"
        Me.tbIRy10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy09
        '
        Me.tbIRy09.AllowDrop = True
        Me.tbIRy09.Location = New System.Drawing.Point(174, 220)
        Me.tbIRy09.Name = "tbIRy09"
        Me.tbIRy09.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy09.TabIndex = 116
        Me.tbIRy09.Text = "0"
        Me.tbIRy09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy14
        '
        Me.tbIRy14.AllowDrop = True
        Me.tbIRy14.Location = New System.Drawing.Point(174, 350)
        Me.tbIRy14.Name = "tbIRy14"
        Me.tbIRy14.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy14.TabIndex = 115
        Me.tbIRy14.Text = "0"
        Me.tbIRy14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy13
        '
        Me.tbIRy13.AllowDrop = True
        Me.tbIRy13.Location = New System.Drawing.Point(174, 324)
        Me.tbIRy13.Name = "tbIRy13"
        Me.tbIRy13.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy13.TabIndex = 114
        Me.tbIRy13.Text = "0"
        Me.tbIRy13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy08
        '
        Me.tbIRy08.AllowDrop = True
        Me.tbIRy08.Location = New System.Drawing.Point(174, 194)
        Me.tbIRy08.Name = "tbIRy08"
        Me.tbIRy08.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy08.TabIndex = 113
        Me.tbIRy08.Text = "0"
        Me.tbIRy08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy05
        '
        Me.tbIRy05.AllowDrop = True
        Me.tbIRy05.Location = New System.Drawing.Point(174, 116)
        Me.tbIRy05.Name = "tbIRy05"
        Me.tbIRy05.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy05.TabIndex = 112
        Me.tbIRy05.Text = "0"
        Me.tbIRy05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy04
        '
        Me.tbIRy04.AllowDrop = True
        Me.tbIRy04.Location = New System.Drawing.Point(174, 90)
        Me.tbIRy04.Name = "tbIRy04"
        Me.tbIRy04.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy04.TabIndex = 111
        Me.tbIRy04.Text = "0.0015"
        Me.tbIRy04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy03
        '
        Me.tbIRy03.AllowDrop = True
        Me.tbIRy03.Location = New System.Drawing.Point(174, 64)
        Me.tbIRy03.Name = "tbIRy03"
        Me.tbIRy03.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy03.TabIndex = 110
        Me.tbIRy03.Text = "-0.0015"
        Me.tbIRy03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy02
        '
        Me.tbIRy02.AllowDrop = True
        Me.tbIRy02.Location = New System.Drawing.Point(174, 38)
        Me.tbIRy02.Name = "tbIRy02"
        Me.tbIRy02.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy02.TabIndex = 109
        Me.tbIRy02.Text = "-0.0015"
        Me.tbIRy02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy07
        '
        Me.tbIRy07.AllowDrop = True
        Me.tbIRy07.Location = New System.Drawing.Point(174, 168)
        Me.tbIRy07.Name = "tbIRy07"
        Me.tbIRy07.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy07.TabIndex = 108
        Me.tbIRy07.Text = "0"
        Me.tbIRy07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy06
        '
        Me.tbIRy06.AllowDrop = True
        Me.tbIRy06.Location = New System.Drawing.Point(174, 142)
        Me.tbIRy06.Name = "tbIRy06"
        Me.tbIRy06.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy06.TabIndex = 107
        Me.tbIRy06.Text = "0"
        Me.tbIRy06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbIRy01
        '
        Me.tbIRy01.AllowDrop = True
        Me.tbIRy01.Location = New System.Drawing.Point(174, 12)
        Me.tbIRy01.Name = "tbIRy01"
        Me.tbIRy01.Size = New System.Drawing.Size(100, 20)
        Me.tbIRy01.TabIndex = 106
        Me.tbIRy01.Text = "0.0015"
        Me.tbIRy01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_15
        '
        Me.labIRVer_15.AutoSize = True
        Me.labIRVer_15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_15.Location = New System.Drawing.Point(42, 378)
        Me.labIRVer_15.Name = "labIRVer_15"
        Me.labIRVer_15.Size = New System.Drawing.Size(19, 12)
        Me.labIRVer_15.TabIndex = 105
        Me.labIRVer_15.Text = "15"
        '
        'tbIRx15
        '
        Me.tbIRx15.AllowDrop = True
        Me.tbIRx15.Location = New System.Drawing.Point(68, 376)
        Me.tbIRx15.Name = "tbIRx15"
        Me.tbIRx15.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx15.TabIndex = 104
        Me.tbIRx15.Text = "0"
        Me.tbIRx15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_12
        '
        Me.labIRVer_12.AutoSize = True
        Me.labIRVer_12.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_12.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_12.Location = New System.Drawing.Point(42, 300)
        Me.labIRVer_12.Name = "labIRVer_12"
        Me.labIRVer_12.Size = New System.Drawing.Size(19, 12)
        Me.labIRVer_12.TabIndex = 103
        Me.labIRVer_12.Text = "12"
        '
        'tbIRx12
        '
        Me.tbIRx12.AllowDrop = True
        Me.tbIRx12.Location = New System.Drawing.Point(68, 298)
        Me.tbIRx12.Name = "tbIRx12"
        Me.tbIRx12.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx12.TabIndex = 102
        Me.tbIRx12.Text = "0"
        Me.tbIRx12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_11
        '
        Me.labIRVer_11.AutoSize = True
        Me.labIRVer_11.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_11.Location = New System.Drawing.Point(42, 274)
        Me.labIRVer_11.Name = "labIRVer_11"
        Me.labIRVer_11.Size = New System.Drawing.Size(19, 12)
        Me.labIRVer_11.TabIndex = 101
        Me.labIRVer_11.Text = "11"
        '
        'tbIRx11
        '
        Me.tbIRx11.AllowDrop = True
        Me.tbIRx11.Location = New System.Drawing.Point(68, 272)
        Me.tbIRx11.Name = "tbIRx11"
        Me.tbIRx11.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx11.TabIndex = 100
        Me.tbIRx11.Text = "0"
        Me.tbIRx11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_10
        '
        Me.labIRVer_10.AutoSize = True
        Me.labIRVer_10.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_10.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_10.Location = New System.Drawing.Point(42, 248)
        Me.labIRVer_10.Name = "labIRVer_10"
        Me.labIRVer_10.Size = New System.Drawing.Size(19, 12)
        Me.labIRVer_10.TabIndex = 99
        Me.labIRVer_10.Text = "10"
        '
        'tbIRx10
        '
        Me.tbIRx10.AllowDrop = True
        Me.tbIRx10.Location = New System.Drawing.Point(68, 246)
        Me.tbIRx10.Name = "tbIRx10"
        Me.tbIRx10.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx10.TabIndex = 98
        Me.tbIRx10.Text = "0"
        Me.tbIRx10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_09
        '
        Me.labIRVer_09.AutoSize = True
        Me.labIRVer_09.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_09.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_09.Location = New System.Drawing.Point(47, 222)
        Me.labIRVer_09.Name = "labIRVer_09"
        Me.labIRVer_09.Size = New System.Drawing.Size(12, 12)
        Me.labIRVer_09.TabIndex = 97
        Me.labIRVer_09.Text = "9"
        '
        'tbIRx09
        '
        Me.tbIRx09.AllowDrop = True
        Me.tbIRx09.Location = New System.Drawing.Point(68, 220)
        Me.tbIRx09.Name = "tbIRx09"
        Me.tbIRx09.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx09.TabIndex = 96
        Me.tbIRx09.Text = "0"
        Me.tbIRx09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_14
        '
        Me.labIRVer_14.AutoSize = True
        Me.labIRVer_14.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_14.Location = New System.Drawing.Point(42, 352)
        Me.labIRVer_14.Name = "labIRVer_14"
        Me.labIRVer_14.Size = New System.Drawing.Size(19, 12)
        Me.labIRVer_14.TabIndex = 95
        Me.labIRVer_14.Text = "14"
        '
        'tbIRx14
        '
        Me.tbIRx14.AllowDrop = True
        Me.tbIRx14.Location = New System.Drawing.Point(68, 350)
        Me.tbIRx14.Name = "tbIRx14"
        Me.tbIRx14.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx14.TabIndex = 94
        Me.tbIRx14.Text = "0"
        Me.tbIRx14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_13
        '
        Me.labIRVer_13.AutoSize = True
        Me.labIRVer_13.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_13.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_13.Location = New System.Drawing.Point(42, 326)
        Me.labIRVer_13.Name = "labIRVer_13"
        Me.labIRVer_13.Size = New System.Drawing.Size(19, 12)
        Me.labIRVer_13.TabIndex = 93
        Me.labIRVer_13.Text = "13"
        '
        'tbIRx13
        '
        Me.tbIRx13.AllowDrop = True
        Me.tbIRx13.Location = New System.Drawing.Point(68, 324)
        Me.tbIRx13.Name = "tbIRx13"
        Me.tbIRx13.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx13.TabIndex = 92
        Me.tbIRx13.Text = "0"
        Me.tbIRx13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_08
        '
        Me.labIRVer_08.AutoSize = True
        Me.labIRVer_08.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_08.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_08.Location = New System.Drawing.Point(47, 196)
        Me.labIRVer_08.Name = "labIRVer_08"
        Me.labIRVer_08.Size = New System.Drawing.Size(12, 12)
        Me.labIRVer_08.TabIndex = 91
        Me.labIRVer_08.Text = "8"
        '
        'tbIRx08
        '
        Me.tbIRx08.AllowDrop = True
        Me.tbIRx08.Location = New System.Drawing.Point(68, 194)
        Me.tbIRx08.Name = "tbIRx08"
        Me.tbIRx08.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx08.TabIndex = 90
        Me.tbIRx08.Text = "0"
        Me.tbIRx08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_05
        '
        Me.labIRVer_05.AutoSize = True
        Me.labIRVer_05.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_05.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_05.Location = New System.Drawing.Point(47, 118)
        Me.labIRVer_05.Name = "labIRVer_05"
        Me.labIRVer_05.Size = New System.Drawing.Size(12, 12)
        Me.labIRVer_05.TabIndex = 89
        Me.labIRVer_05.Text = "5"
        '
        'tbIRx05
        '
        Me.tbIRx05.AllowDrop = True
        Me.tbIRx05.Location = New System.Drawing.Point(68, 116)
        Me.tbIRx05.Name = "tbIRx05"
        Me.tbIRx05.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx05.TabIndex = 88
        Me.tbIRx05.Text = "0"
        Me.tbIRx05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_04
        '
        Me.labIRVer_04.AutoSize = True
        Me.labIRVer_04.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_04.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_04.Location = New System.Drawing.Point(47, 92)
        Me.labIRVer_04.Name = "labIRVer_04"
        Me.labIRVer_04.Size = New System.Drawing.Size(12, 12)
        Me.labIRVer_04.TabIndex = 87
        Me.labIRVer_04.Text = "4"
        '
        'tbIRx04
        '
        Me.tbIRx04.AllowDrop = True
        Me.tbIRx04.Location = New System.Drawing.Point(68, 90)
        Me.tbIRx04.Name = "tbIRx04"
        Me.tbIRx04.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx04.TabIndex = 86
        Me.tbIRx04.Text = "0.012"
        Me.tbIRx04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_03
        '
        Me.labIRVer_03.AutoSize = True
        Me.labIRVer_03.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_03.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_03.Location = New System.Drawing.Point(47, 66)
        Me.labIRVer_03.Name = "labIRVer_03"
        Me.labIRVer_03.Size = New System.Drawing.Size(12, 12)
        Me.labIRVer_03.TabIndex = 85
        Me.labIRVer_03.Text = "3"
        '
        'tbIRx03
        '
        Me.tbIRx03.AllowDrop = True
        Me.tbIRx03.Location = New System.Drawing.Point(68, 64)
        Me.tbIRx03.Name = "tbIRx03"
        Me.tbIRx03.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx03.TabIndex = 84
        Me.tbIRx03.Text = "0.012"
        Me.tbIRx03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_02
        '
        Me.labIRVer_02.AutoSize = True
        Me.labIRVer_02.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_02.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_02.Location = New System.Drawing.Point(47, 40)
        Me.labIRVer_02.Name = "labIRVer_02"
        Me.labIRVer_02.Size = New System.Drawing.Size(12, 12)
        Me.labIRVer_02.TabIndex = 83
        Me.labIRVer_02.Text = "2"
        '
        'tbIRx02
        '
        Me.tbIRx02.AllowDrop = True
        Me.tbIRx02.Location = New System.Drawing.Point(68, 38)
        Me.tbIRx02.Name = "tbIRx02"
        Me.tbIRx02.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx02.TabIndex = 82
        Me.tbIRx02.Text = "-0.012"
        Me.tbIRx02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_07
        '
        Me.labIRVer_07.AutoSize = True
        Me.labIRVer_07.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_07.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_07.Location = New System.Drawing.Point(47, 170)
        Me.labIRVer_07.Name = "labIRVer_07"
        Me.labIRVer_07.Size = New System.Drawing.Size(12, 12)
        Me.labIRVer_07.TabIndex = 81
        Me.labIRVer_07.Text = "7"
        '
        'tbIRx07
        '
        Me.tbIRx07.AllowDrop = True
        Me.tbIRx07.Location = New System.Drawing.Point(68, 168)
        Me.tbIRx07.Name = "tbIRx07"
        Me.tbIRx07.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx07.TabIndex = 80
        Me.tbIRx07.Text = "0"
        Me.tbIRx07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_06
        '
        Me.labIRVer_06.AutoSize = True
        Me.labIRVer_06.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_06.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_06.Location = New System.Drawing.Point(47, 144)
        Me.labIRVer_06.Name = "labIRVer_06"
        Me.labIRVer_06.Size = New System.Drawing.Size(12, 12)
        Me.labIRVer_06.TabIndex = 79
        Me.labIRVer_06.Text = "6"
        '
        'tbIRx06
        '
        Me.tbIRx06.AllowDrop = True
        Me.tbIRx06.Location = New System.Drawing.Point(68, 142)
        Me.tbIRx06.Name = "tbIRx06"
        Me.tbIRx06.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx06.TabIndex = 78
        Me.tbIRx06.Text = "0"
        Me.tbIRx06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'labIRVer_01
        '
        Me.labIRVer_01.AutoSize = True
        Me.labIRVer_01.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIRVer_01.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labIRVer_01.Location = New System.Drawing.Point(9, 14)
        Me.labIRVer_01.Name = "labIRVer_01"
        Me.labIRVer_01.Size = New System.Drawing.Size(55, 12)
        Me.labIRVer_01.TabIndex = 77
        Me.labIRVer_01.Text = "vertex 1"
        '
        'tbIRx01
        '
        Me.tbIRx01.AllowDrop = True
        Me.tbIRx01.Location = New System.Drawing.Point(68, 12)
        Me.tbIRx01.Name = "tbIRx01"
        Me.tbIRx01.Size = New System.Drawing.Size(100, 20)
        Me.tbIRx01.TabIndex = 76
        Me.tbIRx01.Text = "-0.012"
        Me.tbIRx01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'nudIRSideNumber
        '
        Me.nudIRSideNumber.Location = New System.Drawing.Point(296, 40)
        Me.nudIRSideNumber.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nudIRSideNumber.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudIRSideNumber.Name = "nudIRSideNumber"
        Me.nudIRSideNumber.Size = New System.Drawing.Size(46, 20)
        Me.nudIRSideNumber.TabIndex = 17
        Me.nudIRSideNumber.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(16, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(269, 12)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Number of sides of polygonal cross section"
        '
        'TabPagePyramid
        '
        Me.TabPagePyramid.Controls.Add(Me.cbInvertedPyramid)
        Me.TabPagePyramid.Controls.Add(Me.Label34)
        Me.TabPagePyramid.Controls.Add(Me.Label16)
        Me.TabPagePyramid.Controls.Add(Me.tbPYSideLength)
        Me.TabPagePyramid.Controls.Add(Me.tbPYHalfAngle)
        Me.TabPagePyramid.Controls.Add(Me.Label14)
        Me.TabPagePyramid.Controls.Add(Me.btnPyramidPreview)
        Me.TabPagePyramid.Controls.Add(Me.Panel4)
        Me.TabPagePyramid.Controls.Add(Me.Label32)
        Me.TabPagePyramid.Controls.Add(Me.tbPYHeight)
        Me.TabPagePyramid.Controls.Add(Me.Label33)
        Me.TabPagePyramid.Location = New System.Drawing.Point(4, 22)
        Me.TabPagePyramid.Name = "TabPagePyramid"
        Me.TabPagePyramid.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPagePyramid.Size = New System.Drawing.Size(579, 777)
        Me.TabPagePyramid.TabIndex = 3
        Me.TabPagePyramid.Text = "Pyramid"
        Me.TabPagePyramid.UseVisualStyleBackColor = True
        '
        'cbInvertedPyramid
        '
        Me.cbInvertedPyramid.AutoSize = True
        Me.cbInvertedPyramid.Enabled = False
        Me.cbInvertedPyramid.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbInvertedPyramid.ForeColor = System.Drawing.Color.Red
        Me.cbInvertedPyramid.Location = New System.Drawing.Point(44, 31)
        Me.cbInvertedPyramid.Name = "cbInvertedPyramid"
        Me.cbInvertedPyramid.Size = New System.Drawing.Size(126, 16)
        Me.cbInvertedPyramid.TabIndex = 103
        Me.cbInvertedPyramid.Text = "Inverted Pyramid"
        Me.cbInvertedPyramid.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label34.Location = New System.Drawing.Point(378, 94)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(37, 12)
        Me.Label34.TabIndex = 102
        Me.Label34.Text = "(deg)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label16.Location = New System.Drawing.Point(170, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 12)
        Me.Label16.TabIndex = 101
        Me.Label16.Text = "Base side length"
        '
        'tbPYSideLength
        '
        Me.tbPYSideLength.Enabled = False
        Me.tbPYSideLength.Location = New System.Drawing.Point(272, 64)
        Me.tbPYSideLength.Name = "tbPYSideLength"
        Me.tbPYSideLength.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideLength.TabIndex = 99
        Me.tbPYSideLength.Text = "0.0127"
        '
        'tbPYHalfAngle
        '
        Me.tbPYHalfAngle.Enabled = False
        Me.tbPYHalfAngle.Location = New System.Drawing.Point(272, 90)
        Me.tbPYHalfAngle.Name = "tbPYHalfAngle"
        Me.tbPYHalfAngle.Size = New System.Drawing.Size(100, 20)
        Me.tbPYHalfAngle.TabIndex = 98
        Me.tbPYHalfAngle.Text = "19"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(176, 94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 12)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Base half angle"
        '
        'btnPyramidPreview
        '
        Me.btnPyramidPreview.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPyramidPreview.Enabled = False
        Me.btnPyramidPreview.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPyramidPreview.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPyramidPreview.Location = New System.Drawing.Point(320, 350)
        Me.btnPyramidPreview.Name = "btnPyramidPreview"
        Me.btnPyramidPreview.Size = New System.Drawing.Size(68, 20)
        Me.btnPyramidPreview.TabIndex = 96
        Me.btnPyramidPreview.Text = "Preview"
        Me.btnPyramidPreview.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.AutoScroll = True
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.tbPYBaseCA)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_15)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_12)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_11)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_10)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_9)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_14)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_13)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_8)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_5)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_4)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_3)
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_2)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_7)
        Me.Panel4.Controls.Add(Me.Label30)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_6)
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.tbPYSideCA_1)
        Me.Panel4.Enabled = False
        Me.Panel4.Location = New System.Drawing.Point(212, 183)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(191, 146)
        Me.Panel4.TabIndex = 95
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label15.Location = New System.Drawing.Point(17, 16)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 12)
        Me.Label15.TabIndex = 109
        Me.Label15.Text = "Base"
        '
        'tbPYBaseCA
        '
        Me.tbPYBaseCA.AllowDrop = True
        Me.tbPYBaseCA.Location = New System.Drawing.Point(58, 12)
        Me.tbPYBaseCA.Name = "tbPYBaseCA"
        Me.tbPYBaseCA.Size = New System.Drawing.Size(100, 20)
        Me.tbPYBaseCA.TabIndex = 108
        Me.tbPYBaseCA.Text = "0"
        Me.tbPYBaseCA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label17.Location = New System.Drawing.Point(32, 407)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 12)
        Me.Label17.TabIndex = 105
        Me.Label17.Text = "15"
        '
        'tbPYSideCA_15
        '
        Me.tbPYSideCA_15.AllowDrop = True
        Me.tbPYSideCA_15.Location = New System.Drawing.Point(58, 405)
        Me.tbPYSideCA_15.Name = "tbPYSideCA_15"
        Me.tbPYSideCA_15.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_15.TabIndex = 104
        Me.tbPYSideCA_15.Text = "0"
        Me.tbPYSideCA_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label18.Location = New System.Drawing.Point(32, 329)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(19, 12)
        Me.Label18.TabIndex = 103
        Me.Label18.Text = "12"
        '
        'tbPYSideCA_12
        '
        Me.tbPYSideCA_12.AllowDrop = True
        Me.tbPYSideCA_12.Location = New System.Drawing.Point(58, 327)
        Me.tbPYSideCA_12.Name = "tbPYSideCA_12"
        Me.tbPYSideCA_12.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_12.TabIndex = 102
        Me.tbPYSideCA_12.Text = "0"
        Me.tbPYSideCA_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label19.Location = New System.Drawing.Point(32, 303)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 12)
        Me.Label19.TabIndex = 101
        Me.Label19.Text = "11"
        '
        'tbPYSideCA_11
        '
        Me.tbPYSideCA_11.AllowDrop = True
        Me.tbPYSideCA_11.Location = New System.Drawing.Point(58, 301)
        Me.tbPYSideCA_11.Name = "tbPYSideCA_11"
        Me.tbPYSideCA_11.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_11.TabIndex = 100
        Me.tbPYSideCA_11.Text = "0"
        Me.tbPYSideCA_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label20.Location = New System.Drawing.Point(32, 277)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 12)
        Me.Label20.TabIndex = 99
        Me.Label20.Text = "10"
        '
        'tbPYSideCA_10
        '
        Me.tbPYSideCA_10.AllowDrop = True
        Me.tbPYSideCA_10.Location = New System.Drawing.Point(58, 275)
        Me.tbPYSideCA_10.Name = "tbPYSideCA_10"
        Me.tbPYSideCA_10.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_10.TabIndex = 98
        Me.tbPYSideCA_10.Text = "0"
        Me.tbPYSideCA_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label21.Location = New System.Drawing.Point(37, 251)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(12, 12)
        Me.Label21.TabIndex = 97
        Me.Label21.Text = "9"
        '
        'tbPYSideCA_9
        '
        Me.tbPYSideCA_9.AllowDrop = True
        Me.tbPYSideCA_9.Location = New System.Drawing.Point(58, 249)
        Me.tbPYSideCA_9.Name = "tbPYSideCA_9"
        Me.tbPYSideCA_9.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_9.TabIndex = 96
        Me.tbPYSideCA_9.Text = "0"
        Me.tbPYSideCA_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label22.Location = New System.Drawing.Point(32, 381)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 12)
        Me.Label22.TabIndex = 95
        Me.Label22.Text = "14"
        '
        'tbPYSideCA_14
        '
        Me.tbPYSideCA_14.AllowDrop = True
        Me.tbPYSideCA_14.Location = New System.Drawing.Point(58, 379)
        Me.tbPYSideCA_14.Name = "tbPYSideCA_14"
        Me.tbPYSideCA_14.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_14.TabIndex = 94
        Me.tbPYSideCA_14.Text = "0"
        Me.tbPYSideCA_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label23.Location = New System.Drawing.Point(32, 355)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(19, 12)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "13"
        '
        'tbPYSideCA_13
        '
        Me.tbPYSideCA_13.AllowDrop = True
        Me.tbPYSideCA_13.Location = New System.Drawing.Point(58, 353)
        Me.tbPYSideCA_13.Name = "tbPYSideCA_13"
        Me.tbPYSideCA_13.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_13.TabIndex = 92
        Me.tbPYSideCA_13.Text = "0"
        Me.tbPYSideCA_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label24.Location = New System.Drawing.Point(37, 225)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(12, 12)
        Me.Label24.TabIndex = 91
        Me.Label24.Text = "8"
        '
        'tbPYSideCA_8
        '
        Me.tbPYSideCA_8.AllowDrop = True
        Me.tbPYSideCA_8.Location = New System.Drawing.Point(58, 223)
        Me.tbPYSideCA_8.Name = "tbPYSideCA_8"
        Me.tbPYSideCA_8.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_8.TabIndex = 90
        Me.tbPYSideCA_8.Text = "0"
        Me.tbPYSideCA_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label25.Location = New System.Drawing.Point(37, 147)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(12, 12)
        Me.Label25.TabIndex = 89
        Me.Label25.Text = "5"
        '
        'tbPYSideCA_5
        '
        Me.tbPYSideCA_5.AllowDrop = True
        Me.tbPYSideCA_5.Enabled = False
        Me.tbPYSideCA_5.Location = New System.Drawing.Point(58, 145)
        Me.tbPYSideCA_5.Name = "tbPYSideCA_5"
        Me.tbPYSideCA_5.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_5.TabIndex = 88
        Me.tbPYSideCA_5.Text = "0"
        Me.tbPYSideCA_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label26.Location = New System.Drawing.Point(37, 121)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(12, 12)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "4"
        '
        'tbPYSideCA_4
        '
        Me.tbPYSideCA_4.AllowDrop = True
        Me.tbPYSideCA_4.Location = New System.Drawing.Point(58, 119)
        Me.tbPYSideCA_4.Name = "tbPYSideCA_4"
        Me.tbPYSideCA_4.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_4.TabIndex = 86
        Me.tbPYSideCA_4.Text = "0"
        Me.tbPYSideCA_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label27.Location = New System.Drawing.Point(37, 95)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(12, 12)
        Me.Label27.TabIndex = 85
        Me.Label27.Text = "3"
        '
        'tbPYSideCA_3
        '
        Me.tbPYSideCA_3.AllowDrop = True
        Me.tbPYSideCA_3.Location = New System.Drawing.Point(58, 93)
        Me.tbPYSideCA_3.Name = "tbPYSideCA_3"
        Me.tbPYSideCA_3.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_3.TabIndex = 84
        Me.tbPYSideCA_3.Text = "0"
        Me.tbPYSideCA_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label28.Location = New System.Drawing.Point(37, 69)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(12, 12)
        Me.Label28.TabIndex = 83
        Me.Label28.Text = "2"
        '
        'tbPYSideCA_2
        '
        Me.tbPYSideCA_2.AllowDrop = True
        Me.tbPYSideCA_2.Location = New System.Drawing.Point(58, 67)
        Me.tbPYSideCA_2.Name = "tbPYSideCA_2"
        Me.tbPYSideCA_2.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_2.TabIndex = 82
        Me.tbPYSideCA_2.Text = "0"
        Me.tbPYSideCA_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label29.Location = New System.Drawing.Point(37, 199)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(12, 12)
        Me.Label29.TabIndex = 81
        Me.Label29.Text = "7"
        '
        'tbPYSideCA_7
        '
        Me.tbPYSideCA_7.AllowDrop = True
        Me.tbPYSideCA_7.Location = New System.Drawing.Point(58, 197)
        Me.tbPYSideCA_7.Name = "tbPYSideCA_7"
        Me.tbPYSideCA_7.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_7.TabIndex = 80
        Me.tbPYSideCA_7.Text = "0"
        Me.tbPYSideCA_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label30.Location = New System.Drawing.Point(37, 173)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(12, 12)
        Me.Label30.TabIndex = 79
        Me.Label30.Text = "6"
        '
        'tbPYSideCA_6
        '
        Me.tbPYSideCA_6.AllowDrop = True
        Me.tbPYSideCA_6.Location = New System.Drawing.Point(58, 171)
        Me.tbPYSideCA_6.Name = "tbPYSideCA_6"
        Me.tbPYSideCA_6.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_6.TabIndex = 78
        Me.tbPYSideCA_6.Text = "0"
        Me.tbPYSideCA_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label31.Location = New System.Drawing.Point(8, 43)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 12)
        Me.Label31.TabIndex = 77
        Me.Label31.Text = "Wall 1"
        '
        'tbPYSideCA_1
        '
        Me.tbPYSideCA_1.AllowDrop = True
        Me.tbPYSideCA_1.Location = New System.Drawing.Point(58, 41)
        Me.tbPYSideCA_1.Name = "tbPYSideCA_1"
        Me.tbPYSideCA_1.Size = New System.Drawing.Size(100, 20)
        Me.tbPYSideCA_1.TabIndex = 76
        Me.tbPYSideCA_1.Text = "0"
        Me.tbPYSideCA_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label32.Location = New System.Drawing.Point(126, 154)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(127, 12)
        Me.Label32.TabIndex = 94
        Me.Label32.Text = "Contact Angle (deg)"
        '
        'tbPYHeight
        '
        Me.tbPYHeight.Enabled = False
        Me.tbPYHeight.Location = New System.Drawing.Point(272, 116)
        Me.tbPYHeight.Name = "tbPYHeight"
        Me.tbPYHeight.Size = New System.Drawing.Size(100, 20)
        Me.tbPYHeight.TabIndex = 93
        Me.tbPYHeight.Text = "0.027"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label33.Location = New System.Drawing.Point(224, 120)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(46, 12)
        Me.Label33.TabIndex = 92
        Me.Label33.Text = "Height"
        '
        'TabPageFreeSurface
        '
        Me.TabPageFreeSurface.AutoScroll = True
        Me.TabPageFreeSurface.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageFreeSurface.Controls.Add(Me.tbFSCenter)
        Me.TabPageFreeSurface.Controls.Add(Me.labFSCenter)
        Me.TabPageFreeSurface.Controls.Add(Me.Label6)
        Me.TabPageFreeSurface.Controls.Add(Me.rbCLMode)
        Me.TabPageFreeSurface.Controls.Add(Me.rbBubbleMode)
        Me.TabPageFreeSurface.Controls.Add(Me.tbFillRatio)
        Me.TabPageFreeSurface.Controls.Add(Me.Label5)
        Me.TabPageFreeSurface.Controls.Add(Me.btnFreeSurfPrev)
        Me.TabPageFreeSurface.Location = New System.Drawing.Point(4, 22)
        Me.TabPageFreeSurface.Name = "TabPageFreeSurface"
        Me.TabPageFreeSurface.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageFreeSurface.Size = New System.Drawing.Size(579, 777)
        Me.TabPageFreeSurface.TabIndex = 2
        Me.TabPageFreeSurface.Text = "Free Surface"
        '
        'tbFSCenter
        '
        Me.tbFSCenter.Location = New System.Drawing.Point(105, 201)
        Me.tbFSCenter.Name = "tbFSCenter"
        Me.tbFSCenter.Size = New System.Drawing.Size(100, 20)
        Me.tbFSCenter.TabIndex = 64
        Me.tbFSCenter.Text = "0"
        Me.tbFSCenter.Visible = False
        '
        'labFSCenter
        '
        Me.labFSCenter.AutoSize = True
        Me.labFSCenter.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFSCenter.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labFSCenter.Location = New System.Drawing.Point(103, 183)
        Me.labFSCenter.Name = "labFSCenter"
        Me.labFSCenter.Size = New System.Drawing.Size(165, 12)
        Me.labFSCenter.TabIndex = 63
        Me.labFSCenter.Text = "Center of closed interface"
        Me.labFSCenter.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(103, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 12)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Mode"
        '
        'rbCLMode
        '
        Me.rbCLMode.AutoSize = True
        Me.rbCLMode.Checked = True
        Me.rbCLMode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCLMode.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbCLMode.Location = New System.Drawing.Point(87, 90)
        Me.rbCLMode.Name = "rbCLMode"
        Me.rbCLMode.Size = New System.Drawing.Size(194, 16)
        Me.rbCLMode.TabIndex = 61
        Me.rbCLMode.TabStop = True
        Me.rbCLMode.Text = "Interface with contact lines"
        Me.rbCLMode.UseVisualStyleBackColor = True
        '
        'rbBubbleMode
        '
        Me.rbBubbleMode.AutoSize = True
        Me.rbBubbleMode.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbBubbleMode.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbBubbleMode.Location = New System.Drawing.Point(87, 67)
        Me.rbBubbleMode.Name = "rbBubbleMode"
        Me.rbBubbleMode.Size = New System.Drawing.Size(365, 16)
        Me.rbBubbleMode.TabIndex = 60
        Me.rbBubbleMode.Text = "Closed interface without contact lines (bubble method)"
        Me.rbBubbleMode.UseVisualStyleBackColor = True
        '
        'tbFillRatio
        '
        Me.tbFillRatio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbFillRatio.Location = New System.Drawing.Point(105, 150)
        Me.tbFillRatio.Name = "tbFillRatio"
        Me.tbFillRatio.Size = New System.Drawing.Size(100, 20)
        Me.tbFillRatio.TabIndex = 59
        Me.tbFillRatio.Text = "0.2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(103, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 12)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Fill Fraction"
        '
        'btnFreeSurfPrev
        '
        Me.btnFreeSurfPrev.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnFreeSurfPrev.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFreeSurfPrev.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnFreeSurfPrev.Location = New System.Drawing.Point(320, 350)
        Me.btnFreeSurfPrev.Name = "btnFreeSurfPrev"
        Me.btnFreeSurfPrev.Size = New System.Drawing.Size(68, 20)
        Me.btnFreeSurfPrev.TabIndex = 57
        Me.btnFreeSurfPrev.Text = "Preview"
        Me.btnFreeSurfPrev.UseVisualStyleBackColor = False
        '
        'frmNPrism
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(587, 803)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmNPrism"
        Me.ShowInTaskbar = False
        Me.Text = "N-sided prism setup"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageProperty.ResumeLayout(False)
        Me.TabPageProperty.PerformLayout()
        Me.TabPageRegular.ResumeLayout(False)
        Me.TabPageRegular.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudSideNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageIrregular.ResumeLayout(False)
        Me.TabPageIrregular.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nudIRSideNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPagePyramid.ResumeLayout(False)
        Me.TabPagePyramid.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPageFreeSurface.ResumeLayout(False)
        Me.TabPageFreeSurface.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
