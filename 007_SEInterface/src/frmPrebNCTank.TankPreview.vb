' Builds a preview of a tank made of a cylindrical or spherical middle section closed by
' ellipsoidal or conical end caps. It checks the form's dimensions, then sends them to the
' external process behind gSEProcess as variable assignments and constraint definitions. The steps
' run in a fixed order: section variables and wall constraints, preb_cyl_xyz.ses, cap constraints
' and volume terms, contact angle, upper_lower_cap_xyz.ses, then ReadSESOpFiles. The built model
' is dumped to a numbered file in the work folder, and the interface choices are enabled to match
' the shape. A separate handler shows or hides the twelve rows of ring baffle inputs according to
' the entered baffle count.
Partial Public Class frmPrebNCTank
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On an input error this shows a message and stops without loading a model, but the build
    ''' state below has already been reset by then.
    ''' </summary>
    Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevew.Click
        ' Both lines give the same history dump path. This one uses forward slashes and
        ' surrounding quote characters for use inside process commands; the next keeps
        ' backslashes.
        gDMPFileName1 = Chr(34) & (bwdpath.Replace("\", "/") & "communication\history\".Replace("\", "/") & gSessionID & "_inputFile.dmp" & Chr(34))
        gDMPFileName2 = bwdpath & "communication\history\" & gSessionID & "_inputFile.dmp"
        runOptionRefresh()

        ' These resets run before validation, so a rejected input still clears this state and
        ' re-enables every interface choice. Setting built_block_count to 0 also fixes the dump
        ' written at the end as Preb_fueltank_tmp_0.dmp.
        gCSCreated = False
        cyl_tube_idx = False

        rbBubbleInterface.Enabled = True
        tbFSCentX.Enabled = True
        tbFSCentY.Enabled = True
        tbFSCentZ.Enabled = True
        rbClosedSurfCL.Enabled = True
        rbTorusInterface.Enabled = True
        rbHybridInterface.Enabled = True
        rbCLInterface.Enabled = True
        inner_cylinder_load = False
        built_block_count = 0
        vane_base_block = -1

        ' The checks run in order and only the first failure is reported. The radii must be
        ' positive and the length zero or more.
        If tbRad_a.TextLength = 0 Then
            show_message("Please enter a real number for Radius!", "Cylindrical/Spherical container")
        ElseIf tbRad_b.TextLength = 0 Then
            show_message("Please enter a real number for Radius!", "Cylindrical/Spherical container")
        ElseIf tbLength.TextLength = 0 Then
            show_message("Please enter a real number for Length!", "Cylindrical/Spherical container")
        ElseIf tbSemiMajorUp.TextLength = 0 Then
            show_message("Please enter a real number for Semimajor Axis (upper)!", "Cylindrical/Spherical container")

        ElseIf tbSemiMajorLow.TextLength = 0 Then
            show_message("Please enter a real number for Semimajor Axis (lower)!", "Cylindrical/Spherical container")
        ElseIf Not IsNumeric(tbRad_a.Text) Or Not IsNumeric(tbRad_b.Text) Or Not IsNumeric(tbLength.Text) Or Not IsNumeric(tbSemiMajorUp.Text) Or Not IsNumeric(tbSemiMajorLow.Text) Then
            show_message("Please enter real numbers for Radius, Length and Semimajor Axes!", "Cylindrical/Spherical container")
        ElseIf tbRad_a.Text <= 0 Then
            show_message("Please enter a positive real number for Semimajor axis!", "Cylindrical/Spherical container")

        ElseIf tbRad_b.Text <= 0 Then
            show_message("Please enter a positive real number for Semiminor axis!", "Cylindrical/Spherical container")

        ElseIf tbLength.Text < 0 Then
            show_message("Please enter a positive real number or zero for Length!", "Cylindrical/Spherical container")
        ElseIf Not rbCentrCyl.Checked AndAlso CDbl(tbLength.Text) > 2 * CDbl(tbRad_a.Text) Then
            show_message("The Length is greater than twice the Radius of the spherical section, input a valid value please!", "Cylindrical/Spherical container")

        Else
            If Not gComEchoed Then
                SendCommand("quiet on", gSEProcess)
            End If

            ' These fields take the text by implicit conversion. They are assigned before the dome
            ' checks, so rejected values stay in them after an early Return.
            rad_a = tbRad_a.Text
            rad_b = tbRad_b.Text
            len_cyl = tbLength.Text
            upper_cap_half_z = tbSemiMajorUp.Text
            lower_cap_half_z = tbSemiMajorLow.Text

            ' A negative cap height is a dome pointing into the tank, and its depth must fit
            ' within the section length plus the other cap. Upper -3, lower 2 and length 4 passes
            ' (3 ≤ 6); upper -3, lower -2 and length 4 fails (5 > 4).
            If upper_cap_half_z < 0 Then
                If lower_cap_half_z > 0 Then
                    If Math.Abs(upper_cap_half_z) > (lower_cap_half_z + len_cyl) Then
                        show_message("The length of the concave dome is greater than the apparent length of the container, input a valid value please!", "Cylindrical/Spherical container")
                        Return
                    End If
                ElseIf Math.Abs(upper_cap_half_z) + Math.Abs(lower_cap_half_z) > len_cyl Then
                    show_message("The length of the concave domes is greater than the apparent length of the container, input a valid value please!", "Cylindrical/Spherical container")
                    Return
                End If
            ElseIf lower_cap_half_z < 0 Then
                If Math.Abs(lower_cap_half_z) > (upper_cap_half_z + len_cyl) Then
                    show_message("The length of the concave dome is greater than the apparent length of the container, input a valid value please!", "Cylindrical/Spherical container")
                    Return
                End If
            End If
            ' Local figure: two half-ellipsoid caps of 2/3·π·r²·h each, plus a cylinder of π·r²·L.
            ' With r 1, both caps 1 and length 2 it gives 4π/3 + 2π ≈ 10.47. It reads the rad
            ' field, and the process's own vol_total is built separately below.
            vol_total = 2 / 3 * Math.PI * rad ^ 2 * (upper_cap_half_z + lower_cap_half_z) + Math.PI * rad ^ 2 * len_cyl

            ' These values are sent before the load and again after it, so the loaded model ends
            ' up with the entered values.
            If rbCentrCyl.Checked Then
                SendCommand("outer_cyl_half_x := " & tbRad_a.Text, gSEProcess)
                SendCommand("outer_cyl_half_y := " & tbRad_b.Text, gSEProcess)
            Else
                SendCommand("rad := " & tbRad_a.Text, gSEProcess)
            End If

            SendCommand("len_cyl := " & tbLength.Text, gSEProcess)
            SendCommand("upper_cap_half_z := " & tbSemiMajorUp.Text, gSEProcess)
            SendCommand("lower_cap_half_z := " & tbSemiMajorLow.Text, gSEProcess)

            SendCommand("quietload on", gSEProcess)

            ' The model is built only while load_initial is already True, and the flag is left
            ' True at the end.
            If load_initial = True Then

                frmParametersShow = False

                SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_dome_xyz/initial.fe" & Chr(34), gSEProcess)

                Total_Energy_Reset()

                If rbCentrCyl.Checked Then
                    SendCommand("outer_cyl_half_x := " & tbRad_a.Text, gSEProcess)
                    SendCommand("outer_cyl_half_y := " & tbRad_b.Text, gSEProcess)
                Else
                    ' For the spherical section both half axes get the one radius, so later
                    ' formulas using outer_cyl_half_x/y, such as free_surf_dim, see a circle.
                    SendCommand("outer_cyl_half_x := " & tbRad_a.Text, gSEProcess)
                    SendCommand("outer_cyl_half_y := " & tbRad_a.Text, gSEProcess)
                    SendCommand("rad := " & tbRad_a.Text, gSEProcess)
                End If

                SendCommand("len_cyl := " & tbLength.Text, gSEProcess)
                SendCommand("upper_cap_half_z := " & tbSemiMajorUp.Text, gSEProcess)
                SendCommand("lower_cap_half_z := " & tbSemiMajorLow.Text, gSEProcess)


                ' For an elliptic cylinder the caps meet the wall at the full half axes, so the
                ' junction radii equal them and the volume is π·a·b·L; a 2, b 1 and length 3 give
                ' 6π ≈ 18.85. cylinder_in is the one-sided form, met on or inside the wall.
                If rbCentrCyl.Checked Then
                    SendCommand("mid_sect_shape_idx := 1", gSEProcess)
                    SendCommand("rad_junc_a := outer_cyl_half_x", gSEProcess)
                    SendCommand("rad_junc_b := outer_cyl_half_y", gSEProcess)
                    SendCommand("rja := outer_cyl_half_x", gSEProcess)
                    SendCommand("rjb := outer_cyl_half_y", gSEProcess)
                    SendCommand("vol_total := pi*outer_cyl_half_x*outer_cyl_half_y*len_cyl", gSEProcess)

                    SendCommand("{define constraint cylinder_f formula sqrt(x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2) = 1;}", gSEProcess)
                    SendCommand("{define constraint cylinder formula sqrt(x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2) = 1;}", gSEProcess)
                    SendCommand("{define constraint cylinder_in nonpositive formula sqrt(x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2) = 1;}", gSEProcess)

                Else
                    SendCommand("mid_sect_shape_idx := 2", gSEProcess)
                    ' For the spherical section the caps meet the sphere at a circle of radius
                    ' sqrt(rad² - (len_cyl/2)²). For example, rad 5 and length 6 give 4. The
                    ' length must not exceed twice the radius or the root is of a negative number.
                    ' The volume is two zones of height len_cyl/2 from the equator to a junction,
                    ' pi*h/6*(3*a^2 + 3*b^2 + h^2) each: rad 1 and length 1 give about 2.880.
                    SendCommand("rad_junc_a := sqrt(rad^2-(len_cyl/2)^2);", gSEProcess)
                    SendCommand("rad_junc_b := sqrt(rad^2-(len_cyl/2)^2);", gSEProcess)
                    SendCommand("rja := sqrt(rad^2-(len_cyl/2)^2);", gSEProcess)
                    SendCommand("rjb := sqrt(rad^2-(len_cyl/2)^2);", gSEProcess)
                    SendCommand("vol_total := 2*(1/6)*pi*(len_cyl/2)*(3*rad*rad + 3*rad_junc_a*rad_junc_b + (len_cyl/2)^2);", gSEProcess)

                    ' The spherical wall constraints hold points at distance rad from the origin,
                    ' and cylinder_in keeps them on or inside that sphere.
                    SendCommand("{define constraint cylinder_f formula sqrt(x^2 + y^2 + z^2) = rad;};", gSEProcess)
                    SendCommand("{define constraint cylinder formula sqrt(x^2 + y^2 + z^2) = rad;};", gSEProcess)
                    SendCommand("{define constraint cylinder_in nonpositive formula sqrt(x^2 + y^2 + z^2) = rad;};", gSEProcess)
                    SendCommand("", gSEProcess)
                End If

                quiet_load("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_dome_xyz/preb_cyl_xyz.ses" & Chr(34), Not gComEchoed)

                ' The ellipsoidal upper cap adds a half ellipsoid of 2/3·π·a·b·h to vol_total; a =
                ' b = 1 and h 1 add about 2.094. A negative h subtracts, which matches an inward
                ' dome.
                If rbUpperEllipse.Checked Then
                    SendCommand("ellipse_up_cap_idx := 1", gSEProcess)
                    SendCommand("cone_up_cap_idx := 0", gSEProcess)
                    SendCommand("vol_total := vol_total + 2/3*pi*rad_junc_a*rad_junc_b*upper_cap_half_z", gSEProcess)
                    ' A convex dome uses the scaled ellipsoid form with its square root equal to
                    ' h. That cannot work for h ≤ 0, since a square root is never negative, so the
                    ' else branch gives the cap as an explicit height z = L/2 + h·sqrt(...).
                    If upper_cap_half_z > 0 Then
                        SendCommand("{define constraint upcap_f formula sqrt(x^2/rad_junc_a^2*upper_cap_half_z^2 + y^2/rad_junc_b^2*upper_cap_half_z^2 + (z-len_cyl/2)^2) = upper_cap_half_z;}", gSEProcess)
                        SendCommand("{define constraint upcap formula sqrt(x^2/rad_junc_a^2*upper_cap_half_z^2 + y^2/rad_junc_b^2*upper_cap_half_z^2 + (z-len_cyl/2)^2) = upper_cap_half_z;}", gSEProcess)
                        SendCommand("{define constraint upcap_in nonpositive formula sqrt(x^2/rad_junc_a^2*upper_cap_half_z^2 + y^2/rad_junc_b^2*upper_cap_half_z^2 + (z-len_cyl/2)^2) - upper_cap_half_z;}", gSEProcess)
                    Else
                        SendCommand("{define constraint upcap_f formula z = len_cyl/2 + upper_cap_half_z*sqrt(1 - x^2/rad_junc_a^2 - y^2/rad_junc_b^2);}", gSEProcess)
                        SendCommand("{define constraint upcap formula z = len_cyl/2 + upper_cap_half_z*sqrt(1 - x^2/rad_junc_a^2 - y^2/rad_junc_b^2);}", gSEProcess)
                        ' Inside the junction ellipse the value is the height above the inward
                        ' dome. Outside it the value is -(1 - x²/rja² - y²/rjb²), which is
                        ' positive there, so the nonpositive constraint is not met beyond the
                        ' junction outline.
                        SendCommand("{define constraint upcap_in nonpositive formula (1-x^2/rja^2-y^2/rjb^2) > 0 ? (z- (len_cyl/2 + upper_cap_half_z*sqrt(1-x^2/rja^2-y^2/rjb^2))) : -(1-x^2/rja^2-y^2/rjb^2);}", gSEProcess)
                    End If
                    SendCommand("", gSEProcess)
                Else
                    ' The conical upper cap has volume 1/3·π·a·b·h, and its height falls linearly
                    ' from L/2 + h on the axis to L/2 at the junction ellipse. With h 2 it is L/2
                    ' + 2 at the center and L/2 + 1 halfway out.
                    SendCommand("ellipse_up_cap_idx := 0", gSEProcess)
                    SendCommand("cone_up_cap_idx := 1", gSEProcess)
                    SendCommand("vol_total := vol_total + 1/3*pi*rad_junc_a*rad_junc_b*upper_cap_half_z;", gSEProcess)
                    SendCommand("{define constraint upcap_f formula z = len_cyl/2 + upper_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));}", gSEProcess)
                    SendCommand("{define constraint upcap formula z = len_cyl/2 + upper_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));}", gSEProcess)
                    SendCommand("{define constraint upcap_in nonpositive formula z - len_cyl/2 - upper_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));}", gSEProcess)
                    SendCommand("", gSEProcess)

                End If

                ' The lower cap mirrors the upper one about z = 0 and extends downward from -L/2,
                ' so its one-sided constraints are nonnegative instead of nonpositive.
                If rbLowerEllipse.Checked Then
                    SendCommand("ellipse_low_cap_idx := 1", gSEProcess)
                    SendCommand("cone_low_cap_idx := 0", gSEProcess)
                    SendCommand("vol_total := vol_total + 2/3*pi*rad_junc_a*rad_junc_b*lower_cap_half_z", gSEProcess)
                    If lower_cap_half_z > 0 Then
                        SendCommand("{define constraint lowcap_f formula sqrt(x^2/rad_junc_a^2*lower_cap_half_z^2 + y^2/rad_junc_b^2*lower_cap_half_z^2 + (z+len_cyl/2)^2) = lower_cap_half_z;}", gSEProcess)
                        SendCommand("{define constraint lowcap formula sqrt(x^2/rad_junc_a^2*lower_cap_half_z^2 + y^2/rad_junc_b^2*lower_cap_half_z^2 + (z+len_cyl/2)^2) = lower_cap_half_z;}", gSEProcess)
                        SendCommand("{define constraint lowcap_in nonpositive formula sqrt(x^2/rad_junc_a^2*lower_cap_half_z^2 + y^2/rad_junc_b^2*lower_cap_half_z^2 + (z+len_cyl/2)^2) - lower_cap_half_z;}", gSEProcess)
                    Else
                        SendCommand("{define constraint lowcap_f formula z = -len_cyl/2-lower_cap_half_z*sqrt(1 - x^2/rad_junc_a^2 - y^2/rad_junc_b^2);}", gSEProcess)
                        SendCommand("{define constraint lowcap formula z = -len_cyl/2-lower_cap_half_z*sqrt(1 - x^2/rad_junc_a^2 - y^2/rad_junc_b^2);}", gSEProcess)
                        ' Outside the junction ellipse the value (1 - x²/rja² - y²/rjb²) is
                        ' negative, so this nonnegative constraint is not met there.
                        SendCommand("{define constraint lowcap_in nonnegative formula (1-x^2/rja^2-y^2/rjb^2) >= 0 ? (z + len_cyl/2 + lower_cap_half_z*sqrt(1-x^2/rja^2-y^2/rjb^2)) : (1-x^2/rja^2-y^2/rjb^2);}", gSEProcess)
                    End If
                    SendCommand("", gSEProcess)
                Else
                    SendCommand("ellipse_low_cap_idx := 0", gSEProcess)
                    SendCommand("cone_low_cap_idx := 1", gSEProcess)
                    SendCommand("vol_total := vol_total + 1/3*pi*rad_junc_a*rad_junc_b*lower_cap_half_z;", gSEProcess)
                    SendCommand("{define constraint lowcap_f formula z = -len_cyl/2-lower_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));};", gSEProcess)
                    SendCommand("{define constraint lowcap formula z = -len_cyl/2-lower_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));};", gSEProcess)
                    SendCommand("{define constraint lowcap_in nonnegative formula z + len_cyl/2 + lower_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));}", gSEProcess)
                    SendCommand("", gSEProcess)
                End If

                ' The initial and current wall contact angles both start from the same entered
                ' value.
                SendCommand("contact_angle_tank_wall_ini := " & tbCATankWall.Text, gSEProcess)
                SendCommand("contact_angle_tank_wall := " & tbCATankWall.Text, gSEProcess)
                quiet_load("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_dome_xyz/upper_lower_cap_xyz.ses" & Chr(34), Not gComEchoed)

                SendCommand("set edge where fixed color -1", gSEProcess)

                SendCommand("ring_baf_idx := 0", gSEProcess)
                SendCommand("cons_adj_ringbaf_idx := 0", gSEProcess)

                ReadSESOpFiles()

                ' The free surface size starts at half the smaller half axis; a radius of 4 gives
                ' 2.
                SendCommand("free_surf_dim := (minimum(outer_cyl_half_x,outer_cyl_half_y))/2", gSEProcess)
                SendCommand("print free_surf_dim", gSEProcess)
                SendCommand("cons_adj_inner_cyl := {}", gSEProcess)

                ' With any inward dome the free surface center is recomputed. If the domes use up
                ' the whole length (L + up + low = 0), their tips meet on the axis, so the center
                ' is moved off it to x = rad_a/2. Otherwise z is set to (up - low)/2 and the size
                ' is capped at half the apparent length: up -1, low 3 and L 2 give z -2 and a cap
                ' of 2.
                If upper_cap_half_z < 0 Or lower_cap_half_z < 0 Then
                    tbFSCentX.Text = "0"
                    tbFSCentY.Text = "0"
                    tbFSCentZ.Text = "0"
                    If len_cyl + upper_cap_half_z + lower_cap_half_z = 0 Then
                        tbFSCentZ.Text = "0"
                        tbFSCentX.Text = (rad_a / 2).ToString
                    Else
                        tbFSCentZ.Text = ((upper_cap_half_z - lower_cap_half_z) / 2).ToString
                        SendCommand("free_surf_dim := minimum((minimum(outer_cyl_half_x,outer_cyl_half_y))/2, (len_cyl + upper_cap_half_z + lower_cap_half_z) / 2)", gSEProcess)
                        SendCommand("print free_surf_dim", gSEProcess)
                    End If
                End If

                ' The finished model is saved to a dump numbered by built_block_count, which is 0
                ' after the reset at the top.
                SendCommand("dump " + Chr(34) + fwdpath + "work/Preb_fueltank_tmp_" + built_block_count.ToString + ".dmp" + Chr(34), gSEProcess)
                load_initial = True
            End If

            free_surface_load = False

            rbClosedSurfCL.Enabled = False
            rbTorusInterface.Enabled = False
            rbHybridInterface.Enabled = False
            rbCLInterface.Enabled = False

            ' The CL interface is offered only for a section with length above 0 and both caps
            ' flat (height 0), or, with length 0, for two equal ellipsoidal caps. Every other
            ' shape leaves it disabled.
            If len_cyl > 0 Then
                If (upper_cap_half_z = 0 And lower_cap_half_z = 0) Then
                    rbCLInterface.Enabled = True
                End If
            ElseIf upper_cap_half_z = lower_cap_half_z Then
                If rbUpperEllipse.Checked And rbLowerEllipse.Checked = True Then
                    rbCLInterface.Enabled = True
                End If
            End If

            ' A choice made for an earlier shape is cleared, so a disabled option cannot stay
            ' selected.
            If rbCLInterface.Enabled = False Then
                rbCLInterface.Checked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows one row of inner radius and z-location inputs for each ring baffle, up to twelve rows.
    ''' </summary>
    Private Sub tbNumberRingBaf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNumberRingBaf.TextChanged
        Dim ringbaf_num As Int16
        ' Text that is not a 16-bit integer leaves the rows as they were, so an empty or
        ' half-typed entry hides nothing.
        If Not Int16.TryParse(tbNumberRingBaf.Text, ringbaf_num) Then
            Exit Sub
        End If

        ' A count of 3 shows rows 1 to 3 and hides rows 4 to 12. Any count above 12 shows all
        ' rows, and zero or a negative count hides them all.
        textbox_stats(labRingBaf_1, tbInnerRad_1, tbMultipZLoc_1, ringbaf_num, 0)
        textbox_stats(labRingBaf_2, tbInnerRad_2, tbMultipZLoc_2, ringbaf_num, 1)
        textbox_stats(labRingBaf_3, tbInnerRad_3, tbMultipZLoc_3, ringbaf_num, 2)
        textbox_stats(labRingBaf_4, tbInnerRad_4, tbMultipZLoc_4, ringbaf_num, 3)
        textbox_stats(labRingBaf_5, tbInnerRad_5, tbMultipZLoc_5, ringbaf_num, 4)
        textbox_stats(labRingBaf_6, tbInnerRad_6, tbMultipZLoc_6, ringbaf_num, 5)
        textbox_stats(labRingBaf_7, tbInnerRad_7, tbMultipZLoc_7, ringbaf_num, 6)
        textbox_stats(labRingBaf_8, tbInnerRad_8, tbMultipZLoc_8, ringbaf_num, 7)
        textbox_stats(labRingBaf_9, tbInnerRad_9, tbMultipZLoc_9, ringbaf_num, 8)
        textbox_stats(labRingBaf_10, tbInnerRad_10, tbMultipZLoc_10, ringbaf_num, 9)
        textbox_stats(labRingBaf_11, tbInnerRad_11, tbMultipZLoc_11, ringbaf_num, 10)
        textbox_stats(labRingBaf_12, tbInnerRad_12, tbMultipZLoc_12, ringbaf_num, 11)
    End Sub

    ''' <summary>
    ''' Row tb_ind is zero-based and is shown when baf_num &gt; tb_ind; the label and both boxes
    ''' always share one visibility.
    ''' </summary>
    Private Sub textbox_stats(ByVal txtlab As Label, ByVal txtbox1 As TextBox, ByVal txtbox2 As TextBox, ByVal baf_num As Integer, ByVal tb_ind As Integer)
        If baf_num > tb_ind Then
            txtlab.Visible = True
            txtbox1.Visible = True
            txtbox2.Visible = True
        Else
            txtlab.Visible = False
            txtbox1.Visible = False
            txtbox2.Visible = False
        End If
    End Sub
End Class
