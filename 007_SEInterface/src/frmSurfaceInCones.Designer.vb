<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSurfaceInCones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSurfaceInCones))
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbVolume = New System.Windows.Forms.TextBox()
        Me.tbAxesRatio = New System.Windows.Forms.TextBox()
        Me.tbContactAngle = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.rbPlugInCone = New System.Windows.Forms.RadioButton()
        Me.rbAnnuInCone = New System.Windows.Forms.RadioButton()
        Me.rbDropInCone = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tbHalfAngle = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCreate
        '
        Me.btnCreate.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCreate.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCreate.Location = New System.Drawing.Point(355, 388)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(75, 23)
        Me.btnCreate.TabIndex = 96
        Me.btnCreate.Text = "Create"
        Me.btnCreate.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(175, 267)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 12)
        Me.Label3.TabIndex = 102
        Me.Label3.Text = "Contact Angle"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label1.Location = New System.Drawing.Point(218, 345)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 12)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Volume"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label2.Location = New System.Drawing.Point(197, 319)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 12)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Axes Ratio"
        '
        'tbVolume
        '
        Me.tbVolume.Location = New System.Drawing.Point(272, 341)
        Me.tbVolume.Name = "tbVolume"
        Me.tbVolume.Size = New System.Drawing.Size(50, 20)
        Me.tbVolume.TabIndex = 98
        Me.tbVolume.Text = "5"
        Me.tbVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbAxesRatio
        '
        Me.tbAxesRatio.AllowDrop = True
        Me.tbAxesRatio.Location = New System.Drawing.Point(272, 315)
        Me.tbAxesRatio.Name = "tbAxesRatio"
        Me.tbAxesRatio.Size = New System.Drawing.Size(50, 20)
        Me.tbAxesRatio.TabIndex = 99
        Me.tbAxesRatio.Text = "1"
        Me.tbAxesRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tbContactAngle
        '
        Me.tbContactAngle.Location = New System.Drawing.Point(272, 263)
        Me.tbContactAngle.Name = "tbContactAngle"
        Me.tbContactAngle.Size = New System.Drawing.Size(50, 20)
        Me.tbContactAngle.TabIndex = 97
        Me.tbContactAngle.Text = "30"
        Me.tbContactAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(21, 31)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 150)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(177, 31)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(150, 150)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 106
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(333, 31)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(150, 150)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 107
        Me.PictureBox3.TabStop = False
        '
        'rbPlugInCone
        '
        Me.rbPlugInCone.AutoSize = True
        Me.rbPlugInCone.Checked = True
        Me.rbPlugInCone.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPlugInCone.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbPlugInCone.Location = New System.Drawing.Point(51, 187)
        Me.rbPlugInCone.Name = "rbPlugInCone"
        Me.rbPlugInCone.Size = New System.Drawing.Size(91, 16)
        Me.rbPlugInCone.TabIndex = 108
        Me.rbPlugInCone.TabStop = True
        Me.rbPlugInCone.Text = "Liquid plug"
        Me.rbPlugInCone.UseVisualStyleBackColor = True
        '
        'rbAnnuInCone
        '
        Me.rbAnnuInCone.AutoSize = True
        Me.rbAnnuInCone.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAnnuInCone.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbAnnuInCone.Location = New System.Drawing.Point(195, 187)
        Me.rbAnnuInCone.Name = "rbAnnuInCone"
        Me.rbAnnuInCone.Size = New System.Drawing.Size(109, 16)
        Me.rbAnnuInCone.TabIndex = 109
        Me.rbAnnuInCone.Text = "Liquid annulus"
        Me.rbAnnuInCone.UseVisualStyleBackColor = True
        '
        'rbDropInCone
        '
        Me.rbDropInCone.AutoSize = True
        Me.rbDropInCone.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDropInCone.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbDropInCone.Location = New System.Drawing.Point(355, 187)
        Me.rbDropInCone.Name = "rbDropInCone"
        Me.rbDropInCone.Size = New System.Drawing.Size(110, 16)
        Me.rbDropInCone.TabIndex = 110
        Me.rbDropInCone.Text = "Liquid droplet"
        Me.rbDropInCone.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label4.Location = New System.Drawing.Point(328, 267)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 111
        Me.Label4.Text = "degrees"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label5.Location = New System.Drawing.Point(94, 293)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(172, 12)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "Half angle (semi-major axis)"
        '
        'tbHalfAngle
        '
        Me.tbHalfAngle.Location = New System.Drawing.Point(272, 289)
        Me.tbHalfAngle.Name = "tbHalfAngle"
        Me.tbHalfAngle.Size = New System.Drawing.Size(50, 20)
        Me.tbHalfAngle.TabIndex = 113
        Me.tbHalfAngle.Text = "5.008"
        Me.tbHalfAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label6.Location = New System.Drawing.Point(328, 293)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 114
        Me.Label6.Text = "degrees"
        '
        'frmSurfaceInCones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(499, 622)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbHalfAngle)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rbDropInCone)
        Me.Controls.Add(Me.rbAnnuInCone)
        Me.Controls.Add(Me.rbPlugInCone)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.tbVolume)
        Me.Controls.Add(Me.tbAxesRatio)
        Me.Controls.Add(Me.tbContactAngle)
        Me.Controls.Add(Me.btnCreate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmSurfaceInCones"
        Me.Text = "Free Surface in Cones"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbVolume As System.Windows.Forms.TextBox
    Friend WithEvents tbAxesRatio As System.Windows.Forms.TextBox
    Friend WithEvents tbContactAngle As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents rbPlugInCone As System.Windows.Forms.RadioButton
    Friend WithEvents rbAnnuInCone As System.Windows.Forms.RadioButton
    Friend WithEvents rbDropInCone As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbHalfAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
