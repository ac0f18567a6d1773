<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreProcessing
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
        Me.tbFileName = New System.Windows.Forms.TextBox()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tbFillRatio = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbContactAngle = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnCreateFreeSurfaceCL = New System.Windows.Forms.Button()
        Me.btnCreateFreeSurface = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnBodyPotentialEnergy = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbFileName
        '
        Me.tbFileName.Location = New System.Drawing.Point(94, 30)
        Me.tbFileName.Name = "tbFileName"
        Me.tbFileName.Size = New System.Drawing.Size(242, 20)
        Me.tbFileName.TabIndex = 105
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.Filter = "stl files|*.stl|All files |*.*"
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnBrowse.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.Color.White
        Me.btnBrowse.Location = New System.Drawing.Point(17, 29)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(68, 20)
        Me.btnBrowse.TabIndex = 110
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnOK.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.Location = New System.Drawing.Point(156, 332)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(141, 20)
        Me.btnOK.TabIndex = 111
        Me.btnOK.Text = "Start Initialization"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancel.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(303, 332)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(68, 20)
        Me.btnCancel.TabIndex = 112
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'tbFillRatio
        '
        Me.tbFillRatio.Location = New System.Drawing.Point(107, 28)
        Me.tbFillRatio.Name = "tbFillRatio"
        Me.tbFillRatio.Size = New System.Drawing.Size(50, 20)
        Me.tbFillRatio.TabIndex = 114
        Me.tbFillRatio.Text = "0.1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(29, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "Fill Fraction"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tbFileName)
        Me.GroupBox1.Controls.Add(Me.btnBrowse)
        Me.GroupBox1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox1.Location = New System.Drawing.Point(20, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(351, 71)
        Me.GroupBox1.TabIndex = 116
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Import Geometry"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.tbContactAngle)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.btnCreateFreeSurfaceCL)
        Me.GroupBox2.Controls.Add(Me.btnCreateFreeSurface)
        Me.GroupBox2.Controls.Add(Me.tbFillRatio)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox2.Location = New System.Drawing.Point(20, 94)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(351, 151)
        Me.GroupBox2.TabIndex = 117
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Create Free Surface"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(161, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 12)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "Degrees"
        '
        'tbContactAngle
        '
        Me.tbContactAngle.Location = New System.Drawing.Point(107, 54)
        Me.tbContactAngle.Name = "tbContactAngle"
        Me.tbContactAngle.Size = New System.Drawing.Size(50, 20)
        Me.tbContactAngle.TabIndex = 121
        Me.tbContactAngle.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(18, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 12)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Contact Angle"
        '
        'btnCreateFreeSurfaceCL
        '
        Me.btnCreateFreeSurfaceCL.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCreateFreeSurfaceCL.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateFreeSurfaceCL.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCreateFreeSurfaceCL.Location = New System.Drawing.Point(69, 117)
        Me.btnCreateFreeSurfaceCL.Name = "btnCreateFreeSurfaceCL"
        Me.btnCreateFreeSurfaceCL.Size = New System.Drawing.Size(208, 22)
        Me.btnCreateFreeSurfaceCL.TabIndex = 119
        Me.btnCreateFreeSurfaceCL.Text = "Free Surface with Contact Line"
        Me.btnCreateFreeSurfaceCL.UseMnemonic = False
        Me.btnCreateFreeSurfaceCL.UseVisualStyleBackColor = True
        '
        'btnCreateFreeSurface
        '
        Me.btnCreateFreeSurface.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCreateFreeSurface.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateFreeSurface.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCreateFreeSurface.Location = New System.Drawing.Point(69, 91)
        Me.btnCreateFreeSurface.Name = "btnCreateFreeSurface"
        Me.btnCreateFreeSurface.Size = New System.Drawing.Size(208, 22)
        Me.btnCreateFreeSurface.TabIndex = 115
        Me.btnCreateFreeSurface.Text = "Free Surface in Closed Form"
        Me.btnCreateFreeSurface.UseMnemonic = False
        Me.btnCreateFreeSurface.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnBodyPotentialEnergy)
        Me.GroupBox3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.GroupBox3.Location = New System.Drawing.Point(20, 251)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(351, 66)
        Me.GroupBox3.TabIndex = 118
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Set up Body Potential Energies"
        '
        'btnBodyPotentialEnergy
        '
        Me.btnBodyPotentialEnergy.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnBodyPotentialEnergy.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBodyPotentialEnergy.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBodyPotentialEnergy.Location = New System.Drawing.Point(94, 29)
        Me.btnBodyPotentialEnergy.Name = "btnBodyPotentialEnergy"
        Me.btnBodyPotentialEnergy.Size = New System.Drawing.Size(145, 20)
        Me.btnBodyPotentialEnergy.TabIndex = 115
        Me.btnBodyPotentialEnergy.Text = "Body Potential Energy"
        Me.btnBodyPotentialEnergy.UseMnemonic = False
        Me.btnBodyPotentialEnergy.UseVisualStyleBackColor = True
        '
        'frmPreProcessing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Location = New System.Drawing.Point(920, 250)
        Me.Name = "frmPreProcessing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preprocessing"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbFileName As System.Windows.Forms.TextBox
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tbFillRatio As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCreateFreeSurface As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBodyPotentialEnergy As System.Windows.Forms.Button
    Friend WithEvents btnCreateFreeSurfaceCL As System.Windows.Forms.Button
    Friend WithEvents tbContactAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
