<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContainerColor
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
        Me.rbHalfOpen = New System.Windows.Forms.RadioButton
        Me.rbFullOpen = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbCLNoShow = New System.Windows.Forms.RadioButton
        Me.rbCLShow = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbRingBafShow = New System.Windows.Forms.RadioButton
        Me.rbRingBafHide = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbHalfOpen
        '
        Me.rbHalfOpen.AutoSize = True
        Me.rbHalfOpen.Checked = True
        Me.rbHalfOpen.Location = New System.Drawing.Point(6, 19)
        Me.rbHalfOpen.Name = "rbHalfOpen"
        Me.rbHalfOpen.Size = New System.Drawing.Size(73, 17)
        Me.rbHalfOpen.TabIndex = 0
        Me.rbHalfOpen.TabStop = True
        Me.rbHalfOpen.Text = "Half Open"
        Me.rbHalfOpen.UseVisualStyleBackColor = True
        '
        'rbFullOpen
        '
        Me.rbFullOpen.AutoSize = True
        Me.rbFullOpen.Location = New System.Drawing.Point(85, 19)
        Me.rbFullOpen.Name = "rbFullOpen"
        Me.rbFullOpen.Size = New System.Drawing.Size(75, 17)
        Me.rbFullOpen.TabIndex = 1
        Me.rbFullOpen.Text = "Fully Open"
        Me.rbFullOpen.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbHalfOpen)
        Me.GroupBox1.Controls.Add(Me.rbFullOpen)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(162, 47)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wall Display"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbCLNoShow)
        Me.GroupBox2.Controls.Add(Me.rbCLShow)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(162, 47)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Contact Line"
        '
        'rbCLNoShow
        '
        Me.rbCLNoShow.AutoSize = True
        Me.rbCLNoShow.Checked = True
        Me.rbCLNoShow.Location = New System.Drawing.Point(81, 19)
        Me.rbCLNoShow.Name = "rbCLNoShow"
        Me.rbCLNoShow.Size = New System.Drawing.Size(47, 17)
        Me.rbCLNoShow.TabIndex = 2
        Me.rbCLNoShow.TabStop = True
        Me.rbCLNoShow.Text = "Hide"
        Me.rbCLNoShow.UseVisualStyleBackColor = True
        '
        'rbCLShow
        '
        Me.rbCLShow.AutoSize = True
        Me.rbCLShow.Location = New System.Drawing.Point(6, 19)
        Me.rbCLShow.Name = "rbCLShow"
        Me.rbCLShow.Size = New System.Drawing.Size(52, 17)
        Me.rbCLShow.TabIndex = 1
        Me.rbCLShow.Text = "Show"
        Me.rbCLShow.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbRingBafShow)
        Me.GroupBox3.Controls.Add(Me.rbRingBafHide)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 65)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(162, 47)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Baffle Display"
        '
        'rbRingBafShow
        '
        Me.rbRingBafShow.AutoSize = True
        Me.rbRingBafShow.Checked = True
        Me.rbRingBafShow.Location = New System.Drawing.Point(6, 19)
        Me.rbRingBafShow.Name = "rbRingBafShow"
        Me.rbRingBafShow.Size = New System.Drawing.Size(52, 17)
        Me.rbRingBafShow.TabIndex = 0
        Me.rbRingBafShow.TabStop = True
        Me.rbRingBafShow.Text = "Show"
        Me.rbRingBafShow.UseVisualStyleBackColor = True
        '
        'rbRingBafHide
        '
        Me.rbRingBafHide.AutoSize = True
        Me.rbRingBafHide.Location = New System.Drawing.Point(85, 19)
        Me.rbRingBafHide.Name = "rbRingBafHide"
        Me.rbRingBafHide.Size = New System.Drawing.Size(47, 17)
        Me.rbRingBafHide.TabIndex = 1
        Me.rbRingBafHide.TabStop = True
        Me.rbRingBafHide.Text = "Hide"
        Me.rbRingBafHide.UseVisualStyleBackColor = True
        '
        'frmContainerColor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(185, 175)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Location = New System.Drawing.Point(795, 340)
        Me.Name = "frmContainerColor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Container Display Setup "
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rbHalfOpen As System.Windows.Forms.RadioButton
    Friend WithEvents rbFullOpen As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCLNoShow As System.Windows.Forms.RadioButton
    Friend WithEvents rbCLShow As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbRingBafShow As System.Windows.Forms.RadioButton
    Friend WithEvents rbRingBafHide As System.Windows.Forms.RadioButton
End Class
