' Declares the controls and state of a Windows Forms dialog: numbered text boxes for contact-angle
' and X/Y location values, their labels, two numeric up-down selectors, buttons and a volume-ratio
' box, plus string and integer fields for file paths and settings. The constructor builds the
' control tree through InitializeComponent, and Dispose releases the component container before
' the base form tears down its own handles.
Imports System.Drawing.Drawing2D
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrebSurfDrop
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers attach to these boxes with Handles clauses, and Friend makes
    ''' them reachable from other code in the same assembly; the numeric suffix pairs each box with
    ''' the label and location boxes that share that number.
    ''' </summary>
    Friend WithEvents tbLSDropCA_10 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_9 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_8 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_7 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_6 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_5 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_4 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_3 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_2 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_1 As System.Windows.Forms.TextBox
    Friend WithEvents tbLSDropCA_12 As System.Windows.Forms.TextBox
    Friend WithEvents btnLDAdd As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' X and Y location boxes come in pairs that share a suffix, so code that reads one coordinate
    ''' for index n should read the matching box with the same n.
    ''' </summary>
    Friend WithEvents tbLDropXLoc_12 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_11 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_12 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_11 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_10 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_9 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_10 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_9 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_8 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_7 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_8 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_7 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_6 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_6 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_2 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_1 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_3 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_1 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_3 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_2 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_4 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropYLoc_5 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_4 As System.Windows.Forms.TextBox
    Friend WithEvents tbLDropXLoc_5 As System.Windows.Forms.TextBox
    Friend WithEvents labLiquidDrop_9 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_8 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_7 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_6 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_5 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_4 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_3 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_2 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_12 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_11 As System.Windows.Forms.Label
    Friend WithEvents labLiquidDrop_10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbDropCA_1 As System.Windows.Forms.TextBox
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnHelp1 As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown holds a Decimal Value bounded by its Minimum and Maximum, so any count read
    ''' from it must be converted before it is used as an Integer loop bound.
    ''' </summary>
    Friend WithEvents NumUpDownLD As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDownSD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbVolRatio As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Class-level Dim fields are Private to this form and start as Nothing until assigned, so
    ''' readers must handle an unset path.
    ''' </summary>
    Dim FE_FILE_NAME As String    'Flow Enhancement file name with its entire path
    Dim FILE_NAME As String       'variable name with path of the file to be saved, to temporarily save input file
    Dim FILE_NAME_1 As String     'Variable to store dataout.txt file path with name
    Dim SD_radiuss As String
    Dim SD_cas As String
    ''' <summary>
    ''' Starts at 0 until code on the form assigns it.
    ''' </summary>
    Dim method_idx As Integer

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents field above stays Nothing until
    ''' it creates and wires the controls.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's Dispose still runs if disposing the container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call; when disposing is False
            ' the call comes from finalization, where other managed objects may already be gone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Releases the form's own window handle and child controls after the container is
            ' handled.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
