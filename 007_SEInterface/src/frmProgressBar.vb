Imports System.ComponentModel

''' <summary>
''' Closing is always cancelled, so the instance survives and can be shown again.
''' </summary>
Public Class frmProgressBar



    'the user cannot close this form; closing it only hides it. the form is hidden instead of closed.
    Private Sub frmProgressBar_Closing(ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Cancels the form closing event
        e.Cancel = True
        'hide the form but not closed by user, later if closed only the variable needs to be destroyed
        Me.Hide()
    End Sub


End Class
