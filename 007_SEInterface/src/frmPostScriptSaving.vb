' Collects PostScript export options from checkboxes and sends them as commands to gSEProcess. It
' then hides itself, asks for a target file and sends the postscript command with that path.
' Closing only hides the form, so the checkbox states stay for the next time it is shown.
Imports System.ComponentModel

Public Class frmPostScriptSaving

    Private Sub frmPostScriptSaving_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub frmPostScriptSaving_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close keeps the form instance alive for reuse.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If (cbShowGrid.Checked) Then
            ' The flag commands are sent before the file dialog, so they take effect even if the
            ' save is later cancelled.
            SendCommand("gridflag on", gSEProcess)
        Else
            SendCommand("gridflag off", gSEProcess)
        End If

        If (cbDoColor.Checked) Then
            SendCommand("ps_colorflag on", gSEProcess)
        Else
            SendCommand("ps_colorflag off", gSEProcess)
        End If

        If (cbDoLabel.Checked) Then
            SendCommand("labelflag on", gSEProcess)
        Else
            SendCommand("labelflag off", gSEProcess)
        End If

        ' These two flags are always turned off and have no checkbox.
        SendCommand("crossingflag off", gSEProcess)
        SendCommand("full_bounding_box off", gSEProcess)

        Me.Hide()

        Dim value As DialogResult = dlgSaveFileEPS.ShowDialog()
        If value <> DialogResult.Cancel Then

            Dim filename As String = dlgSaveFileEPS.FileName
            ' For example, C:\out\a.eps becomes C:/out/a.eps, and the command becomes postscript
            ' "C:/out/a.eps".
            filename = filename.Replace("\", "/")
            Dim myText As String = "postscript """ & filename & """"

            SendCommand(myText, gSEProcess)
        End If
    End Sub
End Class
