' Holds the designer-declared controls and the per-instance working state of a Windows Forms
' dialog for tank geometry. The controls include four numbered X/Z coordinate text-box pairs,
' sixteen vane-angle text boxes, a vane-count spinner, action buttons, three interface radio
' buttons and three combo boxes. The state pairs geometry values (cylinder length, cap half
' heights, radius, ellipse axes, total volume) with Boolean flags and a block counter, all
' starting at zero, False or -1. The public constructor only calls InitializeComponent, so every
' control field is Nothing until that call has run.
#Region "Imports"
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Math
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrebNCTank
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any method in this class can bind to its events with
    ''' a Handles clause, and reassigning the field moves those bindings to the new control.
    ''' </summary>
    Friend WithEvents btnVanePreview As System.Windows.Forms.Button
    ''' <summary>
    ''' The coordinate boxes come in X/Z pairs numbered 1 to 4 and are declared from 4 down to 1, so
    ''' declaration order is not point order.
    ''' </summary>
    Friend WithEvents tbZ4 As System.Windows.Forms.TextBox
    Friend WithEvents tbX4 As System.Windows.Forms.TextBox
    Friend WithEvents tbZ3 As System.Windows.Forms.TextBox
    Friend WithEvents tbX3 As System.Windows.Forms.TextBox
    Friend WithEvents tbZ2 As System.Windows.Forms.TextBox
    Friend WithEvents tbX2 As System.Windows.Forms.TextBox
    Friend WithEvents tbZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbX1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so an integer vane count needs an explicit conversion
    ''' before it is used.
    ''' </summary>
    Friend WithEvents nudVaneNumber As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    ''' <summary>
    ''' The vane-angle boxes carry two-digit suffixes 01 to 16 but are declared out of numeric
    ''' order, with 13 to 16 in a separate group, so any indexing must follow the suffix and not the
    ''' declaration order.
    ''' </summary>
    Friend WithEvents tbVaneAng_12 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_11 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_10 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_09 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_02 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_08 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_07 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_01 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_03 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_06 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_04 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_05 As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents tbVaneAng_16 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_15 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_14 As System.Windows.Forms.TextBox
    Friend WithEvents tbVaneAng_13 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents btnGravEnergy As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnShowPic As System.Windows.Forms.Button
    Friend WithEvents chbConAdjRingBaf As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' Whether rbTorusInterface, rbClosedSurfCL and rbHybridInterface exclude one another depends
    ''' on which container each is placed in, because WinForms only groups radio buttons that share
    ''' a parent.
    ''' </summary>
    Friend WithEvents rbTorusInterface As System.Windows.Forms.RadioButton
    Friend WithEvents tbFSCentZ As System.Windows.Forms.TextBox
    Friend WithEvents tbFSCentY As System.Windows.Forms.TextBox
    Friend WithEvents labZCenter As System.Windows.Forms.Label
    Friend WithEvents labYCenter As System.Windows.Forms.Label
    Friend WithEvents labXCenter As System.Windows.Forms.Label
    Friend WithEvents gbRectVane As System.Windows.Forms.GroupBox
    Friend WithEvents gbCylinder As System.Windows.Forms.GroupBox
    Friend WithEvents rbClosedSurfCL As System.Windows.Forms.RadioButton
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    ''' <summary>
    ''' A ComboBox reports no choice as SelectedIndex -1, so code reading these three selections has
    ''' to handle that case.
    ''' </summary>
    Friend WithEvents cbKnownConfig As System.Windows.Forms.ComboBox
    Friend WithEvents cbStandPipe As System.Windows.Forms.ComboBox
    Friend WithEvents cbCFEVG As System.Windows.Forms.ComboBox
    Friend WithEvents rbHybridInterface As System.Windows.Forms.RadioButton

#Region "Constructor"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <remarks>Only one constructor is implemented for this class</remarks>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

#Region "Instance Variables"

    'file name for Project Navigator
    Dim FILE_NAME As String

    ''' <summary>
    ''' Both vane file names start as Nothing, and VB string concatenation treats Nothing as empty
    ''' text, so a path built before they are set comes out without that part.
    ''' </summary>
    Dim File_Name_Vane As String
    Dim File_Name_Vane_script As String
    'length of cylinder
    Dim len_cyl As Double = 0.0
    'tank cap
    Dim upper_cap_half_z As Double = 0.0
    ''' <summary>
    ''' The two cap half heights both start at 0.0, so a cap that is never set adds nothing to any
    ''' height summed from them.
    ''' </summary>
    Dim lower_cap_half_z As Double = 0.0
    'radius of tank
    Dim rad As Double = 0.0
    ''' <summary>
    ''' These stay at 0.0 until set, and Double division does not throw: 1.0 / rad_a gives Infinity
    ''' and 0.0 / rad_a gives NaN.
    ''' </summary>
    Dim rad_a As Double = 0.0  ' length of the ellipse major axis
    ''' <summary>
    ''' Paired with rad_a and also starting at 0.0, so the same division rule applies to rad_b.
    ''' </summary>
    Dim rad_b As Double = 0.0
    ''' <summary>
    ''' A running total that starts at 0.0 sums correctly from the first addition, without a
    ''' separate first-value case.
    ''' </summary>
    Dim vol_total As Double = 0.0

    ' Ring baffle index
    Dim ring_baf_idx As Boolean = False
    ''' <summary>
    ''' This flag and ring_baf_idx start False, so each part counts as absent until code sets its
    ''' flag.
    ''' </summary>
    Dim free_surface_load As Boolean = False

    ''' <summary>
    ''' Kept apart from inner_cylinder_loaded further down, and both start False, so setting one
    ''' leaves the other unchanged.
    ''' </summary>
    Dim inner_cylinder_load As Boolean = False
    'number of inblock
    Dim built_block_count As Int32 = 0
    'dump the vane preview builds on; -1 after any other step
    Dim vane_base_block As Int32 = -1

    'flag to check if the cylindrical tube has been defined.
    'When cylinder has been defined, this flag is set to true and the labels made visible
    Dim cyl_tube_idx As Boolean = False

    'Check if rect vane has been loaded
    Dim rect_vane_loaded As Boolean = False

    'Check if inner cylinder has been loaded
    Dim inner_cylinder_loaded As Boolean = False
#End Region 'Instance Variables

End Class 'frmPrebNCTank
