' Sets up the plugin form, its disposal, and the per-instance state the other partial files share:
' tank dimensions, total volume, a sample image and flags for parts loaded or built.
Imports System.Math

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin

    ''' <summary>
    ''' Field initializers run before this body, so every field holds its declared starting value by
    ''' the time InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is still disposed if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private img As New Bitmap(My.Resources.cyl_tank_sample)
    Private len_cyl As Double = 0.0
    Private upper_cap_half_z As Double = 0.0
    Private lower_cap_half_z As Double = 0.0
    Private rad As Double = 0.0           'For circular geometry in code
    Private rad_a As Double = 0.0         'For elliptical geometry in code
    Private rad_b As Double = 0.0         'For elliptical geometry in code
    Private vol_total As Double = 0.0
    Private ring_baf_idx As Boolean = False
    Private free_surface_load As Boolean = False
    Private inner_cylinder_loaded As Boolean = False
    Private rect_vane_loaded As Boolean = False
    Private sponge_2_loaded As Boolean = False
    Private built_block_count As Integer = 0
    Private vane_base_block As Integer = -1   'dump the vane preview builds on; -1 after any other step
    Private cyl_tube_idx As Boolean = False
    Private load_initial As Boolean = True

End Class
