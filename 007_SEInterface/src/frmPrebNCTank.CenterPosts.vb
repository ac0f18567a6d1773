' Drives an external process through text commands to build, save and step back through parts of a
' tank model. A preview reloads the base snapshot Preb_fueltank_tmp_0.dmp. It then sends the
' values typed for a vane and/or an inner cylinder as variable assignments, runs the matching
' prebuilt scripts, and dumps the result to the next numbered snapshot. Remove lowers
' built_block_count and reloads the earlier snapshot, so the count and the numbered files under
' fwdpath work folder must stay in step. A separate unnumbered Preb_fueltank_tmp.dmp is written by
' btnRingBafAdd and reloaded by btnRemove, while get_vane_angle maps an index to one of sixteen
' angle text boxes.
Partial Public Class frmPrebNCTank
    Inherits System.Windows.Forms.Form

#Region "Functions to remove or preview preb_fueltank_tmp."

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Quiet loading is turned on just for this one load and turned off again right after it.
        SendCommand("quietload on ", gSEProcess)
        SendCommand("load """ & fwdpath & "work/Preb_fueltank_tmp.dmp""", gSEProcess)
        SendCommand("quietload off ", gSEProcess)
    End Sub

    Private Sub btnRingBafAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRingBafAdd.Click
        ' Saves the current model to the unnumbered snapshot that btnRemove reloads; a later click
        ' overwrites it.
        SendCommand("dump """ & fwdpath & "work/Preb_fueltank_tmp.dmp""", gSEProcess)
    End Sub

    Private Sub btnPivVanePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPivVanePrev.Click
        ' Every preview starts over: the flags and the count are reset and snapshot 0 is reloaded
        ' whatever the count was, so repeated previews replace their parts rather than stacking
        ' them.
        rect_vane_loaded = False
        inner_cylinder_loaded = False
        built_block_count = 0
        vane_base_block = -1
        quiet_load("load """ & fwdpath & "work/Preb_fueltank_tmp_" & built_block_count.ToString() & ".dmp""", Not gComEchoed)
        If cbRectVane.Checked Then
            rect_vane_loaded = True
            ' Each field is only checked for being empty; the text is not parsed, so whatever is
            ' typed is sent unchanged in the assignments below. The first empty field shows a
            ' message and ends the click, which also skips the dump at the end, so
            ' built_block_count stays 0.
            If tbVaneCenterX.TextLength = 0 Then
                show_message("Please enter a real number for x coordniate of Vane Rotation Center!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbVaneCenterY.TextLength = 0 Then
                show_message("Please enter a real number for y coordniate of Vane Rotation Center!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbPivVaneHL1.TextLength = 0 Then
                show_message("Please enter a real number for Half Length 1!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbPivVaneHL2.TextLength = 0 Then
                show_message("Please enter a real number for Half Length 2!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbPivVaneHT1.TextLength = 0 Then
                show_message("Please enter a real number for Half Thickness 1!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbPivVaneHT2.TextLength = 0 Then
                show_message("Please enter a real number for Half Thickness 2!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbPivVaneAngle.TextLength = 0 Then
                show_message("Please enter a real number for Vane Angle!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbCAVane.TextLength = 0 Then
                show_message("Please enter a real number for Vane Contact Angle!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            ' The assignments go out before the prebuilt script is read, so they are already set
            ' in the external process when it runs.
            SendCommand("x_pv_center := " & tbVaneCenterX.Text, gSEProcess)
            SendCommand("y_pv_center := " & tbVaneCenterY.Text, gSEProcess)
            SendCommand("len_1 := " & tbPivVaneHL1.Text, gSEProcess)
            SendCommand("len_2 := " & tbPivVaneHL2.Text, gSEProcess)
            SendCommand("epsilon_1 := " & tbPivVaneHT1.Text, gSEProcess)
            SendCommand("epsilon_2 := " & tbPivVaneHT2.Text, gSEProcess)
            SendCommand("piv_vane_alpha := " & tbPivVaneAngle.Text, gSEProcess)
            SendCommand("ca_piv_vane := " & tbCAVane.Text, gSEProcess)
            ProcessCommand("read """ & fwdpath & "prebuilt/cyl_section_ellip_dome_xyz/preb_piv_vane_xyz_1.ses""")
            ' With the vane added, the free surface center fields and the closed-surface interface
            ' choices are disabled and the contact-line interface is selected.
            labCloseInterfaceCenter.Enabled = False
            labXCenter.Enabled = False
            labYCenter.Enabled = False
            labZCenter.Enabled = False
            tbFSCentX.Enabled = False
            tbFSCentY.Enabled = False
            tbFSCentZ.Enabled = False
            rbBubbleInterface.Enabled = False
            rbClosedSurfCL.Enabled = False
            rbTorusInterface.Enabled = False
            rbHybridInterface.Enabled = False
            rbCLInterface.Checked = True
        End If
        ' This block runs after the vane block, so when both boxes are checked its re-enabling of
        ' the interface controls is what remains.
        If cbCylinder.Checked Then
            inner_cylinder_loaded = True
            ' Same rule as for the vane: only emptiness is checked, and any empty field ends the
            ' click before the dump.
            If tbCircleCenterX.Text.Length = 0 Then
                show_message("Please enter a real number for x coordniate of the cylinder!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbCircleCenterY.Text.Length = 0 Then
                show_message("Please enter a real number for y coordniate of the cylinder!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbCircleCenterZ.Text.Length = 0 Then
                show_message("Please enter a real number for z coordniate of the cylinder!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbHalfLongAxis.Text.Length = 0 Then
                show_message("Please enter a real number for the half long axis/radius of the cylinder!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbHalfShortAxis.Text.Length = 0 Then
                show_message("Please enter a real number for the half short axis/radius of the cylinder!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbCylLength.Text.Length = 0 Then
                show_message("Please enter a real number for the length of the cylinder!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            If tbCAInnerCylinder.Text.Length = 0 Then
                show_message("Please enter a real number for the contact angle of the cylinder!", "Cylindrical/Spherical container")
                Exit Sub
            End If
            SendCommand("x_inner_cyl_center := " & tbCircleCenterX.Text, gSEProcess)
            SendCommand("y_inner_cyl_center := " & tbCircleCenterY.Text, gSEProcess)
            SendCommand("z_inner_cyl_center := " & tbCircleCenterZ.Text, gSEProcess)
            SendCommand("inner_cyl_half_x := " & tbHalfLongAxis.Text, gSEProcess)
            SendCommand("inner_cyl_half_y := " & tbHalfShortAxis.Text, gSEProcess)
            SendCommand("inner_cyl_length := " & tbCylLength.Text, gSEProcess)
            SendCommand("ca_inner_cylinder := " & tbCAInnerCylinder.Text, gSEProcess)
            ' The xyz file goes through ProcessCommand, while the script file is sent straight to
            ' the process with SendCommand.
            ProcessCommand("read """ & fwdpath & "prebuilt/cyl_section_ellip_dome_xyz/preb_inner_cylinder_xyz.ses""")
            SendCommand("read """ & fwdpath & "prebuilt/cyl_section_ellip_dome_xyz/preb_inner_cylinder_script.ses""", gSEProcess)
            inner_cylinder_load = True
            ' The local flag and the variable in the external process are both set, so each side
            ' knows an inner cylinder was loaded.
            SendCommand("inner_cylinder_load := 1", gSEProcess)
            ' free_surf_dim is half the gap between the smaller outer half axis and the larger
            ' inner one; for example, outer 10 and 8 with inner 3 and 2 gives (8 - 3)/2 = 2.5.
            SendCommand("free_surf_dim := (minimum(outer_cyl_half_x,outer_cyl_half_y) - maximum(inner_cyl_half_x,inner_cyl_half_y))/2", gSEProcess)
            labCloseInterfaceCenter.Enabled = True
            labXCenter.Enabled = True
            labYCenter.Enabled = True
            labZCenter.Enabled = True
            tbFSCentX.Enabled = True
            tbFSCentY.Enabled = True
            tbFSCentZ.Enabled = True
            rbBubbleInterface.Enabled = True
            rbClosedSurfCL.Enabled = True
            rbTorusInterface.Enabled = True
            rbHybridInterface.Enabled = True
            rbCLInterface.Checked = True
        End If
        ' After a full preview the count is 1 and the model is dumped to snapshot 1, leaving
        ' snapshot 0 for Remove to step back to.
        built_block_count = built_block_count + 1
        SendCommand("dump """ & fwdpath & "work/Preb_fueltank_tmp_" & built_block_count.ToString() & ".dmp""", gSEProcess)
    End Sub

    Private Sub btnPivVaneRem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPivVaneRem.Click
        ' As in btnRemove, quiet loading only brackets the single load below.
        SendCommand("quietload on ", gSEProcess)
        ' The count goes down by one, but never below 0, before the load, so this steps back one
        ' snapshot. For example, after a preview the count is 1, and this click loads Preb_fueltank_tmp_0.dmp.
        If built_block_count > 0 Then built_block_count = built_block_count - 1
        ' Like a preview, stepping back resets vane_base_block to -1.
        vane_base_block = -1
        SendCommand("load """ & fwdpath & "work/Preb_fueltank_tmp_" & built_block_count.ToString() & ".dmp""", gSEProcess)
        SendCommand("quietload off ", gSEProcess)
    End Sub

    ''' <summary>
    ''' Index 0 to 15 picks tbVaneAng_01 to tbVaneAng_16 and copies its text into ang; for example,
    ''' count 3 returns the text of tbVaneAng_04.
    ''' </summary>
    Private Sub get_vane_angle(ByVal count As Integer, ByRef ang As String)
        Select Case count
            Case 0
                ang = tbVaneAng_01.Text
            Case 1
                ang = tbVaneAng_02.Text
            Case 2
                ang = tbVaneAng_03.Text
            Case 3
                ang = tbVaneAng_04.Text
            Case 4
                ang = tbVaneAng_05.Text
            Case 5
                ang = tbVaneAng_06.Text
            Case 6
                ang = tbVaneAng_07.Text
            Case 7
                ang = tbVaneAng_08.Text
            Case 8
                ang = tbVaneAng_09.Text
            Case 9
                ang = tbVaneAng_10.Text
            Case 10
                ang = tbVaneAng_11.Text
            Case 11
                ang = tbVaneAng_12.Text
            Case 12
                ang = tbVaneAng_13.Text
            Case 13
                ang = tbVaneAng_14.Text
            Case 14
                ang = tbVaneAng_15.Text
            Case 15
                ang = tbVaneAng_16.Text
            ' Any other count lands here and does nothing, and because ang is ByRef it keeps
            ' whatever value the caller passed in.
            Case Else
        End Select
    End Sub

#End Region

End Class
