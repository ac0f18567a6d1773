''' <summary>
''' Edits four shared name/value pairs: on Shown the form fills from gParName and gParVal, and on OK
''' it stores each non-empty box back into gParVal and sends "name:=value" to gSEProcess before
''' closing.
''' </summary>
Public Class frmProperty

    ''' <summary>
    ''' Reads indexes 0 to 3, so both arrays need at least four entries.
    ''' </summary>
    Private Sub frmProperties_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        labProperty1.Text = gParName(0)
        tbProperty1.Text = gParVal(0)
        labProperty2.Text = gParName(1)
        tbProperty2.Text = gParVal(1)
        labProperty3.Text = gParName(2)
        tbProperty3.Text = gParVal(2)
        labProperty4.Text = gParName(3)
        tbProperty4.Text = gParVal(3)
    End Sub

    Private Sub btnPropertyOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropertyOK.Click
        ' A blank box is skipped, keeping its old value and sending nothing; typing 5 beside name
        ' "Speed" sends "Speed:=5".
        If tbProperty1.TextLength <> 0 Then
            gParVal(0) = tbProperty1.Text
            SendCommand(gParName(0) + ":=" + tbProperty1.Text, gSEProcess)
        End If
        If tbProperty2.TextLength <> 0 Then
            gParVal(1) = tbProperty2.Text
            SendCommand(gParName(1) + ":=" + tbProperty2.Text, gSEProcess)
        End If
        If tbProperty3.TextLength <> 0 Then
            gParVal(2) = tbProperty3.Text
            SendCommand(gParName(2) + ":=" + tbProperty3.Text, gSEProcess)
        End If
        If tbProperty4.TextLength <> 0 Then
            gParVal(3) = tbProperty4.Text
            SendCommand(gParName(3) + ":=" + tbProperty4.Text, gSEProcess)
        End If
        Me.Close()
    End Sub

    Private Sub btnPropertyCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPropertyCancel.Click
        ' Closes without writing gParVal or sending any command.
        Me.Close()
    End Sub
End Class
