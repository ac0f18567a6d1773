<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtegraph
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtegraph))
        Me.total_energy_bar = New System.Windows.Forms.ProgressBar
        Me.total_energy_text = New System.Windows.Forms.ListBox
        Me.btn_TEReset = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'total_energy_bar
        '
        resources.ApplyResources(Me.total_energy_bar, "total_energy_bar")
        Me.total_energy_bar.Name = "total_energy_bar"
        Me.total_energy_bar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.total_energy_bar.Value = 50
        '
        'total_energy_text
        '
        resources.ApplyResources(Me.total_energy_text, "total_energy_text")
        Me.total_energy_text.ForeColor = System.Drawing.Color.RoyalBlue
        Me.total_energy_text.FormatString = "N6"
        Me.total_energy_text.Name = "total_energy_text"
        '
        'btn_TEReset
        '
        Me.btn_TEReset.BackColor = System.Drawing.Color.CornflowerBlue
        Me.btn_TEReset.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        resources.ApplyResources(Me.btn_TEReset, "btn_TEReset")
        Me.btn_TEReset.Name = "btn_TEReset"
        Me.btn_TEReset.UseVisualStyleBackColor = False
        '
        'frmtegraph
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_TEReset)
        Me.Controls.Add(Me.total_energy_bar)
        Me.Controls.Add(Me.total_energy_text)
        Me.ForeColor = System.Drawing.Color.RoyalBlue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmtegraph"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents total_energy_bar As System.Windows.Forms.ProgressBar
    Friend WithEvents total_energy_text As System.Windows.Forms.ListBox
    Friend WithEvents btn_TEReset As System.Windows.Forms.Button
End Class
