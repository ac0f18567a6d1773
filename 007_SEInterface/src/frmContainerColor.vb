' Turns radio-button choices into text commands sent through SendCommand to the process held in
' gSEProcess: the tank wall opening mode, how hidden non-fixed edges and facets are colored, and
' whether the ringbaf is shown. Each handler sends only when its button becomes checked. Closing
' the form only hides it.
Imports System.ComponentModel
Public Class frmContainerColor

        Private Sub rbHalfOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHalfOpen.CheckedChanged
            ' CheckedChanged also fires when a button becomes unchecked, so this test makes a
            ' switch send only the newly chosen command.
            If rbHalfOpen.Checked Then SendCommand("tank_half_open_wall", gSEProcess)
        End Sub

        Private Sub rbFullOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFullOpen.CheckedChanged
            If rbFullOpen.Checked Then SendCommand("tank_full_open_wall", gSEProcess)
        End Sub

        Private Sub frmContainerColor_Close(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
            ' Cancelling the close and hiding keeps this instance and its selections, so reopening
            ' shows the last choices.
            e.Cancel = True
            Me.Hide()
        End Sub

        Private Sub rbCLShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCLShow.CheckedChanged
            If rbCLShow.Checked Then
                ' Affects only non-fixed elements whose hide flag equals 1, setting their color to
                ' -1; edges are sent before facets.
                SendCommand("foreach edge ee where not fixed and ehide ==1 do {set ee color -1}", gSEProcess)
                SendCommand("foreach facet ff where not fixed and fhide == 1 do {set ff color -1}", gSEProcess)
            End If
        End Sub

        Private Sub rbCLNoShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCLNoShow.CheckedChanged
            If rbCLNoShow.Checked Then
                ' Undoes rbCLShow by copying each element's __e_color_index or __f_color_index
                ' attribute back into its color, so those attributes must already hold the wanted
                ' colors.
                SendCommand("foreach edge ee where not fixed and ehide ==1 do {set ee color ee.__e_color_index}", gSEProcess)
                SendCommand("foreach facet ff where not fixed and fhide == 1 do {set ff color ff.__f_color_index}", gSEProcess)

            End If
        End Sub

        Private Sub rbRingBafShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRingBafShow.CheckedChanged
            If rbRingBafShow.Checked = True Then SendCommand("show_ringbaf", gSEProcess) 'call the show ringbaf command

        End Sub

        Private Sub rbRingBafHide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbRingBafHide.CheckedChanged
            If rbRingBafHide.Checked = True Then SendCommand("hide_ringbaf", gSEProcess) 'call the hide ringbaf command

        End Sub
    End Class
