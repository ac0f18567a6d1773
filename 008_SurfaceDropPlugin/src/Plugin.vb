' Declares a Windows Forms window that implements the host's IPlugin interface, so the host can
' use it as a plug-in. The fields are the window's controls and the plug-in's working state. For
' each index from 1 through 12 there is one X textbox, one Y textbox, one CA textbox and one
' label, which suits code that walks the indices in a loop. No methods or logic are declared here,
' so the fields hold their default values until other code assigns them.
Imports System.Drawing
Imports SEFITPlugInAPI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Twelve CA textboxes, suffixed 1 to 12 and declared out of numeric order. Code that looks
    ''' them up by index must match on the suffix, not on the order of declaration.
    ''' </summary>
    Friend WithEvents tbLSDropCA_11 As System.Windows.Forms.TextBox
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
    ''' <summary>
    ''' Because the field is declared WithEvents, Handles clauses can bind to it, and assigning a
    ''' new control to the field moves those handlers onto the new control.
    ''' </summary>
    Friend WithEvents btnLDAdd As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' X and Y location textboxes for each of the indices 1 to 12. They are declared in mixed
    ''' order, for example XLoc_2 comes before XLoc_1, so pairing must go by suffix.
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
    ''' <summary>
    ''' Twelve labels that share the suffixes 1 to 12 with the location and CA textboxes.
    ''' </summary>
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
    ''' Two separate numeric spinners. Their ranges and values are not set in these declarations.
    ''' </summary>
    Friend WithEvents NumUpDownLD As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDownSD As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tbVolRatio As System.Windows.Forms.TextBox

#Region "Variable Declarations"
    Public plugIn As Plugin   ' a reference to the plugin instance to be used by the host
    ''' <summary>
    ''' Because the field is Shared, every Plugin instance reads and writes the same host reference,
    ''' and assigning it through one instance changes it for all of them.
    ''' </summary>
    Private Shared objHost As IHost    ' a reference to the plugin host
    ''' <summary>
    ''' A class-level Dim is Private, and the field stays Nothing until a bitmap is assigned.
    ''' </summary>
    Dim img As Bitmap                  ' a bitmap image representing the information that is being analyzed

    ''' <summary>
    ''' These string fields start as Nothing. In VB, Nothing compares equal to an empty string with
    ''' =, but calling a String method on Nothing throws.
    ''' </summary>
    Private bwdPath As String
    Private fwdPath As String
    Private currentPath As String
    Private FILE_NAME As String
    Private FILE_NAME_1 As String
    Private FE_FILE_NAME As String
    Private SD_radiuss As String
    Private SD_cas As String
    ''' <summary>
    ''' Starts at 0 because it is an Integer, so 0 is its value until something assigns it.
    ''' </summary>
    Private method_idx As Integer

#End Region

End Class
