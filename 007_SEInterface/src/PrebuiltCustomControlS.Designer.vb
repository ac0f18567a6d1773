<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrebuiltCustomControlS
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.labNote = New System.Windows.Forms.Label()
        Me.tbParValue = New System.Windows.Forms.TextBox()
        Me.labParName = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'labNote
        '
        Me.labNote.AutoSize = True
        Me.labNote.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote.Location = New System.Drawing.Point(235, 10)
        Me.labNote.Name = "labNote"
        Me.labNote.Size = New System.Drawing.Size(0, 14)
        Me.labNote.TabIndex = 135
        Me.labNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbParValue
        '
        Me.tbParValue.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParValue.Location = New System.Drawing.Point(149, 8)
        Me.tbParValue.Name = "tbParValue"
        Me.tbParValue.Size = New System.Drawing.Size(70, 22)
        Me.tbParValue.TabIndex = 134
        '
        'labParName
        '
        Me.labParName.AutoSize = True
        Me.labParName.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labParName.Location = New System.Drawing.Point(15, 11)
        Me.labParName.Name = "labParName"
        Me.labParName.Size = New System.Drawing.Size(100, 12)
        Me.labParName.TabIndex = 133
        Me.labParName.Text = "Parameter name"
        Me.labParName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrebuiltCustomControlS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.labNote)
        Me.Controls.Add(Me.tbParValue)
        Me.Controls.Add(Me.labParName)
        Me.Name = "PrebuiltCustomControlS"
        Me.Size = New System.Drawing.Size(353, 39)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labNote As Label
    Friend WithEvents tbParValue As TextBox
    Friend WithEvents labParName As Label
End Class
