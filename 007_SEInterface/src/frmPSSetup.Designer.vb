<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPSSetup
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
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.rbUserSpecMesh = New System.Windows.Forms.RadioButton()
        Me.rbVeryFineMesh = New System.Windows.Forms.RadioButton()
        Me.rbFineMesh = New System.Windows.Forms.RadioButton()
        Me.rbMedMesh = New System.Windows.Forms.RadioButton()
        Me.rbRoughMesh = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(157, 83)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(60, 20)
        Me.btnHelp.TabIndex = 110
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSave.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSave.Location = New System.Drawing.Point(25, 83)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 20)
        Me.btnSave.TabIndex = 109
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancel.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Location = New System.Drawing.Point(91, 83)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(60, 20)
        Me.btnCancel.TabIndex = 108
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'rbUserSpecMesh
        '
        Me.rbUserSpecMesh.AutoSize = True
        Me.rbUserSpecMesh.Enabled = False
        Me.rbUserSpecMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUserSpecMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbUserSpecMesh.Location = New System.Drawing.Point(32, 153)
        Me.rbUserSpecMesh.Name = "rbUserSpecMesh"
        Me.rbUserSpecMesh.Size = New System.Drawing.Size(103, 16)
        Me.rbUserSpecMesh.TabIndex = 107
        Me.rbUserSpecMesh.Text = "Current Mesh"
        Me.rbUserSpecMesh.UseVisualStyleBackColor = True
        Me.rbUserSpecMesh.Visible = False
        '
        'rbVeryFineMesh
        '
        Me.rbVeryFineMesh.AutoSize = True
        Me.rbVeryFineMesh.Enabled = False
        Me.rbVeryFineMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbVeryFineMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbVeryFineMesh.Location = New System.Drawing.Point(32, 131)
        Me.rbVeryFineMesh.Name = "rbVeryFineMesh"
        Me.rbVeryFineMesh.Size = New System.Drawing.Size(112, 16)
        Me.rbVeryFineMesh.TabIndex = 106
        Me.rbVeryFineMesh.Text = "Very Fine Mesh"
        Me.rbVeryFineMesh.UseVisualStyleBackColor = True
        Me.rbVeryFineMesh.Visible = False
        '
        'rbFineMesh
        '
        Me.rbFineMesh.AutoSize = True
        Me.rbFineMesh.Checked = True
        Me.rbFineMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbFineMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbFineMesh.Location = New System.Drawing.Point(41, 48)
        Me.rbFineMesh.Name = "rbFineMesh"
        Me.rbFineMesh.Size = New System.Drawing.Size(129, 16)
        Me.rbFineMesh.TabIndex = 105
        Me.rbFineMesh.TabStop = True
        Me.rbFineMesh.Text = "Fine Convergence"
        Me.rbFineMesh.UseVisualStyleBackColor = True
        '
        'rbMedMesh
        '
        Me.rbMedMesh.AutoSize = True
        Me.rbMedMesh.Enabled = False
        Me.rbMedMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbMedMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbMedMesh.Location = New System.Drawing.Point(32, 109)
        Me.rbMedMesh.Name = "rbMedMesh"
        Me.rbMedMesh.Size = New System.Drawing.Size(105, 16)
        Me.rbMedMesh.TabIndex = 104
        Me.rbMedMesh.Text = "Medium Mesh"
        Me.rbMedMesh.UseVisualStyleBackColor = True
        Me.rbMedMesh.Visible = False
        '
        'rbRoughMesh
        '
        Me.rbRoughMesh.AutoSize = True
        Me.rbRoughMesh.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbRoughMesh.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbRoughMesh.Location = New System.Drawing.Point(41, 26)
        Me.rbRoughMesh.Name = "rbRoughMesh"
        Me.rbRoughMesh.Size = New System.Drawing.Size(143, 16)
        Me.rbRoughMesh.TabIndex = 103
        Me.rbRoughMesh.Text = "Rough Convergence"
        Me.rbRoughMesh.UseVisualStyleBackColor = True
        '
        'frmPSSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(238, 122)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.rbUserSpecMesh)
        Me.Controls.Add(Me.rbVeryFineMesh)
        Me.Controls.Add(Me.rbFineMesh)
        Me.Controls.Add(Me.rbMedMesh)
        Me.Controls.Add(Me.rbRoughMesh)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmPSSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parameter Sweeping Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rbUserSpecMesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbVeryFineMesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbFineMesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbMedMesh As System.Windows.Forms.RadioButton
    Friend WithEvents rbRoughMesh As System.Windows.Forms.RadioButton
End Class
