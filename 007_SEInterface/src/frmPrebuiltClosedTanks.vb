' Declares the controls of a Windows Forms dialog as WithEvents fields, so that event handlers in
' the partial class can attach to them with Handles clauses. It also keeps a small set of private
' numeric, string and flag fields for the dialog's state. The constructor gives every state field
' a defined starting value and only then calls InitializeComponent to build the controls. Dispose
' releases the designer's component container and then hands off to the base Form.
Imports FastColoredTextBoxNS
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrebuiltClosedTanks
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form disposal still runs even if disposing the
        ' component container throws.
        Try
            ' When disposing is False, the call comes from the finalizer path and managed objects
            ' are left alone. The components container can also be Nothing if no designer
            ' component needed one, so it is checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control to a
    ''' field moves those handlers to it. Friend makes the fields reachable from other code in the
    ''' same assembly.
    ''' </summary>
    Friend WithEvents tbFSCent As TextBox
    Friend WithEvents labPosition As Label
    Friend WithEvents tabOperation As TabPage
    Friend WithEvents btnClose As Button
    Friend WithEvents chbConAdjRingBaf As CheckBox
    Friend WithEvents btnInitialize As Button
    Friend WithEvents tbFillRatio1 As TextBox
    Friend WithEvents tbGphi As TextBox
    Friend WithEvents tbBond As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents rbFillLevel As RadioButton
    Friend WithEvents rbZLoc As RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rbWidth As RadioButton
    Friend WithEvents rbInnerRad As RadioButton
    Friend WithEvents btnGetProperty As Button
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents RichTextBox1 As RichTextBox
    Friend WithEvents RichTextBox2 As RichTextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents rbUpperCone As RadioButton
    Friend WithEvents rbUpperEllipse As RadioButton
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents rbLowerCone As RadioButton
    Friend WithEvents rbLowerEllipse As RadioButton
    Friend WithEvents tbWeberZ As TextBox
    Friend WithEvents tbWeberY As TextBox
    Friend WithEvents tbWeberX As TextBox
    Friend WithEvents tbCRYx As TextBox
    Friend WithEvents tbCRXz As TextBox
    Friend WithEvents tbCRXy As TextBox
    Friend WithEvents tbCRZy As TextBox
    Friend WithEvents tbCRZx As TextBox
    Friend WithEvents tbCRYz As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents tbWeberYZ As TextBox
    Friend WithEvents tbWeberZX As TextBox
    Friend WithEvents tbWeberXY As TextBox
    Friend WithEvents btnShowPic As Button
    Friend WithEvents rbCentrCyl As RadioButton
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents rbCentrSph As RadioButton
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents tbCTRad As TextBox
    Friend WithEvents tbCTLen As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents tbCTZLoc As TextBox
    Friend WithEvents btnCylTubePrev As Button
    Friend WithEvents btnMA07 As Button
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents Label12 As Label
    Friend WithEvents tbCTOffset As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents rbHybridInterface As RadioButton

    ''' <summary>
    ''' These private fields hold the dialog's working state. In this part of the class they are
    ''' written only by the constructor.
    ''' </summary>
    Private FILE_NAME As String
    Private len_cyl As Double
    Private long_a As Double
    Private long_b As Double
    Private rad As Double
    Private vol_total As Double
    Private ring_baf_idx As Boolean
    Private cyl_tube_idx As Boolean

    ''' <summary>
    ''' The fields are set before InitializeComponent so that any handler running while the controls
    ''' are built sees these defined values.
    ''' </summary>
    Sub New()
        MyBase.New()
        ' Starting with an empty string rather than Nothing lets string members such as Length run
        ' on this field without throwing a null reference error.
        Me.FILE_NAME = ""
        Me.len_cyl = 0.0
        Me.long_a = 0.0
        Me.long_b = 0.0
        Me.rad = 0.0
        Me.vol_total = 0.0
        Me.ring_baf_idx = False
        Me.cyl_tube_idx = False
        InitializeComponent()
    End Sub
End Class
