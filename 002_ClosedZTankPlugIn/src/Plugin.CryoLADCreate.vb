' Builds a vaned insert for the tank from the form's text boxes and radio buttons, and loads it
' into the running SE-FIT session. After validating the input, the click handler writes four text
' files in order. The first is a macro file of parameters plus per-vane coordinate and lower-cap
' energy expressions. The second is a constraint file of wall, face, bracket and height-zone
' constraints. The last two are a free-surface file and a script file, each filled by one of four
' helpers chosen by whether adjacent vanes meet and whether they have thickness. Vane k lies at
' angle (k-1)·2π/n from +x, and vanes on a coordinate axis get separate formulas because the
' general ones divide by a sine, cosine or tangent that vanishes there. Finally the block-0 dump
' is merged with the macro file and loaded, the constraint file is read, and the result is dumped
' as block 1.
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin


    ''' <summary>
    ''' Each geometric input is used twice. The VB-parsed number drives the loop bounds and the
    ''' connected/separated decision, while the raw textbox text is copied into the macro file for
    ''' SE-FIT to evaluate itself.
    ''' </summary>
    Private Sub btnCryoLADCreate_Click(sender As System.Object, e As System.EventArgs) Handles btnCryoLADCreate.Click
        Dim excFound As Boolean = False
        ' sponge2_sanity_check reports a problem through excFound. When it is set, the handler
        ' returns before Save_Prebuilt_NCTank runs and before any file is created.
        sponge2_sanity_check(excFound)
        If excFound Then
            Exit Sub
        End If


        Dim vane_ct As Integer, cntr As Integer
        Dim beta As Double, vane_thickness_o_2 As Double, displacement As Double
        Dim short_radius As Double

        ' The count is parsed as Int16; sponge2_sanity_check has already rejected text that does
        ' not parse.
        vane_ct = Convert.ToInt16(tbVaneCount.Text)
        ' sponge_2_loaded is raised here, before any output file is opened, so it is already True
        ' if a later write throws.
        Save_Prebuilt_NCTank()
        sponge_2_loaded = True

        ' Angular pitch between neighbouring vanes. With 4 vanes beta is pi/2, and vanes 1 to 4
        ' point along +x, +y, -x and -y.
        beta = 2.0 * Math.PI / vane_ct
        vane_thickness_o_2 = CDbl(tbVaneThickness.Text) / 2.0
        displacement = CDbl(tbDisplacement.Text)
        ' Distance along a vane's axis at which its side face meets the facing side of the next
        ' vane. Example: 4 vanes with thickness 0.2 gives (1 + 0)*0.1/1 = 0.1, the same point
        ' found by intersecting y = 0.1 with x = 0.1. With 6 vanes the factor is 1.5/0.866, about
        ' 1.73 times the half thickness. Zero thickness always gives 0.
        short_radius = (1.0 + Math.Cos(beta)) * vane_thickness_o_2 / Math.Sin(beta)
        Dim vane_width As Double = CDbl(tbVaneWidth.Text)
        Dim vane_length As Double = CDbl(tbVaneLength.Text)

        Dim store_str As String, output_file_l As String
        Dim vane_type_identifier As Integer

        'First take care of the mac file
        Using file_mac As System.IO.StreamWriter = System.IO.File.CreateText(file_name_macro_tank)
            ' The macro file has to be closed by the end of this Using block, because file_merger
            ' reads it near the end of the handler.
            file_mac.WriteLine("// SE-FIT generated declarations for the sponge2 app.")
            file_mac.WriteLine("// macros for the vanes when the upper profile of the vanes is curved")
            file_mac.WriteLine("")
            ' These values are copied verbatim from the textboxes, so SE-FIT parses them itself;
            ' the VB-parsed copies only feed the topology decision below.
            file_mac.WriteLine("parameter vane_ct = " + tbVaneCount.Text)
            file_mac.WriteLine("#define beta (2*pi/vane_ct)")
            file_mac.WriteLine("parameter vane_l = " + tbVaneLength.Text)
            file_mac.WriteLine("parameter vane_w = " + tbVaneWidth.Text)
            file_mac.WriteLine("parameter vane_t = " + tbVaneThickness.Text)
            file_mac.WriteLine("parameter disp = " + tbDisplacement.Text)
            file_mac.WriteLine("parameter ca_sponge2 = " + tbCAVaneWall.Text)
            ' wall_t is minus the cosine of the vane-wall contact angle given in degrees. For
            ' example, 90 degrees gives 0 and 0 degrees gives -1.
            file_mac.WriteLine("#define wall_t (-cos(ca_sponge2*pi/180))")
            file_mac.WriteLine("")
            ' One block of macros is written per vane. The generated text multiplies beta by (cntr
            ' - 1), so vane 1 lies on the +x axis.
            For cntr = 1 To vane_ct
                file_mac.WriteLine("// vane_" + cntr.ToString)
                ' x_m and y_m form the centre of the vane's outer end, at radius disp + vane_w
                ' along its axis. The flat end-face constraints below are built through this
                ' point.
                file_mac.WriteLine("#define x_m_" + cntr.ToString + " ((disp + vane_w)*cos(" + (cntr - 1).ToString + "*beta))")
                file_mac.WriteLine("#define y_m_" + cntr.ToString + " ((disp + vane_w)*sin(" + (cntr - 1).ToString + "*beta))")
                ' These are the x coordinates of the vane's four corners. v_1 (inner end) and v_2
                ' (outer end) are offset vane_t/2 to the side rotated -90 degrees from the axis;
                ' v_3 (outer) and v_4 (inner) are on the +90 degree side. Taken in order 1-2-3-4
                ' they walk the outline of the vane's cross-section.
                file_mac.WriteLine("#define vane_" + cntr.ToString + "_v_1_x (disp*cos((" + cntr.ToString + " - 1)*beta) + vane_t/2*sin((" + cntr.ToString + " - 1)*beta))")
                file_mac.WriteLine("#define vane_" + cntr.ToString + "_v_2_x ((disp + vane_w)*cos((" + cntr.ToString + " - 1)*beta) + vane_t/2*sin((" + cntr.ToString + " - 1)*beta))")
                file_mac.WriteLine("#define vane_" + cntr.ToString + "_v_3_x ((disp + vane_w)*cos((" + cntr.ToString + " - 1)*beta) - vane_t/2*sin((" + cntr.ToString + " - 1)*beta))")
                file_mac.WriteLine("#define vane_" + cntr.ToString + "_v_4_x (disp*cos((" + cntr.ToString + " - 1)*beta) - vane_t/2*sin((" + cntr.ToString + " - 1)*beta))")
                ' The transformed per-vane lower-cap expressions are referenced only by the
                ' curved-top end faces, so they are generated only in that mode.
                If rbVaneTopCurved.Checked Then
                    ' v_4_y is the y coordinate of the inner +90 degree corner. The general
                    ' transform below measures heights from it.
                    file_mac.WriteLine("#define vane_" + cntr.ToString + "_v_4_y (disp*sin(" + (cntr - 1).ToString + "*beta) + vane_t/2*cos(" + (cntr - 1).ToString + "*beta))")
                    ' The quotient equals the vane angle divided by pi, so 0 and 1 select vanes
                    ' along +x and -x. Both operands are exact whole numbers held as doubles, and
                    ' division rounds correctly, so a true ratio of 0, 0.5, 1 or 1.5 compares
                    ' exactly. These vanes are split off because the general transform divides by
                    ' tan(angle), which is 0 here.
                    If ((cntr - 1) * 2.0 / vane_ct = 0.0 OrElse (cntr - 1) * 2.0 / vane_ct = 1.0) Then
                        'vane is parallel to the x-axis implement 3-up based macros
                        file_mac.WriteLine("// The vane is parallel to the x-axis")
                        ' For a vane on the x axis, the transform takes x from the v_3 corner and
                        ' keeps y unchanged.
                        file_mac.WriteLine("#define x_new_" + cntr.ToString + " (vane_" + cntr.ToString + "_v_3_x)")
                        file_mac.WriteLine("#define y_new_" + cntr.ToString + " (y)")
                        ' The expressions from here to low_cap_egy_v are repeated word for word in
                        ' the general branch; only the x_new and y_new definitions differ, so an
                        ' edit to one copy must be made in the other. The names rja, rjb, lcc,
                        ' lczc, com_1 and com_2 are never written to this macro file, so they must
                        ' already exist in the session when these macros are evaluated.
                        file_mac.WriteLine("#define com_1_v" + cntr.ToString + "  (sqrt(1 - x_new_" + cntr.ToString + "^2/rja^2 - y_new_" + cntr.ToString + "^2/rjb^2))")
                        file_mac.WriteLine("#define com_2_v" + cntr.ToString + " (1 - y_new_" + cntr.ToString + "^2/rjb^2)")
                        file_mac.WriteLine("#define low_cap_z_v" + cntr.ToString + " (lczc - lcc*com_1_v" + cntr.ToString + ")")
                        file_mac.WriteLine("#define low_cap_cont_v" + cntr.ToString + " -(lczc*x_new_" + cntr.ToString + " - 1/2*lcc*(x_new_" + cntr.ToString + "*com_1_v" + cntr.ToString + " + rja*com_2*atan(x_new_" + cntr.ToString + "/rja/com_1_v" + cntr.ToString + ")))")
                        ' the energy part comes here
                        file_mac.WriteLine("#define low_cap_ew_1_v" + cntr.ToString + " (rja*sqrt(-rja^2*rjb^4*x_new_" + cntr.ToString + "^2 + rjb^4*lcc^2*x_new_" + cntr.ToString + "^2 + rja^4*(rjb^4 - rjb^2*y_new_" + cntr.ToString + "^2 + lcc^2*y_new_" + cntr.ToString + "^2)))")
                        file_mac.WriteLine("#define low_cap_ew_2_v" + cntr.ToString + " (rjb*sqrt((-rja^2*rjb^6*x_new_" + cntr.ToString + "^2 + rjb^6*lcc^2*x_new_" + cntr.ToString + "^2 + rja^4*(rjb^6-rjb^4*y_new_" + cntr.ToString + "^2 + rjb^2*lcc^2*y_new_" + cntr.ToString + "^2))/(rjb^4 - rjb^2*y_new_" + cntr.ToString + "^2 + lcc^2*y_new_" + cntr.ToString + "^2)))")
                        file_mac.WriteLine("#define low_cap_ew_3_v" + cntr.ToString + " (incompleteEllipticE(asin(rjb*x_new_" + cntr.ToString + "/rja/sqrt(rjb^2 - y_new_" + cntr.ToString + "^2)),rjb^2*(rja^2 - lcc^2)*(rjb^2 - y_new_" + cntr.ToString + "^2)/(rja^2*(rjb^4 - rjb^2*y_new_" + cntr.ToString + "^2 + lcc^2*y_new_" + cntr.ToString + "^2))))")
                        ' the energy we do have common macros for both the left & right since the z =0 point is equivalent
                        file_mac.WriteLine("#define low_cap_egz_v" + cntr.ToString + " (lcc^2*com_2*x_new_" + cntr.ToString + " - lcc^2*x_new_" + cntr.ToString + "^3/3/rja^2 - lcc*x_new_" + cntr.ToString + "*sqrt(rja^2*com_2-x_new_" + cntr.ToString + "^2)*lczc/rja + x_new_" + cntr.ToString + "*lczc^2 - rja*lcc*com_2*lczc*atan(x_new_" + cntr.ToString + "/rja/com_1))")
                        file_mac.WriteLine("#define low_cap_egx_v" + cntr.ToString + " (1/2*lczc*x_new_" + cntr.ToString + "^2 + 1/3*rja^2*lcc*com_2*com_1 - 1/3*lcc*x_new_" + cntr.ToString + "^2*com_1 - 1/2*rja^2*lczc*com_2)")
                        file_mac.WriteLine("#define low_cap_egy_v" + cntr.ToString + " (lczc*x_new_" + cntr.ToString + "*y_new_" + cntr.ToString + " - 1/2*lcc*x_new_" + cntr.ToString + "*y_new_" + cntr.ToString + "*com_1 - 1/2*rja*lcc*y_new_" + cntr.ToString + "*com_2*Atan(x_new_" + cntr.ToString + "/rja/com_1))")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5 OrElse (cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        'vane is parallel to the y-axis implement 3-up based macros
                        file_mac.WriteLine("// The vane is parallel to the y-axis")
                    Else
                        'transform definition
                        file_mac.WriteLine("#define k_" + cntr.ToString + "_ef (-1/tan(" + (cntr - 1).ToString + "*beta))")
                        ' k_ef is the slope perpendicular to the vane axis. x_new is where the
                        ' line of that slope through (v_3_x, v_4_y) reaches the point's height y.
                        ' y_new is then read off the parallel line through the outer-end centre
                        ' x_m, y_m at that x.
                        file_mac.WriteLine("#define x_new_" + cntr.ToString + " (vane_" + cntr.ToString + "_v_3_x + 1/k_" + cntr.ToString + "_ef*(y - vane_" + cntr.ToString + "_v_4_y))")
                        file_mac.WriteLine("#define y_new_" + cntr.ToString + " (y_m_" + cntr.ToString + " + k_" + cntr.ToString + "_ef*(x_new_" + cntr.ToString + " - x_m_" + cntr.ToString + "))")
                        file_mac.WriteLine("#define com_1_v" + cntr.ToString + "  (sqrt(1 - x_new_" + cntr.ToString + "^2/rja^2 - y_new_" + cntr.ToString + "^2/rjb^2))")
                        file_mac.WriteLine("#define com_2_v" + cntr.ToString + " (1 - y_new_" + cntr.ToString + "^2/rjb^2)")
                        file_mac.WriteLine("#define low_cap_z_v" + cntr.ToString + " (lczc - lcc*com_1_v" + cntr.ToString + ")")
                        file_mac.WriteLine("#define low_cap_cont_v" + cntr.ToString + " -(lczc*x_new_" + cntr.ToString + " - 1/2*lcc*(x_new_" + cntr.ToString + "*com_1_v" + cntr.ToString + " + rja*com_2*atan(x_new_" + cntr.ToString + "/rja/com_1_v" + cntr.ToString + ")))")
                        ' the energy part comes here
                        file_mac.WriteLine("#define low_cap_ew_1_v" + cntr.ToString + " (rja*sqrt(-rja^2*rjb^4*x_new_" + cntr.ToString + "^2 + rjb^4*lcc^2*x_new_" + cntr.ToString + "^2 + rja^4*(rjb^4 - rjb^2*y_new_" + cntr.ToString + "^2 + lcc^2*y_new_" + cntr.ToString + "^2)))")
                        file_mac.WriteLine("#define low_cap_ew_2_v" + cntr.ToString + " (rjb*sqrt((-rja^2*rjb^6*x_new_" + cntr.ToString + "^2 + rjb^6*lcc^2*x_new_" + cntr.ToString + "^2 + rja^4*(rjb^6-rjb^4*y_new_" + cntr.ToString + "^2 + rjb^2*lcc^2*y_new_" + cntr.ToString + "^2))/(rjb^4 - rjb^2*y_new_" + cntr.ToString + "^2 + lcc^2*y_new_" + cntr.ToString + "^2)))")
                        file_mac.WriteLine("#define low_cap_ew_3_v" + cntr.ToString + " (incompleteEllipticE(asin(rjb*x_new_" + cntr.ToString + "/rja/sqrt(rjb^2 - y_new_" + cntr.ToString + "^2)),rjb^2*(rja^2 - lcc^2)*(rjb^2 - y_new_" + cntr.ToString + "^2)/(rja^2*(rjb^4 - rjb^2*y_new_" + cntr.ToString + "^2 + lcc^2*y_new_" + cntr.ToString + "^2))))")
                        ' the energy we do have common macros for both the left & right since the z =0 point is equivalent
                        file_mac.WriteLine("#define low_cap_egz_v" + cntr.ToString + " (lcc^2*com_2*x_new_" + cntr.ToString + " - lcc^2*x_new_" + cntr.ToString + "^3/3/rja^2 - lcc*x_new_" + cntr.ToString + "*sqrt(rja^2*com_2-x_new_" + cntr.ToString + "^2)*lczc/rja + x_new_" + cntr.ToString + "*lczc^2 - rja*lcc*com_2*lczc*atan(x_new_" + cntr.ToString + "/rja/com_1))")
                        file_mac.WriteLine("#define low_cap_egx_v" + cntr.ToString + " (1/2*lczc*x_new_" + cntr.ToString + "^2 + 1/3*rja^2*lcc*com_2*com_1 - 1/3*lcc*x_new_" + cntr.ToString + "^2*com_1 - 1/2*rja^2*lczc*com_2)")
                        file_mac.WriteLine("#define low_cap_egy_v" + cntr.ToString + " (lczc*x_new_" + cntr.ToString + "*y_new_" + cntr.ToString + " - 1/2*lcc*x_new_" + cntr.ToString + "*y_new_" + cntr.ToString + "*com_1 - 1/2*rja*lcc*y_new_" + cntr.ToString + "*com_2*Atan(x_new_" + cntr.ToString + "/rja/com_1))")

                    End If
                    ' The per-vane energy term is ew_1 divided by ew_2, times ew_3. The
                    ' gravity-style term weights egx and egy by bond_com_x and bond_com_y, and egz
                    ' by half of bond_com_z. The curved end faces use both terms above
                    ' vane_upper_prof_z_center.
                    file_mac.WriteLine("#define low_cap_ew_v" + cntr.ToString + " (low_cap_ew_1_v" + cntr.ToString + "/low_cap_ew_2_v" + cntr.ToString + "*low_cap_ew_3_v" + cntr.ToString + ")")
                    file_mac.WriteLine("#define low_cap_eg_v" + cntr.ToString + " (bond_com_x*low_cap_egx_v" + cntr.ToString + " + bond_com_y*low_cap_egy_v" + cntr.ToString + " + 1/2*bond_com_z*low_cap_egz_v" + cntr.ToString + ")")
                End If

                ' This separator ends each vane's block, and it is written whether or not the
                ' curved-top macros were generated.
                file_mac.WriteLine("//")
            Next
            ' the common part that does the job for the z variable with the middle cylinder part ((FreeSurf.vb))
            If rbLowerEllipse.Checked Then                                ' Implement the ellipse as the lower profile of the guide vanes
                ' For an elliptic lower profile, this is the z where the cap passes under the
                ' vane's inner (ie, radius disp) and outer (oe, radius disp + vane_w) corners,
                ' offset vane_t/2 sideways. The depth is lower_cap_half_z times sqrt(1 -
                ' normalised radius squared), so disp = 0 and vane_t = 0 give the full depth below
                ' -len_cyl/2.
                file_mac.WriteLine("#define vane_ie_z_base (-len_cyl/2-lower_cap_half_z*sqrt(1 - disp^2/rad_junc_a^2 - (vane_t/2)^2/rad_junc_b^2))")
                file_mac.WriteLine("#define vane_oe_z_base (-len_cyl/2-lower_cap_half_z*sqrt(1 - (disp + vane_w)^2/rad_junc_a^2 - (vane_t/2)^2/rad_junc_b^2))")
            Else
                ' The other profile reduces the depth linearly in the normalised radius, 1 -
                ' sqrt(...). It agrees with the ellipse at the centre (full depth) and at
                ' normalised radius 1 (no depth).
                file_mac.WriteLine("#define vane_ie_z_base (-len_cyl/2-lower_cap_half_z*(1 - sqrt(disp^2/rad_junc_a^2 + (vane_t/2)^2/rad_junc_b^2)))")
                file_mac.WriteLine("#define vane_oe_z_base (-len_cyl/2-lower_cap_half_z*(1 - sqrt((disp + vane_w)^2/rad_junc_a^2 + (vane_t/2)^2/rad_junc_b^2)))")
            End If
            ' The upper limit for the initial free-surface height is the top of the vane's inner
            ' edge.
            file_mac.WriteLine("parameter freesurf_z_ini_p_max = vane_ie_z_base + vane_l")
            ' The starting free-surface height is halfway down the lower cap when one exists. When
            ' lower_cap_half_z is 0, it is instead three quarters of the half-length below the
            ' cylinder centre.
            If lower_cap_half_z > 0 Then
                file_mac.WriteLine("parameter freesurf_z_ini_p = (-len_cyl/2 - 0.5*lower_cap_half_z)")
                file_mac.WriteLine("#define freesurf_z_ini  (freesurf_z_ini_p)")
            ElseIf lower_cap_half_z = 0 Then
                file_mac.WriteLine("parameter freesurf_z_ini_p = (-0.75*len_cyl/2)")
                file_mac.WriteLine("#define freesurf_z_ini  (freesurf_z_ini_p)")
            End If
            ' The transverse scale is capped so that disp + scale*vane_w reaches the smaller of
            ' rad_a and rad_b. For example, rad_b = 2, disp = 0.5 and vane_w = 1 give a maximum of
            ' 1.5. The radius goes into the file as a number formatted by ToString, not as a
            ' parameter name.
            If rad_a > rad_b Then
                file_mac.WriteLine("parameter freesurf_transv_sc_p_max = (" + rad_b.ToString + " - disp)/vane_w")
            Else
                file_mac.WriteLine("parameter freesurf_transv_sc_p_max = (" + rad_a.ToString + " - disp)/vane_w")
            End If
            file_mac.WriteLine("parameter freesurf_transv_sc_p_min = 1")
            ' The starting scale is 1.28, so initialize_xy places the surface on a circle 0.28
            ' vane widths beyond the vane tips. With disp = 0.5 and vane_w = 1, that circle has
            ' radius 1.78.
            file_mac.WriteLine("parameter freesurf_transv_sc_p = 1.28")
            file_mac.WriteLine("#define freesurf_transv_sc  (freesurf_transv_sc_p)")
            file_mac.WriteLine("")
            ' These two constraints are the horizontal plane z = freesurf_z_ini and the vertical
            ' cylinder about the z axis of radius disp + freesurf_transv_sc*vane_w.
            file_mac.WriteLine("constraint initialize_z")
            file_mac.WriteLine("formula: z - freesurf_z_ini")
            file_mac.WriteLine("")
            file_mac.WriteLine("constraint initialize_xy")
            file_mac.WriteLine("formula: sqrt(x^2 + y^2) - (disp + freesurf_transv_sc*vane_w)")
        End Using
        'Now file_name_macro has been vanquished.        

        Using file_out As System.IO.StreamWriter = System.IO.File.CreateText(File_Name_Vane)
            ' SE-FIT reads this constraint file only after the merged dump is loaded, because
            ' nearly every formula refers to names defined in the macro file (vane_t, disp, x_m_k,
            ' vane_k_v_1_x and so on).
            file_out.WriteLine("// SE-FIT generated file.")
            ' These lines declare integer region-index attributes on vertices, edges and facets.
            file_out.WriteLine("define vertex attribute __v_region_index integer")
            file_out.WriteLine("define edge attribute __e_region_index integer")
            file_out.WriteLine("define facet attribute __f_region_index integer")
            file_out.WriteLine("")
            file_out.WriteLine("")
            If rbVaneTopCurved.Checked Then
                ' The curved top is a sphere of radius disp + vane_w centred on the axis. Its
                ' centre height is set so the profile reaches vane_ie_z_base + vane_l at radius
                ' disp, and drops to the centre height at radius disp + vane_w, where the end face
                ' switches to the flat plane. With disp = 0.5 and vane_w = 1, the centre sits
                ' sqrt(2.25 - 0.25), about 1.414, below the inner-edge top.
                file_out.WriteLine("vane_upper_prof_z_center := vane_ie_z_base + vane_l - sqrt((disp + vane_w)^2 - disp^2)")
                file_out.WriteLine("{define constraint vane_upper_prof formula z = vane_upper_prof_z_center + sqrt((disp + vane_w)^2 - x^2 - y^2);}")
                file_out.WriteLine("")
            End If

            'first do the intersection point part
            file_out.WriteLine("//intersection between adjacent walls")
            ' 1-up part
            For cntr = 1 To vane_ct - 1
                ' This loop finds where vane cntr's +90 degree face crosses vane cntr+1's -90
                ' degree face. The first case has vane cntr+1 along +y, so the crossing lies on x
                ' = vane_t/2; with cntr = 1 (4 vanes) vane 1 is horizontal and the point is (t/2,
                ' t/2). The next three cases cover vane cntr on +y, vane cntr+1 on -y and vane
                ' cntr on -y, where the tangent form would fail. The last case intersects two
                ' inclined faces.
                If ((2 * cntr / vane_ct) - 0.5 = 0) Then
                    file_out.WriteLine("x_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := vane_t/2")
                    If (cntr = 1) Then
                        file_out.WriteLine("y_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := vane_t/2")
                    Else
                        file_out.WriteLine("y_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (tan((" + cntr.ToString + "-1)*beta)*(vane_t/2 + vane_t/2/sin((" + cntr.ToString + "-1)*beta)))")
                    End If
                ElseIf ((2 * (cntr - 1) / vane_ct) - 0.5 = 0) Then
                    file_out.WriteLine("x_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (-vane_t/2)")
                    file_out.WriteLine("y_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (tan((" + cntr.ToString + ")*beta)*(-vane_t/2 - vane_t/2/sin((" + cntr.ToString + ")*beta)))")
                ElseIf ((2 * cntr / vane_ct) - 1.5 = 0) Then
                    file_out.WriteLine("x_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (-vane_t/2)")
                    file_out.WriteLine("y_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (tan((" + cntr.ToString + "-1)*beta)*(-vane_t/2 + vane_t/2/sin((" + cntr.ToString + "-1)*beta)))")
                ElseIf ((2 * (cntr - 1) / vane_ct) - 1.5 = 0) Then
                    file_out.WriteLine("x_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (vane_t/2)")
                    file_out.WriteLine("y_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (tan((" + cntr.ToString + ")*beta)*(vane_t/2 - vane_t/2/sin((" + cntr.ToString + ")*beta)))")
                Else
                    file_out.WriteLine("x_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (vane_t/2*(1/cos((" + cntr.ToString + ")*beta) + 1/cos((" + cntr.ToString + "-1)*beta))/(tan((" + cntr.ToString + ")*beta) - tan((" + cntr.ToString + "-1)*beta)))")
                    file_out.WriteLine("y_int_" + cntr.ToString + "_" + (cntr + 1).ToString + " := (x_int_" + cntr.ToString + "_" + (cntr + 1).ToString + "*tan((" + cntr.ToString + "-1)*beta) +  vane_t/2/cos((" + cntr.ToString + "-1)*beta))")
                End If
            Next cntr
            ' The wrap-around pair (last vane and vane 1) is written outside the loop, because its
            ' second index is 1 rather than vane_ct + 1. Its y is fixed at -vane_t/2, the -90
            ' degree face of vane 1 on the +x axis.
            file_out.WriteLine("x_int_" + vane_ct.ToString + "_1  := (vane_t/2*(1 + 1/cos((" + vane_ct.ToString + "-1)*beta))/(-tan((" + vane_ct.ToString + "-1)*beta)))")
            file_out.WriteLine("y_int_" + vane_ct.ToString + "_1  := (-vane_t/2)")

            file_out.WriteLine("")
            ' This corner is vane 2's inner end on its -90 degree side: disp along the axis,
            ' offset vane_t/2 along (sin beta, -cos beta).
            file_out.WriteLine("x_corner := (disp*cos(beta) + vane_t/2*sin(beta))")
            file_out.WriteLine("y_corner := (disp*sin(beta) - vane_t/2*cos(beta))")
            file_out.WriteLine("")

            'lower face related macros:: lczc: lower cap z planar surface 'lcc: lower cap c coodinate (x,y,z)
            For cntr = 1 To vane_ct
                ' Six side-face constraints are written per vane. _l and _u are plain faces, the
                ' _cl forms carry energy and content, and _u_nn and _l_np are one-sided. _l is the
                ' face offset -90 degrees from the axis and _u the +90 degree face.
                file_out.WriteLine("")
                store_str = "{define constraint wall_" + cntr.ToString() + "_l "
                ' Axis-aligned vanes get plain coordinate formulas. The general line goes through
                ' x_int = (vane_t/2)/sin(angle), which is infinite at angle 0 or pi, and it uses
                ' tan(angle), which is infinite at pi/2 and 3pi/2.
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine(store_str + "formula y + vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine(store_str + "formula x - vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine(store_str + "formula y - vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine(store_str + "formula x + vane_t/2;}")
                Else
                    ' For an inclined vane, the _l face is the axis line shifted down by
                    ' (vane_t/2)/cos(angle). x_int_l and x_int_u are where the two faces cross y =
                    ' 0, so each face formula is written through that point with slope tan(angle).
                    file_out.WriteLine("x_int_" + cntr.ToString + "_l := (vane_t/2/sin(" + (cntr - 1).ToString + "*beta))")
                    file_out.WriteLine("x_int_" + cntr.ToString + "_u := (-vane_t/2/sin(" + (cntr - 1).ToString + "*beta))")
                    file_out.WriteLine(store_str + "formula y - (x - x_int_" + cntr.ToString + "_l)*tan(" + (cntr - 1).ToString + "*beta);}")
                End If

                file_out.WriteLine("")
                ' The _cl copy repeats the same face formula without the closing brace, so the
                ' energy and content sections below belong to it. The block is closed by the final
                ' "c3: 0;}".
                store_str = "{define constraint wall_" + cntr.ToString() + "_l_cl "
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine(store_str + "formula y + vane_t/2")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine(store_str + "formula x - vane_t/2")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine(store_str + "formula y - vane_t/2")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine(store_str + "formula x + vane_t/2")
                Else
                    file_out.WriteLine(store_str + "formula y - (x - x_int_" + cntr.ToString + "_l)*tan(" + (cntr - 1).ToString + "*beta)")
                End If
                ' wall_t*(z - low_cap_z) grows with height above low_cap_z and is scaled by the
                ' contact-angle term, with its sign following the face's outward side; the -x
                ' vane's e1 is therefore the negative of the +x vane's. For inclined vanes, this
                ' term sits in e1 divided by cos(angle), and e2 holds only -T_tank*low_cap_ew +
                ' low_cap_eg. For ±y vanes, both terms sit in e2 and e1 is 0.
                file_out.WriteLine("energy:")
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine("e1: -wall_t*(z - low_cap_z)")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine("e1: 0")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine("e1: wall_t*(z - low_cap_z)")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine("e1: 0")
                Else
                    file_out.WriteLine("e1: -wall_t*(z - low_cap_z)/cos(" + (cntr - 1).ToString + "*beta)")
                End If
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine("e2: 0")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine("e2: -wall_t*(z - low_cap_z) - T_tank*low_cap_ew + low_cap_eg")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine("e2: 0")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine("e2: wall_t*(z - low_cap_z) - T_tank*low_cap_ew + low_cap_eg")
                Else
                    file_out.WriteLine("e2: -T_tank*low_cap_ew + low_cap_eg")
                End If
                ' Every wall constraint contributes content only through c2 = low_cap_cont.
                file_out.WriteLine("e3: 0")
                file_out.WriteLine("content:")
                file_out.WriteLine("c1: 0")
                file_out.WriteLine("c2: low_cap_cont")
                file_out.WriteLine("c3: 0;}")


                ' _u mirrors _l with the opposite offset. Each of its wall_t terms has the
                ' opposite sign to the matching _l term, which matches the face's opposite
                ' orientation.
                file_out.WriteLine("")
                store_str = "{define constraint wall_" + cntr.ToString() + "_u "
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine(store_str + "formula y - vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine(store_str + "formula x + vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine(store_str + "formula y + vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine(store_str + "formula x - vane_t/2;}")
                Else
                    file_out.WriteLine(store_str + "formula y - (x - x_int_" + cntr.ToString + "_u)*tan(" + (cntr - 1).ToString + "*beta);}")
                End If

                file_out.WriteLine("")
                store_str = "{define constraint wall_" + cntr.ToString() + "_u_cl "
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine(store_str + "formula y - vane_t/2")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine(store_str + "formula x + vane_t/2")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine(store_str + "formula y + vane_t/2")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine(store_str + "formula x - vane_t/2")
                Else
                    file_out.WriteLine(store_str + "formula y - (x - x_int_" + cntr.ToString + "_u)*tan(" + (cntr - 1).ToString + "*beta)")
                End If
                file_out.WriteLine("energy:")
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine("e1: wall_t*(z - low_cap_z)")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine("e1: 0")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine("e1: -wall_t*(z - low_cap_z)")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine("e1: 0")
                Else
                    file_out.WriteLine("e1: wall_t*(z - low_cap_z)/cos(" + (cntr - 1).ToString + "*beta)")
                End If
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine("e2: 0")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine("e2: wall_t*(z - low_cap_z) - T_tank*low_cap_ew + low_cap_eg")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine("e2: 0")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine("e2: -wall_t*(z - low_cap_z) - T_tank*low_cap_ew + low_cap_eg")
                Else
                    file_out.WriteLine("e2: -T_tank*low_cap_ew + low_cap_eg")
                End If
                file_out.WriteLine("e3: 0")
                file_out.WriteLine("content:")
                file_out.WriteLine("c1: 0")
                file_out.WriteLine("c2: low_cap_cont")
                file_out.WriteLine("c3: 0;}")

                'new brand nonnegative and nonpositive
                file_out.WriteLine("")
                ' The one-sided constraints keep vertices outside the vane body. For example, with
                ' a +x vane _u_nn allows y >= t/2 and _l_np allows y <= -t/2; with a +y vane they
                ' allow x <= -t/2 and x >= t/2.
                store_str = "{define constraint wall_" + cntr.ToString() + "_u_nn nonnegative "
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine(store_str + "formula y - vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine(store_str + "formula -(x + vane_t/2);}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine(store_str + "formula - y - vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine(store_str + "formula x - vane_t/2;}")
                Else
                    ' y - (x - x0)*tan(a) equals the signed perpendicular offset divided by
                    ' cos(a), so its sign flips where cos(a) < 0. The product is negative exactly
                    ' when the ratio lies strictly between 0.5 and 1.5, which are angles between
                    ' pi/2 and 3pi/2. Negating the formula there keeps the allowed side outside
                    ' the vane for every angle.
                    If ((2 * (cntr - 1) / vane_ct) - 0.5) * ((2 * (cntr - 1) / vane_ct) - 1.5) < 0 Then
                        file_out.WriteLine(store_str + "formula  -y + (x - x_int_" + cntr.ToString + "_u)*tan(" + (cntr - 1).ToString + "*beta);}")
                    Else
                        file_out.WriteLine(store_str + "formula  y - (x - x_int_" + cntr.ToString + "_u)*tan(" + (cntr - 1).ToString + "*beta);}")
                    End If
                End If

                file_out.WriteLine("")
                store_str = "{define constraint wall_" + cntr.ToString() + "_l_np nonpositive "
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine(store_str + "formula y + vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine(store_str + "formula - (x - vane_t/2);}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine(store_str + "formula - y + vane_t/2;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine(store_str + "formula x + vane_t/2;}")
                Else
                    If ((2 * (cntr - 1) / vane_ct) - 0.5) * ((2 * (cntr - 1) / vane_ct) - 1.5) < 0 Then
                        file_out.WriteLine(store_str + "formula  - y + (x - x_int_" + cntr.ToString + "_l)*tan(" + (cntr - 1).ToString + "*beta);}")
                    Else
                        file_out.WriteLine(store_str + "formula  y - (x - x_int_" + cntr.ToString + "_l)*tan(" + (cntr - 1).ToString + "*beta);}")
                    End If
                End If
                file_out.WriteLine("")
            Next cntr

            'inner and ending faces' part
            For cntr = 1 To vane_ct
                ' This point is the centre of the vane's inner end, at radius disp along its axis.
                file_out.WriteLine("x_m_" + cntr.ToString + "_inner := (disp*cos(" + (cntr - 1).ToString + "*beta))")
                file_out.WriteLine("y_m_" + cntr.ToString + "_inner := (disp*sin(" + (cntr - 1).ToString + "*beta))")
                file_out.WriteLine("")
                ' The inner face is the plane through that centre perpendicular to the vane axis.
                ' For axis vanes it is x or y equal to a constant; otherwise its slope is
                ' -1/tan(angle).
                store_str = "{define constraint vane_" + cntr.ToString + "_inner_face "
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString + "_inner;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString + "_inner;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString + "_inner;}")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString + "_inner;}")
                Else
                    file_out.WriteLine(store_str + "formula (y - y_m_" + cntr.ToString + "_inner) = -1/tan(" + (cntr - 1).ToString + "*beta)*(x - x_m_" + cntr.ToString + "_inner);}")
                End If
                file_out.WriteLine("")
                store_str = "{define constraint vane_" + cntr.ToString + "_inner_face_cl "
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString + "_inner")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString + "_inner")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString + "_inner")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString + "_inner")
                Else
                    file_out.WriteLine(store_str + "formula (y - y_m_" + cntr.ToString + "_inner) = -1/tan(" + (cntr - 1).ToString + "*beta)*(x - x_m_" + cntr.ToString + "_inner)")
                End If

                ' Only ±y vanes need special energies. For ±x vanes, cos(angle) is ±1, so the
                ' general e2 formula already gives the right sign.
                file_out.WriteLine("energy:")
                If ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine("e1: -wall_t*(z - low_cap_z)")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine("e1: wall_t*(z - low_cap_z)")
                Else
                    file_out.WriteLine("e1: 0")
                End If
                If ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine("e2: 0")
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine("e2: 0")
                Else
                    file_out.WriteLine("e2: wall_t*(z - low_cap_z)/cos(" + (cntr - 1).ToString + "*beta) - T_tank*low_cap_ew + low_cap_eg")
                End If
                file_out.WriteLine("e3: 0")
                file_out.WriteLine("content:")
                file_out.WriteLine("c1: 0")
                file_out.WriteLine("c2: low_cap_cont")
                file_out.WriteLine("c3: 0;}")


                file_out.WriteLine("")
            Next cntr


            ' $$$$$$$$$$$$$$$$$$$$$$$$---atop the vanes---

            If rbVaneTopFlat.Checked Then 'ending faces

                ' With a flat top, each end face is the plane through the outer-end centre x_m_k,
                ' y_m_k, perpendicular to the vane axis.
                For cntr = 1 To vane_ct
                    file_out.WriteLine("")
                    ' The _out constraint is nonnegative at or beyond the vane tip. In the
                    ' inclined case, the formula is the radial offset past the tip divided by
                    ' sin(angle), so it is negated once the ratio exceeds 1, where sin is
                    ' negative. For example, with a -y vane, -y + y_m >= 0 means y <= -(disp +
                    ' vane_w).
                    store_str = "{define constraint vane_" + cntr.ToString + "_end_face_out nonnegative "
                    If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                        file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString + ";}")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                        file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString + ";}")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                        file_out.WriteLine(store_str + "formula -x + x_m_" + cntr.ToString + ";}")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine(store_str + "formula -y + y_m_" + cntr.ToString + ";}")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct < 1) Then
                        file_out.WriteLine(store_str + "formula (y - y_m_" + cntr.ToString + ") + 1/tan(" + (cntr - 1).ToString + "*beta)*(x - x_m_" + cntr.ToString + ");}")
                    Else
                        file_out.WriteLine(store_str + "formula -(y - y_m_" + cntr.ToString + ") - 1/tan(" + (cntr - 1).ToString + "*beta)*(x - x_m_" + cntr.ToString + ");}")
                    End If
                    file_out.WriteLine("")
                    store_str = "{define constraint vane_" + cntr.ToString + "_end_face "
                    If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                        file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString + ";}")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                        file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString + ";}")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                        file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString + ";}")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString + ";}")
                    Else
                        file_out.WriteLine(store_str + "formula (y - y_m_" + cntr.ToString + ") = -1/tan(" + (cntr - 1).ToString + "*beta)*(x - x_m_" + cntr.ToString + ");}")
                    End If

                    file_out.WriteLine("")
                    store_str = "{define constraint vane_" + cntr.ToString + "_end_face_cl "
                    If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                        file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString)
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                        file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString)
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                        file_out.WriteLine(store_str + "formula x - x_m_" + cntr.ToString)
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine(store_str + "formula y - y_m_" + cntr.ToString)
                    Else
                        file_out.WriteLine(store_str + "formula (y - y_m_" + cntr.ToString + ") = -1/tan(" + (cntr - 1).ToString + "*beta)*(x - x_m_" + cntr.ToString + ")")
                    End If

                    ' The end-face energy signs are the opposite of the inner face's, because the
                    ' two faces point in opposite directions along the axis.
                    file_out.WriteLine("energy:")
                    If ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                        file_out.WriteLine("e1: wall_t*(z - low_cap_z)")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine("e1: -wall_t*(z - low_cap_z)")
                    Else
                        file_out.WriteLine("e1: 0")
                    End If
                    If ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                        file_out.WriteLine("e2: 0")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine("e2: 0")
                    Else
                        file_out.WriteLine("e2: -wall_t*(z - low_cap_z)/cos(" + (cntr - 1).ToString + "*beta) - T_tank*low_cap_ew + low_cap_eg")
                    End If
                    file_out.WriteLine("e3: 0")
                    file_out.WriteLine("content:")
                    file_out.WriteLine("c1: 0")
                    file_out.WriteLine("c2: low_cap_cont")
                    file_out.WriteLine("c3: 0;}")

                    file_out.WriteLine("")
                Next cntr
            ElseIf rbVaneTopCurved.Checked Then
                ' With a curved top, each end-face formula uses SE-FIT's ?: conditional. It is the
                ' flat end plane below vane_upper_prof_z_center and the spherical profile above
                ' it. Energy and content switch at the same height: above it they use the per-vane
                ' low_cap_*_v macros, and the ±y e1 becomes plain wall_t.
                For cntr = 1 To vane_ct
                    file_out.WriteLine("")
                    store_str = "{define constraint vane_" + cntr.ToString + "_end_face "
                    If ((cntr - 1) * 2.0 / vane_ct = 0 OrElse (cntr - 1) * 2.0 / vane_ct = 1) Then
                        file_out.WriteLine(store_str + "formula z < vane_upper_prof_z_center ? (x - x_m_" + cntr.ToString + ") : (z - vane_upper_prof_z_center - sqrt((disp + vane_w)^2 - x^2 - y^2));}")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5 Or (cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine(store_str + "formula z < vane_upper_prof_z_center ? (y - y_m_" + cntr.ToString + ") : (z - vane_upper_prof_z_center - sqrt((disp + vane_w)^2 - x^2 - y^2));}")
                    Else
                        file_out.WriteLine(store_str + "formula z < vane_upper_prof_z_center ? ((y - y_m_" + cntr.ToString + ") + 1/tan(" + (cntr - 1).ToString + "*beta)*(x - x_m_" + cntr.ToString + ")) : (z - vane_upper_prof_z_center - sqrt((disp + vane_w)^2 - x^2 - y^2));}")
                    End If

                    file_out.WriteLine("")
                    store_str = "{define constraint vane_" + cntr.ToString + "_end_face_cl "
                    If ((cntr - 1) * 2.0 / vane_ct = 0 OrElse (cntr - 1) * 2.0 / vane_ct = 1) Then
                        file_out.WriteLine(store_str + "formula z < vane_upper_prof_z_center ? (x - x_m_" + cntr.ToString + ") : (z - vane_upper_prof_z_center - sqrt((disp + vane_w)^2 - x^2 - y^2))")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5 Or (cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine(store_str + "formula z < vane_upper_prof_z_center ? (y - y_m_" + cntr.ToString + ") : (z - vane_upper_prof_z_center - sqrt((disp + vane_w)^2 - x^2 - y^2))")
                    Else
                        file_out.WriteLine(store_str + "formula z < vane_upper_prof_z_center ? ((y - y_m_" + cntr.ToString + ") + 1/tan(" + (cntr - 1).ToString + "*beta)*(x - x_m_" + cntr.ToString + ")) : (z - vane_upper_prof_z_center - sqrt((disp + vane_w)^2 - x^2 - y^2))")
                    End If
                    file_out.WriteLine("energy:")
                    If ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                        file_out.WriteLine("e1: z < vane_upper_prof_z_center ? (wall_t*(z - low_cap_z)) : (wall_t)")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine("e1: z < vane_upper_prof_z_center ? (-wall_t*(z - low_cap_z)) : (-wall_t)")
                    Else
                        file_out.WriteLine("e1: 0")
                    End If
                    If ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                        file_out.WriteLine("e2: 0")
                    ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                        file_out.WriteLine("e2: 0")
                    Else
                        file_out.WriteLine("e2: z < vane_upper_prof_z_center ? (-wall_t*(z - low_cap_z)/cos(" + (cntr - 1).ToString + "*beta) - T_tank*low_cap_ew + low_cap_eg) : ( - T_tank*low_cap_ew_v" + cntr.ToString + " + low_cap_eg_v" + cntr.ToString + ")")
                    End If
                    file_out.WriteLine("e3: 0")
                    file_out.WriteLine("content:")
                    file_out.WriteLine("c1: 0")
                    file_out.WriteLine("c2: z < vane_upper_prof_z_center ? low_cap_cont : low_cap_cont_v" + cntr.ToString)
                    file_out.WriteLine("c3: 0;}")

                    file_out.WriteLine("")
                Next

            End If

            ' Each bracket is a nonpositive product (a - p)*(a - q) <= 0, which holds exactly when
            ' a lies between p and q. For inclined vanes x is bounded by corner x values: the _l
            ' side by v_1 and v_2, the _u side by v_3 and v_4, the inner face by v_1 and v_4, and
            ' the end face by v_2 and v_3.
            For cntr = 1 To vane_ct
                ' Axis vanes bracket the coordinate that actually varies along each face. For a +y
                ' vane, v_1_x and v_2_x are both vane_t/2, so an x bracket would pin x instead of
                ' bounding the face.
                If ((cntr - 1) * 2.0 / vane_ct = 0) Then
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_l_side_brac nonpositive formula (x - disp)*(x - disp - vane_w);}")
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_u_side_brac nonpositive formula (x - disp)*(x - disp - vane_w);}")
                    ' With zero thickness, the inner and end faces have no width and their two
                    ' bounding corners share one x, so these brackets are left out.
                    If vane_thickness_o_2 <> 0 Then
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_inner_face_brac nonpositive formula (y + vane_t/2)*(y - vane_t/2);}")
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_end_face_brac nonpositive formula (y + vane_t/2)*(y - vane_t/2);}")
                    End If
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 0.5) Then
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_l_side_brac nonpositive formula (y - disp)*(y - disp - vane_w);}")
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_u_side_brac nonpositive formula (y - disp)*(y - disp - vane_w);}")
                    If vane_thickness_o_2 <> 0 Then
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_inner_face_brac nonpositive formula (x + vane_t/2)*(x - vane_t/2);}")
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_end_face_brac nonpositive formula (x + vane_t/2)*(x - vane_t/2);}")
                    End If
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1) Then
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_l_side_brac nonpositive formula (x + disp)*(x + disp + vane_w);}")
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_u_side_brac nonpositive formula (x + disp)*(x + disp + vane_w);}")
                    If vane_thickness_o_2 <> 0 Then
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_inner_face_brac nonpositive formula (y + vane_t/2)*(y - vane_t/2);}")
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_end_face_brac nonpositive formula (y + vane_t/2)*(y - vane_t/2);}")
                    End If
                ElseIf ((cntr - 1) * 2.0 / vane_ct = 1.5) Then
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_l_side_brac nonpositive formula (y + disp)*(y + disp + vane_w);}")
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_u_side_brac nonpositive formula (y + disp)*(y + disp + vane_w);}")
                    If vane_thickness_o_2 <> 0 Then
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_inner_face_brac nonpositive formula (x + vane_t/2)*(x - vane_t/2);}")
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_end_face_brac nonpositive formula (x + vane_t/2)*(x - vane_t/2);}")
                    End If
                Else
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_l_side_brac nonpositive formula (x - vane_" + cntr.ToString + "_v_1_x)*(x - vane_" + cntr.ToString + "_v_2_x);}")
                    file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_u_side_brac nonpositive formula (x - vane_" + cntr.ToString + "_v_3_x)*(x - vane_" + cntr.ToString + "_v_4_x);}")
                    If vane_thickness_o_2 <> 0 Then
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_inner_face_brac nonpositive formula (x - vane_" + cntr.ToString + "_v_1_x)*(x - vane_" + cntr.ToString + "_v_4_x);}")
                        file_out.WriteLine("{define constraint wall_" + cntr.ToString() + "_end_face_brac nonpositive formula (x - vane_" + cntr.ToString + "_v_2_x)*(x - vane_" + cntr.ToString + "_v_3_x);}")
                    End If
                End If
            Next

            ' These constraints are the planes x = 0 and y = 0.
            store_str = "{define constraint x_center "
            file_out.WriteLine(store_str + "formula x;}")
            file_out.WriteLine("")
            store_str = "{define constraint y_center "
            file_out.WriteLine(store_str + "formula y;}")
            file_out.WriteLine("")

            If rbVaneTopFlat.Checked Then
                ' z_zone keeps z between low_cap_z and the vane top. The top is the flat height
                ' vane_ie_z_base + vane_l, or the spherical profile when the top is curved.
                file_out.WriteLine("{define constraint z_zone nonpositive formula (z - low_cap_z)*(z - vane_ie_z_base - vane_l);}")
            ElseIf rbVaneTopCurved.Checked Then
                file_out.WriteLine("{define constraint z_zone nonpositive formula (z - low_cap_z)*(z - vane_upper_prof_z_center - sqrt((disp + vane_w)^2 - x^2 - y^2));}")
            End If
            file_out.WriteLine("")


            ' Vanes count as connected when their faces meet no farther out than where the vanes
            ' start. With 4 vanes and vane_t = 0.2 (short_radius 0.1), disp 0.05 gives 10 and disp
            ' 0.3 gives 30. With vane_t = 0, short_radius is 0, so disp 0 gives 20 and any
            ' positive disp gives 40. This If/Else covers every case, so both Select Case blocks
            ' below always find a code.
            If short_radius >= displacement Then
                If vane_thickness_o_2 <> 0 Then 'We need to connect the vanes with finite thickness
                    vane_type_identifier = 10 ' vanes connected, finite thickness
                    vane_connected_finite_thickness(file_out, vane_ct)
                Else
                    vane_type_identifier = 20 ' vanes connected, zero thickness
                    vane_connected_zero_thickness(file_out, vane_ct)
                End If                          ' vanes connected part

            Else                    ' separated part
                If vane_thickness_o_2 <> 0 Then
                    vane_type_identifier = 30 ' vanes separated, finite thickness
                    vane_separated_finite_thickness(file_out, vane_ct)
                Else
                    vane_type_identifier = 40  ' vanes separated, zero thickness
                    vane_separated_zero_thickness(file_out, vane_ct)
                End If      ' vanes separated part

            End If

            file_out.WriteLine("//")

            ' This line runs three rounds of refining lowcap_f edges, equiangulating (u) and
            ' vertex averaging three times (V 3). The edges are then excluded from later
            ' refinement and their vertices fixed, so the lower-cap boundary stays put.
            file_out.WriteLine("{refine edge where not no_refine and on_constraint lowcap_f; u; V 3}3")
            file_out.WriteLine("set edge where on_constraint lowcap_f no_refine")
            file_out.WriteLine("set vertex where on_constraint lowcap_f fixed")
            If rbVaneTopCurved.Checked Then
                file_out.WriteLine("{refine edge where not no_refine and on_constraint vane_upper_prof; u; V 3}3")
                file_out.WriteLine("set edge where on_constraint vane_upper_prof no_refine")
                file_out.WriteLine("set vertex where on_constraint vane_upper_prof fixed")
            End If

            ' The constraint file ends by reading the session file and calling
            ' get_sponge_capacity.
            file_out.WriteLine("read ""get_sponge_capacity.ses""")
            file_out.WriteLine("get_sponge_capacity")
        End Using



        ' After the two header lines, the free-surface file comes entirely from the helper
        ' matching the topology code. These case numbers must match the ones assigned above.
        Using file_free_surface As System.IO.StreamWriter = System.IO.File.CreateText(File_Name_Free_Surface)
            file_free_surface.WriteLine("// created by SE-FIT")
            file_free_surface.WriteLine("//")
            ' Decide which kind of topology could the input file represent
            Select Case vane_type_identifier
                Case 10
                    free_surface_vane_connected_finite_thickness(file_free_surface, vane_ct)
                Case 20
                    free_surface_vane_connected_zero_thickness(file_free_surface, vane_ct)
                Case 30
                    free_surface_vane_separated_finite_thickness(file_free_surface, vane_ct)
                Case 40
                    free_surface_vane_separated_zero_thickness(file_free_surface, vane_ct)
            End Select
        End Using


        ' The script file uses the same dispatch, then appends convergence_special_operation.
        Using file_vane As System.IO.StreamWriter = System.IO.File.CreateText(File_Name_Vane_script)
            file_vane.WriteLine("// created by SE-FIT")
            file_vane.WriteLine("//")
            ' Decide which kind of topology could the input file represent
            Select Case vane_type_identifier
                Case 10
                    script_vane_connected_finite_thickness(file_vane, vane_ct)
                Case 20
                    script_vane_connected_zero_thickness(file_vane, vane_ct)
                Case 30
                    script_vane_separated_finite_thickness(file_vane, vane_ct)
                Case 40
                    script_vane_separated_zero_thickness(file_vane, vane_ct)
            End Select

            ' After local_op, this runs rawestv while more vertices hit lowcap_in than lie on
            ' lowcap_cl. It stops after three passes even if the counts still differ.
            file_vane.WriteLine("convergence_special_operation := {local_op;")
            file_vane.WriteLine("                                  rawestv_count := 0;    ")
            file_vane.WriteLine("                                  v_hit_constr_count := count(vertex where hit_constraint lowcap_in, id);    ")
            file_vane.WriteLine("                                  while v_hit_constr_count > count(vertex where on_constraint lowcap_cl, id) do    ")
            file_vane.WriteLine("                                      {rawestv;    ")
            file_vane.WriteLine("                                       rawestv_count += 1;    ")
            file_vane.WriteLine("                                       if rawestv_count == 3 then {break};    ")
            file_vane.WriteLine("                                       v_hit_constr_count := count(vertex where hit_constraint lowcap_in, id);    ")
            file_vane.WriteLine("                                      }")
            file_vane.WriteLine("                                  }")
        End Using

        ' The build always starts from the block-0 dump and ends by dumping block 1, so later
        ' block steps number on from 1.
        built_block_count = 0
        vane_base_block = -1
        output_file_l = fwdPath + "work/Preb_fueltank_tmp_" + built_block_count.ToString() + "a.dmp"

        ' If HasAccess reports the block-0 dump unavailable, the handler waits once for 10
        ' seconds. There is no retry loop, and the merge proceeds regardless.
        If Not HasAccess(fwdPath + "work/Preb_fueltank_tmp_" + built_block_count.ToString() + ".dmp") Then
            System.Threading.Thread.Sleep(10000)
        End If
        ' file_merger takes the block-0 dump and the macro file and writes output_file_l, the "0a"
        ' dump loaded next. That way one load brings in the tank and the vane parameters together.
        file_merger(fwdPath + "work/Preb_fueltank_tmp_" + built_block_count.ToString() + ".dmp", file_name_macro_tank, output_file_l)

        objHost.PlugInSimpleLoad("load """ + fwdPath + "work/Preb_fueltank_tmp_" + built_block_count.ToString() + "a.dmp""")
        ' The constraint file is read after the load so its formulas find the macro-file names.
        ' Backslashes in its path become forward slashes, and the doubled quotes in the literal
        ' put quote marks around the path.
        objHost.PlugInSimpleLoad("read """ + File_Name_Vane.Replace("\", "/") + """")
        objHost.PlugInRealTimeUpdate()
        built_block_count += 1
        ' The counter is advanced before dumping, so this state is saved as block 1.
        objHost.PlugInSendCommand("dump """ + fwdPath + "work/Preb_fueltank_tmp_" + built_block_count.ToString() + ".dmp""")
        ' After the build, the free-surface centre boxes are disabled, and among the interface
        ' options only rbCLInterface stays enabled.
        rbBubbleInterface.Enabled = False
        tbFSCentX.Enabled = False
        tbFSCentY.Enabled = False
        tbFSCentZ.Enabled = False
        rbCLInterface.Enabled = True
        rbClosedSurfCL.Enabled = False
        rbTorusInterface.Enabled = False
        rbHybridInterface.Enabled = False

    End Sub

End Class
