' Places the form beside the gWin_OGL_width strip, one pixel up into frmSEInterface's bottom edge,
' sized to fill the remaining work area. Closing only hides it, so the instance survives to be
' shown again.
Option Explicit On
Imports System.ComponentModel
Public Class frmWhatIsNew


    Private Sub frmWhatIsNew_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetDesktopLocation(gWin_OGL_width, frmSEInterface.Height - 1)
        Me.Width = gWin_work_area_width - gWin_OGL_width
        Me.Height = gWin_work_area_height - frmSEInterface.Height + 1 - gWin_output_height
    End Sub

    Private Sub RichTextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged

    End Sub

    Private Sub frmWhatIsNew_close(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        ' Cancelling the close keeps the form and its loaded content alive, so it can be shown
        ' again.
        e.Cancel = True
        Me.Hide()

    End Sub
End Class
