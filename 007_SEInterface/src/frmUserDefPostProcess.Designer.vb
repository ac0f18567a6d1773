<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserDefPostProcess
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
        Me.rtbTextInput = New System.Windows.Forms.RichTextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.labVertex = New System.Windows.Forms.Label()
        Me.cbVerFixed = New System.Windows.Forms.CheckBox()
        Me.cbVerUnfixed = New System.Windows.Forms.CheckBox()
        Me.cbEdgUnfixed = New System.Windows.Forms.CheckBox()
        Me.cbEdgFixed = New System.Windows.Forms.CheckBox()
        Me.labEdge = New System.Windows.Forms.Label()
        Me.cbFacUnfixed = New System.Windows.Forms.CheckBox()
        Me.cbFacFixed = New System.Windows.Forms.CheckBox()
        Me.labFacet = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rtbListVertex = New System.Windows.Forms.RichTextBox()
        Me.rtbListEdge = New System.Windows.Forms.RichTextBox()
        Me.rtbListFacet = New System.Windows.Forms.RichTextBox()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rtbTextInput
        '
        Me.rtbTextInput.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbTextInput.Location = New System.Drawing.Point(50, 132)
        Me.rtbTextInput.Name = "rtbTextInput"
        Me.rtbTextInput.Size = New System.Drawing.Size(492, 128)
        Me.rtbTextInput.TabIndex = 1
        Me.rtbTextInput.Text = ""
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSave.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSave.Location = New System.Drawing.Point(404, 278)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 20)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'labVertex
        '
        Me.labVertex.AutoSize = True
        Me.labVertex.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVertex.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labVertex.Location = New System.Drawing.Point(48, 41)
        Me.labVertex.Name = "labVertex"
        Me.labVertex.Size = New System.Drawing.Size(44, 12)
        Me.labVertex.TabIndex = 209
        Me.labVertex.Text = "Vertex"
        '
        'cbVerFixed
        '
        Me.cbVerFixed.AutoSize = True
        Me.cbVerFixed.Location = New System.Drawing.Point(174, 39)
        Me.cbVerFixed.Name = "cbVerFixed"
        Me.cbVerFixed.Size = New System.Drawing.Size(51, 17)
        Me.cbVerFixed.TabIndex = 210
        Me.cbVerFixed.Text = "Fixed"
        Me.cbVerFixed.UseVisualStyleBackColor = True
        '
        'cbVerUnfixed
        '
        Me.cbVerUnfixed.AutoSize = True
        Me.cbVerUnfixed.Location = New System.Drawing.Point(95, 39)
        Me.cbVerUnfixed.Name = "cbVerUnfixed"
        Me.cbVerUnfixed.Size = New System.Drawing.Size(62, 17)
        Me.cbVerUnfixed.TabIndex = 211
        Me.cbVerUnfixed.Text = "Unfixed"
        Me.cbVerUnfixed.UseVisualStyleBackColor = True
        '
        'cbEdgUnfixed
        '
        Me.cbEdgUnfixed.AutoSize = True
        Me.cbEdgUnfixed.Location = New System.Drawing.Point(95, 69)
        Me.cbEdgUnfixed.Name = "cbEdgUnfixed"
        Me.cbEdgUnfixed.Size = New System.Drawing.Size(62, 17)
        Me.cbEdgUnfixed.TabIndex = 214
        Me.cbEdgUnfixed.Text = "Unfixed"
        Me.cbEdgUnfixed.UseVisualStyleBackColor = True
        '
        'cbEdgFixed
        '
        Me.cbEdgFixed.AutoSize = True
        Me.cbEdgFixed.Location = New System.Drawing.Point(174, 69)
        Me.cbEdgFixed.Name = "cbEdgFixed"
        Me.cbEdgFixed.Size = New System.Drawing.Size(51, 17)
        Me.cbEdgFixed.TabIndex = 213
        Me.cbEdgFixed.Text = "Fixed"
        Me.cbEdgFixed.UseVisualStyleBackColor = True
        '
        'labEdge
        '
        Me.labEdge.AutoSize = True
        Me.labEdge.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labEdge.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labEdge.Location = New System.Drawing.Point(57, 71)
        Me.labEdge.Name = "labEdge"
        Me.labEdge.Size = New System.Drawing.Size(35, 12)
        Me.labEdge.TabIndex = 212
        Me.labEdge.Text = "Edge"
        '
        'cbFacUnfixed
        '
        Me.cbFacUnfixed.AutoSize = True
        Me.cbFacUnfixed.Location = New System.Drawing.Point(95, 99)
        Me.cbFacUnfixed.Name = "cbFacUnfixed"
        Me.cbFacUnfixed.Size = New System.Drawing.Size(62, 17)
        Me.cbFacUnfixed.TabIndex = 217
        Me.cbFacUnfixed.Text = "Unfixed"
        Me.cbFacUnfixed.UseVisualStyleBackColor = True
        '
        'cbFacFixed
        '
        Me.cbFacFixed.AutoSize = True
        Me.cbFacFixed.Location = New System.Drawing.Point(174, 99)
        Me.cbFacFixed.Name = "cbFacFixed"
        Me.cbFacFixed.Size = New System.Drawing.Size(51, 17)
        Me.cbFacFixed.TabIndex = 216
        Me.cbFacFixed.Text = "Fixed"
        Me.cbFacFixed.UseVisualStyleBackColor = True
        '
        'labFacet
        '
        Me.labFacet.AutoSize = True
        Me.labFacet.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFacet.ForeColor = System.Drawing.Color.RoyalBlue
        Me.labFacet.Location = New System.Drawing.Point(56, 101)
        Me.labFacet.Name = "labFacet"
        Me.labFacet.Size = New System.Drawing.Size(38, 12)
        Me.labFacet.TabIndex = 215
        Me.labFacet.Text = "Facet"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Crimson
        Me.Label1.Location = New System.Drawing.Point(48, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 12)
        Me.Label1.TabIndex = 218
        Me.Label1.Text = "List"
        '
        'rtbListVertex
        '
        Me.rtbListVertex.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbListVertex.Location = New System.Drawing.Point(243, 35)
        Me.rtbListVertex.Name = "rtbListVertex"
        Me.rtbListVertex.Size = New System.Drawing.Size(299, 22)
        Me.rtbListVertex.TabIndex = 219
        Me.rtbListVertex.Text = ""
        '
        'rtbListEdge
        '
        Me.rtbListEdge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbListEdge.Location = New System.Drawing.Point(243, 65)
        Me.rtbListEdge.Name = "rtbListEdge"
        Me.rtbListEdge.Size = New System.Drawing.Size(299, 22)
        Me.rtbListEdge.TabIndex = 220
        Me.rtbListEdge.Text = ""
        '
        'rtbListFacet
        '
        Me.rtbListFacet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbListFacet.Location = New System.Drawing.Point(243, 95)
        Me.rtbListFacet.Name = "rtbListFacet"
        Me.rtbListFacet.Size = New System.Drawing.Size(299, 22)
        Me.rtbListFacet.TabIndex = 221
        Me.rtbListFacet.Text = ""
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnHelp.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(485, 278)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 20)
        Me.btnHelp.TabIndex = 222
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'frmUserDefPostProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 326)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.rtbListFacet)
        Me.Controls.Add(Me.rtbListEdge)
        Me.Controls.Add(Me.rtbListVertex)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbFacUnfixed)
        Me.Controls.Add(Me.cbFacFixed)
        Me.Controls.Add(Me.labFacet)
        Me.Controls.Add(Me.cbEdgUnfixed)
        Me.Controls.Add(Me.cbEdgFixed)
        Me.Controls.Add(Me.labEdge)
        Me.Controls.Add(Me.cbVerUnfixed)
        Me.Controls.Add(Me.cbVerFixed)
        Me.Controls.Add(Me.labVertex)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.rtbTextInput)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmUserDefPostProcess"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Specified Output"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtbTextInput As System.Windows.Forms.RichTextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents labVertex As System.Windows.Forms.Label
    Friend WithEvents cbVerFixed As System.Windows.Forms.CheckBox
    Friend WithEvents cbVerUnfixed As System.Windows.Forms.CheckBox
    Friend WithEvents cbEdgUnfixed As System.Windows.Forms.CheckBox
    Friend WithEvents cbEdgFixed As System.Windows.Forms.CheckBox
    Friend WithEvents labEdge As System.Windows.Forms.Label
    Friend WithEvents cbFacUnfixed As System.Windows.Forms.CheckBox
    Friend WithEvents cbFacFixed As System.Windows.Forms.CheckBox
    Friend WithEvents labFacet As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rtbListVertex As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbListEdge As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbListFacet As System.Windows.Forms.RichTextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
