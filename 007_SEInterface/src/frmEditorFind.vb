Imports System.ComponentModel

Public Class frmEditorFind
    ''' <summary>
    ''' Cancelling the close keeps this instance alive, so it can be shown again.
    ''' </summary>
    Private Sub frmEditorFind_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
