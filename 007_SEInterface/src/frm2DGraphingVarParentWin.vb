''' <summary>
''' Holds the six 2D graphing-variable plots gfrm2DGraphingVar(1..6) as child windows.
''' </summary>
Public Class frm2DGraphingVarParentWin

    ''' <summary>
    ''' Runs on Shown, not Load, and shows each plot slot from 1 to 6 that isn't Nothing as a child
    ''' window.
    ''' </summary>
    Private Sub frm2DGraphingVarParentWin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        For i As Integer = 1 To 6
            If gfrm2DGraphingVar(i) IsNot Nothing Then
                gfrm2DGraphingVar(i).MdiParent = Me
                gfrm2DGraphingVar(i).Show()
            End If
        Next
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub frm2DGraphingVarParentWin_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is turned into a hide, so the window can be shown again; any other
        ' close reason lets the form close.
        If e.CloseReason <> CloseReason.UserClosing Then Return
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
