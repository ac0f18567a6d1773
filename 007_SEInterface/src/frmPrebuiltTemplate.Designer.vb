<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrebuiltTemplate
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabPageMain As System.Windows.Forms.TabPage
    Friend WithEvents tbParVal12 As System.Windows.Forms.TextBox
    Friend WithEvents labPar12 As System.Windows.Forms.Label
    Friend WithEvents tbParVal02 As System.Windows.Forms.TextBox
    Friend WithEvents labPar02 As System.Windows.Forms.Label
    Friend WithEvents tbParVal03 As System.Windows.Forms.TextBox
    Friend WithEvents labPar03 As System.Windows.Forms.Label
    Friend WithEvents tbParVal04 As System.Windows.Forms.TextBox
    Friend WithEvents labPar04 As System.Windows.Forms.Label
    Friend WithEvents tbParVal05 As System.Windows.Forms.TextBox
    Friend WithEvents labPar05 As System.Windows.Forms.Label
    Friend WithEvents tbParVal06 As System.Windows.Forms.TextBox
    Friend WithEvents labPar06 As System.Windows.Forms.Label
    Friend WithEvents tbParVal07 As System.Windows.Forms.TextBox
    Friend WithEvents labPar07 As System.Windows.Forms.Label
    Friend WithEvents tbParVal08 As System.Windows.Forms.TextBox
    Friend WithEvents labPar08 As System.Windows.Forms.Label
    Friend WithEvents tbParVal09 As System.Windows.Forms.TextBox
    Friend WithEvents labPar09 As System.Windows.Forms.Label
    Friend WithEvents tbParVal10 As System.Windows.Forms.TextBox
    Friend WithEvents labPar10 As System.Windows.Forms.Label
    Friend WithEvents tbParVal11 As System.Windows.Forms.TextBox
    Friend WithEvents labPar11 As System.Windows.Forms.Label
    Friend WithEvents tbParVal01 As System.Windows.Forms.TextBox
    Friend WithEvents labPar01 As System.Windows.Forms.Label
    Friend WithEvents tbParVal15 As System.Windows.Forms.TextBox
    Friend WithEvents labPar15 As System.Windows.Forms.Label
    Friend WithEvents tbParVal13 As System.Windows.Forms.TextBox
    Friend WithEvents labPar13 As System.Windows.Forms.Label
    Friend WithEvents tbParVal14 As System.Windows.Forms.TextBox
    Friend WithEvents labPar14 As System.Windows.Forms.Label
    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents tabPageNotes As System.Windows.Forms.TabPage
    Friend WithEvents rtBox As System.Windows.Forms.RichTextBox
    Friend WithEvents labNote15 As System.Windows.Forms.Label
    Friend WithEvents labNote14 As System.Windows.Forms.Label
    Friend WithEvents labNote13 As System.Windows.Forms.Label
    Friend WithEvents labNote12 As System.Windows.Forms.Label
    Friend WithEvents labNote11 As System.Windows.Forms.Label
    Friend WithEvents labNote10 As System.Windows.Forms.Label
    Friend WithEvents labNote09 As System.Windows.Forms.Label
    Friend WithEvents labNote08 As System.Windows.Forms.Label
    Friend WithEvents labNote07 As System.Windows.Forms.Label
    Friend WithEvents labNote06 As System.Windows.Forms.Label
    Friend WithEvents labNote05 As System.Windows.Forms.Label
    Friend WithEvents labNote04 As System.Windows.Forms.Label
    Friend WithEvents labNote03 As System.Windows.Forms.Label
    Friend WithEvents labNote02 As System.Windows.Forms.Label
    Friend WithEvents labNote01 As System.Windows.Forms.Label
    Friend WithEvents tabPageScript As System.Windows.Forms.TabPage
    Friend WithEvents btnScript03 As System.Windows.Forms.Button
    Friend WithEvents btnScript04 As System.Windows.Forms.Button
    Friend WithEvents btnScript05 As System.Windows.Forms.Button
    Friend WithEvents btnScript06 As System.Windows.Forms.Button
    Friend WithEvents btnScript07 As System.Windows.Forms.Button
    Friend WithEvents btnScript08 As System.Windows.Forms.Button
    Friend WithEvents btnScript09 As System.Windows.Forms.Button
    Friend WithEvents btnScript10 As System.Windows.Forms.Button
    Friend WithEvents btnScript11 As System.Windows.Forms.Button
    Friend WithEvents btnScript12 As System.Windows.Forms.Button
    Friend WithEvents btnScript13 As System.Windows.Forms.Button
    Friend WithEvents btnScript14 As System.Windows.Forms.Button
    Friend WithEvents btnScript15 As System.Windows.Forms.Button
    Friend WithEvents btnScript01 As System.Windows.Forms.Button
    Friend WithEvents btnScript02 As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnScript48 As System.Windows.Forms.Button
    Friend WithEvents btnScript35 As System.Windows.Forms.Button
    Friend WithEvents btnScript36 As System.Windows.Forms.Button
    Friend WithEvents btnScript37 As System.Windows.Forms.Button
    Friend WithEvents btnScript38 As System.Windows.Forms.Button
    Friend WithEvents btnScript39 As System.Windows.Forms.Button
    Friend WithEvents btnScript40 As System.Windows.Forms.Button
    Friend WithEvents btnScript41 As System.Windows.Forms.Button
    Friend WithEvents btnScript42 As System.Windows.Forms.Button
    Friend WithEvents btnScript43 As System.Windows.Forms.Button
    Friend WithEvents btnScript44 As System.Windows.Forms.Button
    Friend WithEvents btnScript45 As System.Windows.Forms.Button
    Friend WithEvents btnScript46 As System.Windows.Forms.Button
    Friend WithEvents btnScript47 As System.Windows.Forms.Button
    Friend WithEvents btnScript33 As System.Windows.Forms.Button
    Friend WithEvents btnScript34 As System.Windows.Forms.Button
    Friend WithEvents btnScript32 As System.Windows.Forms.Button
    Friend WithEvents btnScript19 As System.Windows.Forms.Button
    Friend WithEvents btnScript20 As System.Windows.Forms.Button
    Friend WithEvents btnScript21 As System.Windows.Forms.Button
    Friend WithEvents btnScript22 As System.Windows.Forms.Button
    Friend WithEvents btnScript23 As System.Windows.Forms.Button
    Friend WithEvents btnScript24 As System.Windows.Forms.Button
    Friend WithEvents btnScript25 As System.Windows.Forms.Button
    Friend WithEvents btnScript26 As System.Windows.Forms.Button
    Friend WithEvents btnScript27 As System.Windows.Forms.Button
    Friend WithEvents btnScript28 As System.Windows.Forms.Button
    Friend WithEvents btnScript29 As System.Windows.Forms.Button
    Friend WithEvents btnScript30 As System.Windows.Forms.Button
    Friend WithEvents btnScript31 As System.Windows.Forms.Button
    Friend WithEvents btnScript17 As System.Windows.Forms.Button
    Friend WithEvents btnScript18 As System.Windows.Forms.Button
    Friend WithEvents btnScript16 As System.Windows.Forms.Button
    Friend WithEvents labNote24 As System.Windows.Forms.Label
    Friend WithEvents labNote23 As System.Windows.Forms.Label
    Friend WithEvents labNote22 As System.Windows.Forms.Label
    Friend WithEvents labNote21 As System.Windows.Forms.Label
    Friend WithEvents labNote20 As System.Windows.Forms.Label
    Friend WithEvents labNote19 As System.Windows.Forms.Label
    Friend WithEvents labNote18 As System.Windows.Forms.Label
    Friend WithEvents labNote17 As System.Windows.Forms.Label
    Friend WithEvents labNote16 As System.Windows.Forms.Label
    Friend WithEvents tbParVal23 As System.Windows.Forms.TextBox
    Friend WithEvents labPar23 As System.Windows.Forms.Label
    Friend WithEvents tbParVal24 As System.Windows.Forms.TextBox
    Friend WithEvents labPar24 As System.Windows.Forms.Label
    Friend WithEvents tbParVal22 As System.Windows.Forms.TextBox
    Friend WithEvents labPar22 As System.Windows.Forms.Label
    Friend WithEvents tbParVal16 As System.Windows.Forms.TextBox
    Friend WithEvents labPar16 As System.Windows.Forms.Label
    Friend WithEvents tbParVal17 As System.Windows.Forms.TextBox
    Friend WithEvents labPar17 As System.Windows.Forms.Label
    Friend WithEvents tbParVal18 As System.Windows.Forms.TextBox
    Friend WithEvents labPar18 As System.Windows.Forms.Label
    Friend WithEvents tbParVal19 As System.Windows.Forms.TextBox
    Friend WithEvents labPar19 As System.Windows.Forms.Label
    Friend WithEvents tbParVal20 As System.Windows.Forms.TextBox
    Friend WithEvents labPar20 As System.Windows.Forms.Label
    Friend WithEvents tbParVal21 As System.Windows.Forms.TextBox
    Friend WithEvents labPar21 As System.Windows.Forms.Label
End Class
