<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ParameterSweepCustomControl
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
        Me.Name_ = New System.Windows.Forms.TextBox()
        Me.Value = New System.Windows.Forms.TextBox()
        Me.UIF = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Name_
        '
        Me.Name_.Enabled = False
        Me.Name_.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name_.Location = New System.Drawing.Point(5, 3)
        Me.Name_.Name = "Name_"
        Me.Name_.Size = New System.Drawing.Size(154, 22)
        Me.Name_.TabIndex = 0
        '
        'Value
        '
        Me.Value.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Value.Location = New System.Drawing.Point(210, 3)
        Me.Value.Name = "Value"
        Me.Value.Size = New System.Drawing.Size(154, 22)
        Me.Value.TabIndex = 1
        '
        'UIF
        '
        Me.UIF.AutoSize = True
        Me.UIF.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UIF.Location = New System.Drawing.Point(411, 7)
        Me.UIF.Name = "UIF"
        Me.UIF.Size = New System.Drawing.Size(15, 14)
        Me.UIF.TabIndex = 2
        Me.UIF.UseVisualStyleBackColor = True
        '
        'ParameterSweepCustomControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.UIF)
        Me.Controls.Add(Me.Value)
        Me.Controls.Add(Me.Name_)
        Me.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ParameterSweepCustomControl"
        Me.Size = New System.Drawing.Size(440, 28)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Name_ As System.Windows.Forms.TextBox
    Friend WithEvents Value As System.Windows.Forms.TextBox
    Friend WithEvents UIF As System.Windows.Forms.CheckBox
End Class
