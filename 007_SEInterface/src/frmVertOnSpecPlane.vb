''' <summary>
''' Sends the plane coefficients a, b, c and d from the four text boxes to the SE process. It then
''' appends the id and coordinates of each non-fixed vertex within the shortest non-fixed edge
''' length of that plane to gVOSPFilename, and hides the form.
''' </summary>
Public Class frmVertOnSpecPlane

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        SendCommand("peq_a := " + tbA.Text, gSEProcess)
        SendCommand("peq_b := " + tbB.Text, gSEProcess)
        SendCommand("peq_c := " + tbC.Text, gSEProcess)
        SendCommand("peq_d := " + tbD.Text, gSEProcess)
        ' Dividing by this length gives the true distance; for a=0, b=0, c=2, d=-2 and a vertex at
        ' z=1.5, the distance is |3-2|/2 = 0.5.
        SendCommand("peq_pv_l := sqrt(peq_a^2 + peq_b^2 + peq_c^2)", gSEProcess)

        SendCommand("M 2", gSEProcess)
        SendCommand("{foreach vertex vv where not fixed and abs(peq_a*vv.x + peq_b*vv.y + peq_c*vv.z + peq_d)/peq_pv_l < min(edge where not fixed, length) do {printf ""%d\t %11.8f\t %11.8f\t %11.8f\n"", vv.id, vv.x, vv.y, vv.z} } >> """ + gVOSPFilename + """", gSEProcess)
        SendCommand("M 1", gSEProcess)
        gfrmVertOnSpecPlane.Hide()
    End Sub
End Class
