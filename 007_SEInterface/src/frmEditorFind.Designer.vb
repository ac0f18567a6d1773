<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorFind
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FindNext = New System.Windows.Forms.Button()
        Me.Replace = New System.Windows.Forms.Button()
        Me.Replacetext = New System.Windows.Forms.TextBox()
        Me.FindText = New System.Windows.Forms.TextBox()
        Me.FindPrevious = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Results = New System.Windows.Forms.Label()
        Me.ReplaceAll = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FindNext
        '
        Me.FindNext.Location = New System.Drawing.Point(321, 6)
        Me.FindNext.Name = "FindNext"
        Me.FindNext.Size = New System.Drawing.Size(99, 23)
        Me.FindNext.TabIndex = 2
        Me.FindNext.Text = "Find Next"
        Me.FindNext.UseVisualStyleBackColor = True
        '
        'Replace
        '
        Me.Replace.Location = New System.Drawing.Point(322, 59)
        Me.Replace.Name = "Replace"
        Me.Replace.Size = New System.Drawing.Size(99, 23)
        Me.Replace.TabIndex = 4
        Me.Replace.Text = "Replace"
        Me.Replace.UseVisualStyleBackColor = True
        '
        'Replacetext
        '
        Me.Replacetext.Location = New System.Drawing.Point(9, 78)
        Me.Replacetext.Name = "Replacetext"
        Me.Replacetext.Size = New System.Drawing.Size(303, 20)
        Me.Replacetext.TabIndex = 1
        '
        'FindText
        '
        Me.FindText.Location = New System.Drawing.Point(9, 27)
        Me.FindText.Name = "FindText"
        Me.FindText.Size = New System.Drawing.Size(306, 20)
        Me.FindText.TabIndex = 0
        '
        'FindPrevious
        '
        Me.FindPrevious.Location = New System.Drawing.Point(321, 33)
        Me.FindPrevious.Name = "FindPrevious"
        Me.FindPrevious.Size = New System.Drawing.Size(99, 23)
        Me.FindPrevious.TabIndex = 3
        Me.FindPrevious.Text = "Find Previous"
        Me.FindPrevious.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Find what:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Replace with:"
        '
        'Results
        '
        Me.Results.AutoSize = True
        Me.Results.Location = New System.Drawing.Point(134, 11)
        Me.Results.Name = "Results"
        Me.Results.Size = New System.Drawing.Size(0, 13)
        Me.Results.TabIndex = 7
        '
        'ReplaceAll
        '
        Me.ReplaceAll.Location = New System.Drawing.Point(322, 88)
        Me.ReplaceAll.Name = "ReplaceAll"
        Me.ReplaceAll.Size = New System.Drawing.Size(99, 23)
        Me.ReplaceAll.TabIndex = 8
        Me.ReplaceAll.Text = "ReplaceAll"
        Me.ReplaceAll.UseVisualStyleBackColor = True
        '
        'frmEditorFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 120)
        Me.Controls.Add(Me.ReplaceAll)
        Me.Controls.Add(Me.Results)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FindPrevious)
        Me.Controls.Add(Me.FindText)
        Me.Controls.Add(Me.Replacetext)
        Me.Controls.Add(Me.Replace)
        Me.Controls.Add(Me.FindNext)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditorFind"
        Me.ShowIcon = False
        Me.Text = "Find"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FindNext As Windows.Forms.Button
    Friend WithEvents Replace As Windows.Forms.Button
    Friend WithEvents Replacetext As Windows.Forms.TextBox
    Friend WithEvents FindText As Windows.Forms.TextBox
    Friend WithEvents FindPrevious As Windows.Forms.Button
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Results As Windows.Forms.Label
    Friend WithEvents ReplaceAll As Windows.Forms.Button
End Class
