<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPostScriptSaving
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
        Me.cbShowGrid = New System.Windows.Forms.CheckBox()
        Me.cbDoColor = New System.Windows.Forms.CheckBox()
        Me.cbDoLabel = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.dlgSaveFileEPS = New System.Windows.Forms.SaveFileDialog()
        Me.SuspendLayout()
        '
        'cbShowGrid
        '
        Me.cbShowGrid.AutoSize = True
        Me.cbShowGrid.Checked = True
        Me.cbShowGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowGrid.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbShowGrid.Location = New System.Drawing.Point(58, 28)
        Me.cbShowGrid.Name = "cbShowGrid"
        Me.cbShowGrid.Size = New System.Drawing.Size(109, 18)
        Me.cbShowGrid.TabIndex = 0
        Me.cbShowGrid.Text = "Show grid lines"
        Me.cbShowGrid.UseVisualStyleBackColor = True
        '
        'cbDoColor
        '
        Me.cbDoColor.AutoSize = True
        Me.cbDoColor.Checked = True
        Me.cbDoColor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDoColor.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoColor.Location = New System.Drawing.Point(58, 51)
        Me.cbDoColor.Name = "cbDoColor"
        Me.cbDoColor.Size = New System.Drawing.Size(78, 18)
        Me.cbDoColor.TabIndex = 1
        Me.cbDoColor.Text = "Do colors"
        Me.cbDoColor.UseVisualStyleBackColor = True
        '
        'cbDoLabel
        '
        Me.cbDoLabel.AutoSize = True
        Me.cbDoLabel.Checked = True
        Me.cbDoLabel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDoLabel.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoLabel.Location = New System.Drawing.Point(58, 74)
        Me.cbDoLabel.Name = "cbDoLabel"
        Me.cbDoLabel.Size = New System.Drawing.Size(76, 18)
        Me.cbDoLabel.TabIndex = 2
        Me.cbDoLabel.Text = "Do labels"
        Me.cbDoLabel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnOK.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOK.Location = New System.Drawing.Point(104, 113)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(67, 23)
        Me.btnOK.TabIndex = 21
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancel.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Location = New System.Drawing.Point(31, 113)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'dlgSaveFileEPS
        '
        Me.dlgSaveFileEPS.DefaultExt = "eps"
        Me.dlgSaveFileEPS.Filter = "eps files(*.eps)|*.eps"
        '
        'frmPostScriptSaving
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(205, 159)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbDoLabel)
        Me.Controls.Add(Me.cbDoColor)
        Me.Controls.Add(Me.cbShowGrid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPostScriptSaving"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save Postscript"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbShowGrid As System.Windows.Forms.CheckBox
    Friend WithEvents cbDoColor As System.Windows.Forms.CheckBox
    Friend WithEvents cbDoLabel As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents dlgSaveFileEPS As System.Windows.Forms.SaveFileDialog
End Class
