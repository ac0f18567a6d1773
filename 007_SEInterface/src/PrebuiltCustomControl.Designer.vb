<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrebuiltCustomControl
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
        Me.components = New System.ComponentModel.Container()
        Me.TrackBarMax = New System.Windows.Forms.TextBox()
        Me.TrackBarMin = New System.Windows.Forms.TextBox()
        Me.TrackBarValue = New System.Windows.Forms.TrackBar()
        Me.labNote = New System.Windows.Forms.Label()
        Me.tbParVal = New System.Windows.Forms.TextBox()
        Me.labPar = New System.Windows.Forms.Label()
        Me.ttPCC = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.TrackBarValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TrackBarMax
        '
        Me.TrackBarMax.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrackBarMax.Location = New System.Drawing.Point(388, 4)
        Me.TrackBarMax.Name = "TrackBarMax"
        Me.TrackBarMax.Size = New System.Drawing.Size(39, 22)
        Me.TrackBarMax.TabIndex = 132
        '
        'TrackBarMin
        '
        Me.TrackBarMin.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrackBarMin.Location = New System.Drawing.Point(233, 4)
        Me.TrackBarMin.Name = "TrackBarMin"
        Me.TrackBarMin.Size = New System.Drawing.Size(39, 22)
        Me.TrackBarMin.TabIndex = 131
        '
        'TrackBarValue
        '
        Me.TrackBarValue.Location = New System.Drawing.Point(278, 4)
        Me.TrackBarValue.Name = "TrackBarValue"
        Me.TrackBarValue.Size = New System.Drawing.Size(104, 45)
        Me.TrackBarValue.TabIndex = 130
        '
        'labNote
        '
        Me.labNote.AutoSize = True
        Me.labNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNote.Location = New System.Drawing.Point(433, 4)
        Me.labNote.Name = "labNote"
        Me.labNote.Size = New System.Drawing.Size(44, 16)
        Me.labNote.TabIndex = 129
        Me.labNote.Text = "note 1"
        Me.labNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbParVal
        '
        Me.tbParVal.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbParVal.Location = New System.Drawing.Point(123, 4)
        Me.tbParVal.Name = "tbParVal"
        Me.tbParVal.Size = New System.Drawing.Size(100, 22)
        Me.tbParVal.TabIndex = 128
        '
        'labPar
        '
        Me.labPar.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPar.Location = New System.Drawing.Point(6, 6)
        Me.labPar.Name = "labPar"
        Me.labPar.Size = New System.Drawing.Size(111, 18)
        Me.labPar.TabIndex = 127
        Me.labPar.Text = "Parameter name 1"
        Me.labPar.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ttPCC
        '
        Me.ttPCC.ForeColor = System.Drawing.Color.Crimson
        '
        'PrebuiltCustomControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TrackBarMax)
        Me.Controls.Add(Me.TrackBarMin)
        Me.Controls.Add(Me.TrackBarValue)
        Me.Controls.Add(Me.labNote)
        Me.Controls.Add(Me.tbParVal)
        Me.Controls.Add(Me.labPar)
        Me.Name = "PrebuiltCustomControl"
        Me.Size = New System.Drawing.Size(631, 36)
        CType(Me.TrackBarValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TrackBarMax As TextBox
    Friend WithEvents TrackBarMin As TextBox
    Friend WithEvents TrackBarValue As TrackBar
    Friend WithEvents labNote As Label
    Friend WithEvents tbParVal As TextBox
    Friend WithEvents labPar As Label
    Friend WithEvents ttPCC As ToolTip
End Class
