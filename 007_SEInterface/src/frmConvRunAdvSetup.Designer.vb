<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConvRunAdvSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvRunAdvSetup))
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnUpdate = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cbConstrAdj = New System.Windows.Forms.CheckBox
        Me.cbCLRefine = New System.Windows.Forms.CheckBox
        Me.cbJiggle = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cbDoEigenvalue = New System.Windows.Forms.CheckBox
        Me.cbDoHessianSeek = New System.Windows.Forms.CheckBox
        Me.rbHesLagOrder2 = New System.Windows.Forms.RadioButton
        Me.cbVertFixHes = New System.Windows.Forms.CheckBox
        Me.rbHesLagOrder1 = New System.Windows.Forms.RadioButton
        Me.cbDoHessian = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbBondPrint = New System.Windows.Forms.CheckBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnHelp.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHelp.Location = New System.Drawing.Point(272, 287)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 46
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnClose.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnClose.Location = New System.Drawing.Point(191, 287)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 44
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnCancel.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnCancel.Location = New System.Drawing.Point(110, 287)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 41
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btnUpdate.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnUpdate.Location = New System.Drawing.Point(29, 287)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdate.TabIndex = 40
        Me.btnUpdate.Text = "Update"
        Me.btnUpdate.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cbConstrAdj)
        Me.GroupBox2.Controls.Add(Me.cbCLRefine)
        Me.GroupBox2.Controls.Add(Me.cbJiggle)
        Me.GroupBox2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(351, 89)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Special operation"
        '
        'cbConstrAdj
        '
        Me.cbConstrAdj.AutoSize = True
        Me.cbConstrAdj.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbConstrAdj.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbConstrAdj.Location = New System.Drawing.Point(17, 67)
        Me.cbConstrAdj.Name = "cbConstrAdj"
        Me.cbConstrAdj.Size = New System.Drawing.Size(213, 16)
        Me.cbConstrAdj.TabIndex = 73
        Me.cbConstrAdj.Text = "Runtime Constraint Adjustment"
        Me.cbConstrAdj.UseVisualStyleBackColor = True
        '
        'cbCLRefine
        '
        Me.cbCLRefine.AutoSize = True
        Me.cbCLRefine.Checked = True
        Me.cbCLRefine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbCLRefine.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCLRefine.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbCLRefine.Location = New System.Drawing.Point(17, 45)
        Me.cbCLRefine.Name = "cbCLRefine"
        Me.cbCLRefine.Size = New System.Drawing.Size(230, 16)
        Me.cbCLRefine.TabIndex = 68
        Me.cbCLRefine.Text = "Refine Contact Line on Constraint"
        Me.cbCLRefine.UseVisualStyleBackColor = True
        '
        'cbJiggle
        '
        Me.cbJiggle.AutoSize = True
        Me.cbJiggle.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbJiggle.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbJiggle.Location = New System.Drawing.Point(17, 23)
        Me.cbJiggle.Name = "cbJiggle"
        Me.cbJiggle.Size = New System.Drawing.Size(185, 16)
        Me.cbJiggle.TabIndex = 67
        Me.cbJiggle.Text = "Do Jiggle for Convergence"
        Me.cbJiggle.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cbDoEigenvalue)
        Me.GroupBox5.Controls.Add(Me.cbDoHessianSeek)
        Me.GroupBox5.Controls.Add(Me.rbHesLagOrder2)
        Me.GroupBox5.Controls.Add(Me.cbVertFixHes)
        Me.GroupBox5.Controls.Add(Me.rbHesLagOrder1)
        Me.GroupBox5.Controls.Add(Me.cbDoHessian)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.cbBondPrint)
        Me.GroupBox5.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Crimson
        Me.GroupBox5.Location = New System.Drawing.Point(12, 107)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(351, 174)
        Me.GroupBox5.TabIndex = 47
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Hessian Settings"
        '
        'cbDoEigenvalue
        '
        Me.cbDoEigenvalue.AutoSize = True
        Me.cbDoEigenvalue.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoEigenvalue.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDoEigenvalue.Location = New System.Drawing.Point(17, 95)
        Me.cbDoEigenvalue.Name = "cbDoEigenvalue"
        Me.cbDoEigenvalue.Size = New System.Drawing.Size(143, 16)
        Me.cbDoEigenvalue.TabIndex = 78
        Me.cbDoEigenvalue.Text = "Do Eigenvalue stuff"
        Me.cbDoEigenvalue.UseVisualStyleBackColor = True
        '
        'cbDoHessianSeek
        '
        Me.cbDoHessianSeek.AutoSize = True
        Me.cbDoHessianSeek.Checked = True
        Me.cbDoHessianSeek.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDoHessianSeek.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoHessianSeek.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDoHessianSeek.Location = New System.Drawing.Point(17, 51)
        Me.cbDoHessianSeek.Name = "cbDoHessianSeek"
        Me.cbDoHessianSeek.Size = New System.Drawing.Size(129, 16)
        Me.cbDoHessianSeek.TabIndex = 77
        Me.cbDoHessianSeek.Text = "Run Hessian_seek"
        Me.cbDoHessianSeek.UseVisualStyleBackColor = True
        '
        'rbHesLagOrder2
        '
        Me.rbHesLagOrder2.AutoSize = True
        Me.rbHesLagOrder2.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbHesLagOrder2.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbHesLagOrder2.Location = New System.Drawing.Point(250, 25)
        Me.rbHesLagOrder2.Name = "rbHesLagOrder2"
        Me.rbHesLagOrder2.Size = New System.Drawing.Size(30, 16)
        Me.rbHesLagOrder2.TabIndex = 1
        Me.rbHesLagOrder2.Text = "2"
        Me.rbHesLagOrder2.UseVisualStyleBackColor = True
        '
        'cbVertFixHes
        '
        Me.cbVertFixHes.AutoSize = True
        Me.cbVertFixHes.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVertFixHes.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbVertFixHes.Location = New System.Drawing.Point(17, 117)
        Me.cbVertFixHes.Name = "cbVertFixHes"
        Me.cbVertFixHes.Size = New System.Drawing.Size(170, 16)
        Me.cbVertFixHes.TabIndex = 73
        Me.cbVertFixHes.Text = "Vertex Fixing for Saddle"
        Me.cbVertFixHes.UseVisualStyleBackColor = True
        '
        'rbHesLagOrder1
        '
        Me.rbHesLagOrder1.AutoSize = True
        Me.rbHesLagOrder1.Checked = True
        Me.rbHesLagOrder1.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbHesLagOrder1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.rbHesLagOrder1.Location = New System.Drawing.Point(210, 25)
        Me.rbHesLagOrder1.Name = "rbHesLagOrder1"
        Me.rbHesLagOrder1.Size = New System.Drawing.Size(30, 16)
        Me.rbHesLagOrder1.TabIndex = 0
        Me.rbHesLagOrder1.TabStop = True
        Me.rbHesLagOrder1.Text = "1"
        Me.rbHesLagOrder1.UseVisualStyleBackColor = True
        '
        'cbDoHessian
        '
        Me.cbDoHessian.AutoSize = True
        Me.cbDoHessian.Checked = True
        Me.cbDoHessian.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDoHessian.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDoHessian.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbDoHessian.Location = New System.Drawing.Point(17, 73)
        Me.cbDoHessian.Name = "cbDoHessian"
        Me.cbDoHessian.Size = New System.Drawing.Size(96, 16)
        Me.cbDoHessian.TabIndex = 73
        Me.cbDoHessian.Text = "Run Hessian"
        Me.cbDoHessian.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.RoyalBlue
        Me.Label3.Location = New System.Drawing.Point(15, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(185, 26)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Order of Geometric Elements"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbBondPrint
        '
        Me.cbBondPrint.AutoSize = True
        Me.cbBondPrint.Checked = True
        Me.cbBondPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbBondPrint.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBondPrint.ForeColor = System.Drawing.Color.RoyalBlue
        Me.cbBondPrint.Location = New System.Drawing.Point(17, 139)
        Me.cbBondPrint.Name = "cbBondPrint"
        Me.cbBondPrint.Size = New System.Drawing.Size(173, 16)
        Me.cbBondPrint.TabIndex = 63
        Me.cbBondPrint.Text = "Print ""Bond, Eigenvalue"""
        Me.cbBondPrint.UseVisualStyleBackColor = True
        '
        'frmConvRunAdvSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 323)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConvRunAdvSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Convergence Run Settings"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbJiggle As System.Windows.Forms.CheckBox
    Friend WithEvents cbCLRefine As System.Windows.Forms.CheckBox
    Friend WithEvents cbConstrAdj As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cbDoEigenvalue As System.Windows.Forms.CheckBox
    Friend WithEvents cbDoHessianSeek As System.Windows.Forms.CheckBox
    Friend WithEvents rbHesLagOrder2 As System.Windows.Forms.RadioButton
    Friend WithEvents cbVertFixHes As System.Windows.Forms.CheckBox
    Friend WithEvents rbHesLagOrder1 As System.Windows.Forms.RadioButton
    Friend WithEvents cbDoHessian As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbBondPrint As System.Windows.Forms.CheckBox
End Class
