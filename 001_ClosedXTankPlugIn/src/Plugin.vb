' Declares the state of a Windows Forms window that also implements the IPlugin interface from
' SEFITPlugInAPI. It holds designer-created controls (text boxes, labels, radio buttons, check
' box, group boxes, tab pages, picture boxes, rich text boxes, buttons, a tooltip and a save-file
' dialog) and private fields for paths, file names, volume numbers and option flags. Each Friend
' control field is declared WithEvents, so event handlers bind to it through Handles clauses.
' Every state field starts at its language default, meaning Nothing, 0.0, False or 0, until some
' method assigns it.
Imports System.IO
Imports System.Math
Imports SEFITPlugInAPI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any method of the class handle this control's events with a Handles
    ''' clause, and assigning a different control to the field moves those handlers to the new
    ''' object; Friend also opens the field to other code in the same assembly.
    ''' </summary>
    Friend WithEvents PB_preb_cyl As System.Windows.Forms.PictureBox
    Friend WithEvents PB_preb_ellip_cap As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A TextBox gives its contents only as a String, so any number read from this or the other
    ''' input boxes must be parsed, and empty or non-numeric text fails a strict Double parse.
    ''' </summary>
    Friend WithEvents tbRadius As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbLength As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbSemiMajorUp As System.Windows.Forms.TextBox
    Friend WithEvents tbSemiMajorLow As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnPrevew As System.Windows.Forms.Button
    ''' <summary>
    ''' A SaveFileDialog reports the chosen path through FileName, which is meaningful only when
    ''' ShowDialog returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents dlgSaveDMPFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Five TabPage fields are declared below: tabPageMain, tabPageRingBaf, tabPageCylTube,
    ''' tabPageFreeSurf and tabOperation.
    ''' </summary>
    Friend WithEvents tabCylTank As System.Windows.Forms.TabControl
    Friend WithEvents tabPageMain As System.Windows.Forms.TabPage
    Friend WithEvents tabPageRingBaf As System.Windows.Forms.TabPage
    Friend WithEvents tabPageCylTube As System.Windows.Forms.TabPage
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    ''' <summary>
    ''' The tbInnerRad_n, tbMultipZLoc_n and labRingBaf_n fields form twelve numbered sets, _1
    ''' through _12, each suffix appearing once per prefix even though the declarations are not in
    ''' numeric order.
    ''' </summary>
    Friend WithEvents tbInnerRad_1 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_1 As System.Windows.Forms.TextBox
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents tbZLocation As System.Windows.Forms.TextBox
    Friend WithEvents tbRBSpacing As System.Windows.Forms.TextBox
    Friend WithEvents tbNumberRingBaf As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tabPageFreeSurf As System.Windows.Forms.TabPage
    Friend WithEvents tbFillRatio As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnFreeSurfPrev As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnRingBafAdd As System.Windows.Forms.Button
    Friend WithEvents tbInnerRad_5 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_5 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_4 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_4 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_3 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_3 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_2 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_2 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_8 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_7 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_8 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_7 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_6 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_6 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tbInnerRad_12 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_11 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_12 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_11 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_10 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_9 As System.Windows.Forms.TextBox
    Friend WithEvents tbMultipZLoc_10 As System.Windows.Forms.TextBox
    Friend WithEvents tbInnerRad_9 As System.Windows.Forms.TextBox
    Friend WithEvents labRingBaf_12 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_11 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_10 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_9 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_8 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_7 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_6 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_5 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_4 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_3 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_2 As System.Windows.Forms.Label
    Friend WithEvents labRingBaf_1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons that share a parent container uncheck each other automatically while AutoCheck
    ''' is on, so the parent each one is placed in decides which buttons act as a single choice.
    ''' </summary>
    Friend WithEvents rbCLInterface As System.Windows.Forms.RadioButton
    Friend WithEvents rbBubbleInterface As System.Windows.Forms.RadioButton
    Friend WithEvents tbFSCent As System.Windows.Forms.TextBox
    Friend WithEvents labPosition As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the controls around it, this field is Public and declared without WithEvents, so no
    ''' Handles clause can bind to it, and it starts as Nothing.
    ''' </summary>
    Public plugIn As ClosedXTankPlugIn.Plugin
    Friend WithEvents tabOperation As System.Windows.Forms.TabPage
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents chbConAdjRingBaf As System.Windows.Forms.CheckBox
    Friend WithEvents btnInitialize As System.Windows.Forms.Button
    Friend WithEvents tbFillRatio1 As System.Windows.Forms.TextBox
    Friend WithEvents tbGphi As System.Windows.Forms.TextBox
    Friend WithEvents tbBond As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbFillLevel As System.Windows.Forms.RadioButton
    Friend WithEvents rbZLoc As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbWidth As System.Windows.Forms.RadioButton
    Friend WithEvents rbInnerRad As System.Windows.Forms.RadioButton
    Friend WithEvents btnGetProperty As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbUpperCone As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpperEllipse As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbLowerCone As System.Windows.Forms.RadioButton
    Friend WithEvents rbLowerEllipse As System.Windows.Forms.RadioButton
    Friend WithEvents tbWeberZ As System.Windows.Forms.TextBox
    Friend WithEvents tbWeberY As System.Windows.Forms.TextBox
    Friend WithEvents tbWeberX As System.Windows.Forms.TextBox
    Friend WithEvents tbCRYx As System.Windows.Forms.TextBox
    Friend WithEvents tbCRXz As System.Windows.Forms.TextBox
    Friend WithEvents tbCRXy As System.Windows.Forms.TextBox
    Friend WithEvents tbCRZy As System.Windows.Forms.TextBox
    Friend WithEvents tbCRZx As System.Windows.Forms.TextBox
    Friend WithEvents tbCRYz As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents tbWeberYZ As System.Windows.Forms.TextBox
    Friend WithEvents tbWeberZX As System.Windows.Forms.TextBox
    Friend WithEvents tbWeberXY As System.Windows.Forms.TextBox
    Friend WithEvents btnShowPic As System.Windows.Forms.Button
    Friend WithEvents rbCentrCyl As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCentrSph As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tbCTRad As System.Windows.Forms.TextBox
    Friend WithEvents tbCTLen As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents tbCTZLoc As System.Windows.Forms.TextBox
    Friend WithEvents btnCylTubePrev As System.Windows.Forms.Button
    Friend WithEvents btnMA07 As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbCTOffset As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A ToolTip holds text per control, set through SetToolTip, rather than being a visible
    ''' control itself.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rbHybridInterface As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Because the field is Shared, one host reference serves every Plugin instance, and assigning
    ''' it through any instance replaces it for all of them.
    ''' </summary>
    Private Shared objHost As IHost

    '---- image variable
    Private img As Bitmap

    ''' <summary>
    ''' These path strings start as Nothing; concatenation with &amp; treats Nothing as an empty
    ''' string, but calling a String method on one before it is assigned throws
    ''' NullReferenceException.
    ''' </summary>
    Private bwdPath As String
    Private fwdPath As String
    Private currentPath As String

    ' path for gDmpFileName
    Private gDmpFilePath As String

    ' FILE_NAME index (Preblowing cylinder dmp file name)
    Private FILE_NAME As String
    ''' <summary>
    ''' Like FILE_NAME, this starts as Nothing until assigned.
    ''' </summary>
    Private FILE_NAME_1 As String
    ' FE_FILE_NAME index (Freesurface dmp file name)
    Private FE_FILE_NAME As String

    ' variables for calculating volume 
    Private len_cyl As Double
    ''' <summary>
    ''' The volume inputs start at 0.0, so a volume computed from them before they are set comes out
    ''' as 0.0 rather than raising an error.
    ''' </summary>
    Private long_a As Double
    Private long_b As Double
    Private rad As Double
    ''' <summary>
    ''' Double division by a vol_total that is still 0.0 gives Infinity, or NaN when the numerator
    ''' is also 0.0, instead of throwing, so such a result passes on silently.
    ''' </summary>
    Private vol_total As Double

    ''' <summary>
    ''' These flags start as False when the form is constructed and stay so until code sets them.
    ''' </summary>
    Private ring_baf_idx As Boolean
    Private cyl_tube_idx As Boolean
    Private load_initial As Boolean
    ''' <summary>
    ''' A new instance therefore starts with the hybrid-interface choice until this flag is set to
    ''' True.
    ''' </summary>
    Private gIniSurfCL As Boolean   'false: initial surface condition hybrid interface, true: curve line initial surface preferred.
    ''' <summary>
    ''' As an Integer, the lower-only value 01 is stored as 1, so the tens digit marks the upper
    ''' surface and the ones digit the lower; both gives 10 + 1 = 11, and the default 0 matches none
    ''' of the three.
    ''' </summary>
    Private gFreeSrfCfg As Integer  ' indicate configuration of upper and lower surface; upper: 10, lower 01, both 11
End Class
