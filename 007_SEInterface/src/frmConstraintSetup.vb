' Dialog that hides instead of closing. Its buttons hand work to routines held elsewhere: one
' sends a printf command naming levolver_get_facet through SendCommand to gSEProcess, and another
' passes the fill ratio text to free_surface_creation.
Imports System.ComponentModel
Public Class frmConstraintSetup

    Dim constraint_id As Integer = 1

    Dim FILE_NAME As String

    Private Sub frmConstraintSetup_load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub frmPrebClosedTanks_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling and hiding keeps this instance reusable, so both the window close and the OK
        ' button only hide it.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub frmConstraintSetup_closing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Hide()
    End Sub

    Private Sub btnConstraintPick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConstraintPick.Click
        SendCommand("printf ""levolver_get_facet\n""", gSEProcess)
    End Sub

    Private Sub btnConstraintPick_enable(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub btnGetWallNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub btnCreateFreeSurface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateFreeSurface.Click

        ' The fill ratio goes through as the raw textbox string, with no parsing or range check
        ' here.
        free_surface_creation(tbFillRatio.Text)

    End Sub

End Class
