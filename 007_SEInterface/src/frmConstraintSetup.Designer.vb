<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConstraintSetup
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
        Me.btnConstraintPick = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCreateFreeSurface = New System.Windows.Forms.Button
        Me.tbFillRatio = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnConstraintPick
        '
        Me.btnConstraintPick.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnConstraintPick.Enabled = False
        Me.btnConstraintPick.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConstraintPick.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnConstraintPick.Location = New System.Drawing.Point(157, 144)
        Me.btnConstraintPick.Name = "btnConstraintPick"
        Me.btnConstraintPick.Size = New System.Drawing.Size(115, 20)
        Me.btnConstraintPick.TabIndex = 2
        Me.btnConstraintPick.Text = "Pick a facet"
        Me.btnConstraintPick.UseVisualStyleBackColor = False
        Me.btnConstraintPick.Visible = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnOK.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOK.Location = New System.Drawing.Point(296, 123)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 20)
        Me.btnOK.TabIndex = 5
        Me.btnOK.Text = "Close"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCreateFreeSurface
        '
        Me.btnCreateFreeSurface.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCreateFreeSurface.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateFreeSurface.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCreateFreeSurface.Location = New System.Drawing.Point(227, 27)
        Me.btnCreateFreeSurface.Name = "btnCreateFreeSurface"
        Me.btnCreateFreeSurface.Size = New System.Drawing.Size(144, 20)
        Me.btnCreateFreeSurface.TabIndex = 10
        Me.btnCreateFreeSurface.Text = "Create Free Surface"
        Me.btnCreateFreeSurface.UseMnemonic = False
        Me.btnCreateFreeSurface.UseVisualStyleBackColor = True
        '
        'tbFillRatio
        '
        Me.tbFillRatio.Location = New System.Drawing.Point(159, 28)
        Me.tbFillRatio.Name = "tbFillRatio"
        Me.tbFillRatio.Size = New System.Drawing.Size(50, 20)
        Me.tbFillRatio.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(81, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Fill Fraction"
        '
        'frmConstraintSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 177)
        Me.Controls.Add(Me.tbFillRatio)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCreateFreeSurface)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnConstraintPick)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(820, 700)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConstraintSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = " "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConstraintPick As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCreateFreeSurface As System.Windows.Forms.Button
    Friend WithEvents tbFillRatio As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
