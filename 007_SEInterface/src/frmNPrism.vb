<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmNPrism
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything touches a control field. Until it returns,
    ''' every WithEvents field below is Nothing and none of their handlers are attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form dispose its window and child controls even if disposing
        ' the component container throws.
        Try
            ' disposing is False when this runs from the finalizer. Managed objects must not be
            ' touched then, so the container is only released on an explicit Dispose. components
            ' stays Nothing when the form holds no container-tracked components, hence the check.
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
    ''' Pyramid side boxes use unpadded suffixes, like the regular tab and unlike the irregular one.
    ''' </summary>
    Friend WithEvents tbPYSideCA_15 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_12 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_11 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_10 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_9 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_14 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_13 As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_8 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_5 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_4 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_3 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_7 As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents tbPYSideCA_1 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents tbPYHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Density, surface tension and gravity angle are entered here as text, separately from the
    ''' geometry tabs.
    ''' </summary>
    Friend WithEvents TabPageProperty As System.Windows.Forms.TabPage
    Friend WithEvents tbGAnglePhi As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents tbSurfaceTension As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents tbDensity As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cbInvertedPyramid As System.Windows.Forms.CheckBox
    Friend WithEvents lblBoundaryOrientation As System.Windows.Forms.Label

    ''' <summary>
    ''' Fields declared with Dim at class level are Private to this form.
    ''' </summary>
    Dim FILE_NAME As String
    Dim FILE_FREESURF As String
    ''' <summary>
    ''' SideNumber is explicitly 0 until assigned. model_id, prism_mode and topo_mode also start at
    ''' 0 by default, and the two file-name strings start as Nothing rather than an empty string.
    ''' </summary>
    Dim SideNumber As Integer = 0
    Dim model_id As Integer
    Dim prism_mode As Integer
    Dim topo_mode As Integer
End Class
