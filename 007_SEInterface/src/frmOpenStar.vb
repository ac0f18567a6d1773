' Declares a Windows Forms form made of text boxes, labels, a tab control and a check box, with
' two file-name strings held as form state. Construction and disposal are the only behaviour here.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOpenStar
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to these controls, and Friend exposes
    ''' them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents tbGx As System.Windows.Forms.TextBox
    Friend WithEvents tbPhiG As System.Windows.Forms.TextBox
    Friend WithEvents tbGz As System.Windows.Forms.TextBox
    Friend WithEvents tbVolume As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneLength As System.Windows.Forms.TextBox
    Friend WithEvents labVaneWidth As System.Windows.Forms.Label
    Friend WithEvents labVaneThickness As System.Windows.Forms.Label
    Friend WithEvents labDisplacement As System.Windows.Forms.Label
    Friend WithEvents labVaneCount As System.Windows.Forms.Label
    Friend WithEvents labContactAngle As System.Windows.Forms.Label
    Friend WithEvents labBond As System.Windows.Forms.Label
    Friend WithEvents labGx As System.Windows.Forms.Label
    Friend WithEvents labPhiG As System.Windows.Forms.Label
    Friend WithEvents labGz As System.Windows.Forms.Label
    Friend WithEvents labVolume As System.Windows.Forms.Label
    Friend WithEvents labVaneLength As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents cbCentralCylinder As System.Windows.Forms.CheckBox
    Friend WithEvents tbCylinderRadius As System.Windows.Forms.TextBox
    Friend WithEvents tbCylinderHeight As System.Windows.Forms.TextBox
    Friend WithEvents labCylinderRadius As System.Windows.Forms.Label
    Friend WithEvents labCylinderHeight As System.Windows.Forms.Label
    Friend WithEvents labCharLength As System.Windows.Forms.Label
    Friend WithEvents tbx2py2Limit As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level makes these private to the form, and both stay Nothing until assigned.
    ''' </summary>
    Dim FILE_NAME_FE As String
    Dim FILE_NAME_SES As String

    ''' <summary>
    ''' InitializeComponent must run first, because every control field is Nothing until something
    ''' assigns it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form releases its resources even if disposing the
        ' container throws.
        Try
            ' Components are disposed only for an explicit Dispose call, and the null check covers
            ' a form with no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
