' Builds the form through InitializeComponent. On disposing, it releases the components container
' and then runs the base Form disposal, even if that release throws. FILE_NAME holds the path the
' input helpers append to.
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Dim FILE_NAME As String
End Class
