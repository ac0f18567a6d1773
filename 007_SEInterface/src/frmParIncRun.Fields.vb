Partial Public Class frmParIncRun
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    ''' <summary>
    ''' The bound is the upper index, so this holds seventeen controls, indices 0 through 16.
    ''' </summary>
    Public customcontrols(16) As ParameterSweepCustomControl

    ' ---------------------------------------------------------------------------------
    ' restart variable - indicates if first chunk of simulation should be erased
    ' ---------------------------------------------------------------------------------
    Public restart As Boolean = False

    Public txbBatchInputFileName As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not from the finalizer, and may be
        ' Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
