<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRuntimeDmp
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
        Me.labDMPFreq = New System.Windows.Forms.Label()
        Me.tbDMPFreq = New System.Windows.Forms.TextBox()
        Me.rbRoughMesh = New System.Windows.Forms.RadioButton()
        Me.rbMedMesh = New System.Windows.Forms.RadioButton()
        Me.rbFineMesh = New System.Windows.Forms.RadioButton()
        Me.rbVeryFineMesh = New System.Windows.Forms.RadioButton()
        Me.rbUserSpecMesh = New System.Windows.Forms.RadioButton()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnRun = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labDMPFreq
        '
        Me.labDMPFreq.AutoSize = True
        Me.labDMPFreq.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDMPFreq.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labDMPFreq.Location = New System.Drawing.Point(30, 22)
        Me.labDMPFreq.Name = "labDMPFreq"
        Me.labDMPFreq.Size = New System.Drawing.Size(66, 12)
        Me.labDMPFreq.TabIndex = 93
        Me.labDMPFreq.Text = "Frequency"
        '
        'tbDMPFreq
        '
        Me.tbDMPFreq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbDMPFreq.Location = New System.Drawing.Point(102, 19)
        Me.tbDMPFreq.Name = "tbDMPFreq"
        Me.tbDMPFreq.Size = New System.Drawing.Size(42, 20)
        Me.tbDMPFreq.TabIndex = 91
        Me.tbDMPFreq.Text = "20"
        '
        'rbRoughMesh
        '
        Me.rbRoughMesh.AutoSize = True
        Me.rbRoughMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRoughMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbRoughMesh.Location = New System.Drawing.Point(32, 56)
        Me.rbRoughMesh.Name = "rbRoughMesh"
        Me.rbRoughMesh.Size = New System.Drawing.Size(96, 16)
        Me.rbRoughMesh.TabIndex = 94
        Me.rbRoughMesh.Text = "Rough Mesh"
        Me.rbRoughMesh.UseVisualStyleBackColor = True
        '
        'rbMedMesh
        '
        Me.rbMedMesh.AutoSize = True
        Me.rbMedMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMedMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbMedMesh.Location = New System.Drawing.Point(32, 78)
        Me.rbMedMesh.Name = "rbMedMesh"
        Me.rbMedMesh.Size = New System.Drawing.Size(105, 16)
        Me.rbMedMesh.TabIndex = 95
        Me.rbMedMesh.Text = "Medium Mesh"
        Me.rbMedMesh.UseVisualStyleBackColor = True
        '
        'rbFineMesh
        '
        Me.rbFineMesh.AutoSize = True
        Me.rbFineMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFineMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbFineMesh.Location = New System.Drawing.Point(32, 100)
        Me.rbFineMesh.Name = "rbFineMesh"
        Me.rbFineMesh.Size = New System.Drawing.Size(82, 16)
        Me.rbFineMesh.TabIndex = 96
        Me.rbFineMesh.Text = "Fine Mesh"
        Me.rbFineMesh.UseVisualStyleBackColor = True
        '
        'rbVeryFineMesh
        '
        Me.rbVeryFineMesh.AutoSize = True
        Me.rbVeryFineMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVeryFineMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbVeryFineMesh.Location = New System.Drawing.Point(32, 122)
        Me.rbVeryFineMesh.Name = "rbVeryFineMesh"
        Me.rbVeryFineMesh.Size = New System.Drawing.Size(112, 16)
        Me.rbVeryFineMesh.TabIndex = 97
        Me.rbVeryFineMesh.Text = "Very Fine Mesh"
        Me.rbVeryFineMesh.UseVisualStyleBackColor = True
        '
        'rbUserSpecMesh
        '
        Me.rbUserSpecMesh.AutoSize = True
        Me.rbUserSpecMesh.Checked = True
        Me.rbUserSpecMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUserSpecMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbUserSpecMesh.Location = New System.Drawing.Point(32, 144)
        Me.rbUserSpecMesh.Name = "rbUserSpecMesh"
        Me.rbUserSpecMesh.Size = New System.Drawing.Size(103, 16)
        Me.rbUserSpecMesh.TabIndex = 98
        Me.rbUserSpecMesh.TabStop = True
        Me.rbUserSpecMesh.Text = "Current Mesh"
        Me.rbUserSpecMesh.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(144, 176)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(60, 20)
        Me.btnHelp.TabIndex = 102
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnRun
        '
        Me.btnRun.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnRun.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRun.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnRun.Location = New System.Drawing.Point(12, 176)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(60, 20)
        Me.btnRun.TabIndex = 101
        Me.btnRun.Text = "Run"
        Me.btnRun.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancel.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Location = New System.Drawing.Point(78, 176)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 20)
        Me.btnCancel.TabIndex = 100
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'frmRuntimeDmp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(217, 211)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnRun)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.rbUserSpecMesh)
        Me.Controls.Add(Me.rbVeryFineMesh)
        Me.Controls.Add(Me.rbFineMesh)
        Me.Controls.Add(Me.rbMedMesh)
        Me.Controls.Add(Me.rbRoughMesh)
        Me.Controls.Add(Me.labDMPFreq)
        Me.Controls.Add(Me.tbDMPFreq)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmRuntimeDmp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Periodic Dumping"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labDMPFreq As System.Windows.Forms.Label
    Friend WithEvents tbDMPFreq As System.Windows.Forms.TextBox
    Friend WithEvents rbRoughMesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbMedMesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbFineMesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbVeryFineMesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbUserSpecMesh As System.Windows.Forms.RadioButton
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
