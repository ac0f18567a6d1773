' Builds the free-surface preview for this closed-tank form by sending commands and script reads
' to the SE process, and provides helpers that append free-surface vertex, edge and facet records
' to File_Name_Vane. The preview button reloads the saved tank dump and validates the fill ratio.
' It then runs the branch for the checked interface option, which sets gFreeSrfCfg, assigns
' fill-fraction variables, defines constraints where needed and reads the matching prebuilt
' scripts, before running shared initialization commands. The four append helpers share one
' numbering scheme: each free loop owns five consecutive vertex IDs and five loop-edge IDs,
' connector edges advance in steps of four, and facets refer back to both, so their counts and
' indices must agree between calls. The cancel button hides the form and moves the visibility
' flags back to the graph form.
Imports System.IO
Partial Public Class frmPrebNCTank
    Inherits System.Windows.Forms.Form

#Region "Vane"
    
    ''' <summary>
    ''' Appends the five vertices of one free loop, with IDs fixed_vertex_count + 5*free_vertex_idx
    ''' + 1 to +5; for example, fixed_vertex_count 10 and free_vertex_idx 2 give IDs 21 to 25. The
    ''' suffix N = 6*(bdry_idx-1)+5 or +6 picks which x_0N, y_0N, z_0N variables are written, so
    ''' bdry_idx 1 gives x_05 and x_06, and bdry_idx 3 gives x_017 and x_018.
    ''' </summary>
    Private Sub make_free_vertex(ByVal fixed_vertex_count As Integer, _
                                ByVal free_vertex_idx As Integer, ByVal bdry_on As Boolean, _
                                ByVal bdry_idx As Integer)
        ' AppendText creates the file if needed and writes at its end, so records pile up across
        ' calls; Using disposes the writer, so its lines are flushed before the next helper opens
        ' the same file.
        Using vfile As StreamWriter = File.AppendText(File_Name_Vane)
            ' With bdry_on, the first two vertices sit on boundary bdry_idx at parameters 0.1 and
            ' 0.3 instead of on coordinates; vertices 3 to 5 are always written from the
            ' variables, whatever bdry_on is.
            If bdry_on Then
                vfile.WriteLine(fixed_vertex_count + 5 * free_vertex_idx + 1 & _
                                "" & Chr(9) & "    0.1" & Chr(9) & Chr(9) & "boundary " _
                                & bdry_idx.ToString)
                vfile.WriteLine(fixed_vertex_count + 5 * free_vertex_idx + 2 & _
                                "" & Chr(9) & "    0.3" & Chr(9) & Chr(9) & "boundary " _
                                & bdry_idx.ToString)
            Else
                vfile.WriteLine(fixed_vertex_count + 5 * free_vertex_idx + 1 & _
                                Chr(9) & "    x_0" & (6 * (bdry_idx - 1) + 5).ToString & _
                                "   y_0" & (6 * (bdry_idx - 1) + 5).ToString & _
                                "   z_0" & (6 * (bdry_idx - 1) + 5).ToString)
                vfile.WriteLine(fixed_vertex_count + 5 * free_vertex_idx + 2 & _
                                Chr(9) & "    x_0" & (6 * (bdry_idx - 1) + 6).ToString & _
                                "   y_0" & (6 * (bdry_idx - 1) + 6).ToString & _
                                "   z_0" & (6 * (bdry_idx - 1) + 6).ToString)
            End If
            ' Vertices 3 and 4 scale the sixth variable set by 1.4 in x and y, keeping z or
            ' multiplying it by 2.8; vertex 5 keeps the fifth set's x and y and multiplies its z
            ' by 1.8.
            vfile.WriteLine(fixed_vertex_count + 5 * free_vertex_idx + 3 & _
                            Chr(9) & "    1.4*x_0" & (6 * (bdry_idx - 1) + 6).ToString & _
                            "   1.4*y_0" & (6 * (bdry_idx - 1) + 6).ToString & _
                            "   z_0" & (6 * (bdry_idx - 1) + 6).ToString)
            vfile.WriteLine(fixed_vertex_count + 5 * free_vertex_idx + 4 & _
                            Chr(9) & "    1.4*x_0" & (6 * (bdry_idx - 1) + 6).ToString & _
                            "   1.4*y_0" & (6 * (bdry_idx - 1) + 6).ToString & _
                            "   2.8*z_0" & (6 * (bdry_idx - 1) + 6).ToString)
            vfile.WriteLine(fixed_vertex_count + 5 * free_vertex_idx + 5 & _
                            Chr(9) & "        x_0" & (6 * (bdry_idx - 1) + 5).ToString & _
                            "       y_0" & (6 * (bdry_idx - 1) + 5).ToString & _
                            "   1.8*z_0" & (6 * (bdry_idx - 1) + 5).ToString)
        End Using
    End Sub

    ''' <summary>
    ''' Appends five edges forming the closed loop 1→2→3→4→5→1 over the vertices that
    ''' make_free_vertex wrote for the same fixed_vertex_count and free_vertex_idx, with edge IDs
    ''' edge_count + 5*free_edge_idx + 1 to +5. Only the first edge is green, and with bdry_on it
    ''' also goes on boundary bdry_idx, like the two boundary vertices it joins.
    ''' </summary>
    Private Sub make_free_edge(ByVal edge_count As Integer, ByVal free_edge_idx As Integer, _
                            ByVal fixed_vertex_count As Integer, ByVal free_vertex_idx As Integer, _
                            ByVal bdry_on As Boolean, ByVal bdry_idx As Integer)
        Using vfile As StreamWriter = File.AppendText(File_Name_Vane)
            ' The boundary clause is added only when both end vertices were placed on that
            ' boundary by make_free_vertex with the same flag.
            If bdry_on Then
                vfile.WriteLine(edge_count + 5 * free_edge_idx + 1 & _
                                " " & Chr(9) & _
                                (fixed_vertex_count + 5 * free_vertex_idx + 1).ToString & _
                                Chr(9) & (fixed_vertex_count + 5 * free_vertex_idx + 2).ToString _
                                & Chr(9) & "boundary " & _
                                bdry_idx.ToString & " color green")
            Else
                vfile.WriteLine(edge_count + 5 * free_edge_idx + 1 & _
                                " " & Chr(9) & _
                                (fixed_vertex_count + 5 * free_vertex_idx + 1).ToString & _
                                Chr(9) & (fixed_vertex_count + 5 * free_vertex_idx + 2).ToString _
                                & " color green")
            End If
            vfile.WriteLine(edge_count + 5 * free_edge_idx + 2 & " " & Chr(9) & _
                            (fixed_vertex_count + 5 * free_vertex_idx + 2).ToString & Chr(9) & _
                            (fixed_vertex_count + 5 * free_vertex_idx + 3).ToString)
            vfile.WriteLine(edge_count + 5 * free_edge_idx + 3 & " " & Chr(9) & _
                            (fixed_vertex_count + 5 * free_vertex_idx + 3).ToString & Chr(9) & _
                            (fixed_vertex_count + 5 * free_vertex_idx + 4).ToString)
            vfile.WriteLine(edge_count + 5 * free_edge_idx + 4 & " " & Chr(9) & _
                            (fixed_vertex_count + 5 * free_vertex_idx + 4).ToString & Chr(9) & _
                            (fixed_vertex_count + 5 * free_vertex_idx + 5).ToString)
            ' The fifth edge runs from vertex 5 back to vertex 1, which closes the loop.
            vfile.WriteLine(edge_count + 5 * free_edge_idx + 5 & " " & Chr(9) & _
                            (fixed_vertex_count + 5 * free_vertex_idx + 5).ToString & Chr(9) & _
                            (fixed_vertex_count + 5 * free_vertex_idx + 1).ToString)
        End Using
    End Sub

    ''' <summary>
    ''' Appends free_vertex_idx + 1 clear edges, each joining local vertex local_idx of loop idx to
    ''' the same local vertex of loop idx + 1, so loops 0 through free_vertex_idx + 1 must exist.
    ''' For example, edge_count 100, free_edge_idx 0, fixed_vertex_count 10, free_vertex_idx 3 and
    ''' local_idx 2 write edges 101 to 104, joining vertices 12-17, 17-22, 22-27 and 27-32.
    ''' </summary>
    Private Sub make_free_edge_1(ByVal edge_count As Integer, ByVal free_edge_idx As Integer, _
                          ByVal fixed_vertex_count As Integer, ByVal free_vertex_idx As Integer, _
                            ByVal local_idx As Integer)
        Using vfile As StreamWriter = File.AppendText(File_Name_Vane)
            ' The upper bound is inclusive, so free_vertex_idx 0 still writes one edge.
            For idx = 0 To free_vertex_idx
                vfile.WriteLine(edge_count + 4 * free_edge_idx + idx + 1 & " " & Chr(9) & _
                                (fixed_vertex_count + 5 * idx + local_idx).ToString & Chr(9) & _
                                (fixed_vertex_count + 5 * (idx + 1) + local_idx).ToString & _
                                " color clear")
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Appends four quadrilateral facets with IDs 4*facet_idx + 1 to +4. Each is bounded by a
    ''' connector edge from strip free_edge_idx_1, the loop edge edge_local_id of loop idx-1, a
    ''' connector edge from strip free_edge_idx_2, and the same loop edge of loop idx. The loop-edge
    ''' terms match make_free_edge numbering and the connector terms match make_free_edge_1
    ''' numbering, so those edges must already be written.
    ''' </summary>
    Private Sub make_free_facet(ByVal facet_idx As Integer, ByVal edge_count As Integer, _
          ByVal free_edge_idx_1 As Integer, ByVal fixed_edge_count As Integer, _
                   ByVal edge_local_id As Integer, ByVal free_edge_idx_2 As Integer)
        Using vfile As StreamWriter = File.AppendText(File_Name_Vane)
            For idx = 1 To 4
                ' A minus sign reverses that edge's direction within the facet's edge list. For
                ' example, facet_idx 0, idx 1, edge_count 100, free_edge_idx_1 0, fixed_edge_count
                ' 20, edge_local_id 2 and free_edge_idx_2 1 give facet 1 with edges -101, -22,
                ' 105, 27.
                vfile.WriteLine(4 * facet_idx + idx & "  " & _
                                (-(edge_count + 4 * free_edge_idx_1 + idx)).ToString & Chr(9) & _
                                (-(fixed_edge_count + 5 * (idx - 1) + edge_local_id)).ToString & _
                                Chr(9) & (edge_count + 4 * free_edge_idx_2 + idx).ToString & Chr(9) & _
                                (fixed_edge_count + 5 * idx + edge_local_id).ToString & _
                                " frontcolor lightblue xmc ymc zmc tension 1")
            Next
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' On a rejected fill ratio, empty center fields or a disabled option, it shows a message and
    ''' exits, and SE keeps whatever commands were already sent.
    ''' </summary>
    Private Sub btnFreeSurfPrev_Click(sender As Object, e As EventArgs) Handles btnFreeSurfPrev.Click
        ' verbose off / suppress text from SE
        If gComEchoed = False Then
            ' Quiet mode is switched on only when commands are not being echoed; the same flag,
            ' negated, is passed to every quiet_load below.
            SendCommand("quiet on", gSEProcess)
        End If
        ' Loading tank without the free surface
        quiet_load("load """ & fwdpath & "work/Preb_fueltank_tmp_" & _
                    built_block_count.ToString & ".dmp""", Not gComEchoed)
        ' The tank dump for built_block_count is reloaded before any input is checked, so even a
        ' rejected input leaves SE holding the tank without a free surface.
        Dim fillRatio As Double
        ' Only TryParse decides whether the text is valid; later commands send the textbox text as
        ' typed, not the parsed fillRatio.
        If tbFillRatio.TextLength = 0 OrElse Not Double.TryParse(tbFillRatio.Text, fillRatio) Then
            show_message("Please enter a real number for Fill Ratio!", "Cylindrical/Spherical container")
            Exit Sub
        ElseIf fillRatio < 0 Then
            ' Zero passes, since only values below zero are rejected.
            show_message("Please enter a positive real number for Fill Ratio!", "Cylindrical/Spherical container")
            Exit Sub
        End If

#Region "Free Surface Position"
        ' Each option is tested with its own If, not ElseIf; when none is checked, only the shared
        ' commands at the end run.
        If rbBubbleInterface.Checked Then
            If rbBubbleInterface.Enabled Then
                ' gFreeSrfCfg is 1 for the bubble, closed-surface and torus options and 2 for the
                ' hybrid and contact-line options.
                gFreeSrfCfg = 1
                ' The center fields are only checked for being empty, never parsed; their text
                ' goes to SE as typed.
                If tbFSCentX.TextLength = 0 OrElse tbFSCentY.TextLength = 0 OrElse tbFSCentZ.TextLength = 0 Then
                    show_message("Please enter a real number for the Center of Free Surface!", "Cylindrical/Spherical container")
                    Exit Sub
                End If
                ' These variables are assigned before any script of this branch is read, so the
                ' values are in place when those scripts run.
                SendCommand("fill_fraction_ini := " + tbFillRatio.Text, gSEProcess)
                SendCommand("fscent_x := " + tbFSCentX.Text, gSEProcess)
                SendCommand("fscent_y := " + tbFSCentY.Text, gSEProcess)
                SendCommand("fscent_z := " + tbFSCentZ.Text, gSEProcess)
                ' When the free surface is already loaded, its clear non-fixed edges and facets
                ' are recolored black and white instead of reading the free-surface script again.
                If Not free_surface_load Then
                    quiet_load("read """ + fwdpath + _
                    "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_xyz.ses""", Not gComEchoed)
                Else
                    SendCommand("set edge where not fixed and color == clear color black", _
                                gSEProcess)
                    SendCommand("set facet where not fixed and color == clear color white", _
                    gSEProcess)
                End If
                ' With the inner cylinder loaded, every non-fixed vertex, edge and facet is put on
                ' constraint inner_cylinder_nn.
                If inner_cylinder_load Then
                    SendCommand("set vertex where not fixed constraint inner_cylinder_nn", _
                                gSEProcess)
                    SendCommand("set edge  where not fixed constraint inner_cylinder_nn", _
                                gSEProcess)
                    SendCommand("set facet where not fixed constraint inner_cylinder_nn", _
                                gSEProcess)
                End If
                ' When ring_baf_idx is 0, the three ring-baffle commands are redefined as empty,
                ' so later calls to them do nothing.
                SendCommand("if ring_baf_idx == 0 then " + _
                                "{cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={};" + _
                                " cons_adj_ringbaf_cl := {}}", gSEProcess)
                ' The three reads run in a fixed sequence: the gcs script, then fill-fraction
                ' initialization, then the cso script.
                quiet_load("read """ + fwdpath + _
                "prebuilt/cyl_section_ellip_dome_xyz/preb_fueltank_gcs_xyz.ses""", Not gComEchoed)
                quiet_load("read """ + fwdpath + _
                "lib/fill_fraction_initialize.ses""", Not gComEchoed)
                quiet_load("read """ + fwdpath + _
                "prebuilt/cyl_section_ellip_dome_xyz/preb_fueltank_gcs_xyz_cso.ses""", Not gComEchoed)
            Else
                show_message("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        ' Reads the closed-surface free surface, then runs fill-fraction initialization; unlike
        ' the bubble branch, it needs no center values.
        If rbClosedSurfCL.Checked Then
            If rbClosedSurfCL.Enabled Then
                gFreeSrfCfg = 1
                SendCommand("fill_fraction_ini := " + tbFillRatio.Text, gSEProcess)
                quiet_load("read """ + fwdpath + _
                     "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_cl_xyz.ses""", Not gComEchoed)
                'making the fueltank copy
                quiet_load("read """ + fwdpath + _
                    "lib/fill_fraction_initialize.ses""", Not gComEchoed)
            Else
                show_message("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        ' Same pattern as the closed-surface branch, with the torus free-surface script.
        If rbTorusInterface.Checked Then
            If rbTorusInterface.Enabled Then
                gFreeSrfCfg = 1
                SendCommand("fill_fraction_ini := " + tbFillRatio.Text, gSEProcess)
                quiet_load("read """ + fwdpath + _
                    "prebuilt/cyl_section_ellip_dome_xyz/preb_torus_freesurf_xyz_1.ses""", Not gComEchoed)
                'making the fueltank copy
                quiet_load("read """ + fwdpath + _
                                "lib/fill_fraction_initialize.ses""", Not gComEchoed)
            Else
                show_message("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        ' Reads the hybrid free surface and the wall-display script, issues tank_half_open_wall,
        ' then reads the gcs script.
        If rbHybridInterface.Checked Then
            If rbHybridInterface.Enabled Then
                gFreeSrfCfg = 2
                SendCommand("fill_fraction_ini := " + tbFillRatio.Text, gSEProcess)
                quiet_load("read """ + fwdpath + _
                "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_cl_sph_ct_xyz_hb.ses""", Not gComEchoed)
                quiet_load("read """ + fwdpath & "lib/tank_wall_display.ses""", Not gComEchoed)
                SendCommand("tank_half_open_wall", gSEProcess)
                quiet_load("read """ + fwdpath + _
                    "prebuilt/cyl_section_ellip_dome_xyz/preb_cl_sph_ct_xyz_gcs.ses""", Not gComEchoed)
            Else
                show_message("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        If rbCLInterface.Checked Then
            If rbCLInterface.Enabled Then
                gFreeSrfCfg = 2
                ' Constraints are defined only for cylinders (len_cyl > 0) and for true spheres
                ' (len_cyl 0 with all radii equal); other shapes, and a negative len_cyl, define
                ' none here.
                If len_cyl > 0 Then 'Cylinder cases
                    If rad_a = rad_b Then
                        ' Each define spans several SendCommand calls, opened by "{" and closed by
                        ' "e3: 0;}" or "c3: 0;}", so all its lines must be sent together and in
                        ' order.
                        SendCommand("{define constraint cylinder_cl formula" & _
                                    " sqrt(x^2 + y^2) = outer_cyl_half_x", gSEProcess)
                        SendCommand("energy: /* to avoid scanning in SE-FIT */", gSEProcess)
                        SendCommand("e1: -y*((-T_cyl_tank_wall)*z)/sqrt(x^2+y^2)", _
                                    gSEProcess)
                        SendCommand("e2: x*((-T_cyl_tank_wall)*z)/sqrt(x^2+y^2)", _
                                    gSEProcess)
                        SendCommand("e3: 0;}", gSEProcess)

                        SendCommand("{define constraint upjunc_cl formula" & _
                                    " z = len_cyl/2", gSEProcess)
                        SendCommand("energy: /* to avoid scanning in SE-FIT */", gSEProcess)
                        SendCommand("e1: 0", gSEProcess)
                        SendCommand("e2: (-T_cyl_tank_wall)*x ", gSEProcess)
                        SendCommand("e3: 0;}", gSEProcess)
                        SendCommand("", gSEProcess)
                    Else
                        ' For unequal radii the wall is the ellipse with half-axes
                        ' outer_cyl_half_x and outer_cyl_half_y.
                        SendCommand("{define constraint cylinder_cl formula" & _
                            " x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2 = 1", gSEProcess)
                        SendCommand("energy: /* to avoid scanning in SE-FIT */", gSEProcess)
                        ' The integrand is split at abs(x) <= 0.5*outer_cyl_half_x: inside that
                        ' band only e1 is nonzero, outside it only e2; y/abs(y) and x/abs(x) only
                        ' give the sign of the coordinate. With outer_cyl_half_x 2, a point at x
                        ' 0.8 uses e1 and one at x 1.5 uses e2.
                        SendCommand("e1: abs(x) <= 0.5*outer_cyl_half_x ? " & _
                                    "(-y/abs(y)*(-T_cyl_tank_wall)*z*sqrt((outer_cyl_half_x^2-" & _
                                "(1-outer_cyl_half_y^2/outer_cyl_half_x^2)*x^2)/(outer_cyl_half_x^2-x^2))) : 0", gSEProcess)
                        SendCommand("e2: abs(x) <= 0.5*outer_cyl_half_x ? " & _
                                    " 0: (x/abs(x)*(-T_cyl_tank_wall)*z*" & _
                                "sqrt((outer_cyl_half_y^2-(1-outer_cyl_half_x^2/outer_cyl_half_y^2)" & _
                                "*y^2)/(outer_cyl_half_y^2-y^2)))", gSEProcess)
                        SendCommand("e3: 0;}", gSEProcess)

                        SendCommand("{define constraint upjunc_cl formula" & _
                                    " z = len_cyl/2", gSEProcess)
                        SendCommand("energy: /* to avoid scanning in SE-FIT */", gSEProcess)
                        SendCommand("e1: 0", gSEProcess)
                        SendCommand("e2: (-T_cyl_tank_wall)*x", gSEProcess)
                        SendCommand("e3: 0;}", gSEProcess)
                        SendCommand("", gSEProcess)
                    End If
                ElseIf len_cyl = 0 Then 'Spherical cases
                    ' A sphere needs rad_a, rad_b and both cap half-heights all equal; rad is then
                    ' taken from the tbSemiMajorUp text.
                    If rad_a = rad_b And upper_cap_half_z = lower_cap_half_z _
                        And rad_a = upper_cap_half_z Then
                        SendCommand("rad := " + tbSemiMajorUp.Text, gSEProcess)

                        'Loading energy and constraint data
                        SendCommand("{define constraint sphere_cl formula" & _
                                    " sqrt(x^2 + y^2 + z^2) = rad", gSEProcess)
                        SendCommand("energy: /* to avoid scanning in SE-FIT */", gSEProcess)
                        SendCommand("e1: -y*(-T_tank)*z*rad^2/(x^2+y^2)/sqrt(x^2+y^2+z^2)" & _
                                    " - gstuffz*y", gSEProcess)
                        SendCommand("e2: x*(-T_tank)*z*rad^2/(x^2+y^2)/sqrt(x^2+y^2+z^2)" & _
                                    " + gstuffz*x", gSEProcess)
                        SendCommand("e3: 0", gSEProcess)

                        ' The content integrand belongs to the same sphere_cl block as the energy
                        ' above.
                        SendCommand("content:", gSEProcess)
                        SendCommand("c1: -vstuff*y/3", gSEProcess)
                        SendCommand("c2: vstuff*x/3", gSEProcess)
                        SendCommand("c3: 0;}", gSEProcess)

                        ' sphere is an equality constraint, while sphere_in with nonpositive keeps
                        ' points where sqrt(x^2+y^2+z^2) - rad is at most 0, that is, on or inside
                        ' the sphere.
                        SendCommand("{define constraint sphere" & _
                                    " formula sqrt(x^2+y^2+z^2)-rad;}", gSEProcess)
                        SendCommand("{define constraint sphere_in nonpositive" & _
                                    " formula sqrt(x^2+y^2+z^2)-rad;}", gSEProcess)
                    End If
                End If
                'loading the free surface of the same configuration as that of the inner cylinder
                'which is there in the LFT
                If rect_vane_loaded Then
                    ' With rect_vane_loaded, the script depends on inner_cylinder_loaded; only the
                    ' path without the inner cylinder also reads the cl gcs script and refines.
                    If inner_cylinder_loaded Then
                        ' These paths set fill_fraction, while the other options set
                        ' fill_fraction_ini.
                        SendCommand("fill_fraction := " + tbFillRatio.Text, gSEProcess)
                        SendCommand("read """ + fwdpath + _
                                    "prebuilt/cyl_section_ellip_dome_xyz/" + _
                        "preb_pv_cyl_freesurf_xyz_1.ses""", gSEProcess)
                        SendCommand("if ring_baf_idx == 0 then " + _
                                 "{cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}}" _
                                , gSEProcess)
                    Else
                        SendCommand("fill_fraction := " + tbFillRatio.Text, gSEProcess)
                        quiet_load("read """ + fwdpath + _
                                    "prebuilt/cyl_section_ellip_dome_xyz/" + _
                        "preb_pv_freesurf_xyz_1.ses""", Not gComEchoed)
                        SendCommand("if ring_baf_idx == 0 then " + _
                         "{cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}}" _
                        , gSEProcess)
                        quiet_load("read """ + fwdpath + _
                        "prebuilt/cyl_section_ellip_dome_xyz/preb_fueltank_cl_gcs_2.ses""", Not gComEchoed)
                        ' The trailing 2 repeats the bracketed group twice, and gRefineWithR is
                        ' set afterwards to record that it ran.
                        ProcessCommand("{r; V 3; u}2")
                        gRefineWithR = True
                    End If
                Else
                    'the cl complementary case
                    If inner_cylinder_loaded Then
                        If len_cyl > 0 Then

                        ElseIf len_cyl = 0 Then
                            ' The spherical free surface is read only for equal cap half-heights;
                            ' otherwise nothing is read before the gcs script.
                            If upper_cap_half_z = lower_cap_half_z Then
                                SendCommand("fill_fraction := " + tbFillRatio.Text, gSEProcess)
                                SendCommand("read """ + fwdpath + _
                                "prebuilt/cyl_section_ellip_dome_xyz/" + _
                        "preb_freesurf_cl_sph_ct_xyz.ses""", gSEProcess)
                                SendCommand("{r; V; u}2", gSEProcess)
                                gRefineWithR = True
                            End If
                        End If
                        ' This gcs script is read whenever inner_cylinder_loaded, whatever the
                        ' tank shape.
                        SendCommand("read """ + fwdpath + _
                            "prebuilt/cyl_section_ellip_dome_xyz/preb_cl_sph_ct_xyz_gcs.ses""", gSEProcess)

                    Else
                        If len_cyl > 0 Then
                            SendCommand("fill_fraction := " + tbFillRatio.Text, gSEProcess)
                            quiet_load("read """ + fwdpath + _
                                "prebuilt/cyl_section_ellip_dome_xyz/preb_simple_freesurf_cl_xyz.ses""", Not gComEchoed)
                            SendCommand("if ring_baf_idx == 0 then " + _
                            "{cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}}" _
                            , gSEProcess)
                            ' Here the group is repeated three times, against twice in the
                            ' inner-cylinder paths.
                            ProcessCommand("{r; V; u}3")
                            gRefineWithR = True
                        ElseIf len_cyl = 0 Then
                            ' As above, unequal cap half-heights skip the free-surface read.
                            If upper_cap_half_z = lower_cap_half_z Then
                                SendCommand("fill_fraction := " + tbFillRatio.Text, gSEProcess)
                                SendCommand("read """ + fwdpath + _
                                    "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_cl_sph_xyz.ses""", gSEProcess)
                                ProcessCommand("{r; V; u}3")
                                gRefineWithR = True
                            End If
                        End If
                    End If
                End If
                ' For every contact-line path, the ring-baffle commands, now including
                ' cons_adj_ringbaf_cl, are emptied again when ring_baf_idx is 0, and cons_adj_idx
                ' is reset.
                SendCommand("if ring_baf_idx == 0 then " + _
                                "{cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={};" + _
                                " cons_adj_ringbaf_cl := {}}", gSEProcess)
                SendCommand("cons_adj_idx := 0", gSEProcess)
            Else
                show_message("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

#End Region

        ' These shared steps run for every option that did not exit, and also when no option is
        ' checked.
        SendCommand("bond_initialize := {}", gSEProcess)
        SendCommand("weber_initialize := {}", gSEProcess)
        SendCommand("find_lt", gSEProcess)
    End Sub

    ''' <summary>
    ''' Hides rather than closes the form, so its controls keep their state; each opened flag
    ''' changes together with its form's visibility, which keeps the two in step.
    ''' </summary>
    Private Sub btnCancel_Click_1(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Hide()
        gfrmPrebClosedTanksOpened = False
        gfrmtegraph.Visible = True
        gfrmtegraphOpened = True
        gfrmParameters.Visible = False
        gfrmParametersOpened = False
    End Sub
End Class
