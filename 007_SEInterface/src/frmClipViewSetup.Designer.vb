<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClipViewSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClipViewSetup))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbCoefA = New System.Windows.Forms.TextBox()
        Me.tbCoefB = New System.Windows.Forms.TextBox()
        Me.tbCoefC = New System.Windows.Forms.TextBox()
        Me.tbCoefD = New System.Windows.Forms.TextBox()
        Me.labEquation = New System.Windows.Forms.Label()
        Me.btnViewOn = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnViewOff = New System.Windows.Forms.Button()
        Me.trackBarD = New System.Windows.Forms.TrackBar()
        CType(Me.trackBarD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label1.Location = New System.Drawing.Point(41, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "a"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label2.Location = New System.Drawing.Point(41, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "d"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label3.Location = New System.Drawing.Point(43, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 22)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "c"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.Label4.Location = New System.Drawing.Point(41, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 22)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "b"
        '
        'tbCoefA
        '
        Me.tbCoefA.Location = New System.Drawing.Point(67, 43)
        Me.tbCoefA.Name = "tbCoefA"
        Me.tbCoefA.Size = New System.Drawing.Size(60, 20)
        Me.tbCoefA.TabIndex = 4
        '
        'tbCoefB
        '
        Me.tbCoefB.Location = New System.Drawing.Point(67, 69)
        Me.tbCoefB.Name = "tbCoefB"
        Me.tbCoefB.Size = New System.Drawing.Size(60, 20)
        Me.tbCoefB.TabIndex = 5
        '
        'tbCoefC
        '
        Me.tbCoefC.Location = New System.Drawing.Point(67, 95)
        Me.tbCoefC.Name = "tbCoefC"
        Me.tbCoefC.Size = New System.Drawing.Size(60, 20)
        Me.tbCoefC.TabIndex = 6
        '
        'tbCoefD
        '
        Me.tbCoefD.Location = New System.Drawing.Point(67, 121)
        Me.tbCoefD.Name = "tbCoefD"
        Me.tbCoefD.Size = New System.Drawing.Size(60, 20)
        Me.tbCoefD.TabIndex = 7
        '
        'labEquation
        '
        Me.labEquation.AutoSize = True
        Me.labEquation.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEquation.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.labEquation.Location = New System.Drawing.Point(13, 10)
        Me.labEquation.Name = "labEquation"
        Me.labEquation.Size = New System.Drawing.Size(238, 17)
        Me.labEquation.TabIndex = 8
        Me.labEquation.Text = "Clipping plane: ax + by + cz + d = 0"
        '
        'btnViewOn
        '
        Me.btnViewOn.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnViewOn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewOn.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewOn.Location = New System.Drawing.Point(14, 170)
        Me.btnViewOn.Name = "btnViewOn"
        Me.btnViewOn.Size = New System.Drawing.Size(75, 22)
        Me.btnViewOn.TabIndex = 9
        Me.btnViewOn.Text = "View on"
        Me.btnViewOn.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(176, 170)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 22)
        Me.btnClose.TabIndex = 10
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnViewOff
        '
        Me.btnViewOff.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnViewOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewOff.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewOff.Location = New System.Drawing.Point(95, 170)
        Me.btnViewOff.Name = "btnViewOff"
        Me.btnViewOff.Size = New System.Drawing.Size(75, 22)
        Me.btnViewOff.TabIndex = 11
        Me.btnViewOff.Text = "View off"
        Me.btnViewOff.UseVisualStyleBackColor = False
        '
        'trackBarD
        '
        Me.trackBarD.Location = New System.Drawing.Point(133, 119)
        Me.trackBarD.Name = "trackBarD"
        Me.trackBarD.Size = New System.Drawing.Size(104, 45)
        Me.trackBarD.TabIndex = 12
        '
        'frmClipViewSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(268, 212)
        Me.Controls.Add(Me.trackBarD)
        Me.Controls.Add(Me.btnViewOff)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnViewOn)
        Me.Controls.Add(Me.labEquation)
        Me.Controls.Add(Me.tbCoefD)
        Me.Controls.Add(Me.tbCoefC)
        Me.Controls.Add(Me.tbCoefB)
        Me.Controls.Add(Me.tbCoefA)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClipViewSetup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clip View Setup"
        Me.TopMost = True
        CType(Me.trackBarD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbCoefA As System.Windows.Forms.TextBox
    Friend WithEvents tbCoefB As System.Windows.Forms.TextBox
    Friend WithEvents tbCoefC As System.Windows.Forms.TextBox
    Friend WithEvents tbCoefD As System.Windows.Forms.TextBox
    Friend WithEvents labEquation As System.Windows.Forms.Label
    Friend WithEvents btnViewOn As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnViewOff As System.Windows.Forms.Button
    Friend WithEvents trackBarD As System.Windows.Forms.TrackBar
End Class
