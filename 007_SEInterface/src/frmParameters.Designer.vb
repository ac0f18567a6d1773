<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParameters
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParameters))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.tabStats = New System.Windows.Forms.TabPage()
        Me.btnStatsUpdate = New System.Windows.Forms.Button()
        Me.lboxStats = New System.Windows.Forms.ListBox()
        Me.tabScriptOut = New System.Windows.Forms.TabPage()
        Me.lbPSFdetails = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.tabHist = New System.Windows.Forms.TabPage()
        Me.btnHistUpdate = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.tabParameter = New System.Windows.Forms.TabPage()
        Me.txtValue = New System.Windows.Forms.TextBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.plist = New System.Windows.Forms.ListBox()
        Me.btnParUpdate = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tabSurfStatistic = New System.Windows.Forms.TabControl()
        Me.lbPSFerrorinfo = New System.Windows.Forms.Label()
        Me.tabStats.SuspendLayout()
        Me.tabScriptOut.SuspendLayout()
        Me.tabHist.SuspendLayout()
        Me.tabParameter.SuspendLayout()
        Me.tabSurfStatistic.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabStats
        '
        Me.tabStats.Controls.Add(Me.btnStatsUpdate)
        Me.tabStats.Controls.Add(Me.lboxStats)
        resources.ApplyResources(Me.tabStats, "tabStats")
        Me.tabStats.Name = "tabStats"
        Me.tabStats.UseVisualStyleBackColor = True
        '
        'btnStatsUpdate
        '
        Me.btnStatsUpdate.BackColor = System.Drawing.Color.CornflowerBlue
        resources.ApplyResources(Me.btnStatsUpdate, "btnStatsUpdate")
        Me.btnStatsUpdate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnStatsUpdate.Name = "btnStatsUpdate"
        Me.btnStatsUpdate.UseVisualStyleBackColor = False
        '
        'lboxStats
        '
        resources.ApplyResources(Me.lboxStats, "lboxStats")
        Me.lboxStats.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lboxStats.FormattingEnabled = True
        Me.lboxStats.Name = "lboxStats"
        '
        'tabScriptOut
        '
        Me.tabScriptOut.BackColor = System.Drawing.SystemColors.ControlLight
        Me.tabScriptOut.Controls.Add(Me.lbPSFerrorinfo)
        Me.tabScriptOut.Controls.Add(Me.lbPSFdetails)
        Me.tabScriptOut.Controls.Add(Me.ListBox2)
        resources.ApplyResources(Me.tabScriptOut, "tabScriptOut")
        Me.tabScriptOut.Name = "tabScriptOut"
        Me.tabScriptOut.UseVisualStyleBackColor = True
        '
        'lbPSFdetails
        '
        resources.ApplyResources(Me.lbPSFdetails, "lbPSFdetails")
        Me.lbPSFdetails.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lbPSFdetails.Name = "lbPSFdetails"
        '
        'ListBox2
        '
        resources.ApplyResources(Me.ListBox2, "ListBox2")
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.Items.AddRange(New Object() {resources.GetString("ListBox2.Items")})
        Me.ListBox2.Name = "ListBox2"
        '
        'tabHist
        '
        Me.tabHist.Controls.Add(Me.btnHistUpdate)
        Me.tabHist.Controls.Add(Me.ListBox1)
        resources.ApplyResources(Me.tabHist, "tabHist")
        Me.tabHist.Name = "tabHist"
        Me.tabHist.UseVisualStyleBackColor = True
        '
        'btnHistUpdate
        '
        Me.btnHistUpdate.BackColor = System.Drawing.Color.CornflowerBlue
        resources.ApplyResources(Me.btnHistUpdate, "btnHistUpdate")
        Me.btnHistUpdate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnHistUpdate.Name = "btnHistUpdate"
        Me.btnHistUpdate.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.ForeColor = System.Drawing.Color.RoyalBlue
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Name = "ListBox1"
        '
        'tabParameter
        '
        Me.tabParameter.Controls.Add(Me.txtValue)
        Me.tabParameter.Controls.Add(Me.txtName)
        Me.tabParameter.Controls.Add(Me.plist)
        Me.tabParameter.Controls.Add(Me.btnParUpdate)
        Me.tabParameter.Controls.Add(Me.Label3)
        Me.tabParameter.Controls.Add(Me.Label1)
        Me.tabParameter.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.tabParameter, "tabParameter")
        Me.tabParameter.Name = "tabParameter"
        Me.tabParameter.UseVisualStyleBackColor = True
        '
        'txtValue
        '
        resources.ApplyResources(Me.txtValue, "txtValue")
        Me.txtValue.Name = "txtValue"
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        '
        'plist
        '
        resources.ApplyResources(Me.plist, "plist")
        Me.plist.ForeColor = System.Drawing.Color.RoyalBlue
        Me.plist.FormattingEnabled = True
        Me.plist.Name = "plist"
        '
        'btnParUpdate
        '
        Me.btnParUpdate.BackColor = System.Drawing.Color.CornflowerBlue
        resources.ApplyResources(Me.btnParUpdate, "btnParUpdate")
        Me.btnParUpdate.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnParUpdate.Name = "btnParUpdate"
        Me.btnParUpdate.UseVisualStyleBackColor = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'tabSurfStatistic
        '
        Me.tabSurfStatistic.Controls.Add(Me.tabParameter)
        Me.tabSurfStatistic.Controls.Add(Me.tabHist)
        Me.tabSurfStatistic.Controls.Add(Me.tabStats)
        Me.tabSurfStatistic.Controls.Add(Me.tabScriptOut)
        resources.ApplyResources(Me.tabSurfStatistic, "tabSurfStatistic")
        Me.tabSurfStatistic.Name = "tabSurfStatistic"
        Me.tabSurfStatistic.SelectedIndex = 0
        '
        'lbPSFerrorinfo
        '
        resources.ApplyResources(Me.lbPSFerrorinfo, "lbPSFerrorinfo")
        Me.lbPSFerrorinfo.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lbPSFerrorinfo.Name = "lbPSFerrorinfo"
        '
        'frmParameters
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tabSurfStatistic)
        Me.DoubleBuffered = True
        Me.Name = "frmParameters"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.[Show]
        Me.tabStats.ResumeLayout(False)
        Me.tabScriptOut.ResumeLayout(False)
        Me.tabScriptOut.PerformLayout()
        Me.tabHist.ResumeLayout(False)
        Me.tabParameter.ResumeLayout(False)
        Me.tabParameter.PerformLayout()
        Me.tabSurfStatistic.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tabStats As System.Windows.Forms.TabPage
    Friend WithEvents tabScriptOut As System.Windows.Forms.TabPage
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents tabHist As System.Windows.Forms.TabPage
    Friend WithEvents btnHistUpdate As System.Windows.Forms.Button
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents tabParameter As System.Windows.Forms.TabPage
    Friend WithEvents txtValue As System.Windows.Forms.TextBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents plist As System.Windows.Forms.ListBox
    Friend WithEvents btnParUpdate As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabSurfStatistic As System.Windows.Forms.TabControl
    Friend WithEvents lboxStats As System.Windows.Forms.ListBox
    Friend WithEvents btnStatsUpdate As System.Windows.Forms.Button
    Friend WithEvents lbPSFdetails As System.Windows.Forms.Label
    Friend WithEvents lbPSFerrorinfo As System.Windows.Forms.Label
End Class
