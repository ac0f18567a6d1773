' Event handlers for a plugin form that drive a host application through text commands. They save
' and restore dumps of the model, record which optional parts (a pivoting vane and an inner
' cylinder) are selected, and build a preview by assigning host variables and reading prebuilt
' session files from fwdPath. Preview and removal share numbered dump files in the work folder,
' indexed by built_block_count. A preview resets the count to 0, reloads snapshot 0 and writes
' snapshot 1, while removal steps the count down and reloads that snapshot. The two loaded flags,
' dmpName and vane_base_block are shared state that these handlers overwrite.
Option Strict On

Imports System.Math
Imports SEFITPlugInAPI


Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin

    'object to hold reference to host

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' The load is bracketed by quietload on and off. It reads the unnumbered dump that
        ' btnRingBafAdd_Click writes, not one of the numbered snapshots.
        objHost.PlugInSendCommand("quietload on ")
        objHost.PlugInSendCommand("load """ & fwdPath & "work/Preb_fueltank_tmp.dmp""")
        objHost.PlugInSendCommand("quietload off ")
    End Sub

    ''' <summary>
    ''' Only writes the unnumbered dump that btnRemove_Click later reloads; nothing is added to the
    ''' model here.
    ''' </summary>
    Private Sub btnRingBafAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRingBafAdd.Click
        objHost.PlugInSendCommand("dump """ & fwdPath & "work/Preb_fueltank_tmp.dmp""")
    End Sub


    ''' <summary>
    ''' Mirrors the checkbox into the flag. The preview handler also rewrites this flag, clearing it
    ''' first and setting it again when the box is checked.
    ''' </summary>
    Private Sub cbRectVane_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbRectVane.CheckedChanged

        If (cbRectVane.Checked = True) Then
            rect_vane_loaded = True
        Else
            rect_vane_loaded = False
        End If

    End Sub

    ''' <summary>
    ''' Same mirroring as for the vane, kept for the inner cylinder flag.
    ''' </summary>
    Private Sub cbCylinder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCylinder.CheckedChanged

        If (cbCylinder.Checked = True) Then
            inner_cylinder_loaded = True
        Else
            inner_cylinder_loaded = False
        End If

    End Sub

    Private Sub btnPivVanePrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPivVanePrev.Click

        ' Both flags are cleared before Save_Prebuilt_NCTank runs, so neither optional part counts
        ' as loaded during that call.
        rect_vane_loaded = False
        inner_cylinder_loaded = False
        Save_Prebuilt_NCTank()

        ' Resetting the count and reloading snapshot 0 makes every preview start from the same
        ' base, however many previews came before.
        built_block_count = 0
        vane_base_block = -1
        objHost.PlugInSimpleLoad("load """ & fwdPath & "work/Preb_fueltank_tmp_" & built_block_count.ToString() & ".dmp""")

        If (cbRectVane.Checked = True) Then
            ' The suffix is appended to dmpName as it stands, so each preview that reaches this
            ' line adds another "_pivVane".
            dmpName += "_pivVane"
            rect_vane_loaded = True
            ' Only empty text is rejected; whether the text is a number is not checked. On the
            ' first empty field the handler returns before any assignment or dump, so the count
            ' stays 0 and snapshot 0 stays loaded. dmpName and the flag have already changed by
            ' then.
            If (tbVaneCenterX.TextLength = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for x coordniate of Vane Rotation Center!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbVaneCenterY.TextLength = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for y coordniate of Vane Rotation Center!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbPivVaneHL1.TextLength = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for Half Length 1!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbPivVaneHL2.TextLength = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for Half Length 2!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbPivVaneHT1.TextLength = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for Half Thickness 1!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbPivVaneHT2.TextLength = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for Half Thickness 2!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbPivVaneAngle.TextLength = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for Vane Angle!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbCAVane.TextLength = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for Vane Contact Angle!", "Cylindrical/Spherical container")
                Return
            End If

            ' The host variables are assigned before the session file is read, so their values are
            ' in place when the read runs.
            objHost.PlugInSendCommand("x_pv_center := " & tbVaneCenterX.Text)
            objHost.PlugInSendCommand("y_pv_center := " & tbVaneCenterY.Text)
            objHost.PlugInSendCommand("len_1 := " & tbPivVaneHL1.Text)
            objHost.PlugInSendCommand("len_2 := " & tbPivVaneHL2.Text)
            objHost.PlugInSendCommand("epsilon_1 := " & tbPivVaneHT1.Text)
            objHost.PlugInSendCommand("epsilon_2 := " & tbPivVaneHT2.Text)
            objHost.PlugInSendCommand("piv_vane_alpha := " & tbPivVaneAngle.Text)
            ' tbCAVane is among the checked fields, so this assignment always carries a value after
            ' the operator.
            objHost.PlugInSendCommand("ca_piv_vane := " & tbCAVane.Text)

            objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_piv_vane_xyz_1.ses""")

            ' With only the vane chosen, the free-surface center fields and the other interface
            ' options are disabled and the centerline interface is forced. If the cylinder box is
            ' also checked, the block below enables them again, so the cylinder's settings win.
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

        If (cbCylinder.Checked = True) Then
            dmpName += "_cylTube"
            inner_cylinder_loaded = True

            ' Same empty-text checks as for the vane. A return here comes after the vane block has
            ' already sent its values and read its file, and the numbered dump at the end is not
            ' written.
            If (tbCircleCenterX.Text.Length() = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for x coordniate of the cylinder!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbCircleCenterY.Text.Length() = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for y coordniate of the cylinder!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbCircleCenterZ.Text.Length() = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for z coordniate of the cylinder!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbHalfLongAxis.Text.Length() = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for the half long axis/radius of the cylinder!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbHalfShortAxis.Text.Length() = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for the half short axis/radius of the cylinder!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbCylLength.Text.Length() = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for the length of the cylinder!", "Cylindrical/Spherical container")
                Return
            ElseIf (tbCAInnerCylinder.Text.Length() = 0) Then
                objHost.PlugInShowMessage("Please enter a real number for the contact angle of the cylinder!", "Cylindrical/Spherical container")
                Return
            End If

            objHost.PlugInSendCommand("x_inner_cyl_center := " & tbCircleCenterX.Text)
            objHost.PlugInSendCommand("y_inner_cyl_center := " & tbCircleCenterY.Text)
            objHost.PlugInSendCommand("z_inner_cyl_center := " & tbCircleCenterZ.Text)

            objHost.PlugInSendCommand("inner_cyl_half_x := " & tbHalfLongAxis.Text)
            objHost.PlugInSendCommand("inner_cyl_half_y := " & tbHalfShortAxis.Text)
            objHost.PlugInSendCommand("inner_cyl_length := " & tbCylLength.Text)
            objHost.PlugInSendCommand("ca_inner_cylinder := " & tbCAInnerCylinder.Text)

            objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_inner_cylinder_xyz.ses""")

            ' For example, outer half axes 1.0 and 0.8 with inner half axes 0.3 and 0.2 give
            ' free_surf_dim = (0.8 - 0.3)/2 = 0.25. That is half of the smallest outer half axis
            ' minus the largest inner one.
            objHost.PlugInSendCommand("inner_cylinder_load := 1")
            objHost.PlugInSendCommand("free_surf_dim := (minimum(outer_cyl_half_x,outer_cyl_half_y)" & " - maximum(inner_cyl_half_x,inner_cyl_half_y))/2")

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

        ' This is reached only when every check for the chosen parts passed. The count goes from 0
        ' to 1 and snapshot 1 is written. With neither box checked, snapshot 1 holds the base
        ' state as reloaded.
        built_block_count += 1
        objHost.PlugInSendCommand("dump """ & fwdPath & "work/Preb_fueltank_tmp_" & built_block_count.ToString() & ".dmp""")

    End Sub

    ''' <summary>
    ''' Steps back one numbered snapshot; after a preview this goes from 1 to 0 and reloads the base
    ''' state. Nothing happens when the count is already zero, so the file name never carries a
    ''' negative number.
    ''' </summary>
    Private Sub btnPivVaneRem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPivVaneRem.Click

        If (built_block_count <= 0) Then
            Return
        End If
        built_block_count -= 1
        ' Removal resets vane_base_block to -1, the same value the preview handler sets.
        vane_base_block = -1
        objHost.PlugInSimpleLoad("load """ & fwdPath & "work/Preb_fueltank_tmp_" & built_block_count.ToString() & ".dmp""")

    End Sub

    ''' <summary>
    ''' Maps a zero-based count to one of sixteen angle text boxes through count + 1. For example,
    ''' count 2 gives Case 3 and reads tbVaneAng_03. There is no Case Else, so a count outside 0 to
    ''' 15 leaves ang as the caller passed it.
    ''' </summary>
    Private Sub get_vane_angle(ByVal count As Integer, ByRef ang As String)
        Select Case count + 1
            Case 1
                ang = tbVaneAng_01.Text
            Case 2
                ang = tbVaneAng_02.Text
            Case 3
                ang = tbVaneAng_03.Text
            Case 4
                ang = tbVaneAng_04.Text
            Case 5
                ang = tbVaneAng_05.Text
            Case 6
                ang = tbVaneAng_06.Text
            Case 7
                ang = tbVaneAng_07.Text
            Case 8
                ang = tbVaneAng_08.Text
            Case 9
                ang = tbVaneAng_09.Text
            Case 10
                ang = tbVaneAng_10.Text
            Case 11
                ang = tbVaneAng_11.Text
            Case 12
                ang = tbVaneAng_12.Text
            Case 13
                ang = tbVaneAng_13.Text
            Case 14
                ang = tbVaneAng_14.Text
            Case 15
                ang = tbVaneAng_15.Text
            Case 16
                ang = tbVaneAng_16.Text
        End Select
    End Sub


End Class
