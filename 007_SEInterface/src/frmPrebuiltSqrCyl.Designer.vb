<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrebuiltSqrCyl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrebuiltSqrCyl))
        Me.labTitle = New System.Windows.Forms.Label()
        Me.cbNoTopo = New System.Windows.Forms.CheckBox()
        Me.cbTopo = New System.Windows.Forms.CheckBox()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnCalcel = New System.Windows.Forms.Button()
        Me.tbFillRat = New System.Windows.Forms.TextBox()
        Me.labFillRat = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.Location = New System.Drawing.Point(20, 19)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(145, 13)
        Me.labTitle.TabIndex = 1
        Me.labTitle.Text = "Setup for Rectangular Cyliner"
        '
        'cbNoTopo
        '
        Me.cbNoTopo.AutoSize = True
        Me.cbNoTopo.Location = New System.Drawing.Point(55, 46)
        Me.cbNoTopo.Name = "cbNoTopo"
        Me.cbNoTopo.Size = New System.Drawing.Size(127, 17)
        Me.cbNoTopo.TabIndex = 10
        Me.cbNoTopo.Text = "No Topology Change"
        Me.cbNoTopo.UseVisualStyleBackColor = True
        '
        'cbTopo
        '
        Me.cbTopo.AutoSize = True
        Me.cbTopo.Location = New System.Drawing.Point(55, 69)
        Me.cbTopo.Name = "cbTopo"
        Me.cbTopo.Size = New System.Drawing.Size(110, 17)
        Me.cbTopo.TabIndex = 11
        Me.cbTopo.Text = "Topology Change"
        Me.cbTopo.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoad.ForeColor = System.Drawing.Color.Green
        Me.btnLoad.Location = New System.Drawing.Point(37, 134)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(75, 23)
        Me.btnLoad.TabIndex = 12
        Me.btnLoad.Text = "Load"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnCalcel
        '
        Me.btnCalcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalcel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcel.ForeColor = System.Drawing.Color.Red
        Me.btnCalcel.Location = New System.Drawing.Point(136, 134)
        Me.btnCalcel.Name = "btnCalcel"
        Me.btnCalcel.Size = New System.Drawing.Size(75, 23)
        Me.btnCalcel.TabIndex = 13
        Me.btnCalcel.Text = "Cancel"
        Me.btnCalcel.UseVisualStyleBackColor = True
        '
        'tbFillRat
        '
        Me.tbFillRat.Location = New System.Drawing.Point(136, 99)
        Me.tbFillRat.Name = "tbFillRat"
        Me.tbFillRat.Size = New System.Drawing.Size(100, 20)
        Me.tbFillRat.TabIndex = 15
        Me.tbFillRat.Text = "0.05"
        '
        'labFillRat
        '
        Me.labFillRat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.999999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.labFillRat.Location = New System.Drawing.Point(20, 98)
        Me.labFillRat.Name = "labFillRat"
        Me.labFillRat.Size = New System.Drawing.Size(100, 23)
        Me.labFillRat.TabIndex = 14
        Me.labFillRat.Text = "Fill Ratio"
        Me.labFillRat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmPrebuiltSqrCyl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 171)
        Me.Controls.Add(Me.tbFillRat)
        Me.Controls.Add(Me.labFillRat)
        Me.Controls.Add(Me.btnCalcel)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.cbTopo)
        Me.Controls.Add(Me.cbNoTopo)
        Me.Controls.Add(Me.labTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrebuiltSqrCyl"
        Me.Text = "Rectangular Cylinder"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents cbNoTopo As System.Windows.Forms.CheckBox
    Friend WithEvents cbTopo As System.Windows.Forms.CheckBox
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnCalcel As System.Windows.Forms.Button
    Friend WithEvents tbFillRat As System.Windows.Forms.TextBox
    Friend WithEvents labFillRat As System.Windows.Forms.Label
End Class
