' Declares part of a Windows Forms dialog class: its check boxes and labels, plus public fields
' that outside code can set before showing the form or read afterwards. The controls are
' WithEvents fields, so Handles clauses elsewhere in the partial class can attach to their events.
' No logic runs here, and values pass in and out only through these fields.
Imports System.Runtime.InteropServices
Imports System
Imports SEFITPlugInAPI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmParIncRun
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields stay Nothing until they are assigned, so their events cannot fire before
    ''' then.
    ''' </summary>
    Friend WithEvents cbXMinOnConstraint As System.Windows.Forms.CheckBox
    Friend WithEvents cbZMaxOnConstraint As System.Windows.Forms.CheckBox
    Friend WithEvents cbYMaxOnConstraint As System.Windows.Forms.CheckBox
    Friend WithEvents cbXMaxOnConstraint As System.Windows.Forms.CheckBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbPSFfemode As System.Windows.Forms.CheckBox
    Friend WithEvents cbLoadOldSettings As System.Windows.Forms.CheckBox
    Friend WithEvents cbRoughenMesh As System.Windows.Forms.CheckBox
    Friend WithEvents cbUserDefScript As System.Windows.Forms.CheckBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cbVolConst As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label

    Public showinternalwarnings As Boolean  ' set from formSE_Main, the main module variable can not be used at the time of initialization

    ''' <summary>
    ''' Kept apart from the Form's own DialogResult property. It defaults to DialogResult.None until
    ''' assigned.
    ''' </summary>
    Public myDialogResult As Windows.Forms.DialogResult
    Public s_time_stamp As String
    Public s_folder_name As String

    'added option to run the run with same settings repeatedly
    Public repeat As Boolean
    ''' <summary>
    ''' Like repeat, it starts False. Nothing here ties the two flags together.
    ''' </summary>
    Public repeathold As Boolean

End Class
