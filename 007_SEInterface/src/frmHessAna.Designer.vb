<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHessAna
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
        Me.labHessAnaSetUp = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'labHessAnaSetUp
        '
        Me.labHessAnaSetUp.AutoSize = True
        Me.labHessAnaSetUp.Location = New System.Drawing.Point(12, 9)
        Me.labHessAnaSetUp.Name = "labHessAnaSetUp"
        Me.labHessAnaSetUp.Size = New System.Drawing.Size(117, 13)
        Me.labHessAnaSetUp.TabIndex = 0
        Me.labHessAnaSetUp.Text = "Hessian Analysis Setup"
        '
        'frmHessAna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.labHessAnaSetUp)
        Me.Name = "frmHessAna"
        Me.Text = "Hessian Analysis"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labHessAnaSetUp As Label
End Class
