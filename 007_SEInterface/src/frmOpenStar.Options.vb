' Shows or hides the central-cylinder option and its radius and height fields, then re-lays out
' the vane and physical-property fields beneath them. The combo box handler only sets the
' checkbox's visibility and then calls the checkbox handler directly, so both controls lead to the
' same layout routine. The expanded layout needs index 0 and a checked box together. Hiding the
' checkbox does not uncheck it, so returning to index 0 brings back the expanded layout if the box
' was left checked. Beside the coordinates, each text box sits 3 pixels above its label's y in the
' expanded layout and 2 pixels above it in the compact one.
Partial Public Class frmOpenStar
    Inherits System.Windows.Forms.Form

    Private Sub ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox.SelectedIndexChanged
        If (ComboBox.SelectedIndex = 0) Then
            cbCentralCylinder.Visible = True
            ' Changing Visible does not raise CheckedChanged, so the handler is called by hand;
            ' without this call the layout would not follow the new selection.
            cbCentralCylinder_CheckedChanged(sender, e)
        Else
            cbCentralCylinder.Visible = False
            ' With any other index the test in the checkbox handler fails, so the compact layout
            ' is used even while the box is still checked.
            cbCentralCylinder_CheckedChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Each branch places every field below the cylinder fields at fixed coordinates, so a field
    ''' added or moved there needs a position in both branches. Checked with index 0 shifts the rows down to make
    ''' room for the radius and height fields: the vane count label goes from y 112 to 164, a gap of
    ''' 52, or two rows of 26.
    ''' </summary>
    Private Sub cbCentralCylinder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCentralCylinder.CheckedChanged
        ' Both conditions must hold, so a hidden but still checked box gives the compact layout.
        If (cbCentralCylinder.Checked AndAlso ComboBox.SelectedIndex = 0) Then
            labCylinderRadius.Visible = True
            tbCylinderRadius.Visible = True
            labCylinderHeight.Visible = True
            tbCylinderHeight.Visible = True
            labVaneCount.Location = New System.Drawing.Point(155, 164)
            tbVaneCount.Location = New System.Drawing.Point(233, 161)
            labVaneLength.Location = New System.Drawing.Point(151, 189)
            tbVaneLength.Location = New System.Drawing.Point(233, 186)
            labVaneWidth.Location = New System.Drawing.Point(154, 215)
            tbVaneWidth.Location = New System.Drawing.Point(233, 212)
            labVaneThickness.Location = New System.Drawing.Point(133, 241)
            tbVaneThickness.Location = New System.Drawing.Point(233, 238)
            labDisplacement.Location = New System.Drawing.Point(140, 267)
            tbDisplacement.Location = New System.Drawing.Point(233, 264)
            labContactAngle.Location = New System.Drawing.Point(135, 293)
            tbContactAngle.Location = New System.Drawing.Point(233, 290)
            labBond.Location = New System.Drawing.Point(160, 319)
            tbBond.Location = New System.Drawing.Point(233, 316)
            labPhiG.Location = New System.Drawing.Point(189, 345)
            tbPhiG.Location = New System.Drawing.Point(233, 342)
            labVolume.Location = New System.Drawing.Point(179, 371)
            tbVolume.Location = New System.Drawing.Point(233, 368)
            ' This label is paired with tbx2py2Limit on the last row, and both move by 51 pixels
            ' (397 against 346), not 52, because the first gap in this branch is 25 (164 to 189)
            ' instead of 26.
            labCharLength.Location = New System.Drawing.Point(93, 397)
            tbx2py2Limit.Location = New System.Drawing.Point(233, 394)
        Else
            ' Hiding the cylinder fields leaves their text in place, so earlier values come back
            ' when they are shown again.
            labCylinderRadius.Visible = False
            tbCylinderRadius.Visible = False
            labCylinderHeight.Visible = False
            tbCylinderHeight.Visible = False
            labVaneCount.Location = New System.Drawing.Point(155, 112)
            tbVaneCount.Location = New System.Drawing.Point(233, 110)
            labVaneLength.Location = New System.Drawing.Point(151, 138)
            tbVaneLength.Location = New System.Drawing.Point(233, 136)
            labVaneWidth.Location = New System.Drawing.Point(154, 164)
            tbVaneWidth.Location = New System.Drawing.Point(233, 162)
            labVaneThickness.Location = New System.Drawing.Point(133, 190)
            tbVaneThickness.Location = New System.Drawing.Point(233, 188)
            labDisplacement.Location = New System.Drawing.Point(140, 216)
            tbDisplacement.Location = New System.Drawing.Point(233, 214)
            labContactAngle.Location = New System.Drawing.Point(135, 242)
            tbContactAngle.Location = New System.Drawing.Point(233, 240)
            labBond.Location = New System.Drawing.Point(160, 268)
            tbBond.Location = New System.Drawing.Point(233, 266)
            labPhiG.Location = New System.Drawing.Point(189, 294)
            tbPhiG.Location = New System.Drawing.Point(233, 292)
            labVolume.Location = New System.Drawing.Point(179, 320)
            tbVolume.Location = New System.Drawing.Point(233, 318)
            labCharLength.Location = New System.Drawing.Point(93, 346)
            tbx2py2Limit.Location = New System.Drawing.Point(233, 344)
        End If
    End Sub

End Class
