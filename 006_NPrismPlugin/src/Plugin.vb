' Declares the fields of a Windows Forms window that also implements SEFITPlugInAPI.IPlugin, so
' one object is both the plugin and its dialog. The controls fall into groups by tab page:
' TabPageRegular, TabPageIrregular, TabPagePyramid, TabPageFreeSurface and TabPageProperty. Each
' geometry group pairs a few numeric inputs with a panel of fifteen numbered side text boxes, base
' and top-lid boxes, and its own preview button. Every control is declared Friend WithEvents, so
' handlers in other parts of this partial class can bind with Handles clauses and stay attached
' when a field is given a new control instance. The region at the end holds path, file-name and
' integer mode state that any member of the class can read or change.
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' TabControl1 and the five TabPage fields are only declared here. Moving a control to another
    ''' page changes only its parent, not its field name.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageRegular As System.Windows.Forms.TabPage
    Friend WithEvents TabPageIrregular As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labelHeight As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox input is free text, so whatever reads tbHeight, tbRadius and the other numeric boxes
    ''' must parse it and cope with empty or non-numeric entries itself.
    ''' </summary>
    Friend WithEvents tbHeight As System.Windows.Forms.TextBox
    Friend WithEvents btnPrevew As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbRadius As System.Windows.Forms.TextBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so storing it in the Integer SideNumber needs a
    ''' conversion. Its Minimum and Maximum, not this declaration, bound the value.
    ''' </summary>
    Friend WithEvents nudSideNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents TabPageFreeSurface As System.Windows.Forms.TabPage
    Friend WithEvents tbFSCenter As System.Windows.Forms.TextBox
    Friend WithEvents labFSCenter As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' If rbCLMode and rbBubbleMode share a container, Windows Forms keeps at most one of them
    ''' checked, so code can test either button to pick the mode.
    ''' </summary>
    Friend WithEvents rbCLMode As System.Windows.Forms.RadioButton
    Friend WithEvents rbBubbleMode As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' tbFillRatio holds the free-surface input as plain text. Like the other text boxes it gives
    ''' no numeric range or validation by itself.
    ''' </summary>
    Friend WithEvents tbFillRatio As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnFreeSurfPrev As System.Windows.Forms.Button
    ''' <summary>
    ''' Panel1 groups the regular-tab side boxes. In this tab the labSide_N and tbSideCA_N names use
    ''' N from 1 to 15 without zero padding, so tbSideCA_9 is not tbSideCA_09.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents labSide_1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The side boxes are declared out of numeric order (1, 12, 11, 10, 9, 14, ...). Code that
    ''' needs them by side number must use the number in the name, never the declaration order.
    ''' </summary>
    Friend WithEvents tbSideCA_1 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_12 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_12 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_11 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_11 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_10 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_10 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_9 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_9 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_14 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_14 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_13 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_13 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_8 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_8 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_5 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_5 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_4 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_4 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_3 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_3 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_2 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_2 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_7 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_7 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_6 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_6 As System.Windows.Forms.TextBox
    Friend WithEvents labSide_15 As System.Windows.Forms.Label
    Friend WithEvents tbSideCA_15 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents labBase As System.Windows.Forms.Label
    ''' <summary>
    ''' tbBaseCA and tbTopLidCA sit beside the fifteen side boxes as the two extra faces. They have
    ''' no number, so a loop over side numbers does not reach them.
    ''' </summary>
    Friend WithEvents tbBaseCA As System.Windows.Forms.TextBox
    Friend WithEvents labTopLid As System.Windows.Forms.Label
    Friend WithEvents tbTopLidCA As System.Windows.Forms.TextBox
    ''' <summary>
    ''' nudIRSideNumber has the same Decimal Value as nudSideNumber but serves the irregular tab.
    ''' The two counts are separate fields and are not linked here.
    ''' </summary>
    Friend WithEvents nudIRSideNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' On the irregular tab, tbIRyNN pairs with tbIRxNN and labIRVer_NN by the same two-digit
    ''' suffix from 01 to 15. For example, tbIRx03 and tbIRy03 form one x, y pair.
    ''' </summary>
    Friend WithEvents tbIRy15 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy12 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy11 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy10 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy09 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy14 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy13 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy08 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy05 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy04 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy03 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy02 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy07 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy06 As System.Windows.Forms.TextBox
    Friend WithEvents tbIRy01 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The labIRVer_NN labels and tbIRxNN boxes are declared in alternating pairs. The tbIRyNN
    ''' boxes are declared in a block of their own above them.
    ''' </summary>
    Friend WithEvents labIRVer_15 As System.Windows.Forms.Label
    Friend WithEvents tbIRx15 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_12 As System.Windows.Forms.Label
    Friend WithEvents tbIRx12 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_11 As System.Windows.Forms.Label
    Friend WithEvents tbIRx11 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_10 As System.Windows.Forms.Label
    Friend WithEvents tbIRx10 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_09 As System.Windows.Forms.Label
    Friend WithEvents tbIRx09 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_14 As System.Windows.Forms.Label
    Friend WithEvents tbIRx14 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_13 As System.Windows.Forms.Label
    Friend WithEvents tbIRx13 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_08 As System.Windows.Forms.Label
    Friend WithEvents tbIRx08 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_05 As System.Windows.Forms.Label
    Friend WithEvents tbIRx05 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_04 As System.Windows.Forms.Label
    Friend WithEvents tbIRx04 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_03 As System.Windows.Forms.Label
    Friend WithEvents tbIRx03 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_02 As System.Windows.Forms.Label
    Friend WithEvents tbIRx02 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_07 As System.Windows.Forms.Label
    Friend WithEvents tbIRx07 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_06 As System.Windows.Forms.Label
    Friend WithEvents tbIRx06 As System.Windows.Forms.TextBox
    Friend WithEvents labIRVer_01 As System.Windows.Forms.Label
    Friend WithEvents tbIRx01 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tbIRBaseCA As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbIRTopLidCA As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The irregular side boxes use two-digit suffixes (tbIRSideCA_01 to tbIRSideCA_15), unlike the
    ''' regular tab's unpadded names. Any name built from a side number must format it to match each
    ''' tab.
    ''' </summary>
    Friend WithEvents labIRSide_15 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_15 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_12 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_12 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_11 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_11 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_10 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_10 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_09 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_09 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_14 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_14 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_13 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_13 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_08 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_08 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_05 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_05 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_04 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_04 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_03 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_03 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_02 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_02 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_07 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_07 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_06 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_06 As System.Windows.Forms.TextBox
    Friend WithEvents labIRSide_01 As System.Windows.Forms.Label
    Friend WithEvents tbIRSideCA_01 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' tbIRHeight and tbIRBaseArea are separate inputs for the irregular tab. No code here relates
    ''' the base area to the x, y boxes.
    ''' </summary>
    Friend WithEvents tbIRHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' btnIRPrevew, btnPrevew, btnFreeSurfPrev and btnPyramidPreview are the four preview buttons,
    ''' one per geometry tab. The misspelled names must stay as written, or Handles clauses that
    ''' refer to them stop compiling.
    ''' </summary>
    Friend WithEvents btnIRPrevew As System.Windows.Forms.Button
    Friend WithEvents tbIRBaseArea As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TabPagePyramid As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The pyramid labels Label17 to Label31 do not follow side numbers. Label17 is declared next
    ''' to tbPYSideCA_15 and Label31 next to tbPYSideCA_1, so only their position in the
    ''' declarations pairs them with a box.
    ''' </summary>
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' tbPYSideLength, tbPYHalfAngle and tbPYHeight are three text inputs on the same tab. Nothing
    ''' here keeps them consistent with one another.
    ''' </summary>
    Friend WithEvents tbPYSideLength As System.Windows.Forms.TextBox
    Friend WithEvents tbPYHalfAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnPyramidPreview As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tbPYBaseCA As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Pyramid side boxes use unpadded numbers 1 to 15, like the regular tab. Unlike the other two
    ''' geometry tabs, this group has tbPYBaseCA but no top-lid box.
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
    ''' TabPageProperty holds tbGAnglePhi, tbSurfaceTension and tbDensity. These are plain text
    ''' boxes with no units or ranges set here.
    ''' </summary>
    Friend WithEvents TabPageProperty As System.Windows.Forms.TabPage
    Friend WithEvents tbGAnglePhi As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents tbSurfaceTension As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents tbDensity As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' cbInvertedPyramid exposes a Boolean Checked state. It is the only CheckBox on the form.
    ''' </summary>
    Friend WithEvents cbInvertedPyramid As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' lblBoundaryOrientation is a Label, so it can display text that code sets but cannot take
    ''' user input.
    ''' </summary>
    Friend WithEvents lblBoundaryOrientation As System.Windows.Forms.Label

    'this is the variable for accessing parent application, we are declare it as static
    Private Shared objHost As SEFITPlugInAPI.IHost

    'this is an object to run this plugin
    Public plugIn As Plugin

    'use to store output BITMAP from the plugin
    Public img As Bitmap

#Region "Variables For N-PRISM"
    ''' <summary>
    ''' Nothing here ties bwdpath and fwdPath together, so any code that changes one must also
    ''' change the other if both are to name the same location.
    ''' </summary>
    Private bwdpath As String       'to save current back slash path
    Private fwdPath As String       'to save current forward slash path
    ''' <summary>
    ''' currentPath, bwdpath and fwdPath start as Nothing until assigned. Building a file path from
    ''' them before that assignment gives an incomplete result.
    ''' </summary>
    Private currentPath As String   'to save project path
    ''' <summary>
    ''' gOriginalFilename is Public, so code outside the class can read or overwrite it at any time.
    ''' Unlike the other path fields, it is not private to this form.
    ''' </summary>
    Public gOriginalFilename As String

    ''' <summary>
    ''' FILE_FREESURF and FILE_SCRIPTS are written in upper case but are ordinary variables, not
    ''' Const, so they start as Nothing and can be reassigned.
    ''' </summary>
    Private FILE_FREESURF As String
    Private FILE_SCRIPTS As String

    ''' <summary>
    ''' SideNumber starts at 0 until it is set. Anything that divides by it or loops up to it must
    ''' not run before a value is stored.
    ''' </summary>
    Private SideNumber As Integer 'for regular prism
    ''' <summary>
    ''' model_id, prism_mode and topo_mode are Integers that start at 0. This region does not define
    ''' what each value means, so 0 only marks the state before assignment.
    ''' </summary>
    Private model_id As Integer
    Private prism_mode As Integer
    Private topo_mode As Integer
#End Region

End Class
