<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHtmlHelp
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
        Me.lbMajor = New System.Windows.Forms.ListBox()
        Me.lbMinor = New System.Windows.Forms.ListBox()
        Me.rtbPage = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'lbMajor
        '
        Me.lbMajor.FormattingEnabled = True
        Me.lbMajor.Items.AddRange(New Object() {"SE-FIT Help", "Surface Evolver Manual", "Tutorials", "What's New"})
        Me.lbMajor.Location = New System.Drawing.Point(4, 4)
        Me.lbMajor.Name = "lbMajor"
        Me.lbMajor.Size = New System.Drawing.Size(220, 69)
        Me.lbMajor.TabIndex = 0
        '
        'lbMinor
        '
        Me.lbMinor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbMinor.FormattingEnabled = True
        Me.lbMinor.Location = New System.Drawing.Point(4, 80)
        Me.lbMinor.Name = "lbMinor"
        Me.lbMinor.Size = New System.Drawing.Size(220, 472)
        Me.lbMinor.TabIndex = 1
        '
        'rtbPage
        '
        Me.rtbPage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbPage.BackColor = System.Drawing.Color.White
        Me.rtbPage.Location = New System.Drawing.Point(230, 4)
        Me.rtbPage.Name = "rtbPage"
        Me.rtbPage.ReadOnly = True
        Me.rtbPage.Size = New System.Drawing.Size(562, 548)
        Me.rtbPage.TabIndex = 2
        Me.rtbPage.Text = ""
        '
        'frmHtmlHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 558)
        Me.Controls.Add(Me.rtbPage)
        Me.Controls.Add(Me.lbMinor)
        Me.Controls.Add(Me.lbMajor)
        Me.Name = "frmHtmlHelp"
        Me.Text = "SE-FIT Help"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbMajor As System.Windows.Forms.ListBox
    Friend WithEvents lbMinor As System.Windows.Forms.ListBox
    Friend WithEvents rtbPage As System.Windows.Forms.RichTextBox
End Class
