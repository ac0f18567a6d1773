' Declares part of a Windows Forms plugin form implementing IPlugin: its controls and the fields
' holding the host, file paths and file names.
Imports System.Runtime.InteropServices
Imports SEFITPlugInAPI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses receive these controls' events.
    ''' </summary>
    Friend WithEvents btnCryoLADCreate As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rbVaneTopCurved As System.Windows.Forms.RadioButton
    Friend WithEvents rbVaneTopFlat As System.Windows.Forms.RadioButton
    Friend WithEvents cbAddVaneOneSidedConstraint As System.Windows.Forms.CheckBox
    Friend WithEvents cbInitializePE As System.Windows.Forms.CheckBox

    Public plugIn As Plugin
    ''' <summary>
    ''' Shared, so one host reference serves every Plugin instance.
    ''' </summary>
    Private Shared objHost As IHost
    ''' <summary>
    ''' Dim at class level makes these fields Private, and each string starts as Nothing until
    ''' assigned.
    ''' </summary>
    Dim bwdPath As String
    Dim fwdPath As String
    Dim currentPath As String
    Dim gDmpFilePath As String
    Dim FILE_NAME As String
    Dim file_name_initial As String
    Dim file_name_macro_tank As String
    Dim file_name_tank As String
    Dim File_Name_Vane As String
    Dim File_Name_Free_Surface As String
    Dim file_name_ini_surf_adjust As String
    Dim File_Name_Vane_script As String
    Dim dmpName As String

    ''' <summary>
    ''' Defaults to 0 until set.
    ''' </summary>
    Dim gFreeSrfCfg As Integer
    ''' <summary>
    ''' Nothing until assigned, so it must be filled before its elements are read.
    ''' </summary>
    Dim linesFromFile As String()
End Class
