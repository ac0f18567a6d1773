<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutFIT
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutFIT))
        Me.lblAboutSEFIT = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblAboutSE = New System.Windows.Forms.Label()
        Me.lblURL = New System.Windows.Forms.LinkLabel()
        Me.lblURLSEFIT = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'lblAboutSEFIT
        '
        Me.lblAboutSEFIT.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboutSEFIT.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblAboutSEFIT.Location = New System.Drawing.Point(29, 189)
        Me.lblAboutSEFIT.Name = "lblAboutSEFIT"
        Me.lblAboutSEFIT.Size = New System.Drawing.Size(424, 90)
        Me.lblAboutSEFIT.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnClose.Location = New System.Drawing.Point(455, 368)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 20)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'lblAboutSE
        '
        Me.lblAboutSE.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboutSE.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblAboutSE.Location = New System.Drawing.Point(29, 31)
        Me.lblAboutSE.Name = "lblAboutSE"
        Me.lblAboutSE.Size = New System.Drawing.Size(550, 80)
        Me.lblAboutSE.TabIndex = 3
        '
        'lblURL
        '
        Me.lblURL.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblURL.Location = New System.Drawing.Point(29, 122)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(501, 28)
        Me.lblURL.TabIndex = 4
        Me.lblURL.TabStop = True
        Me.lblURL.Text = "URL of Surface Evolver"
        '
        'lblURLSEFIT
        '
        Me.lblURLSEFIT.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblURLSEFIT.Location = New System.Drawing.Point(29, 298)
        Me.lblURLSEFIT.Name = "lblURLSEFIT"
        Me.lblURLSEFIT.Size = New System.Drawing.Size(501, 28)
        Me.lblURLSEFIT.TabIndex = 5
        Me.lblURLSEFIT.TabStop = True
        Me.lblURLSEFIT.Text = "URL of SE-FIT"
        '
        'frmAboutFIT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(589, 400)
        Me.Controls.Add(Me.lblURLSEFIT)
        Me.Controls.Add(Me.lblURL)
        Me.Controls.Add(Me.lblAboutSE)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblAboutSEFIT)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAboutFIT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About SE-FIT"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblAboutSEFIT As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblAboutSE As System.Windows.Forms.Label
    Friend WithEvents lblURL As System.Windows.Forms.LinkLabel
    Friend WithEvents lblURLSEFIT As System.Windows.Forms.LinkLabel
End Class
