Imports System.ComponentModel

''' <summary>
''' Closing only hides this window, so the same instance is reused.
''' </summary>
Public Class frmGDirection
    Private Sub frmGDirection_Closing(ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancels the form closing event
        e.Cancel = True
        'hide the form but not closed by user, later if closed only the variable needs to be destroyed
        Me.Hide()
    End Sub
End Class
