<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartUp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStartUp))
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.btnLoadPrebuilt = New System.Windows.Forms.Button()
        Me.btnTutorials = New System.Windows.Forms.Button()
        Me.btnWhatIsNew = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnImportGeom = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnOpenFile
        '
        Me.btnOpenFile.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnOpenFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenFile.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenFile.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnOpenFile.Location = New System.Drawing.Point(305, 121)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(170, 30)
        Me.btnOpenFile.TabIndex = 78
        Me.btnOpenFile.Text = "Open FE/DMP file"
        Me.btnOpenFile.UseVisualStyleBackColor = False
        '
        'btnLoadPrebuilt
        '
        Me.btnLoadPrebuilt.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnLoadPrebuilt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoadPrebuilt.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadPrebuilt.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLoadPrebuilt.Location = New System.Drawing.Point(305, 157)
        Me.btnLoadPrebuilt.Name = "btnLoadPrebuilt"
        Me.btnLoadPrebuilt.Size = New System.Drawing.Size(170, 30)
        Me.btnLoadPrebuilt.TabIndex = 79
        Me.btnLoadPrebuilt.Text = "Pre-defined Geometry"
        Me.btnLoadPrebuilt.UseVisualStyleBackColor = False
        '
        'btnTutorials
        '
        Me.btnTutorials.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnTutorials.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTutorials.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTutorials.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnTutorials.Location = New System.Drawing.Point(305, 229)
        Me.btnTutorials.Name = "btnTutorials"
        Me.btnTutorials.Size = New System.Drawing.Size(170, 30)
        Me.btnTutorials.TabIndex = 80
        Me.btnTutorials.Text = "Tutorials"
        Me.btnTutorials.UseVisualStyleBackColor = False
        '
        'btnWhatIsNew
        '
        Me.btnWhatIsNew.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnWhatIsNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWhatIsNew.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWhatIsNew.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnWhatIsNew.Location = New System.Drawing.Point(305, 265)
        Me.btnWhatIsNew.Name = "btnWhatIsNew"
        Me.btnWhatIsNew.Size = New System.Drawing.Size(170, 30)
        Me.btnWhatIsNew.TabIndex = 81
        Me.btnWhatIsNew.Text = "What's New"
        Me.btnWhatIsNew.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Franklin Gothic Medium", 20.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(55, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 34)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Welcome to "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 26.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Salmon
        Me.Label2.Location = New System.Drawing.Point(207, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 41)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "SE-FIT"
        '
        'btnImportGeom
        '
        Me.btnImportGeom.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnImportGeom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportGeom.Font = New System.Drawing.Font("Lucida Sans", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportGeom.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnImportGeom.Location = New System.Drawing.Point(305, 193)
        Me.btnImportGeom.Name = "btnImportGeom"
        Me.btnImportGeom.Size = New System.Drawing.Size(170, 30)
        Me.btnImportGeom.TabIndex = 84
        Me.btnImportGeom.Text = "Import Geometry"
        Me.btnImportGeom.UseVisualStyleBackColor = False
        '
        'frmStartUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(501, 320)
        Me.Controls.Add(Me.btnImportGeom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnWhatIsNew)
        Me.Controls.Add(Me.btnTutorials)
        Me.Controls.Add(Me.btnLoadPrebuilt)
        Me.Controls.Add(Me.btnOpenFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStartUp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Welcome"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents btnLoadPrebuilt As System.Windows.Forms.Button
    Friend WithEvents btnTutorials As System.Windows.Forms.Button
    Friend WithEvents btnWhatIsNew As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnImportGeom As System.Windows.Forms.Button
End Class
