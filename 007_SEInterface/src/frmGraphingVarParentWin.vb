''' <summary>
''' Holds the six graphing-variable plots gfrmGraphingVar(1..6) as child windows.
''' </summary>
Public Class frmGraphingVarParentWin

    ''' <summary>
    ''' Runs on Shown, not Load: each graph form that exists becomes an MDI child, and empty slots
    ''' are skipped.
    ''' </summary>
    Private Sub frmGraphingVarParentWin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        For i As Integer = 1 To 6
            If gfrmGraphingVar(i) IsNot Nothing Then
                gfrmGraphingVar(i).MdiParent = Me
                gfrmGraphingVar(i).Show()
            End If
        Next
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub frmGraphingVarParentWin_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close becomes a hide, so the window and its children are kept for reuse.
        If e.CloseReason <> CloseReason.UserClosing Then Return
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
