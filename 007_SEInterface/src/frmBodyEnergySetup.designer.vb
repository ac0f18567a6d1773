<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBodyEnergySetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBodyEnergySetup))
        Me.labDensity = New System.Windows.Forms.Label()
        Me.tbDensity = New System.Windows.Forms.TextBox()
        Me.labSurfaceTension = New System.Windows.Forms.Label()
        Me.labLength = New System.Windows.Forms.Label()
        Me.tbSurfaceTension = New System.Windows.Forms.TextBox()
        Me.tbLength = New System.Windows.Forms.TextBox()
        Me.tbGravityX = New System.Windows.Forms.TextBox()
        Me.btnPropertyCancel = New System.Windows.Forms.Button()
        Me.labDescription = New System.Windows.Forms.Label()
        Me.labBond = New System.Windows.Forms.Label()
        Me.tbBondX = New System.Windows.Forms.TextBox()
        Me.btnCompute = New System.Windows.Forms.Button()
        Me.labLengthUnit = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.labBondUnit = New System.Windows.Forms.Label()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.tbOmegaX = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tbWeberX = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tbWeberZX = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.labWeberUnit1 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.tbCRZx = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.tbCRYx = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.rbNonDimensional = New System.Windows.Forms.RadioButton()
        Me.rbDimensional = New System.Windows.Forms.RadioButton()
        Me.cbLiquid = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.labTemperature = New System.Windows.Forms.Label()
        Me.labPressure = New System.Windows.Forms.Label()
        Me.cbTemperature = New System.Windows.Forms.ComboBox()
        Me.cbPressure = New System.Windows.Forms.ComboBox()
        Me.labPressureUnit = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.labCRyz = New System.Windows.Forms.Label()
        Me.labWeber = New System.Windows.Forms.Label()
        Me.labWeberUnit2 = New System.Windows.Forms.Label()
        Me.labWeberUnit3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.labCRxz = New System.Windows.Forms.Label()
        Me.labCRxy = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbOmegaY = New System.Windows.Forms.TextBox()
        Me.tbOmegaZ = New System.Windows.Forms.TextBox()
        Me.tbBondY = New System.Windows.Forms.TextBox()
        Me.tbBondZ = New System.Windows.Forms.TextBox()
        Me.tbGravityY = New System.Windows.Forms.TextBox()
        Me.tbGravityZ = New System.Windows.Forms.TextBox()
        Me.tbWeberXY = New System.Windows.Forms.TextBox()
        Me.tbWeberYZ = New System.Windows.Forms.TextBox()
        Me.tbWeberZ = New System.Windows.Forms.TextBox()
        Me.tbCRXz = New System.Windows.Forms.TextBox()
        Me.tbCRYz = New System.Windows.Forms.TextBox()
        Me.tbWeberY = New System.Windows.Forms.TextBox()
        Me.tbCRZy = New System.Windows.Forms.TextBox()
        Me.tbCRXy = New System.Windows.Forms.TextBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbGravity = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbAzimuthAngle = New System.Windows.Forms.TextBox()
        Me.tbPolarAngle = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tbGeneralBond = New System.Windows.Forms.TextBox()
        Me.labGeneralBond = New System.Windows.Forms.Label()
        Me.labGeneralBondUnit = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbGVector1 = New System.Windows.Forms.RadioButton()
        Me.rbGVector2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cbRotationKE = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'labDensity
        '
        Me.labDensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDensity.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labDensity.Location = New System.Drawing.Point(69, 178)
        Me.labDensity.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labDensity.Name = "labDensity"
        Me.labDensity.Size = New System.Drawing.Size(90, 22)
        Me.labDensity.TabIndex = 0
        Me.labDensity.Text = "Density*"
        Me.labDensity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbDensity
        '
        Me.tbDensity.AcceptsReturn = True
        Me.tbDensity.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbDensity.Location = New System.Drawing.Point(164, 178)
        Me.tbDensity.Margin = New System.Windows.Forms.Padding(4)
        Me.tbDensity.Name = "tbDensity"
        Me.tbDensity.Size = New System.Drawing.Size(95, 21)
        Me.tbDensity.TabIndex = 1
        '
        'labSurfaceTension
        '
        Me.labSurfaceTension.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSurfaceTension.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labSurfaceTension.Location = New System.Drawing.Point(26, 207)
        Me.labSurfaceTension.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labSurfaceTension.Name = "labSurfaceTension"
        Me.labSurfaceTension.Size = New System.Drawing.Size(133, 22)
        Me.labSurfaceTension.TabIndex = 2
        Me.labSurfaceTension.Text = "Surface tension*"
        Me.labSurfaceTension.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labLength
        '
        Me.labLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLength.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labLength.Location = New System.Drawing.Point(13, 237)
        Me.labLength.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labLength.Name = "labLength"
        Me.labLength.Size = New System.Drawing.Size(146, 22)
        Me.labLength.TabIndex = 3
        Me.labLength.Text = "Characteristic length*"
        Me.labLength.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.labLength.Visible = False
        '
        'tbSurfaceTension
        '
        Me.tbSurfaceTension.AcceptsReturn = True
        Me.tbSurfaceTension.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSurfaceTension.Location = New System.Drawing.Point(164, 207)
        Me.tbSurfaceTension.Margin = New System.Windows.Forms.Padding(4)
        Me.tbSurfaceTension.Name = "tbSurfaceTension"
        Me.tbSurfaceTension.Size = New System.Drawing.Size(95, 21)
        Me.tbSurfaceTension.TabIndex = 5
        '
        'tbLength
        '
        Me.tbLength.AcceptsReturn = True
        Me.tbLength.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbLength.Location = New System.Drawing.Point(164, 237)
        Me.tbLength.Margin = New System.Windows.Forms.Padding(4)
        Me.tbLength.Name = "tbLength"
        Me.tbLength.Size = New System.Drawing.Size(95, 21)
        Me.tbLength.TabIndex = 6
        Me.tbLength.Text = "1"
        Me.tbLength.Visible = False
        '
        'tbGravityX
        '
        Me.tbGravityX.AcceptsReturn = True
        Me.tbGravityX.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGravityX.Location = New System.Drawing.Point(160, 161)
        Me.tbGravityX.Margin = New System.Windows.Forms.Padding(4)
        Me.tbGravityX.Name = "tbGravityX"
        Me.tbGravityX.Size = New System.Drawing.Size(95, 21)
        Me.tbGravityX.TabIndex = 7
        '
        'btnPropertyCancel
        '
        Me.btnPropertyCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnPropertyCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnPropertyCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPropertyCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnPropertyCancel.Location = New System.Drawing.Point(740, 616)
        Me.btnPropertyCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPropertyCancel.Name = "btnPropertyCancel"
        Me.btnPropertyCancel.Size = New System.Drawing.Size(79, 22)
        Me.btnPropertyCancel.TabIndex = 9
        Me.btnPropertyCancel.Text = "Cancel"
        Me.btnPropertyCancel.UseVisualStyleBackColor = False
        '
        'labDescription
        '
        Me.labDescription.AutoSize = True
        Me.labDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDescription.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labDescription.Location = New System.Drawing.Point(24, 63)
        Me.labDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labDescription.Name = "labDescription"
        Me.labDescription.Size = New System.Drawing.Size(314, 16)
        Me.labDescription.TabIndex = 10
        Me.labDescription.Text = "Select or input liquid properties ( *: required)"
        '
        'labBond
        '
        Me.labBond.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBond.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labBond.Location = New System.Drawing.Point(30, 190)
        Me.labBond.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBond.Name = "labBond"
        Me.labBond.Size = New System.Drawing.Size(125, 22)
        Me.labBond.TabIndex = 23
        Me.labBond.Text = "Unit bond number"
        Me.labBond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbBondX
        '
        Me.tbBondX.AcceptsReturn = True
        Me.tbBondX.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBondX.Location = New System.Drawing.Point(160, 190)
        Me.tbBondX.Margin = New System.Windows.Forms.Padding(4)
        Me.tbBondX.Name = "tbBondX"
        Me.tbBondX.Size = New System.Drawing.Size(95, 21)
        Me.tbBondX.TabIndex = 24
        '
        'btnCompute
        '
        Me.btnCompute.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCompute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompute.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCompute.Location = New System.Drawing.Point(566, 616)
        Me.btnCompute.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCompute.Name = "btnCompute"
        Me.btnCompute.Size = New System.Drawing.Size(79, 22)
        Me.btnCompute.TabIndex = 25
        Me.btnCompute.Text = "Calculate"
        Me.btnCompute.UseVisualStyleBackColor = False
        Me.btnCompute.Visible = False
        '
        'labLengthUnit
        '
        Me.labLengthUnit.AutoSize = True
        Me.labLengthUnit.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLengthUnit.ForeColor = System.Drawing.Color.Crimson
        Me.labLengthUnit.Location = New System.Drawing.Point(270, 241)
        Me.labLengthUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labLengthUnit.Name = "labLengthUnit"
        Me.labLengthUnit.Size = New System.Drawing.Size(25, 15)
        Me.labLengthUnit.TabIndex = 27
        Me.labLengthUnit.Text = "(m)"
        Me.labLengthUnit.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Crimson
        Me.Label15.Location = New System.Drawing.Point(469, 164)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 15)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "G (m/s^2)"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Crimson
        Me.Label17.Location = New System.Drawing.Point(270, 181)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(59, 15)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "(kg/m^3)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Crimson
        Me.Label18.Location = New System.Drawing.Point(270, 210)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 15)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "(N/m)"
        '
        'labBondUnit
        '
        Me.labBondUnit.AutoSize = True
        Me.labBondUnit.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBondUnit.ForeColor = System.Drawing.Color.Crimson
        Me.labBondUnit.Location = New System.Drawing.Point(469, 193)
        Me.labBondUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labBondUnit.Name = "labBondUnit"
        Me.labBondUnit.Size = New System.Drawing.Size(51, 15)
        Me.labBondUnit.TabIndex = 42
        Me.labBondUnit.Text = "(1/m^2)"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RichTextBox1.Location = New System.Drawing.Point(35, 227)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RichTextBox1.Size = New System.Drawing.Size(445, 28)
        Me.RichTextBox1.TabIndex = 45
        Me.RichTextBox1.Text = "* The input for Gravity Acceleration will be multiplied by G = 9.80665 m/s^2."
        '
        'tbOmegaX
        '
        Me.tbOmegaX.AcceptsReturn = True
        Me.tbOmegaX.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOmegaX.Location = New System.Drawing.Point(160, 55)
        Me.tbOmegaX.Margin = New System.Windows.Forms.Padding(4)
        Me.tbOmegaX.Name = "tbOmegaX"
        Me.tbOmegaX.Size = New System.Drawing.Size(95, 21)
        Me.tbOmegaX.TabIndex = 47
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Crimson
        Me.Label23.Location = New System.Drawing.Point(469, 56)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 15)
        Me.Label23.TabIndex = 48
        Me.Label23.Text = "(1/s)"
        '
        'tbWeberX
        '
        Me.tbWeberX.AcceptsReturn = True
        Me.tbWeberX.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbWeberX.Location = New System.Drawing.Point(160, 112)
        Me.tbWeberX.Margin = New System.Windows.Forms.Padding(4)
        Me.tbWeberX.Name = "tbWeberX"
        Me.tbWeberX.Size = New System.Drawing.Size(95, 21)
        Me.tbWeberX.TabIndex = 65
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Green
        Me.Label26.Location = New System.Drawing.Point(202, 138)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 19)
        Me.Label26.TabIndex = 72
        Me.Label26.Text = "x"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Green
        Me.Label28.Location = New System.Drawing.Point(303, 138)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 19)
        Me.Label28.TabIndex = 73
        Me.Label28.Text = "y"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Green
        Me.Label29.Location = New System.Drawing.Point(403, 138)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 19)
        Me.Label29.TabIndex = 74
        Me.Label29.Text = "z"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tbWeberZX
        '
        Me.tbWeberZX.AcceptsReturn = True
        Me.tbWeberZX.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbWeberZX.Location = New System.Drawing.Point(160, 168)
        Me.tbWeberZX.Margin = New System.Windows.Forms.Padding(4)
        Me.tbWeberZX.Name = "tbWeberZX"
        Me.tbWeberZX.Size = New System.Drawing.Size(95, 21)
        Me.tbWeberZX.TabIndex = 82
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label11.Location = New System.Drawing.Point(48, 56)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(105, 22)
        Me.Label11.TabIndex = 101
        Me.Label11.Text = "Angular velocity"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labWeberUnit1
        '
        Me.labWeberUnit1.AutoSize = True
        Me.labWeberUnit1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labWeberUnit1.ForeColor = System.Drawing.Color.Crimson
        Me.labWeberUnit1.Location = New System.Drawing.Point(469, 115)
        Me.labWeberUnit1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWeberUnit1.Name = "labWeberUnit1"
        Me.labWeberUnit1.Size = New System.Drawing.Size(51, 15)
        Me.labWeberUnit1.TabIndex = 118
        Me.labWeberUnit1.Text = "(1/m^3)"
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Green
        Me.Label24.Location = New System.Drawing.Point(274, 200)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(30, 22)
        Me.Label24.TabIndex = 104
        Me.Label24.Text = "x-z"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Green
        Me.Label22.Location = New System.Drawing.Point(376, 199)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 22)
        Me.Label22.TabIndex = 103
        Me.Label22.Text = "x-y"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Green
        Me.Label16.Location = New System.Drawing.Point(171, 200)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 22)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = "y-z"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Green
        Me.Label12.Location = New System.Drawing.Point(134, 112)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 19)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "x"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tbCRZx
        '
        Me.tbCRZx.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCRZx.Location = New System.Drawing.Point(366, 224)
        Me.tbCRZx.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCRZx.Name = "tbCRZx"
        Me.tbCRZx.Size = New System.Drawing.Size(95, 21)
        Me.tbCRZx.TabIndex = 69
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Green
        Me.Label13.Location = New System.Drawing.Point(134, 140)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 19)
        Me.Label13.TabIndex = 73
        Me.Label13.Text = "y"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tbCRYx
        '
        Me.tbCRYx.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCRYx.Location = New System.Drawing.Point(263, 224)
        Me.tbCRYx.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCRYx.Name = "tbCRYx"
        Me.tbCRYx.Size = New System.Drawing.Size(95, 21)
        Me.tbCRYx.TabIndex = 66
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Green
        Me.Label21.Location = New System.Drawing.Point(134, 168)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(15, 19)
        Me.Label21.TabIndex = 74
        Me.Label21.Text = "z"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(653, 616)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(79, 22)
        Me.btnAdd.TabIndex = 118
        Me.btnAdd.Text = "Apply"
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'rbNonDimensional
        '
        Me.rbNonDimensional.AutoSize = True
        Me.rbNonDimensional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbNonDimensional.ForeColor = System.Drawing.Color.Red
        Me.rbNonDimensional.Location = New System.Drawing.Point(153, 33)
        Me.rbNonDimensional.Margin = New System.Windows.Forms.Padding(4)
        Me.rbNonDimensional.Name = "rbNonDimensional"
        Me.rbNonDimensional.Size = New System.Drawing.Size(124, 17)
        Me.rbNonDimensional.TabIndex = 120
        Me.rbNonDimensional.Text = "Non-Dimensional "
        Me.rbNonDimensional.UseVisualStyleBackColor = True
        '
        'rbDimensional
        '
        Me.rbDimensional.AutoSize = True
        Me.rbDimensional.Checked = True
        Me.rbDimensional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDimensional.ForeColor = System.Drawing.Color.Red
        Me.rbDimensional.Location = New System.Drawing.Point(39, 33)
        Me.rbDimensional.Margin = New System.Windows.Forms.Padding(4)
        Me.rbDimensional.Name = "rbDimensional"
        Me.rbDimensional.Size = New System.Drawing.Size(97, 17)
        Me.rbDimensional.TabIndex = 119
        Me.rbDimensional.TabStop = True
        Me.rbDimensional.Text = "Dimensional "
        Me.rbDimensional.UseVisualStyleBackColor = True
        '
        'cbLiquid
        '
        Me.cbLiquid.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbLiquid.FormattingEnabled = True
        Me.cbLiquid.Items.AddRange(New Object() {"Liquid Ethanol (C2H6O)", "Liquid Hydrogen (H2)", "Liquid Methane (CH4)", "Liquid Oxygen (O2)", "FC-72", "Novec HFE-7500", "Silicone Oil (PDMS fluids)"})
        Me.cbLiquid.Location = New System.Drawing.Point(164, 88)
        Me.cbLiquid.Margin = New System.Windows.Forms.Padding(4)
        Me.cbLiquid.Name = "cbLiquid"
        Me.cbLiquid.Size = New System.Drawing.Size(180, 23)
        Me.cbLiquid.TabIndex = 123
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label25.Location = New System.Drawing.Point(94, 88)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(65, 22)
        Me.Label25.TabIndex = 124
        Me.Label25.Text = "Liquid"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labTemperature
        '
        Me.labTemperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTemperature.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labTemperature.Location = New System.Drawing.Point(42, 118)
        Me.labTemperature.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labTemperature.Name = "labTemperature"
        Me.labTemperature.Size = New System.Drawing.Size(118, 22)
        Me.labTemperature.TabIndex = 125
        Me.labTemperature.Text = "Temperature"
        Me.labTemperature.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labPressure
        '
        Me.labPressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPressure.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labPressure.Location = New System.Drawing.Point(19, 147)
        Me.labPressure.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labPressure.Name = "labPressure"
        Me.labPressure.Size = New System.Drawing.Size(140, 22)
        Me.labPressure.TabIndex = 126
        Me.labPressure.Text = "Pressure"
        Me.labPressure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cbTemperature
        '
        Me.cbTemperature.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTemperature.FormattingEnabled = True
        Me.cbTemperature.Location = New System.Drawing.Point(164, 118)
        Me.cbTemperature.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTemperature.Name = "cbTemperature"
        Me.cbTemperature.Size = New System.Drawing.Size(95, 23)
        Me.cbTemperature.TabIndex = 127
        '
        'cbPressure
        '
        Me.cbPressure.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPressure.FormattingEnabled = True
        Me.cbPressure.Location = New System.Drawing.Point(164, 147)
        Me.cbPressure.Margin = New System.Windows.Forms.Padding(4)
        Me.cbPressure.Name = "cbPressure"
        Me.cbPressure.Size = New System.Drawing.Size(95, 23)
        Me.cbPressure.TabIndex = 128
        '
        'labPressureUnit
        '
        Me.labPressureUnit.AutoSize = True
        Me.labPressureUnit.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPressureUnit.ForeColor = System.Drawing.Color.Crimson
        Me.labPressureUnit.Location = New System.Drawing.Point(270, 149)
        Me.labPressureUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labPressureUnit.Name = "labPressureUnit"
        Me.labPressureUnit.Size = New System.Drawing.Size(40, 15)
        Me.labPressureUnit.TabIndex = 129
        Me.labPressureUnit.Text = "(MPa)"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Crimson
        Me.Label30.Location = New System.Drawing.Point(270, 120)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 15)
        Me.Label30.TabIndex = 130
        Me.Label30.Text = "(K)"
        '
        'labCRyz
        '
        Me.labCRyz.AutoSize = True
        Me.labCRyz.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCRyz.ForeColor = System.Drawing.Color.Crimson
        Me.labCRyz.Location = New System.Drawing.Point(469, 227)
        Me.labCRyz.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labCRyz.Name = "labCRyz"
        Me.labCRyz.Size = New System.Drawing.Size(25, 15)
        Me.labCRyz.TabIndex = 119
        Me.labCRyz.Text = "(m)"
        '
        'labWeber
        '
        Me.labWeber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labWeber.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labWeber.Location = New System.Drawing.Point(33, 87)
        Me.labWeber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWeber.Name = "labWeber"
        Me.labWeber.Size = New System.Drawing.Size(120, 25)
        Me.labWeber.TabIndex = 131
        Me.labWeber.Text = "Unit Weber number"
        Me.labWeber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labWeberUnit2
        '
        Me.labWeberUnit2.AutoSize = True
        Me.labWeberUnit2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labWeberUnit2.ForeColor = System.Drawing.Color.Crimson
        Me.labWeberUnit2.Location = New System.Drawing.Point(469, 143)
        Me.labWeberUnit2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWeberUnit2.Name = "labWeberUnit2"
        Me.labWeberUnit2.Size = New System.Drawing.Size(51, 15)
        Me.labWeberUnit2.TabIndex = 132
        Me.labWeberUnit2.Text = "(1/m^3)"
        '
        'labWeberUnit3
        '
        Me.labWeberUnit3.AutoSize = True
        Me.labWeberUnit3.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labWeberUnit3.ForeColor = System.Drawing.Color.Crimson
        Me.labWeberUnit3.Location = New System.Drawing.Point(469, 171)
        Me.labWeberUnit3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labWeberUnit3.Name = "labWeberUnit3"
        Me.labWeberUnit3.Size = New System.Drawing.Size(51, 15)
        Me.labWeberUnit3.TabIndex = 133
        Me.labWeberUnit3.Text = "(1/m^3)"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(43, 201)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 25)
        Me.Label5.TabIndex = 134
        Me.Label5.Text = "Center of rotation"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labCRxz
        '
        Me.labCRxz.AutoSize = True
        Me.labCRxz.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCRxz.ForeColor = System.Drawing.Color.Crimson
        Me.labCRxz.Location = New System.Drawing.Point(469, 256)
        Me.labCRxz.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labCRxz.Name = "labCRxz"
        Me.labCRxz.Size = New System.Drawing.Size(25, 15)
        Me.labCRxz.TabIndex = 135
        Me.labCRxz.Text = "(m)"
        '
        'labCRxy
        '
        Me.labCRxy.AutoSize = True
        Me.labCRxy.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCRxy.ForeColor = System.Drawing.Color.Crimson
        Me.labCRxy.Location = New System.Drawing.Point(469, 285)
        Me.labCRxy.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labCRxy.Name = "labCRxy"
        Me.labCRxy.Size = New System.Drawing.Size(25, 15)
        Me.labCRxy.TabIndex = 136
        Me.labCRxy.Text = "(m)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(139, 158)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 19)
        Me.Label8.TabIndex = 137
        Me.Label8.Text = "*"
        '
        'tbOmegaY
        '
        Me.tbOmegaY.AcceptsReturn = True
        Me.tbOmegaY.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOmegaY.Location = New System.Drawing.Point(263, 55)
        Me.tbOmegaY.Margin = New System.Windows.Forms.Padding(4)
        Me.tbOmegaY.Name = "tbOmegaY"
        Me.tbOmegaY.Size = New System.Drawing.Size(95, 21)
        Me.tbOmegaY.TabIndex = 53
        '
        'tbOmegaZ
        '
        Me.tbOmegaZ.AcceptsReturn = True
        Me.tbOmegaZ.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbOmegaZ.Location = New System.Drawing.Point(366, 53)
        Me.tbOmegaZ.Margin = New System.Windows.Forms.Padding(4)
        Me.tbOmegaZ.Name = "tbOmegaZ"
        Me.tbOmegaZ.Size = New System.Drawing.Size(95, 21)
        Me.tbOmegaZ.TabIndex = 59
        '
        'tbBondY
        '
        Me.tbBondY.AcceptsReturn = True
        Me.tbBondY.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBondY.Location = New System.Drawing.Point(263, 190)
        Me.tbBondY.Margin = New System.Windows.Forms.Padding(4)
        Me.tbBondY.Name = "tbBondY"
        Me.tbBondY.Size = New System.Drawing.Size(95, 21)
        Me.tbBondY.TabIndex = 93
        '
        'tbBondZ
        '
        Me.tbBondZ.AcceptsReturn = True
        Me.tbBondZ.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBondZ.Location = New System.Drawing.Point(366, 190)
        Me.tbBondZ.Margin = New System.Windows.Forms.Padding(4)
        Me.tbBondZ.Name = "tbBondZ"
        Me.tbBondZ.Size = New System.Drawing.Size(95, 21)
        Me.tbBondZ.TabIndex = 96
        '
        'tbGravityY
        '
        Me.tbGravityY.AcceptsReturn = True
        Me.tbGravityY.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGravityY.Location = New System.Drawing.Point(263, 161)
        Me.tbGravityY.Margin = New System.Windows.Forms.Padding(4)
        Me.tbGravityY.Name = "tbGravityY"
        Me.tbGravityY.Size = New System.Drawing.Size(95, 21)
        Me.tbGravityY.TabIndex = 99
        '
        'tbGravityZ
        '
        Me.tbGravityZ.AcceptsReturn = True
        Me.tbGravityZ.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGravityZ.Location = New System.Drawing.Point(366, 161)
        Me.tbGravityZ.Margin = New System.Windows.Forms.Padding(4)
        Me.tbGravityZ.Name = "tbGravityZ"
        Me.tbGravityZ.Size = New System.Drawing.Size(95, 21)
        Me.tbGravityZ.TabIndex = 100
        '
        'tbWeberXY
        '
        Me.tbWeberXY.AcceptsReturn = True
        Me.tbWeberXY.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbWeberXY.Location = New System.Drawing.Point(263, 112)
        Me.tbWeberXY.Margin = New System.Windows.Forms.Padding(4)
        Me.tbWeberXY.Name = "tbWeberXY"
        Me.tbWeberXY.Size = New System.Drawing.Size(95, 21)
        Me.tbWeberXY.TabIndex = 83
        '
        'tbWeberYZ
        '
        Me.tbWeberYZ.AcceptsReturn = True
        Me.tbWeberYZ.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbWeberYZ.Location = New System.Drawing.Point(366, 140)
        Me.tbWeberYZ.Margin = New System.Windows.Forms.Padding(4)
        Me.tbWeberYZ.Name = "tbWeberYZ"
        Me.tbWeberYZ.Size = New System.Drawing.Size(95, 21)
        Me.tbWeberYZ.TabIndex = 81
        '
        'tbWeberZ
        '
        Me.tbWeberZ.AcceptsReturn = True
        Me.tbWeberZ.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbWeberZ.Location = New System.Drawing.Point(366, 168)
        Me.tbWeberZ.Margin = New System.Windows.Forms.Padding(4)
        Me.tbWeberZ.Name = "tbWeberZ"
        Me.tbWeberZ.Size = New System.Drawing.Size(95, 21)
        Me.tbWeberZ.TabIndex = 71
        '
        'tbCRXz
        '
        Me.tbCRXz.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCRXz.Location = New System.Drawing.Point(160, 282)
        Me.tbCRXz.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCRXz.Name = "tbCRXz"
        Me.tbCRXz.Size = New System.Drawing.Size(95, 21)
        Me.tbCRXz.TabIndex = 65
        '
        'tbCRYz
        '
        Me.tbCRYz.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCRYz.Location = New System.Drawing.Point(263, 282)
        Me.tbCRYz.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCRYz.Name = "tbCRYz"
        Me.tbCRYz.Size = New System.Drawing.Size(95, 21)
        Me.tbCRYz.TabIndex = 68
        '
        'tbWeberY
        '
        Me.tbWeberY.AcceptsReturn = True
        Me.tbWeberY.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbWeberY.Location = New System.Drawing.Point(263, 140)
        Me.tbWeberY.Margin = New System.Windows.Forms.Padding(4)
        Me.tbWeberY.Name = "tbWeberY"
        Me.tbWeberY.Size = New System.Drawing.Size(95, 21)
        Me.tbWeberY.TabIndex = 68
        '
        'tbCRZy
        '
        Me.tbCRZy.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCRZy.Location = New System.Drawing.Point(366, 253)
        Me.tbCRZy.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCRZy.Name = "tbCRZy"
        Me.tbCRZy.Size = New System.Drawing.Size(95, 21)
        Me.tbCRZy.TabIndex = 70
        '
        'tbCRXy
        '
        Me.tbCRXy.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCRXy.Location = New System.Drawing.Point(160, 253)
        Me.tbCRXy.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCRXy.Name = "tbCRXy"
        Me.tbCRXy.Size = New System.Drawing.Size(95, 21)
        Me.tbCRXy.TabIndex = 64
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(827, 616)
        Me.btnHelp.Margin = New System.Windows.Forms.Padding(4)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(79, 22)
        Me.btnHelp.TabIndex = 139
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(202, 200)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 22)
        Me.Label3.TabIndex = 141
        Me.Label3.Text = "plane"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Green
        Me.Label9.Location = New System.Drawing.Point(305, 199)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 22)
        Me.Label9.TabIndex = 143
        Me.Label9.Text = "plane"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Green
        Me.Label10.Location = New System.Drawing.Point(407, 199)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 22)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "plane"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbGravity
        '
        Me.tbGravity.AcceptsReturn = True
        Me.tbGravity.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGravity.Location = New System.Drawing.Point(160, 23)
        Me.tbGravity.Margin = New System.Windows.Forms.Padding(4)
        Me.tbGravity.Name = "tbGravity"
        Me.tbGravity.Size = New System.Drawing.Size(95, 21)
        Me.tbGravity.TabIndex = 145
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(139, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 19)
        Me.Label1.TabIndex = 147
        Me.Label1.Text = "*"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Crimson
        Me.Label4.Location = New System.Drawing.Point(266, 26)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 15)
        Me.Label4.TabIndex = 148
        Me.Label4.Text = "G (m/s^2)"
        '
        'tbAzimuthAngle
        '
        Me.tbAzimuthAngle.AcceptsReturn = True
        Me.tbAzimuthAngle.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbAzimuthAngle.Location = New System.Drawing.Point(160, 110)
        Me.tbAzimuthAngle.Margin = New System.Windows.Forms.Padding(4)
        Me.tbAzimuthAngle.Name = "tbAzimuthAngle"
        Me.tbAzimuthAngle.Size = New System.Drawing.Size(95, 21)
        Me.tbAzimuthAngle.TabIndex = 149
        '
        'tbPolarAngle
        '
        Me.tbPolarAngle.AcceptsReturn = True
        Me.tbPolarAngle.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPolarAngle.Location = New System.Drawing.Point(160, 81)
        Me.tbPolarAngle.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPolarAngle.Name = "tbPolarAngle"
        Me.tbPolarAngle.Size = New System.Drawing.Size(95, 21)
        Me.tbPolarAngle.TabIndex = 150
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Crimson
        Me.Label6.Location = New System.Drawing.Point(266, 113)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 15)
        Me.Label6.TabIndex = 151
        Me.Label6.Text = "(degree)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Crimson
        Me.Label7.Location = New System.Drawing.Point(266, 84)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 15)
        Me.Label7.TabIndex = 152
        Me.Label7.Text = "(degree)"
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label14.Location = New System.Drawing.Point(47, 110)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(105, 22)
        Me.Label14.TabIndex = 153
        Me.Label14.Text = "Azimuth angle"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label19.Location = New System.Drawing.Point(45, 81)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(107, 22)
        Me.Label19.TabIndex = 154
        Me.Label19.Text = "Polar angle"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbGeneralBond
        '
        Me.tbGeneralBond.AcceptsReturn = True
        Me.tbGeneralBond.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGeneralBond.Location = New System.Drawing.Point(160, 52)
        Me.tbGeneralBond.Margin = New System.Windows.Forms.Padding(4)
        Me.tbGeneralBond.Name = "tbGeneralBond"
        Me.tbGeneralBond.Size = New System.Drawing.Size(95, 21)
        Me.tbGeneralBond.TabIndex = 156
        '
        'labGeneralBond
        '
        Me.labGeneralBond.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneralBond.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labGeneralBond.Location = New System.Drawing.Point(30, 52)
        Me.labGeneralBond.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labGeneralBond.Name = "labGeneralBond"
        Me.labGeneralBond.Size = New System.Drawing.Size(125, 22)
        Me.labGeneralBond.TabIndex = 155
        Me.labGeneralBond.Text = "Unit bond number"
        Me.labGeneralBond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'labGeneralBondUnit
        '
        Me.labGeneralBondUnit.AutoSize = True
        Me.labGeneralBondUnit.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labGeneralBondUnit.ForeColor = System.Drawing.Color.Crimson
        Me.labGeneralBondUnit.Location = New System.Drawing.Point(266, 55)
        Me.labGeneralBondUnit.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labGeneralBondUnit.Name = "labGeneralBondUnit"
        Me.labGeneralBondUnit.Size = New System.Drawing.Size(51, 15)
        Me.labGeneralBondUnit.TabIndex = 157
        Me.labGeneralBondUnit.Text = "(1/m^2)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbGVector1)
        Me.GroupBox1.Controls.Add(Me.rbGVector2)
        Me.GroupBox1.Controls.Add(Me.labGeneralBondUnit)
        Me.GroupBox1.Controls.Add(Me.tbGeneralBond)
        Me.GroupBox1.Controls.Add(Me.tbGravityX)
        Me.GroupBox1.Controls.Add(Me.labGeneralBond)
        Me.GroupBox1.Controls.Add(Me.labBond)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.tbBondX)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.labBondUnit)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.tbAzimuthAngle)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.tbPolarAngle)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.tbBondY)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.tbBondZ)
        Me.GroupBox1.Controls.Add(Me.tbGravityY)
        Me.GroupBox1.Controls.Add(Me.tbGravity)
        Me.GroupBox1.Controls.Add(Me.tbGravityZ)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox1.Location = New System.Drawing.Point(401, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(541, 264)
        Me.GroupBox1.TabIndex = 158
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Gravitational Energy"
        '
        'rbGVector1
        '
        Me.rbGVector1.AutoSize = True
        Me.rbGVector1.Checked = True
        Me.rbGVector1.Location = New System.Drawing.Point(7, 25)
        Me.rbGVector1.Name = "rbGVector1"
        Me.rbGVector1.Size = New System.Drawing.Size(139, 17)
        Me.rbGVector1.TabIndex = 159
        Me.rbGVector1.TabStop = True
        Me.rbGVector1.Text = "Gravity acceleration"
        Me.rbGVector1.UseVisualStyleBackColor = True
        '
        'rbGVector2
        '
        Me.rbGVector2.AutoSize = True
        Me.rbGVector2.Location = New System.Drawing.Point(7, 163)
        Me.rbGVector2.Name = "rbGVector2"
        Me.rbGVector2.Size = New System.Drawing.Size(139, 17)
        Me.rbGVector2.TabIndex = 158
        Me.rbGVector2.Text = "Gravity acceleration"
        Me.rbGVector2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbRotationKE)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label31)
        Me.GroupBox2.Controls.Add(Me.tbOmegaX)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.tbOmegaY)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.tbOmegaZ)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.labCRxy)
        Me.GroupBox2.Controls.Add(Me.tbWeberXY)
        Me.GroupBox2.Controls.Add(Me.labCRxz)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.labCRyz)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.tbWeberZX)
        Me.GroupBox2.Controls.Add(Me.labWeberUnit3)
        Me.GroupBox2.Controls.Add(Me.tbWeberYZ)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.tbWeberZ)
        Me.GroupBox2.Controls.Add(Me.labWeberUnit2)
        Me.GroupBox2.Controls.Add(Me.tbCRXz)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.tbCRYz)
        Me.GroupBox2.Controls.Add(Me.labWeber)
        Me.GroupBox2.Controls.Add(Me.tbCRYx)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.tbWeberY)
        Me.GroupBox2.Controls.Add(Me.labWeberUnit1)
        Me.GroupBox2.Controls.Add(Me.tbCRZx)
        Me.GroupBox2.Controls.Add(Me.tbCRXy)
        Me.GroupBox2.Controls.Add(Me.tbWeberX)
        Me.GroupBox2.Controls.Add(Me.tbCRZy)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox2.Location = New System.Drawing.Point(401, 286)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(541, 315)
        Me.GroupBox2.TabIndex = 159
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Rotational Kinetic Energy"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Green
        Me.Label20.Location = New System.Drawing.Point(202, 32)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(17, 19)
        Me.Label20.TabIndex = 158
        Me.Label20.Text = "x"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Green
        Me.Label27.Location = New System.Drawing.Point(303, 32)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(16, 19)
        Me.Label27.TabIndex = 159
        Me.Label27.Text = "y"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Green
        Me.Label31.Location = New System.Drawing.Point(403, 31)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(15, 19)
        Me.Label31.TabIndex = 160
        Me.Label31.Text = "z"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'cbRotationKE
        '
        Me.cbRotationKE.AutoSize = True
        Me.cbRotationKE.Location = New System.Drawing.Point(60, 24)
        Me.cbRotationKE.Name = "cbRotationKE"
        Me.cbRotationKE.Size = New System.Drawing.Size(73, 17)
        Me.cbRotationKE.TabIndex = 161
        Me.cbRotationKE.Text = "Activate"
        Me.cbRotationKE.UseVisualStyleBackColor = True
        '
        'frmBodyEnergySetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CancelButton = Me.btnPropertyCancel
        Me.ClientSize = New System.Drawing.Size(954, 646)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.rbDimensional)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.rbNonDimensional)
        Me.Controls.Add(Me.labPressureUnit)
        Me.Controls.Add(Me.cbPressure)
        Me.Controls.Add(Me.cbTemperature)
        Me.Controls.Add(Me.labPressure)
        Me.Controls.Add(Me.labTemperature)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.cbLiquid)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.labLengthUnit)
        Me.Controls.Add(Me.btnCompute)
        Me.Controls.Add(Me.labDescription)
        Me.Controls.Add(Me.btnPropertyCancel)
        Me.Controls.Add(Me.tbLength)
        Me.Controls.Add(Me.tbSurfaceTension)
        Me.Controls.Add(Me.labLength)
        Me.Controls.Add(Me.labSurfaceTension)
        Me.Controls.Add(Me.tbDensity)
        Me.Controls.Add(Me.labDensity)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.ControlLight
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(120, 180)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBodyEnergySetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Body Potential Energy Setup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents labDensity As Label
    Friend WithEvents tbDensity As TextBox
    Friend WithEvents labSurfaceTension As Label
    Friend WithEvents labLength As Label
    Friend WithEvents tbSurfaceTension As TextBox
    Friend WithEvents tbLength As TextBox
    Friend WithEvents tbGravityX As TextBox
    Friend WithEvents btnPropertyCancel As Button
    Friend WithEvents labDescription As Label
    Friend WithEvents labBond As Label
    Friend WithEvents tbBondX As TextBox
    Friend WithEvents btnCompute As Button
    Friend WithEvents labLengthUnit As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents labBondUnit As Label
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents tbOmegaX As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents tbWeberX As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents tbWeberZX As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents tbCRZx As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents tbCRYx As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents labWeberUnit1 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents btnAdd As Button
    Friend WithEvents rbNonDimensional As RadioButton
    Friend WithEvents rbDimensional As RadioButton
    Friend WithEvents cbLiquid As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents labTemperature As Label
    Friend WithEvents labPressure As Label
    Friend WithEvents cbTemperature As ComboBox
    Friend WithEvents cbPressure As ComboBox
    Friend WithEvents labPressureUnit As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents labCRyz As Label
    Friend WithEvents labWeber As Label
    Friend WithEvents labWeberUnit2 As Label
    Friend WithEvents labWeberUnit3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents labCRxz As Label
    Friend WithEvents labCRxy As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents tbOmegaY As TextBox
    Friend WithEvents tbOmegaZ As TextBox
    Friend WithEvents tbBondY As TextBox
    Friend WithEvents tbBondZ As TextBox
    Friend WithEvents tbGravityY As TextBox
    Friend WithEvents tbGravityZ As TextBox
    Friend WithEvents tbWeberXY As TextBox
    Friend WithEvents tbWeberYZ As TextBox
    Friend WithEvents tbWeberZ As TextBox
    Friend WithEvents tbCRXz As TextBox
    Friend WithEvents tbCRYz As TextBox
    Friend WithEvents tbWeberY As TextBox
    Friend WithEvents tbCRZy As TextBox
    Friend WithEvents tbCRXy As TextBox
    Friend WithEvents btnHelp As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents tbGravity As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents tbAzimuthAngle As TextBox
    Friend WithEvents tbPolarAngle As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents tbGeneralBond As TextBox
    Friend WithEvents labGeneralBond As Label
    Friend WithEvents labGeneralBondUnit As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents rbGVector1 As RadioButton
    Friend WithEvents rbGVector2 As RadioButton
    Friend WithEvents cbRotationKE As CheckBox
End Class
