' Validates the fill ratio and related inputs. In contact-line mode it then writes a solver script
' for a liquid free surface in a prism (model_id 1) or a pyramid (model_id 2, inverted or
' upright), and has the host read it. The script seeds a fan mesh at the fill height and defines
' procedures that pull straying vertices onto walls, split ring vertices, merge the pieces and
' form the bottom contact line. Script flags ending in _inx hand the stage from one procedure to
' the next, and convergence_special_operation tests them in a fixed order. Numbers derived from
' SideNumber, literals written for four sides and the script's n_side must all agree.
Imports System.Drawing.Drawing2D
Imports System.IO

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' This checks the fill ratio and, in contact-line mode, writes the free-surface script to
    ''' FILE_FREESURF. The script holds the fill level, the mesh of the liquid surface, and the
    ''' procedures that split and merge that surface while it converges. The script is then loaded
    ''' into the running solver and the solver state is dumped.
    ''' </summary>
    Private Sub btnFreeSurfPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreeSurfPrev.Click


        ' This is set before the checks, so it holds 2 even when one of them exits early.
        objHost.PlugInPassFreeSrfCfg(2)


        If Not Double.TryParse(tbFillRatio.Text, Nothing) Then
            ' Each failed check shows one message and returns. So at most one message appears per
            ' click, and no script is written or read on that click.
            objHost.PlugInShowMessage("Please enter a real number for Fill Ratio!", "Prebuilt NPrism")
            Exit Sub
        ElseIf (Convert.ToDouble(tbFillRatio.Text) < 0) Then
            objHost.PlugInShowMessage("Please enter a positive real number for Fill Ratio!", "Prebuilt NPrism")
            Exit Sub
        ElseIf rbCLMode.Checked AndAlso model_id = 1 AndAlso prism_mode = 2 AndAlso Not Double.TryParse(tbGAnglePhi.Text, Nothing) Then
            objHost.PlugInShowMessage("Please enter a real number for Phi!", "Prebuilt NPrism")
            Exit Sub
        Else
            ' Bubble mode by itself writes no script. After this check, control reaches the read
            ' and the host commands at the end of the handler.
            If rbBubbleMode.Checked = True Then
                ' Only an empty center field is rejected here.
                If tbFSCenter.TextLength = 0 Then
                    ' Nothing in this handler reads the center value itself. Any non-empty text,
                    ' even text that is not a number, lets the click continue.
                    objHost.PlugInShowMessage("Please enter a real number for the center of free surface!", "Prebuilt NPrism")
                    Exit Sub
                End If
            End If

            ' Everything that builds the script sits in this branch. The text depends on model_id,
            ' prism_mode, topo_mode, SideNumber, cbInvertedPyramid and fwdpath as they stand at
            ' the moment of the click.
            If rbCLMode.Checked = True Then
                ' This is the running wedge-boundary angle for vertex_constr_adj. Each prism_mode
                ' 1 loop resets it to its own start value and adds one step per iteration, so its
                ' value only matters inside those loops.
                Dim _adjAngle As Double = 0
                ' Each side's wedge spans 2*pi/SideNumber: pi/2 (about 1.5708) for 4 sides and
                ' about 1.2566 for 5.
                Dim _adjAngleStepSize As Double = 2 * Math.PI / SideNumber
                ' Parity picks the wedge layout. With an odd count the first boundary sits one
                ' full step past pi/2; with an even count it sits half a step past.
                Dim _tmp_inx As Integer = SideNumber Mod 2

                ' CreateText replaces any existing file. Leaving the Using block closes and
                ' flushes the writer before quiet_load reads the file.
                Using objWriter As System.IO.StreamWriter = System.IO.File.CreateText(FILE_FREESURF)
                    ' This empty line and the other blank WriteLine calls only space out the
                    ' script; they define nothing.
                    objWriter.WriteLine("")
                    ' The text is written as typed, not as the parsed value, with a decimal comma
                    ' as a point.
                    objWriter.WriteLine("fill_fraction := " & tbFillRatio.Text.Replace(",", "."))
                    ' fill_fraction_old starts equal to fill_fraction. No procedure written in
                    ' this file reads or changes it.
                    objWriter.WriteLine("fill_fraction_old := fill_fraction")

                    ' For the prism the fill height is liquid volume over base area. The flat
                    ' starting surface therefore sits at the level that volume reaches between
                    ' straight walls.
                    If model_id = 1 Then
                        ' For example, vol_total 12, fill_fraction 0.25 and area_base 4 give
                        ' h_freesurf = 0.75.
                        objWriter.WriteLine("h_freesurf := vol_total*fill_fraction/area_base")
                    End If

                    ' Both pyramid branches compute l_freesurf and then h_freesurf. The ring
                    ' vertices below are scaled by l_freesurf/l_base, so a fill that makes
                    ' l_freesurf 0 puts every ring vertex at x = 0, y = 0.
                    If model_id = 2 Then
                        If cbInvertedPyramid.Checked = True Then
                            ' The free-surface edge length grows with the cube root of the liquid
                            ' volume. For example, with tan(beta) = 1, alpha_base = pi/4 (so
                            ' sin(2*alpha_base) = 1) and vol_total*fill_fraction = 36, l_freesurf
                            ' = 216^(1/3) = 6. Then h_freesurf = 6*0.5/1 = 3.
                            objWriter.WriteLine("l_freesurf := (6*tan(beta)/sin(2*alpha_base)^2*vol_total*fill_fraction)^(1/3)")
                            ' The ring height is derived from l_freesurf and the two angles alone.
                            ' Unlike the prism formula, it does not use area_base.
                            objWriter.WriteLine("h_freesurf := l_freesurf*sin(alpha_base)*cos(alpha_base)/tan(beta)")
                        Else
                            ' This is the same formula applied to the empty volume
                            ' vol_total*(1-fill_fraction), and that depth is taken off h_pyramid.
                            ' With the numbers above applied to the empty part, the surface sits 3
                            ' below h_pyramid. A fill of 1 gives l_freesurf = 0 and puts the
                            ' surface at h_pyramid.
                            objWriter.WriteLine("l_freesurf := (6*tan(beta)/sin(2*alpha_base)^2*vol_total*(1-fill_fraction))^(1/3)")
                            ' The depth is subtracted from h_pyramid, so the ring rises as
                            ' fill_fraction grows, just as in the inverted case, even though the
                            ' formula is fed the empty volume.
                            objWriter.WriteLine("h_freesurf := h_pyramid - l_freesurf*sin(alpha_base)*cos(alpha_base)/tan(beta)")
                        End If
                    End If

                    ' free_surface_model_id is written as 2 for every model and mode that reaches
                    ' this point. The form's model_id is not copied into it.
                    objWriter.WriteLine("free_surface_model_id := 2")
                    ' For SideNumber = 4 the arrays hold 6 vertices, 12 edges and 8 facets.
                    ' Vertices are the ring 1..n, the center n+1 and the apex n+2. Edges are the
                    ' ring 1..n, spokes n+1..2n and apex edges 2n+1..3n. Facets are the fan 1..n
                    ' and the side facets n+1..2n. Only the inverted pyramid fills the last slot
                    ' of each group.
                    objWriter.WriteLine("define prism_fs_v integer[" & (SideNumber + 2).ToString & "]")
                    ' These sizes are numbers computed here from SideNumber; SideNumber = 5 gives
                    ' integer[7], integer[15] and integer[10]. The arrays defined later are sized
                    ' by the script's own n_side instead.
                    objWriter.WriteLine("define prism_fs_e integer[" & (3 * SideNumber).ToString & "]")
                    objWriter.WriteLine("define prism_fs_f integer[" & (2 * SideNumber).ToString & "]")
                    ' prism_fs_b has a single slot because the liquid is one body. The fan facets
                    ' and the prism's split and merge calls all refer to prism_fs_b[1].
                    objWriter.WriteLine("define prism_fs_b integer[1]")
                    objWriter.WriteLine("")

                    ' Lines starting with // only label sections of the written text, like the
                    ' trailing // top_limit labels on constraint lines.
                    objWriter.WriteLine("// create vertices")
                    ' The prism ring sits exactly on the corners (x_i, y_i) at height h_freesurf.
                    ' The pyramid branches below scale the same corners instead.
                    If model_id = 1 Then
                        For i As Integer = 1 To SideNumber
                            ' x_i and y_i are written as names, not numbers, so they must already
                            ' be defined in the solver when this file is read. The corner
                            ' positions therefore come from the loaded model, not from this form.
                            objWriter.WriteLine("prism_fs_v[" & i.ToString & "] := new_vertex(x_" & i.ToString & ", y_" & i.ToString & ", h_freesurf)")
                            If (i = 1) Then
                                ' Constraint numbers come in blocks of five per side: side k owns
                                ' 5*(k-1)+1 through 5*k, and 5*(k-1)+2 is the one the script
                                ' labels side_k_cl. Numbers above 5*SideNumber belong to the top
                                ' and bottom, with 5*SideNumber+2 labelled top_limit. Ring vertex
                                ' 1 sits where side SideNumber meets side 1, so it carries both
                                ' contact-line constraints. For SideNumber = 4 that is 17 and 2,
                                ' plus top limit 22.
                                objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * (SideNumber - 1) + 2).ToString)
                                objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * (i - 1) + 2).ToString)
                                ' Every prism ring vertex gets 5*SideNumber+2, which is 22 for
                                ' four sides. interf_bifur_screen later watches each ring vertex
                                ' for a hit on exactly this number, so the two must stay equal.
                                objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * SideNumber + 2).ToString & " // top_limit")
                            Else
                                ' Ring vertex i sits between sides i-1 and i, so for i = 3 it gets
                                ' 7 and 12. Vertex 1 needs its own branch because 5*(i-2)+2 would
                                ' give -3 there.
                                objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * (i - 2) + 2).ToString)
                                objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * (i - 1) + 2).ToString)
                                objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * SideNumber + 2).ToString & " // top_limit")
                            End If
                        Next
                        ' The center vertex takes slot SideNumber+1 and gets no constraint, so the
                        ' solver is free to move it while the ring stays on the walls.
                        objWriter.WriteLine("prism_fs_v[" & (SideNumber + 1).ToString & "] := new_vertex(0, 0, h_freesurf)")
                    ElseIf model_id = 2 Then
                        ' The inverted pyramid writes the same ring and center as the prism, plus
                        ' an apex vertex at slot SideNumber+2. Its ring uses the prism's 5*(k-1)+2
                        ' contact-line numbering.
                        If cbInvertedPyramid.Checked = True Then
                            For i As Integer = 1 To SideNumber
                                ' Each base corner is scaled by l_freesurf/l_base, so the ring is
                                ' the base outline at the surface's size. Unlike the prism, these
                                ' ring vertices get no top_limit constraint.
                                objWriter.WriteLine("prism_fs_v[" & i.ToString & "] := new_vertex(l_freesurf/l_base*x_" & i.ToString & ", l_freesurf/l_base*y_" & i.ToString & ", h_freesurf)")
                                If (i = 1) Then
                                    ' Ring vertex 1 again carries the contact lines of side
                                    ' SideNumber and side 1, which is 17 and 2 for four sides.
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * (SideNumber - 1) + 2).ToString)
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * (i - 1) + 2).ToString)
                                Else
                                    ' Vertex i gets the lines of sides i-1 and i, so for i = 4
                                    ' these are 12 and 17.
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * (i - 2) + 2).ToString)
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (5 * (i - 1) + 2).ToString)
                                End If
                            Next
                            ' The center vertex is at x = 0, y = 0 and height h_freesurf,
                            ' unconstrained, as in the prism.
                            objWriter.WriteLine("prism_fs_v[" & (SideNumber + 1).ToString & "] := new_vertex(0, 0, h_freesurf)")
                            ' The apex is fixed at the origin. Only the inverted pyramid uses slot
                            ' SideNumber+2, and the side facets close the liquid down to this
                            ' point.
                            objWriter.WriteLine("prism_fs_v[" & (SideNumber + 2).ToString & "] := new_vertex(0, 0, 0)")
                            ' Being fixed keeps the apex in place. It also takes the apex out of
                            ' vertex_constr_adj, whose foreach only visits vertices that are not
                            ' fixed.
                            objWriter.WriteLine("set vertex[prism_fs_v[" & (SideNumber + 2).ToString & "]] fixed")
                        Else
                            ' The upright pyramid uses the same scaled ring but its own compact
                            ' numbering: 2k for side k's contact line and 10 for the top.
                            For i As Integer = 1 To SideNumber
                                objWriter.WriteLine("prism_fs_v[" & i.ToString & "] := new_vertex(l_freesurf/l_base*x_" & i.ToString & ", l_freesurf/l_base*y_" & i.ToString & ", h_freesurf)")
                                If (i = 1) Then
                                    ' This shape uses its own numbering: side k's contact line is
                                    ' 2*k and the top limit is 10. The literals 8 and 10 equal
                                    ' 2*SideNumber and 2*SideNumber+2 only when SideNumber is 4.
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & "8")
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & "2")
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & "10 // top_limit")
                                Else
                                    ' For i = 3 this gives 4 and 6, the contact lines of sides 2
                                    ' and 3. The top limit for these ring vertices is written as
                                    ' the literal 10.
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (2 * (i - 1)).ToString)
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & (2 * (i)).ToString)
                                    objWriter.WriteLine("set vertex[prism_fs_v[" & i.ToString & "]] constraint " & "10 // top_limit")
                                End If
                            Next
                            ' With no apex, the upright mesh is only the ring, the center and the
                            ' fan between them, all at h_freesurf.
                            objWriter.WriteLine("prism_fs_v[" & (SideNumber + 1).ToString & "] := new_vertex(0, 0, h_freesurf)")
                        End If
                    End If


                    objWriter.WriteLine("// create edges")
                    ' Each ring edge gets the same contact-line and top-limit numbers as the two
                    ' ring vertices it joins. Its ends and its length therefore lie on the same
                    ' wall line.
                    If model_id = 1 Then
                        For i As Integer = 1 To (SideNumber - 1)
                            ' Edge i runs from v_i to v_i+1 and lies on side i's contact line. For
                            ' SideNumber = 4, edge 2 gets 7 and 22.
                            objWriter.WriteLine("prism_fs_e[" & i.ToString & "] := new_edge(prism_fs_v[" & i.ToString & "], prism_fs_v[" & (i + 1).ToString & "])")
                            objWriter.WriteLine("set edge[prism_fs_e[" & i.ToString & "]] constraint " & (5 * (i - 1) + 2).ToString & " // side_" & i.ToString & "_cl")
                            objWriter.WriteLine("set edge[prism_fs_e[" & i.ToString & "]] constraint " & (5 * (SideNumber) + 2).ToString & " // top_limit")
                        Next
                        ' The last ring edge closes the loop back to v1 and lies on side
                        ' SideNumber's contact line.
                        objWriter.WriteLine("prism_fs_e[" & SideNumber.ToString & "] := new_edge(prism_fs_v[" & SideNumber.ToString & "], prism_fs_v[1])")
                        ' For four sides the closing edge e4 gets 17 and 22. That matches the pair
                        ' ring vertex 1 carries besides 2.
                        objWriter.WriteLine("set edge[prism_fs_e[" & SideNumber.ToString & "]] constraint " & (5 * (SideNumber - 1) + 2).ToString & " // side_" & SideNumber.ToString & "_cl")
                        objWriter.WriteLine("set edge[prism_fs_e[" & SideNumber.ToString & "]] constraint " & (5 * (SideNumber) + 2).ToString & " // top_limit")

                        ' Spoke SideNumber+k joins ring vertex k to the center vertex
                        ' SideNumber+1. The facet formulas below depend on this slot order.
                        For i As Integer = (SideNumber + 1) To (2 * SideNumber)
                            ' Spoke SideNumber+k joins ring vertex k to the center. For SideNumber
                            ' = 4, e5 joins v1 to v5 and e8 joins v4 to v5. Spokes get no
                            ' constraint.
                            objWriter.WriteLine("prism_fs_e[" & i.ToString & "] := new_edge(prism_fs_v[" & (i - SideNumber).ToString & "], prism_fs_v[" & (SideNumber + 1).ToString & "])")
                        Next

                    ElseIf model_id = 2 Then
                        If cbInvertedPyramid.Checked = True Then

                            ' The ring edges use the same numbering as the prism, including
                            ' top_limit on each ring edge, even though these ring vertices were
                            ' created without it.
                            For i As Integer = 1 To (SideNumber - 1)
                                objWriter.WriteLine("prism_fs_e[" & i.ToString & "] := new_edge(prism_fs_v[" & i.ToString & "], prism_fs_v[" & (i + 1).ToString & "])")
                                objWriter.WriteLine("set edge[prism_fs_e[" & i.ToString & "]] constraint " & (5 * (i - 1) + 2).ToString & " // side_" & i.ToString & "_cl")
                                objWriter.WriteLine("set edge[prism_fs_e[" & i.ToString & "]] constraint " & (5 * (SideNumber) + 2).ToString & " // top_limit")
                            Next
                            objWriter.WriteLine("prism_fs_e[" & SideNumber.ToString & "] := new_edge(prism_fs_v[" & SideNumber.ToString & "], prism_fs_v[1])")
                            objWriter.WriteLine("set edge[prism_fs_e[" & SideNumber.ToString & "]] constraint " & (5 * (SideNumber - 1) + 2).ToString & " // side_" & SideNumber.ToString & "_cl")
                            objWriter.WriteLine("set edge[prism_fs_e[" & SideNumber.ToString & "]] constraint " & (5 * (SideNumber) + 2).ToString & " // top_limit")

                            ' These spokes match the prism layout, so the fan facets below can use
                            ' the same edge indices.
                            For i As Integer = (SideNumber + 1) To (2 * SideNumber)
                                objWriter.WriteLine("prism_fs_e[" & i.ToString & "] := new_edge(prism_fs_v[" & (i - SideNumber).ToString & "], prism_fs_v[" & (SideNumber + 1).ToString & "])")
                            Next

                            ' Apex edge 2*SideNumber+k joins ring vertex k to the apex vertex
                            ' SideNumber+2.
                            For i As Integer = (2 * SideNumber + 1) To (3 * SideNumber)
                                ' For four sides this writes e9 = v1 to v6, e10 = v2 to v6, e11 =
                                ' v3 to v6 and e12 = v4 to v6. Their constraints follow as
                                ' literals.
                                objWriter.WriteLine("prism_fs_e[" & i.ToString & "] := new_edge(prism_fs_v[" & (i - 2 * SideNumber).ToString & "], prism_fs_v[" & (SideNumber + 2).ToString & "])")
                            Next

                            ' Edges 9 to 12 are 2*SideNumber+1 to 3*SideNumber, and constraints 2,
                            ' 7, 12 and 17 are 5*(k-1)+2, only when SideNumber is 4. Edge 9 runs
                            ' from ring vertex 1 to the apex along the corner where sides 4 and 1
                            ' meet, so it carries both of their contact-line constraints.
                            objWriter.WriteLine("set edge[prism_fs_e[9]] constraint 17")
                            objWriter.WriteLine("set edge[prism_fs_e[9]] constraint 2")
                            ' Edge 10 runs down the corner of sides 1 and 2, so it takes 2 and 7.
                            ' Edges 11 and 12 follow the same way with 7 and 12, then 12 and 17.
                            objWriter.WriteLine("set edge[prism_fs_e[10]] constraint 2")
                            objWriter.WriteLine("set edge[prism_fs_e[10]] constraint 7")
                            objWriter.WriteLine("set edge[prism_fs_e[11]] constraint 7")
                            objWriter.WriteLine("set edge[prism_fs_e[11]] constraint 12")
                            objWriter.WriteLine("set edge[prism_fs_e[12]] constraint 12")
                            objWriter.WriteLine("set edge[prism_fs_e[12]] constraint 17")
                        Else
                            For i As Integer = 1 To (SideNumber - 1)
                                objWriter.WriteLine("prism_fs_e[" & i.ToString & "] := new_edge(prism_fs_v[" & i.ToString & "], prism_fs_v[" & (i + 1).ToString & "])")
                                objWriter.WriteLine("set edge[prism_fs_e[" & i.ToString & "]] constraint " & (2 * (i)).ToString & " // side_" & i.ToString & "_cl")
                                objWriter.WriteLine("set edge[prism_fs_e[" & i.ToString & "]] constraint " & (10).ToString & " // top_limit")
                            Next
                            objWriter.WriteLine("prism_fs_e[" & SideNumber.ToString & "] := new_edge(prism_fs_v[" & SideNumber.ToString & "], prism_fs_v[1])")
                            objWriter.WriteLine("set edge[prism_fs_e[" & SideNumber.ToString & "]] constraint 8" & " // side_" & SideNumber.ToString & "_cl")
                            objWriter.WriteLine("set edge[prism_fs_e[" & SideNumber.ToString & "]] constraint " & (10).ToString & " // top_limit")

                            ' These are the same spokes as in the prism, so the shared fan-facet
                            ' formulas apply unchanged.
                            For i As Integer = (SideNumber + 1) To (2 * SideNumber)
                                objWriter.WriteLine("prism_fs_e[" & i.ToString & "] := new_edge(prism_fs_v[" & (i - SideNumber).ToString & "], prism_fs_v[" & (SideNumber + 1).ToString & "])")
                            Next
                        End If

                    End If


                    objWriter.WriteLine("")
                    objWriter.WriteLine("//create facets")
                    ' new_body returns the id of a new body. Facets join it through frontbody
                    ' below, and its target volume is set only after the facets exist.
                    objWriter.WriteLine("prism_fs_b[1] := new_body")
                    objWriter.WriteLine("")
                    ' All three shapes build the same fan of SideNumber triangles from ring edges
                    ' and spokes. They differ only in the settings applied afterwards.
                    If model_id = 1 Then
                        For i As Integer = 1 To (SideNumber - 1)
                            ' Facet i is ring edge i (v_i to v_i+1), then spoke SideNumber+i+1
                            ' (v_i+1 to the center), then spoke SideNumber+i reversed (center back
                            ' to v_i). Every fan triangle therefore has the same winding, and
                            ' frontbody refers to the same side for all of them. The last facet
                            ' wraps to spoke SideNumber+1.
                            objWriter.WriteLine("prism_fs_f[" & i.ToString & "] := new_facet(prism_fs_e[" & i.ToString & "], prism_fs_e[" & (SideNumber + i + 1).ToString & "],-prism_fs_e[" & (SideNumber + i).ToString & "])")
                        Next
                        ' For four sides this is new_facet(e4, e5, -e8): v4 to v1, then v1 to the
                        ' center, then the center back to v4.
                        objWriter.WriteLine("prism_fs_f[" & SideNumber.ToString & "] := new_facet(prism_fs_e[" & SideNumber.ToString & "], prism_fs_e[" & (SideNumber + 1).ToString & "],-prism_fs_e[" & (2 * SideNumber).ToString & "])")
                        ' The for loop is written as script text, so id_ind is a script variable,
                        ' and its bound is fixed as a number when the file is written.
                        objWriter.WriteLine("for (id_ind := 1; id_ind < " & (SideNumber + 1).ToString & "; id_ind += 1) {")
                        ' id_ind < SideNumber+1 covers slots 1 to SideNumber, so only the fan
                        ' facets are set here.
                        objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] tension 1;")
                        ' Each fan facet joins the quantity gPE. The split and merge procedures
                        ' below add the facets they create to gPE too.
                        objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] quantity gPE;")
                        ' The two colours tell the front and back faces apart, and which face is
                        ' the front follows from the edge order used in new_facet.
                        objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] frontcolor lightblue;")
                        objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] backcolor brown;")
                        ' frontbody counts these facets toward the body's volume. That is what
                        ' lets the target volume set below hold the fill while the surface moves.
                        objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] frontbody prism_fs_b[1];")
                        objWriter.WriteLine("          }")

                    ElseIf model_id = 2 Then
                        If cbInvertedPyramid.Checked = True Then
                            For i As Integer = 1 To (SideNumber - 1)
                                objWriter.WriteLine("prism_fs_f[" & i.ToString & "] := new_facet(prism_fs_e[" & i.ToString & "], prism_fs_e[" & (SideNumber + i + 1).ToString & "],-prism_fs_e[" & (SideNumber + i).ToString & "])")
                            Next
                            objWriter.WriteLine("prism_fs_f[" & SideNumber.ToString & "] := new_facet(prism_fs_e[" & SideNumber.ToString & "], prism_fs_e[" & (SideNumber + 1).ToString & "],-prism_fs_e[" & (2 * SideNumber).ToString & "])")
                            ' These are the same fan settings as the prism, except that no
                            ' backcolor is written here.
                            objWriter.WriteLine("for (id_ind := 1; id_ind < " & (SideNumber + 1).ToString & "; id_ind += 1) {")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] tension 1;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] quantity gPE;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] frontcolor lightblue;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] frontbody prism_fs_b[1];")
                            objWriter.WriteLine("          }")

                            ' Facet 5 runs from v1 to the apex on edge 9, from the apex to v2 on
                            ' edge 10 reversed, and from v2 back to v1 on edge 1 reversed, which
                            ' makes a closed loop. Flipping any one sign breaks the loop. These
                            ' literals assume SideNumber = 4.
                            objWriter.WriteLine("prism_fs_f[5] := new_facet(prism_fs_e[9], -prism_fs_e[10], -prism_fs_e[1])")
                            ' Facets 6 to 8 follow the same pattern shifted by one side. Facet 8
                            ' wraps round from e12 back to e9 and closes with -e4.
                            objWriter.WriteLine("prism_fs_f[6] := new_facet(prism_fs_e[10], -prism_fs_e[11], -prism_fs_e[2])")
                            objWriter.WriteLine("prism_fs_f[7] := new_facet(prism_fs_e[11], -prism_fs_e[12], -prism_fs_e[3])")
                            objWriter.WriteLine("prism_fs_f[8] := new_facet(prism_fs_e[12], -prism_fs_e[9], -prism_fs_e[4])")

                            ' id_ind runs from 5 to 8, which covers exactly the four side facets.
                            ' The bound is written for four sides.
                            objWriter.WriteLine("for (id_ind := 5; id_ind < 9; id_ind += 1) {")
                            ' For id_ind 5 to 8 this gives constraints 2, 7, 12 and 17, so each
                            ' side facet lies on the same wall constraint as the ring edge it
                            ' shares.
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] constraint 5*(id_ind-5)+2;")
                            ' Side facets take tension sidewall_tension_1 instead of 1. The
                            ' inverted pyramid's split and merge procedures give the same value to
                            ' the new facets they create.
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] tension sidewall_tension_1;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] quantity gPE;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] frontcolor lightblue;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] backcolor brown;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] frontbody prism_fs_b[1];")
                            objWriter.WriteLine("          }")
                        Else
                            For i As Integer = 1 To (SideNumber - 1)

                                objWriter.WriteLine("prism_fs_f[" & i.ToString & "] := new_facet(prism_fs_e[" & i.ToString & "], prism_fs_e[" & (SideNumber + i + 1).ToString & "],-prism_fs_e[" & (SideNumber + i).ToString & "])")
                            Next
                            objWriter.WriteLine("prism_fs_f[" & SideNumber.ToString & "] := new_facet(prism_fs_e[" & SideNumber.ToString & "], prism_fs_e[" & (SideNumber + 1).ToString & "],-prism_fs_e[" & (2 * SideNumber).ToString & "])")
                            ' These are the same fan settings as the prism, backcolor included.
                            objWriter.WriteLine("for (id_ind := 1; id_ind < " & (SideNumber + 1).ToString & "; id_ind += 1) {")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] tension 1;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] quantity gPE;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] frontcolor lightblue;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] backcolor brown;")
                            objWriter.WriteLine("          set facet[prism_fs_f[id_ind]] frontbody prism_fs_b[1];")
                            objWriter.WriteLine("          }")
                            ' The upright pyramid sets volconst when the body is created, while
                            ' the prism sets it only after every merge has finished.
                            objWriter.WriteLine("set body[prism_fs_b[1]].volconst vol_total")
                        End If
                    End If
                    ' The target volume is vol_total*fill_fraction for every shape.
                    objWriter.WriteLine("set body[prism_fs_b[1]].target vol_total*fill_fraction")
                    objWriter.WriteLine("")

                    ' In the starting state, vertex adjustment and contact-line screening are both
                    ' on.
                    objWriter.WriteLine("vertex_constr_adj_inx := 1")
                    ' v_hit_constr_count accumulates hits inside vertex_constr_adj. It starts at 0
                    ' here and goes back to 0 only when its threshold is passed.
                    objWriter.WriteLine("v_hit_constr_count := 0")
                    ' contact_line_formation_inx stays 1 until contact_line_formation has run.
                    ' While it is 1, hits on the bottom constraint are left out of
                    ' v_hit_constr_count.
                    objWriter.WriteLine("contact_line_formation_inx := 1")

                    objWriter.WriteLine("")
                    ' This header opens two braces, one for the procedure and one for the foreach
                    ' body. Each shape branch below must close the foreach after its wall and
                    ' height tests, and the procedure after its counting lines.
                    objWriter.WriteLine("vertex_constr_adj := {printf " & Chr(34) & "stage vertex_constr_adj" & "\n" & Chr(34) & ";  foreach vertex vv where not fixed do {")

                    ' For the prism, the wall assignment depends on prism_mode. The height thirds
                    ' and the hit counting that follow are written the same way for both modes.
                    If model_id = 1 Then

                        ' prism_mode 1 writes angular wedges computed from SideNumber, so it
                        ' adapts to the side count. prism_mode 2 writes four fixed quadrants with
                        ' literal numbers.
                        If prism_mode = 1 Then
                            ' _tmp_inx is 1 for odd SideNumber. The odd branch starts one full
                            ' step past pi/2 and runs SideNumber iterations, one per side.
                            If _tmp_inx = 1 Then
                                _adjAngle = _adjAngleStepSize
                                For i As Integer = 1 To (SideNumber)
                                    ' For SideNumber = 5 the first test uses tan(pi/2 + 1.2566),
                                    ' about -0.3249. Side 1's region is therefore x < 0 with y
                                    ' above about -0.3249 times x.
                                    If (i = 1) Then
                                        ' Double.ToString follows the current culture and may
                                        ' write a decimal comma, while the script needs a point,
                                        ' hence the Replace. Each wedge boundary is a line through
                                        ' the z axis with slope tan(pi/2+angle). Every test fixes
                                        ' the sign of vv.x before comparing vv.y with vv.x times
                                        ' that slope, so a wedge that crosses x = 0 has to be
                                        ' written as two tests, one for each half.
                                        objWriter.WriteLine("                       if vv.x < 0 && vv.y > vv.x*tan(pi/2+" & _adjAngle.ToString.Replace(",", ".") & ") then")
                                        objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 1) + 2).ToString & " == 0 then")
                                        objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 1) + 1).ToString & " == 0 then")
                                        objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 1) + 1).ToString)
                                        objWriter.WriteLine("                                  };")
                                        objWriter.WriteLine("                              };")
                                        objWriter.WriteLine("                          };")
                                    Else
                                        ' For odd SideNumber, the side of each wedge depends on i.
                                        ' If 2*i-1 < SideNumber, the wedge lies wholly at x < 0.
                                        ' If it equals SideNumber, the wedge straddles the
                                        ' negative y axis and is split in two. When i =
                                        ' SideNumber, the wedge is the last one on x > 0 and has
                                        ' only one bound. All other wedges lie on x > 0 with two
                                        ' bounds. For SideNumber = 5, sides 1 and 2 are on the
                                        ' left, 3 is split, 4 is on the right, and 5 is the last.
                                        If (2 * i - 1) < SideNumber Then
                                            ' The lower bound comes from this side's boundary
                                            ' _adjAngle and the upper bound from the previous one,
                                            ' _adjAngle - step. For SideNumber = 5 and i = 2 the
                                            ' slopes are tan(pi/2 + 2.5133) and tan(pi/2 +
                                            ' 1.2566).
                                            objWriter.WriteLine("                       if vv.x < 0 && vv.y > vv.x*tan(pi/2+" & _adjAngle.ToString.Replace(",", ".") & ") && vv.y < vv.x*tan(pi/2+" & (_adjAngle - _adjAngleStepSize).ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 1) + 2).ToString & " == 0 then")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 1) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 1) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                        ElseIf (2 * i - 1) = SideNumber Then
                                            ' This is the left half of the straddling wedge: x < 0
                                            ' and below the previous boundary. For SideNumber = 5
                                            ' this is i = 3, with the previous boundary at pi/2 +
                                            ' 2.5133 on this side and the current one at pi/2 +
                                            ' 3.7699 on the right.
                                            objWriter.WriteLine("                       if vv.x < 0 && vv.y < vv.x*tan(pi/2+" & (_adjAngle - _adjAngleStepSize).ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 1) + 2).ToString & " == 0 then")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 1) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  { set vv constraint " & (5 * (i - 1) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                            ' This is the right half of the same wedge, bounded by
                                            ' the current boundary. Both halves assign the same
                                            ' constraint 5*(i-1)+1, which is 11 for i = 3.
                                            objWriter.WriteLine("                       if vv.x > 0 && vv.y < vv.x*tan(pi/2+" & _adjAngle.ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 1) + 2).ToString & " == 0 then")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 1) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 1) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                        ElseIf i = SideNumber Then
                                            ' In the last wedge only the previous boundary bounds
                                            ' the region on x > 0. For SideNumber = 5, i = 5
                                            ' assigns 21 unless the vertex is on 22 or already on
                                            ' 21.
                                            objWriter.WriteLine("                       if vv.x > 0 && vv.y > vv.x*tan(pi/2+" & (_adjAngle - _adjAngleStepSize).ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 1) + 2).ToString & " == 0 then ")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 1) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 1) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                        Else
                                            ' This is a right-side wedge between the current and
                                            ' previous boundaries. For SideNumber = 5 it is i = 4,
                                            ' which assigns 16 unless the vertex is on 17.
                                            objWriter.WriteLine("                       if vv.x > 0 && vv.y < vv.x*tan(pi/2+" & _adjAngle.ToString.Replace(",", ".") & ") && vv.y > vv.x*tan(pi/2+" & (_adjAngle - _adjAngleStepSize).ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 1) + 2).ToString & " == 0 then ")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 1) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 1) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                        End If
                                    End If
                                    ' Advancing after each side makes side i's boundary pi/2 +
                                    ' i*step in the odd case.
                                    _adjAngle += _adjAngleStepSize
                                Next
                            ElseIf _tmp_inx = 0 Then
                                ' For even SideNumber the boundaries start half a step past pi/2,
                                ' so side SideNumber's wedge straddles the positive y axis. The
                                ' loop runs SideNumber+1 times, and iteration i handles side i-1,
                                ' except that i = 1 and i = SideNumber+1 both handle side
                                ' SideNumber, one for each half of its wedge. For SideNumber = 4,
                                ' i = 3 writes side 2, whose wedge straddles the negative y axis
                                ' and is split.
                                _adjAngle = _adjAngleStepSize / 2
                                ' The loop runs SideNumber+1 times so that side SideNumber's wedge
                                ' can be written once on each side of the y axis.
                                For i As Integer = 1 To (SideNumber + 1)
                                    If (i = 1) Then
                                        ' For SideNumber = 4 the slope is tan(3*pi/4) = -1, so
                                        ' with x < 0 the test is y > -x. That eighth of the plane
                                        ' goes to side 4's 16 unless the vertex is on 17 or
                                        ' already on 16.
                                        objWriter.WriteLine("                       if vv.x < 0 && vv.y > vv.x*tan(pi/2+" & _adjAngle.ToString.Replace(",", ".") & ") then")
                                        objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (SideNumber - 1) + 2).ToString & " == 0 then ")
                                        objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (SideNumber - 1) + 1).ToString & " == 0 then")
                                        objWriter.WriteLine("                                  {set vv constraint " & (5 * (SideNumber - 1) + 1).ToString)
                                        objWriter.WriteLine("                                  };")
                                        objWriter.WriteLine("                              };")
                                        objWriter.WriteLine("                          };")
                                    Else
                                        ' For SideNumber = 4 only i = 2 falls here, which is side
                                        ' 1. The slopes are tan(5*pi/4) = 1 and tan(3*pi/4) = -1,
                                        ' so with x < 0 the region is x < y < -x, around the
                                        ' negative x axis, and it gets 1 unless the vertex is on
                                        ' 2.
                                        If (2 * i - 2) < SideNumber Then
                                            objWriter.WriteLine("                       if vv.x < 0 && vv.y > vv.x*tan(pi/2+" & _adjAngle.ToString.Replace(",", ".") & ") && vv.y < vv.x*tan(pi/2+" & (_adjAngle - _adjAngleStepSize).ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 2) + 2).ToString & " == 0 then ")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 2) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 2) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                        ElseIf 2 * i - 2 = SideNumber Then
                                            objWriter.WriteLine("                       if vv.x < 0 && vv.y < vv.x*tan(pi/2+" & (_adjAngle - _adjAngleStepSize).ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 2) + 2).ToString & " == 0 then ")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 2) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 2) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                            objWriter.WriteLine("                       if vv.x > 0 && vv.y < vv.x*tan(pi/2+" & _adjAngle.ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 2) + 2).ToString & " == 0 then ")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 2) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 2) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                        ElseIf i = (SideNumber + 1) Then
                                            objWriter.WriteLine("                       if vv.x > 0 && vv.y > vv.x*tan(pi/2+" & (_adjAngle - _adjAngleStepSize).ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 2) + 2).ToString & " == 0 then ")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 2) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 2) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                        Else
                                            objWriter.WriteLine("                       if vv.x > 0 && vv.y < vv.x*tan(pi/2+" & _adjAngle.ToString.Replace(",", ".") & ") && vv.y > vv.x*tan(pi/2+" & (_adjAngle - _adjAngleStepSize).ToString.Replace(",", ".") & ") then")
                                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * (i - 2) + 2).ToString & " == 0 then ")
                                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * (i - 2) + 1).ToString & " == 0 then")
                                            objWriter.WriteLine("                                  {set vv constraint " & (5 * (i - 2) + 1).ToString)
                                            objWriter.WriteLine("                                  };")
                                            objWriter.WriteLine("                              };")
                                            objWriter.WriteLine("                          };")
                                        End If
                                    End If
                                    ' In the even case, the value of _adjAngle at iteration i is
                                    ' step/2 + (i-1)*step.
                                    _adjAngle += _adjAngleStepSize
                                Next
                            End If
                        ElseIf prism_mode = 2 Then
                            ' Mode 2 uses literal numbers, which match the 5*(k-1)+1 and 5*(k-1)+2
                            ' pattern only for SideNumber = 4. In each quadrant a vertex gets the
                            ' first constraint of both sides meeting there: 16 and 1, 1 and 6, 6
                            ' and 11, or 11 and 16. It is skipped when it is already on one of
                            ' those sides' contact lines or on any of 5, 10, 15 or 20.
                            objWriter.WriteLine("                       if vv.x < 0 && vv.y > 0 then")
                            ' Each nested test must read 0 before the next one is tried, so a
                            ' vertex on any listed constraint is left alone. A vertex with x or y
                            ' exactly 0 matches none of the four strict quadrant tests.
                            objWriter.WriteLine("                          {if vv.on_constraint 17 == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint 2 == 0 then")
                            objWriter.WriteLine("                                  {if vv.on_constraint 5 == 0 then")
                            objWriter.WriteLine("                                      {if vv.on_constraint 10 == 0 then")
                            objWriter.WriteLine("                                          {if vv.on_constraint 15 == 0 then")
                            objWriter.WriteLine("                                              {if vv.on_constraint 20 == 0 then")
                            ' 16 and 1 are tested separately, so a vertex that is already on one
                            ' of them still receives the other.
                            objWriter.WriteLine("                                                  {if vv.on_constraint 16 == 0 then")
                            objWriter.WriteLine("                                                      {set vv constraint 16}; ")
                            objWriter.WriteLine("                                                   if vv.on_constraint 1 == 0 then")
                            objWriter.WriteLine("                                                      {set vv constraint 1} ")
                            objWriter.WriteLine("                                                  };")
                            objWriter.WriteLine("                                              };")
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       if vv.x < 0 && vv.y < 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 2 == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint 7 == 0 then")
                            objWriter.WriteLine("                                  {if vv.on_constraint 5 == 0 then")
                            objWriter.WriteLine("                                      {if vv.on_constraint 10 == 0 then")
                            objWriter.WriteLine("                                          {if vv.on_constraint 15 == 0 then")
                            objWriter.WriteLine("                                              {if vv.on_constraint 20 == 0 then")
                            objWriter.WriteLine("                                                  {if vv.on_constraint 1 == 0 then")
                            objWriter.WriteLine("                                                      {set vv constraint 1}; ")
                            objWriter.WriteLine("                                                   if vv.on_constraint 6 == 0 then")
                            objWriter.WriteLine("                                                      {set vv constraint 6} ")
                            objWriter.WriteLine("                                                  };")
                            objWriter.WriteLine("                                              };")
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            ' The lower-right quadrant joins sides 2 and 3, with guards 7 and 12
                            ' and assignments 6 and 11.
                            objWriter.WriteLine("                       if vv.x > 0 && vv.y < 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 7 == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint 12 == 0 then")
                            objWriter.WriteLine("                                  {if vv.on_constraint 5 == 0 then")
                            objWriter.WriteLine("                                      {if vv.on_constraint 10 == 0 then")
                            objWriter.WriteLine("                                          {if vv.on_constraint 15 == 0 then")
                            objWriter.WriteLine("                                              {if vv.on_constraint 20 == 0 then")
                            objWriter.WriteLine("                                                  {if vv.on_constraint 6 == 0 then")
                            objWriter.WriteLine("                                                      {set vv constraint 6}; ")
                            objWriter.WriteLine("                                                   if vv.on_constraint 11 == 0 then")
                            objWriter.WriteLine("                                                      {set vv constraint 11} ")
                            objWriter.WriteLine("                                                  };")
                            objWriter.WriteLine("                                              };")
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            ' The upper-right quadrant joins sides 3 and 4, with guards 12 and 17
                            ' and assignments 11 and 16.
                            objWriter.WriteLine("                       if vv.x > 0 && vv.y > 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 12 == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint 17 == 0 then")
                            objWriter.WriteLine("                                  {if vv.on_constraint 5 == 0 then")
                            objWriter.WriteLine("                                      {if vv.on_constraint 10 == 0 then")
                            objWriter.WriteLine("                                          {if vv.on_constraint 15 == 0 then")
                            objWriter.WriteLine("                                              {if vv.on_constraint 20 == 0 then")
                            objWriter.WriteLine("                                                  {if vv.on_constraint 11 == 0 then")
                            objWriter.WriteLine("                                                      {set vv constraint 11}; ")
                            objWriter.WriteLine("                                                   if vv.on_constraint 16 == 0 then")
                            objWriter.WriteLine("                                                      {set vv constraint 16} ")
                            objWriter.WriteLine("                                                  };")
                            objWriter.WriteLine("                                              };")
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                        End If

                        ' Vertices in the top third, away from 5*SideNumber+1 and 5*SideNumber, go
                        ' onto the top limit 5*SideNumber+2. Vertices in the bottom third, away
                        ' from +3, +6 and +7, go onto 5*SideNumber+4. The middle third is never
                        ' touched. For SideNumber = 4 these are 22 and 24.
                        objWriter.WriteLine("                      if vv.z > 2/3*h_prism and vv.z < h_prism then")
                        ' 5*SideNumber+1 and 5*SideNumber are only tested, never assigned, in this
                        ' procedure. For four sides the guards are 21 and 20, and a vertex already
                        ' on 22 is skipped.
                        objWriter.WriteLine("                          {if vv.on_constraint " & (5 * SideNumber + 1).ToString & " == 0 then")
                        objWriter.WriteLine("                              {if vv.on_constraint " & (5 * SideNumber).ToString & " == 0 then")
                        objWriter.WriteLine("                                  {if vv.on_constraint " & (5 * SideNumber + 2).ToString & " == 0 then")
                        objWriter.WriteLine("                                      {set vv constraint " & (5 * SideNumber + 2).ToString)
                        objWriter.WriteLine("                                      };")
                        objWriter.WriteLine("                                  };")
                        objWriter.WriteLine("                              };")
                        objWriter.WriteLine("                          };")
                        ' This is a strict test against one third of h_prism. For four sides the
                        ' guards are 23, 26 and 27, the same numbers later passed to
                        ' contact_line_formation, and the assignment is 24.
                        objWriter.WriteLine("                      if vv.z < 1/3*h_prism then")
                        objWriter.WriteLine("                          {if vv.on_constraint " & (5 * SideNumber + 3).ToString & " == 0 then")
                        objWriter.WriteLine("                              {if vv.on_constraint " & (5 * SideNumber + 6).ToString & " == 0 then")
                        objWriter.WriteLine("                                  {if vv.on_constraint " & (5 * SideNumber + 7).ToString & " == 0 then")
                        objWriter.WriteLine("                                      {if vv.on_constraint " & (5 * SideNumber + 4).ToString & " == 0 then")
                        objWriter.WriteLine("                                          {set vv constraint " & (5 * SideNumber + 4).ToString)
                        objWriter.WriteLine("                                          };")
                        objWriter.WriteLine("                                      };")
                        objWriter.WriteLine("                                  };")
                        objWriter.WriteLine("                              };")
                        objWriter.WriteLine("                          };")
                        ' This closes the foreach loop, so the counting below runs once per call,
                        ' not once per vertex.
                        objWriter.WriteLine("                      };")

                        For i As Integer = 1 To (SideNumber)
                            ' v_hit_constr_count is zeroed only after it passes its threshold, so
                            ' hits accumulate across calls until then. Each side adds the vertices
                            ' that hit its 5*(k-1)+1 constraint.
                            objWriter.WriteLine("                       v_hit_constr_count+= count(vertex where hit_constraint " & (5 * (i - 1) + 1).ToString & ", id);")
                        Next
                    ElseIf model_id = 2 Then

                        ' The inverted pyramid gives one constraint per quadrant, 1, 6, 11 or 16,
                        ' and its five guards are joined with "and" in a single test instead of
                        ' nested.
                        If cbInvertedPyramid.Checked = True Then
                            objWriter.WriteLine("                       if vv.x < 0 && vv.y > 0 then")
                            ' The upper-left quadrant gets 1 unless the vertex is on 2 or on any
                            ' of 5, 10, 15 and 20. It gets only this one constraint, where the
                            ' prism's mode 2 gives two.
                            objWriter.WriteLine("                          {if vv.on_constraint 2 == 0 and vv.on_constraint 5 == 0 and vv.on_constraint 10 == 0 and vv.on_constraint 15 == 0 and vv.on_constraint 20 == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint 1 == 0 then")
                            objWriter.WriteLine("                                  {set vv constraint 1 ")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       if vv.x < 0 && vv.y < 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 7 == 0 and vv.on_constraint 5 == 0 and vv.on_constraint 10 == 0 and vv.on_constraint 15 == 0 and vv.on_constraint 20 == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint 6 == 0 then")
                            objWriter.WriteLine("                                  {set vv constraint 6 ")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       if vv.x > 0 && vv.y < 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 12 == 0 and vv.on_constraint 5 == 0 and vv.on_constraint 10 == 0 and vv.on_constraint 15 == 0 and vv.on_constraint 20 == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint 11 == 0 then")
                            objWriter.WriteLine("                                  {set vv constraint 11 ")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       if vv.x > 0 && vv.y > 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 17 == 0 and vv.on_constraint 5 == 0 and vv.on_constraint 10 == 0 and vv.on_constraint 15 == 0 and vv.on_constraint 20 == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint 16 == 0 then")
                            objWriter.WriteLine("                                  {set vv constraint 16 ")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            ' These are the same height thirds as the prism, measured against
                            ' h_pyramid. For four sides the assignments are 22 and 24, with guards
                            ' 21 and 20, and 23, 26 and 27.
                            objWriter.WriteLine("                      if vv.z > 2/3*h_pyramid and vv.z < h_pyramid then")
                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * SideNumber + 1).ToString & " == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * SideNumber).ToString & " == 0 then")
                            objWriter.WriteLine("                                  {if vv.on_constraint " & (5 * SideNumber + 2).ToString & " == 0 then")
                            objWriter.WriteLine("                                      {set vv constraint " & (5 * SideNumber + 2).ToString)
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                      if vv.z < 1/3*h_pyramid then")
                            objWriter.WriteLine("                          {if vv.on_constraint " & (5 * SideNumber + 3).ToString & " == 0 then")
                            objWriter.WriteLine("                              {if vv.on_constraint " & (5 * SideNumber + 6).ToString & " == 0 then")
                            objWriter.WriteLine("                                  {if vv.on_constraint " & (5 * SideNumber + 7).ToString & " == 0 then")
                            objWriter.WriteLine("                                      {if vv.on_constraint " & (5 * SideNumber + 4).ToString & " == 0 then")
                            objWriter.WriteLine("                                          {set vv constraint " & (5 * SideNumber + 4).ToString)
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            ' This closes the inverted pyramid's foreach, so the counting below
                            ' runs once per call.
                            objWriter.WriteLine("                      };")

                            ' For four sides this counts hits on 1, 6, 11 and 16, the constraints
                            ' that the quadrant tests above assign.
                            For i As Integer = 1 To (SideNumber)
                                objWriter.WriteLine("                       v_hit_constr_count+= count(vertex where hit_constraint " & (5 * (i - 1) + 1).ToString & ", id);")
                            Next
                        Else
                            objWriter.WriteLine("                       if vv.x < 0 && vv.y > 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 2 == 0  then")
                            objWriter.WriteLine("                              {if vv.on_constraint 1 == 0 then")
                            objWriter.WriteLine("                                  {set vv constraint 1 ")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       if vv.x < 0 && vv.y < 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 4 == 0  then")
                            objWriter.WriteLine("                              {if vv.on_constraint 3 == 0 then")
                            objWriter.WriteLine("                                  {set vv constraint 3 ")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       if vv.x > 0 && vv.y < 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 6 == 0  then")
                            objWriter.WriteLine("                              {if vv.on_constraint 5 == 0 then")
                            objWriter.WriteLine("                                  {set vv constraint 5 ")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       if vv.x > 0 && vv.y > 0 then")
                            objWriter.WriteLine("                          {if vv.on_constraint 8 == 0  then")
                            objWriter.WriteLine("                              {if vv.on_constraint 7 == 0 then")
                            objWriter.WriteLine("                                  {set vv constraint 7 ")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            ' The upright top third goes to 10 with a single guard, because its
                            ' top limit is 10 rather than 5*SideNumber+2.
                            objWriter.WriteLine("                      if vv.z > 2/3*h_pyramid and vv.z < h_pyramid then")
                            objWriter.WriteLine("                          {if vv.on_constraint 10 == 0 then")
                            objWriter.WriteLine("                              {set vv constraint 10")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            ' The bottom third goes to 12, the number
                            ' contact_line_formation_screen checks for the upright pyramid.
                            objWriter.WriteLine("                      if vv.z < 1/3*h_pyramid then")
                            objWriter.WriteLine("                          {if vv.on_constraint 12 == 0 then")
                            objWriter.WriteLine("                              {set vv constraint 12 ")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            ' This closes the upright foreach.
                            objWriter.WriteLine("                      };")


                            For i As Integer = 1 To (SideNumber)
                                ' In the upright numbering, 1, 3, 5 and 7 are the odd constraints
                                ' the quadrant tests above assign, so 2*i-1 holds only while that
                                ' numbering does.
                                objWriter.WriteLine("                       v_hit_constr_count+= count(vertex where hit_constraint " & (2 * i - 1).ToString & ", id);")
                            Next

                        End If
                    End If
                    ' Hits on the bottom constraint 5*SideNumber+4 count only once
                    ' contact_line_formation_inx has dropped to 0, that is, after
                    ' contact_line_formation has run.
                    objWriter.WriteLine("                       if contact_line_formation_inx == 0 then ")
                    objWriter.WriteLine("                          {v_hit_constr_count+= count(vertex where hit_constraint " & (5 * (SideNumber) + 4).ToString & ", id);")
                    objWriter.WriteLine("                          };")
                    If model_id = 1 Then
                        ' The threshold depends on the shape: 5 for the prism, 80 for the inverted
                        ' pyramid and 10 for the upright pyramid. Crossing it runs rawestv and
                        ' restarts the count.
                        objWriter.WriteLine("                       if v_hit_constr_count > 5 then ")
                        ' The count returns to 0 in the same block, so each later rawestv call
                        ' needs more than the threshold number of fresh hits.
                        objWriter.WriteLine("                          {rawestv; v_hit_constr_count := 0 }")
                    Else
                        If cbInvertedPyramid.Checked = True Then
                            objWriter.WriteLine("                       if v_hit_constr_count > 80 then ")
                            objWriter.WriteLine("                          {rawestv; v_hit_constr_count := 0 }")
                        Else
                            objWriter.WriteLine("                       if v_hit_constr_count > 10 then ")
                            objWriter.WriteLine("                          {rawestv; v_hit_constr_count := 0 }")
                        End If
                    End If
                    ' This closes vertex_constr_adj for every shape; only the threshold line above
                    ' differs between them.
                    objWriter.WriteLine("                      }")

                    objWriter.WriteLine("")

                    If model_id = 1 Then
                        ' Ring vertex k owns new_vert_id slots 2k-1 and 2k and new_edge_id slots
                        ' 4(k-1)+1 to 4k. These are sized by the script's n_side, while the
                        ' constraint numbers come from SideNumber here, so the two must be equal.
                        objWriter.WriteLine("define new_vert_id integer[2*n_side]")
                        objWriter.WriteLine("define new_edge_id integer[4*n_side]")
                        ' interf_bifur_count counts completed splits. interf_bifur_op compares it
                        ' with n_side, or with 2 in one inverted topo_mode, to end the stage.
                        objWriter.WriteLine("interf_bifur_count := 0")
                        ' Bifurcation screening is on from load. The op flag starts off and is
                        ' raised only when the screen marks a vertex.
                        objWriter.WriteLine("interf_bifur_screen_inx := 1")
                        objWriter.WriteLine("interf_bifur_op_inx := 0")
                        ' bifur_constr_hit_count[k] moves through three states. At 0 the vertex is
                        ' waiting. At 1, ring vertex k has hit the top limit and is due to be
                        ' split. At 2 it has been split. The screen only moves a vertex from 0 to
                        ' 1 and the op only from 1 to 2, so each ring vertex splits at most once.
                        objWriter.WriteLine("define bifur_constr_hit_count integer[n_side]")
                        objWriter.WriteLine("")

                        ' The screen pass tests every ring vertex still at state 0 for a hit on
                        ' the top limit. It only marks vertices and raises interf_bifur_op_inx;
                        ' the splitting itself happens in interf_bifur_op.
                        objWriter.WriteLine("interf_bifur_screen := {local inx; ")
                        objWriter.WriteLine("                        for (inx := 1; inx < n_side + 1; inx += 1) ")
                        objWriter.WriteLine("                              {if bifur_constr_hit_count[inx] == 0 then ")
                        ' The top limit number is fixed here from SideNumber, while the loop bound
                        ' is the script's n_side.
                        objWriter.WriteLine("                                  {if vertex[prism_fs_v[inx]].hit_constraint " & (5 * SideNumber + 2).ToString & " == 1 then")
                        ' Several vertices can be marked in one pass. interf_bifur_op then splits
                        ' all of them in its single loop.
                        objWriter.WriteLine("                                      {bifur_constr_hit_count[inx] := 1; ")
                        objWriter.WriteLine("                                       interf_bifur_op_inx := 1")
                        objWriter.WriteLine("                                      };")
                        objWriter.WriteLine("                                  };")
                        objWriter.WriteLine("                              }")
                        objWriter.WriteLine("                       }")

                        objWriter.WriteLine("")
                        ' interf_bifur_op calls interf_bifur from this file. Right after each call
                        ' it reads new_vid_1, new_vid_2, new_fid_1, new_fid_2 and new_eid_1 to
                        ' new_eid_4, so those must hold the ids from that call.
                        objWriter.WriteLine("read " & Chr(34) & fwdpath & "lib/interf_bifur.ses" & Chr(34))
                        objWriter.WriteLine("")

                        If prism_mode = 1 Then
                            ' The split pass walks all ring vertices but splits only those in
                            ' state 1. Calling it again therefore does not repeat a split.
                            objWriter.WriteLine("interf_bifur_op := {local inx; ")
                            objWriter.WriteLine("                    for (inx := 1; inx < n_side + 1; inx += 1) ")
                            objWriter.WriteLine("                       {if inx == 1 then ")
                            objWriter.WriteLine("                           {if bifur_constr_hit_count[inx]  == 1 then ")
                            ' The arguments are the ring vertex, the contact line of the side
                            ' before it, the contact line of the side after it, that side's 5*k
                            ' constraint, and the body. Vertex 1 is written apart because the
                            ' general formula 5*(inx-2)+2 would give -3; it wraps round to side
                            ' n_side instead.
                            objWriter.WriteLine("                              {interf_bifur (prism_fs_v[1], 5*(n_side-1)+2, 2, 5, prism_fs_b[1]);")
                            ' State 2 is written right after the split. Since the screen looks
                            ' only for state 0 and this op only for state 1, the vertex is never
                            ' split again.
                            objWriter.WriteLine("                               bifur_constr_hit_count[inx]  := 2; ")
                            objWriter.WriteLine("                               interf_bifur_count +=1;")
                            ' The two new vertex ids land in slots 2*inx-1 and 2*inx.
                            ' interf_merge_screen and interf_merge_op read them back with the same
                            ' formulas.
                            objWriter.WriteLine("                               new_vert_id[2*inx-1] := new_vid_1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx] := new_vid_2;")
                            objWriter.WriteLine("                               set vertex[new_vid_1] constraint 5*(n_side-1)+4;")
                            ' Each new vertex gets a constraint here, and interf_merge_screen
                            ' later waits for that same vertex to hit that same constraint. These
                            ' numbers and the checks in interf_merge_screen must change together.
                            ' For vertex 1 they are 5*(n_side-1)+4 and 3, which is 19 and 3 for
                            ' four sides.
                            objWriter.WriteLine("                               set vertex[new_vid_2] constraint 3;")
                            ' Only new_fid_1 and new_fid_2 are added to gPE here, so this
                            ' procedure relies on interf_bifur setting both ids.
                            objWriter.WriteLine("                               set facet[new_fid_1] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_2] quantity gPE;")
                            ' new_eid_2 goes to slot 3 and new_eid_3 to slot 2, so anything
                            ' reading new_edge_id depends on this order.
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+1] := new_eid_1;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+3] := new_eid_2;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+2] := new_eid_3;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+4] := new_eid_4;")
                            objWriter.WriteLine("                              }")
                            objWriter.WriteLine("                           }")
                            objWriter.WriteLine("                        else")
                            objWriter.WriteLine("                           {if bifur_constr_hit_count[inx]  == 1 then ")
                            ' For the general split with four sides and inx = 3, the arguments are
                            ' 7, 12 and 15: the lines of sides 2 and 3, and side 3's 5*k
                            ' constraint.
                            objWriter.WriteLine("                              {interf_bifur (prism_fs_v[inx], 5*(inx-2)+2, 5*(inx-1)+2, 5*inx, prism_fs_b[1]);")
                            objWriter.WriteLine("                               bifur_constr_hit_count[inx]  := 2; ")
                            objWriter.WriteLine("                               interf_bifur_count +=1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx-1] := new_vid_1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx] := new_vid_2;")
                            objWriter.WriteLine("                               set facet[new_fid_1] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_2] quantity gPE;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+1] := new_eid_1;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+3] := new_eid_2;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+2] := new_eid_3;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+4] := new_eid_4;")
                            ' The choice between +3 and +4 follows the sector layout used by
                            ' vertex_constr_adj. When 2*inx is n_side or n_side+1, both new
                            ' vertices get +4. When inx is n_side, both get +3. When 2*(inx-1) >=
                            ' n_side, they get +3 then +4; otherwise +4 then +3. For n_side = 4
                            ' this gives 4 and 9 for inx 2, 8 and 14 for inx 3, and 13 and 18 for
                            ' inx 4.
                            objWriter.WriteLine("                               if 2*inx == n_side Or 2*inx == n_side+1 Then")
                            ' For four sides only inx = 2 takes this branch (2*inx = 4). For five
                            ' sides it is inx = 3 (2*inx = 6), which gives 9 and 14.
                            objWriter.WriteLine("                                  {set vertex[new_vid_1] constraint 5*(inx-2)+4;")
                            objWriter.WriteLine("                                   set vertex[new_vid_2] constraint 5*(inx-1)+4;")
                            objWriter.WriteLine("                                  }")
                            objWriter.WriteLine("                               else")
                            objWriter.WriteLine("                                  {if inx == n_side Then")
                            objWriter.WriteLine("                                      {set vertex[new_vid_1] constraint 5*(inx-2)+3;")
                            objWriter.WriteLine("                                       set vertex[new_vid_2] constraint 5*(inx-1)+3;")
                            objWriter.WriteLine("                                      }")
                            objWriter.WriteLine("                                  else")
                            objWriter.WriteLine("                                      {if 2*(inx-1) >= n_side Or 2*(inx-1) >= n_side+1 Then")
                            objWriter.WriteLine("                                          {set vertex[new_vid_1] constraint 5*(inx-2)+3;")
                            objWriter.WriteLine("                                           set vertex[new_vid_2] constraint 5*(inx-1)+4;")
                            objWriter.WriteLine("                                          }")
                            objWriter.WriteLine("                                      else")
                            objWriter.WriteLine("                                          {set vertex[new_vid_1] constraint 5*(inx-2)+4;")
                            objWriter.WriteLine("                                           set vertex[new_vid_2] constraint 5*(inx-1)+3;")
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       };")
                            ' The bifurcation stage ends when all n_side ring vertices have split,
                            ' and it hands over to merge screening.
                            objWriter.WriteLine("                    if interf_bifur_count == n_side then   ")
                            objWriter.WriteLine("                       {")
                            objWriter.WriteLine("                        interf_bifur_screen_inx := 0;")
                            objWriter.WriteLine("                        interf_bifur_op_inx := 0;")
                            objWriter.WriteLine("                        interf_merge_screen_inx := 1;")
                            objWriter.WriteLine("                       };")
                            objWriter.WriteLine("                   }")
                        ElseIf prism_mode = 2 Then
                            ' prism_mode 2 writes the same split procedure. Only the lines guarded
                            ' by the phi test below differ from prism_mode 1.
                            objWriter.WriteLine("interf_bifur_op := {local inx; ")
                            objWriter.WriteLine("                    for (inx := 1; inx < n_side + 1; inx += 1) ")
                            objWriter.WriteLine("                       {if inx == 1 then ")
                            objWriter.WriteLine("                           {if bifur_constr_hit_count[inx]  == 1 then ")
                            objWriter.WriteLine("                              {interf_bifur (prism_fs_v[1], 5*(n_side-1)+2, 2, 5, prism_fs_b[1]);")
                            objWriter.WriteLine("                               bifur_constr_hit_count[inx]  := 2; ")
                            objWriter.WriteLine("                               interf_bifur_count +=1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx-1] := new_vid_1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx] := new_vid_2;")
                            ' The phi test is evaluated while the script is being written, so the
                            ' choice is fixed into the file. With phi exactly 0 this procedure
                            ' comes out the same as in prism_mode 1. Otherwise the guarded
                            ' constraint settings are left out.
                            If (Convert.ToDouble(tbGAnglePhi.Text) = 0) Then
                                objWriter.WriteLine("                               set vertex[new_vid_1] constraint 5*(n_side-1)+4;")
                            End If
                            objWriter.WriteLine("                               set vertex[new_vid_2] constraint 3;")
                            objWriter.WriteLine("                               set facet[new_fid_1] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_2] quantity gPE;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+1] := new_eid_1;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+3] := new_eid_2;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+2] := new_eid_3;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+4] := new_eid_4;")
                            objWriter.WriteLine("                              }")
                            objWriter.WriteLine("                           }")
                            objWriter.WriteLine("                        else")
                            objWriter.WriteLine("                           {if bifur_constr_hit_count[inx]  == 1 then ")
                            objWriter.WriteLine("                              {interf_bifur (prism_fs_v[inx], 5*(inx-2)+2, 5*(inx-1)+2, 5*inx, prism_fs_b[1]);")
                            objWriter.WriteLine("                               bifur_constr_hit_count[inx]  := 2; ")
                            objWriter.WriteLine("                               interf_bifur_count +=1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx-1] := new_vid_1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx] := new_vid_2;")
                            objWriter.WriteLine("                               set facet[new_fid_1] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_2] quantity gPE;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+1] := new_eid_1;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+3] := new_eid_2;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+2] := new_eid_3;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+4] := new_eid_4;")
                            objWriter.WriteLine("                               if 2*inx == n_side Or 2*inx == n_side+1 Then")
                            ' The brace opens together with the statement that is always written,
                            ' so the block stays balanced whether or not the next line is emitted.
                            objWriter.WriteLine("                                  {set vertex[new_vid_1] constraint 5*(inx-2)+4;")
                            ' This is the second phi-guarded line. With phi not 0, new_vid_2 in
                            ' this branch gets no +4 constraint.
                            If (Convert.ToDouble(tbGAnglePhi.Text) = 0) Then
                                objWriter.WriteLine("                                   set vertex[new_vid_2] constraint 5*(inx-1)+4;")
                            End If
                            objWriter.WriteLine("                                  }")
                            objWriter.WriteLine("                               else")
                            objWriter.WriteLine("                                  {if inx == n_side Then")
                            objWriter.WriteLine("                                      {set vertex[new_vid_1] constraint 5*(inx-2)+3;")
                            ' This is the third guarded line, in the inx = n_side branch.
                            ' new_vid_1 there is written either way.
                            If (Convert.ToDouble(tbGAnglePhi.Text) = 0) Then
                                objWriter.WriteLine("                                       set vertex[new_vid_2] constraint 5*(inx-1)+3;")
                            End If
                            objWriter.WriteLine("                                      }")
                            objWriter.WriteLine("                                  else")
                            objWriter.WriteLine("                                      {if 2*(inx-1) >= n_side Or 2*(inx-1) >= n_side+1 Then")
                            ' The brace stands on its own line so the block stays balanced whether
                            ' or not the guarded line is emitted.
                            objWriter.WriteLine("                                          {")
                            ' This is the fourth guarded line, for new_vid_1 in the +3/+4 branch.
                            ' new_vid_2 there is written either way.
                            If (Convert.ToDouble(tbGAnglePhi.Text) = 0) Then
                                objWriter.WriteLine("                                       set vertex[new_vid_1] constraint 5*(inx-2)+3;")
                            End If
                            objWriter.WriteLine("                                           set vertex[new_vid_2] constraint 5*(inx-1)+4;")
                            objWriter.WriteLine("                                          }")
                            objWriter.WriteLine("                                      else")
                            objWriter.WriteLine("                                          {set vertex[new_vid_1] constraint 5*(inx-2)+4;")
                            objWriter.WriteLine("                                           set vertex[new_vid_2] constraint 5*(inx-1)+3;")
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                       };")
                            ' The stage hands over to merge screening exactly as in prism_mode 1.
                            objWriter.WriteLine("                    if interf_bifur_count == n_side then   ")
                            objWriter.WriteLine("                       {")
                            objWriter.WriteLine("                        interf_bifur_screen_inx := 0;")
                            objWriter.WriteLine("                        interf_bifur_op_inx := 0;")
                            objWriter.WriteLine("                        interf_merge_screen_inx := 1;")
                            objWriter.WriteLine("                       };")
                            objWriter.WriteLine("                   }")
                        End If

                    ElseIf model_id = 2 Then
                        ' The inverted pyramid uses the same state variables and screen as the
                        ' prism, with its own split library and literal constraint numbers.
                        If cbInvertedPyramid.Checked = True Then
                            objWriter.WriteLine("define new_vert_id integer[2*n_side]")
                            objWriter.WriteLine("define new_edge_id integer[4*n_side]")
                            objWriter.WriteLine("interf_bifur_count := 0")
                            objWriter.WriteLine("interf_bifur_screen_inx := 1")
                            objWriter.WriteLine("interf_bifur_op_inx := 0")
                            objWriter.WriteLine("define bifur_constr_hit_count integer[n_side]")
                            objWriter.WriteLine("")

                            objWriter.WriteLine("interf_bifur_screen := {local inx; ")
                            objWriter.WriteLine("                        for (inx := 1; inx < n_side + 1; inx += 1) ")
                            objWriter.WriteLine("                              {if bifur_constr_hit_count[inx] == 0 then ")
                            ' The top limit watched here is also 5*SideNumber+2, which is 22 for
                            ' four sides.
                            objWriter.WriteLine("                                  {if vertex[prism_fs_v[inx]].hit_constraint " & (5 * SideNumber + 2).ToString & " == 1 then")
                            objWriter.WriteLine("                                      {bifur_constr_hit_count[inx] := 1; ")
                            objWriter.WriteLine("                                       interf_bifur_op_inx := 1")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  };")
                            objWriter.WriteLine("                              }")
                            objWriter.WriteLine("                       }")

                            objWriter.WriteLine("")
                            ' This read supplies the interf_bifur that interf_bifur_op calls for
                            ' the inverted pyramid.
                            objWriter.WriteLine("read " & Chr(34) & fwdpath & "lib/interf_bifur_content_free.ses" & Chr(34))
                            objWriter.WriteLine("")
                            objWriter.WriteLine("define new_oriented_edge_id integer[2*n_side]")

                            objWriter.WriteLine("interf_bifur_op := {local inx; ")
                            objWriter.WriteLine("                    for (inx := 1; inx < n_side + 1; inx += 1) ")
                            objWriter.WriteLine("                       {if inx == 1 then ")
                            ' The literal slot 1 here is the same as inx, since this branch runs
                            ' only for inx = 1.
                            objWriter.WriteLine("                           {if bifur_constr_hit_count[1]  == 1 then ")
                            ' Every vertex here passes the literal 5 as the fourth argument,
                            ' whereas the prism passes 5*inx.
                            objWriter.WriteLine("                              {interf_bifur (prism_fs_v[1], 5*(n_side-1)+2, 2, 5, prism_fs_b[1]);")
                            objWriter.WriteLine("                               bifur_constr_hit_count[1] := 2;")
                            objWriter.WriteLine("                               interf_bifur_count += 1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx-1] := new_vid_1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx] := new_vid_2;")
                            ' 18 and 3 are also the numbers interf_merge_screen checks for
                            ' new_vert_id[1] and [2], so the two must change together.
                            objWriter.WriteLine("                               set vertex[new_vid_1] constraint 18;")
                            objWriter.WriteLine("                               set vertex[new_vid_2] constraint 3;")
                            ' This split reads new_fid_1 to new_fid_5. The first three get the
                            ' wall tension and all five join gPE, so the library must set all five
                            ' ids.
                            objWriter.WriteLine("                               set facet[new_fid_1] tension sidewall_tension_1;")
                            objWriter.WriteLine("                               set facet[new_fid_2] tension sidewall_tension_1;")
                            objWriter.WriteLine("                               set facet[new_fid_3] tension sidewall_tension_1;")
                            objWriter.WriteLine("                               set facet[new_fid_1] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_2] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_3] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_4] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_5] quantity gPE;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+1] := new_eid_1;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+3] := new_eid_2;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+2] := new_eid_3;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+4] := new_eid_4;")
                            objWriter.WriteLine("                              }")
                            objWriter.WriteLine("                           }")
                            objWriter.WriteLine("                        else")
                            objWriter.WriteLine("                           {if bifur_constr_hit_count[inx]  == 1 then ")
                            ' For four sides and inx = 3, the arguments are 7 and 12, followed by
                            ' the literal 5.
                            objWriter.WriteLine("                              {interf_bifur (prism_fs_v[inx], 5*(inx-2)+2, 5*(inx-1)+2, 5, prism_fs_b[1]);")
                            objWriter.WriteLine("                               bifur_constr_hit_count[inx] := 2;")
                            objWriter.WriteLine("                               interf_bifur_count += 1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx-1] := new_vid_1;")
                            objWriter.WriteLine("                               new_vert_id[2*inx] := new_vid_2;")
                            ' The literal constraints for ring vertices 2, 3 and 4 are the ones
                            ' interf_merge_screen checks in the topo_mode 1 branch. In the other
                            ' topo_mode, vertices 2 and 4 get 26 and 27, which the two-plane
                            ' screen watches.
                            If topo_mode = 1 Then
                                objWriter.WriteLine("                               if inx == 2 Then")
                                objWriter.WriteLine("                                  {set vertex[new_vid_1] constraint 4; ")
                                objWriter.WriteLine("                                   set vertex[new_vid_2] constraint 8; ")
                                objWriter.WriteLine("                                  }")
                                objWriter.WriteLine("                               else")
                                objWriter.WriteLine("                                  {if inx == 3 Then")
                                objWriter.WriteLine("                                      {set vertex[new_vid_1] constraint 9;")
                                objWriter.WriteLine("                                       set vertex[new_vid_2] constraint 14;")
                                objWriter.WriteLine("                                      }")
                                objWriter.WriteLine("                                   else")
                                ' This final else covers every inx other than 1, 2 and 3. With
                                ' more than four sides, each later ring vertex also gets 13 and
                                ' 19.
                                objWriter.WriteLine("                                      {set vertex[new_vid_1] constraint 13;")
                                objWriter.WriteLine("                                       set vertex[new_vid_2] constraint 19;")
                                objWriter.WriteLine("                                      };")
                                objWriter.WriteLine("                                  };")
                            Else
                                objWriter.WriteLine("                               if inx == 2 Then")
                                ' Both pieces of ring vertex 2 go onto 26, and both pieces of ring
                                ' vertex 4 go onto 27 below.
                                objWriter.WriteLine("                                  {set vertex[new_vid_1] constraint 26;")
                                objWriter.WriteLine("                                   set vertex[new_vid_2] constraint 26;")
                                objWriter.WriteLine("                                  }")
                                objWriter.WriteLine("                               else")
                                objWriter.WriteLine("                                  {if inx == 3 Then")
                                objWriter.WriteLine("                                      {set vertex[new_vid_1] constraint 9;")
                                objWriter.WriteLine("                                       set vertex[new_vid_2] constraint 14;")
                                objWriter.WriteLine("                                      }")
                                objWriter.WriteLine("                                   else")
                                objWriter.WriteLine("                                      {set vertex[new_vid_1] constraint 27;")
                                objWriter.WriteLine("                                       set vertex[new_vid_2] constraint 27;")
                                objWriter.WriteLine("                                      };")
                                objWriter.WriteLine("                                  };")
                            End If

                            objWriter.WriteLine("                               set facet[new_fid_1] tension sidewall_tension_1;")
                            objWriter.WriteLine("                               set facet[new_fid_2] tension sidewall_tension_1;")
                            objWriter.WriteLine("                               set facet[new_fid_3] tension sidewall_tension_1;")
                            objWriter.WriteLine("                               set facet[new_fid_1] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_2] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_3] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_4] quantity gPE;")
                            objWriter.WriteLine("                               set facet[new_fid_5] quantity gPE;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+1] := new_eid_1;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+3] := new_eid_2;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+2] := new_eid_3;")
                            objWriter.WriteLine("                               new_edge_id[4*(inx-1)+4] := new_eid_4;")
                            objWriter.WriteLine("                              };")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                      };")
                            ' topo_mode 1 waits for all n_side splits before merge screening
                            ' starts.
                            If topo_mode = 1 Then
                                objWriter.WriteLine("                    if interf_bifur_count == n_side then   ")
                                objWriter.WriteLine("                       {")
                                objWriter.WriteLine("                        interf_bifur_screen_inx := 0;")
                                objWriter.WriteLine("                        interf_bifur_op_inx := 0;")
                                objWriter.WriteLine("                        interf_merge_screen_inx := 1;")
                                objWriter.WriteLine("                      };")
                            Else
                                ' In this topo_mode the stage ends after the first two splits
                                ' rather than after n_side.
                                objWriter.WriteLine("                    if interf_bifur_count == 2 then   ")
                                objWriter.WriteLine("                       {")
                                objWriter.WriteLine("                        interf_bifur_screen_inx := 0;")
                                objWriter.WriteLine("                        interf_bifur_op_inx := 0;")
                                objWriter.WriteLine("                        interf_merge_screen_inx := 1;")
                                objWriter.WriteLine("                      };")
                            End If
                            objWriter.WriteLine("                   }")
                        End If

                    End If

                    objWriter.WriteLine("")
                    If model_id = 1 Then
                        ' interf_merge_count counts completed merges, and interf_merge_op compares
                        ' it with the number that ends the stage.
                        objWriter.WriteLine("interf_merge_count := 0")
                        ' Merge screening starts off and is turned on by interf_bifur_op. This
                        ' assignment runs when the script loads, before any procedure is called.
                        objWriter.WriteLine("interf_merge_screen_inx := 0")
                        ' interf_merge_screen raises this flag when a watched vertex first hits
                        ' its constraint.
                        objWriter.WriteLine("interf_merge_op_inx := 0")
                        objWriter.WriteLine("")

                        ' constr_hit_count[2k-1] and [2k] follow new_vert_id[2k-1] and [2k], the
                        ' two vertices created when ring vertex k split. A slot becomes 1 when its
                        ' vertex hits the constraint interf_bifur_op gave it. The tests below
                        ' repeat the same +3/+4 rules as that procedure, so the two must be kept
                        ' in step.
                        objWriter.WriteLine("define constr_hit_count integer[2*n_side]")
                        ' The merge screen checks, for each ring vertex, both of its pieces
                        ' against the constraint interf_bifur_op gave them. Each slot is flagged
                        ' once, while it is still 0.
                        objWriter.WriteLine("interf_merge_screen := {local inx; ")
                        objWriter.WriteLine("                    for (inx := 1; inx < n_side + 1; inx += 1) ")
                        objWriter.WriteLine("                       {if inx == 1 then ")
                        objWriter.WriteLine("                           {if constr_hit_count[2*inx-1]  == 0 then ")
                        ' Ring vertex 1's pieces are checked against 5*(n_side-1)+4 and 3, which
                        ' is 19 and 3 for four sides.
                        objWriter.WriteLine("                              {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(n_side-1)+4 == 1 then")
                        objWriter.WriteLine("                                  {constr_hit_count[2*inx-1]  := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                              };")
                        objWriter.WriteLine("                            if constr_hit_count[2*inx]  == 0 then ")
                        objWriter.WriteLine("                              {if vertex[new_vert_id[2*inx]].hit_constraint 3 == 1 then")
                        objWriter.WriteLine("                                  {constr_hit_count[2*inx] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                              }")
                        objWriter.WriteLine("                           }")
                        objWriter.WriteLine("                        else")
                        ' For four sides, inx = 2 checks slots 3 and 4 against 4 and 9.
                        objWriter.WriteLine("                           {if 2*inx == n_side Or 2*inx == n_side+1 Then")
                        objWriter.WriteLine("                              {if constr_hit_count[2*inx-1]  == 0 then ")
                        objWriter.WriteLine("                                  {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(inx-2)+4 ==1 then")
                        objWriter.WriteLine("                                      {constr_hit_count[2*inx-1] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                                  };")
                        objWriter.WriteLine("                              if constr_hit_count[2*inx]  == 0 then ")
                        objWriter.WriteLine("                                  {if vertex[new_vert_id[2*inx]].hit_constraint 5*(inx-1)+4 == 1 then")
                        objWriter.WriteLine("                                      {constr_hit_count[2*inx] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                                  }")
                        objWriter.WriteLine("                              }")
                        objWriter.WriteLine("                            else")
                        ' For four sides, inx = 4 takes this branch and checks slots 7 and 8
                        ' against 13 and 18.
                        objWriter.WriteLine("                              {if inx == n_side Then")
                        objWriter.WriteLine("                                  {if constr_hit_count[2*inx-1]  == 0 then ")
                        objWriter.WriteLine("                                      {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(inx-2)+3 ==1 then")
                        objWriter.WriteLine("                                          {constr_hit_count[2*inx-1] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                                      };")
                        objWriter.WriteLine("                                   if constr_hit_count[2*inx]  == 0 then ")
                        objWriter.WriteLine("                                      {if vertex[new_vert_id[2*inx]].hit_constraint 5*(inx-1)+3 ==1 then")
                        objWriter.WriteLine("                                          {constr_hit_count[2*inx] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                                      }")
                        objWriter.WriteLine("                                  }")
                        objWriter.WriteLine("                               else")
                        ' For four sides, inx = 3 checks slots 5 and 6 against 8 and 14.
                        objWriter.WriteLine("                                  {if 2*(inx-1) >= n_side Or 2*(inx-1) >= n_side+1 Then")
                        objWriter.WriteLine("                                      {if constr_hit_count[2*inx-1]  == 0 then ")
                        objWriter.WriteLine("                                          {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(inx-2)+3 ==1 then")
                        objWriter.WriteLine("                                              {constr_hit_count[2*inx-1] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                                          };")
                        objWriter.WriteLine("                                       if constr_hit_count[2*inx]  == 0 then ")
                        objWriter.WriteLine("                                          {if vertex[new_vert_id[2*inx]].hit_constraint 5*(inx-1)+4 ==1 then")
                        objWriter.WriteLine("                                              {constr_hit_count[2*inx] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                                          };")
                        objWriter.WriteLine("                                      }")
                        objWriter.WriteLine("                                   else")
                        ' Otherwise the first piece is checked against +4 and the second against
                        ' +3, as in the op's last branch.
                        objWriter.WriteLine("                                      {if constr_hit_count[2*inx-1]  == 0 then ")
                        objWriter.WriteLine("                                          {if vertex[new_vert_id[2*inx-1]].hit_constraint 5*(inx-2)+4 ==1 then")
                        objWriter.WriteLine("                                              {constr_hit_count[2*inx-1] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                                          };")
                        objWriter.WriteLine("                                       if constr_hit_count[2*inx]  == 0 then ")
                        objWriter.WriteLine("                                          {if vertex[new_vert_id[2*inx]].hit_constraint 5*(inx-1)+3 ==1 then")
                        objWriter.WriteLine("                                              {constr_hit_count[2*inx] := 1; interf_merge_op_inx := 1};")
                        objWriter.WriteLine("                                          };")
                        objWriter.WriteLine("                                      };")
                        objWriter.WriteLine("                                  };")
                        objWriter.WriteLine("                              };")
                        objWriter.WriteLine("                           };")
                        objWriter.WriteLine("                       };")
                        objWriter.WriteLine("                   }")
                    ElseIf model_id = 2 Then
                        If cbInvertedPyramid.Checked = True Then
                            ' The inverted pyramid's merge state starts off, as the prism's does,
                            ' and interf_bifur_op turns screening on.
                            objWriter.WriteLine("interf_merge_count := 0")
                            objWriter.WriteLine("interf_merge_screen_inx := 0")
                            objWriter.WriteLine("interf_merge_op_inx := 0")
                            objWriter.WriteLine("")

                            If topo_mode = 1 Then
                                objWriter.WriteLine("define constr_hit_count integer[2*n_side]")
                                ' These literal slots and numbers are for four sides: 18 and 3, 4
                                ' and 8, 9 and 14, 13 and 19. They are the values the inverted
                                ' interf_bifur_op assigns in topo_mode 1.
                                objWriter.WriteLine("interf_merge_screen := {local inx; ")
                                objWriter.WriteLine("                    for (inx := 1; inx < n_side + 1; inx += 1) ")
                                objWriter.WriteLine("                       {if inx == 1 then ")
                                objWriter.WriteLine("                           {if constr_hit_count[1]  == 0 then ")
                                objWriter.WriteLine("                              {if vertex[new_vert_id[1]].hit_constraint 18 == 1 then")
                                objWriter.WriteLine("                                  {constr_hit_count[1]  := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                              };")
                                objWriter.WriteLine("                            if constr_hit_count[2]  == 0 then ")
                                objWriter.WriteLine("                              {if vertex[new_vert_id[2]].hit_constraint 3 == 1 then")
                                objWriter.WriteLine("                                  {constr_hit_count[2] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                              }")
                                objWriter.WriteLine("                           }")
                                objWriter.WriteLine("                        else")
                                objWriter.WriteLine("                           {if inx == 2 Then")
                                objWriter.WriteLine("                              {if constr_hit_count[3]  == 0 then ")
                                objWriter.WriteLine("                                  {if vertex[new_vert_id[3]].hit_constraint 4 ==1 then")
                                objWriter.WriteLine("                                      {constr_hit_count[3] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                                  };")
                                objWriter.WriteLine("                              if constr_hit_count[4]  == 0 then ")
                                objWriter.WriteLine("                                  {if vertex[new_vert_id[4]].hit_constraint 8 == 1 then")
                                objWriter.WriteLine("                                      {constr_hit_count[4] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                                  }")
                                objWriter.WriteLine("                              }")
                                objWriter.WriteLine("                            else")
                                objWriter.WriteLine("                              {if inx == 3 Then")
                                objWriter.WriteLine("                                  {if constr_hit_count[5]  == 0 then ")
                                objWriter.WriteLine("                                      {if vertex[new_vert_id[5]].hit_constraint 9 ==1 then")
                                objWriter.WriteLine("                                          {constr_hit_count[5] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                                      };")
                                objWriter.WriteLine("                                   if constr_hit_count[6]  == 0 then ")
                                objWriter.WriteLine("                                      {if vertex[new_vert_id[6]].hit_constraint 14 ==1 then")
                                objWriter.WriteLine("                                          {constr_hit_count[6] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                                      }")
                                objWriter.WriteLine("                                  }")
                                objWriter.WriteLine("                               else")
                                ' This last else covers inx 4 and any higher inx, and it always
                                ' tests slots 7 and 8.
                                objWriter.WriteLine("                                  {")
                                objWriter.WriteLine("                                      {if constr_hit_count[7]  == 0 then ")
                                objWriter.WriteLine("                                          {if vertex[new_vert_id[7]].hit_constraint 13 ==1 then")
                                objWriter.WriteLine("                                              {constr_hit_count[7] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                                          };")
                                objWriter.WriteLine("                                       if constr_hit_count[8]  == 0 then ")
                                objWriter.WriteLine("                                          {if vertex[new_vert_id[8]].hit_constraint 19 ==1 then")
                                objWriter.WriteLine("                                              {constr_hit_count[8] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                                          };")
                                objWriter.WriteLine("                                      }")
                                objWriter.WriteLine("                                  };")
                                objWriter.WriteLine("                              };")
                                objWriter.WriteLine("                           };")
                                objWriter.WriteLine("                       };")
                                objWriter.WriteLine("                   }")
                            Else
                                ' Only new_vert_id 3, 4, 7 and 8 are watched, which are the
                                ' vertices created at ring vertices 2 and 4 on constraints 26 and
                                ' 27.
                                objWriter.WriteLine("define constr_hit_count integer[2*n_side]")
                                ' There is no loop here; the four watched slots are tested
                                ' directly on each call.
                                objWriter.WriteLine("interf_merge_screen := { ")
                                objWriter.WriteLine("                          if constr_hit_count[3]  == 0 then ")
                                objWriter.WriteLine("                              {if vertex[new_vert_id[3]].hit_constraint 26 ==1 then")
                                objWriter.WriteLine("                                  {constr_hit_count[3] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                              };")
                                objWriter.WriteLine("                          if constr_hit_count[4]  == 0 then ")
                                objWriter.WriteLine("                              {if vertex[new_vert_id[4]].hit_constraint 26 == 1 then")
                                objWriter.WriteLine("                                  {constr_hit_count[4] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                              };")
                                objWriter.WriteLine("                          if constr_hit_count[7]  == 0 then ")
                                objWriter.WriteLine("                              {if vertex[new_vert_id[7]].hit_constraint 27 ==1 then")
                                objWriter.WriteLine("                                  {constr_hit_count[7] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                              };")
                                objWriter.WriteLine("                          if constr_hit_count[8]  == 0 then ")
                                objWriter.WriteLine("                              {if vertex[new_vert_id[8]].hit_constraint 27 ==1 then")
                                objWriter.WriteLine("                                  {constr_hit_count[8] := 1; interf_merge_op_inx := 1};")
                                objWriter.WriteLine("                              };")
                                objWriter.WriteLine("                      }")
                            End If

                        Else
                            ' The upright pyramid has no split arrays, so its merge watches the
                            ' original ring vertices.
                            objWriter.WriteLine("interf_merge_count := 0")
                            ' The upright pyramid has no bifurcation stage, so merge screening is
                            ' on from the start.
                            objWriter.WriteLine("interf_merge_screen_inx := 1")
                            objWriter.WriteLine("interf_merge_op_inx := 0")
                            ' There is one slot for each watched ring vertex: slot 1 for vertex 2
                            ' and slot 2 for vertex 4, both waiting on top limit 10.
                            objWriter.WriteLine("define constr_hit_count integer[2]")
                            objWriter.WriteLine("")
                            objWriter.WriteLine("interf_merge_screen := { ")
                            ' These slots are set without first testing for 0, so each hit just
                            ' writes 1 again. interf_merge_op clears the screen flag after it
                            ' merges.
                            objWriter.WriteLine("                          if vertex[prism_fs_v[2]].hit_constraint 10 ==1 then")
                            objWriter.WriteLine("                              {constr_hit_count[1] := 1; interf_merge_op_inx := 1};")
                            objWriter.WriteLine("                          if vertex[prism_fs_v[4]].hit_constraint 10 == 1 then")
                            objWriter.WriteLine("                              {constr_hit_count[2] := 1; interf_merge_op_inx := 1};")
                            objWriter.WriteLine("                      }")
                        End If
                    End If

                    objWriter.WriteLine("")
                    If model_id = 1 Then
                        ' For the prism, interf_merge comes from this library. The op below reads
                        ' new_fid_1 and new_fid_2 after each call.
                        objWriter.WriteLine("read " & Chr(34) & fwdpath & "lib/interf_merge.ses" & Chr(34))
                        objWriter.WriteLine("")
                        ' In each merge pass, every ring vertex index pairs its first piece with
                        ' the second piece of the previous ring vertex.
                        objWriter.WriteLine("interf_merge_op := {local inx_1; ")
                        objWriter.WriteLine("                    for (inx_1 := 1; inx_1 < n_side + 1; inx_1 += 1) ")
                        objWriter.WriteLine("                       {if inx_1 == 1 then ")
                        ' Each merge pairs the first new vertex of ring vertex k with the second
                        ' new vertex of ring vertex k-1, and for k = 1 it wraps to slot 2*n_side.
                        ' With four sides the pairs are (1,8), (3,2), (5,4) and (7,6). Both slots
                        ' must be 1, and both are set to 2 afterwards, so each pair merges once.
                        objWriter.WriteLine("                           {if constr_hit_count[1] ==1 and constr_hit_count[2*n_side] ==1 then ")
                        ' For four sides the arguments are pieces 1 and 8 with constraints 17, 5,
                        ' 17 and 20.
                        objWriter.WriteLine("                                  {interf_merge (new_vert_id[1], new_vert_id[2*n_side], 5*(n_side-1)+2, 5, 5*(n_side-1)+2, 5*n_side, prism_fs_b[1]);")
                        objWriter.WriteLine("                                   set facet[new_fid_1] quantity gPE;")
                        objWriter.WriteLine("                                   set facet[new_fid_2] quantity gPE;")
                        ' Setting both slots to 2 takes them out of the screen, which only tests
                        ' for 0, and out of this op, which only tests for 1.
                        objWriter.WriteLine("                                   constr_hit_count[1] := 2; ")
                        objWriter.WriteLine("                                   constr_hit_count[2*n_side] := 2; ")
                        objWriter.WriteLine("                                   interf_merge_count +=1;")
                        objWriter.WriteLine("                                  }")
                        objWriter.WriteLine("                           }")
                        objWriter.WriteLine("                        else")
                        objWriter.WriteLine("                           {if constr_hit_count[2*inx_1-1] ==1 and constr_hit_count[2*inx_1-2] ==1 then ")
                        ' For four sides and inx_1 = 2, this merges pieces 3 and 2 with 2, 10, 2
                        ' and 5.
                        objWriter.WriteLine("                                  {interf_merge (new_vert_id[2*inx_1-1], new_vert_id[2*inx_1-2], 5*(inx_1-2)+2, 5*inx_1, 5*(inx_1-2)+2, 5*(inx_1-1), prism_fs_b[1]);")
                        objWriter.WriteLine("                                   set facet[new_fid_1] quantity gPE;")
                        objWriter.WriteLine("                                   set facet[new_fid_2] quantity gPE;")
                        objWriter.WriteLine("                                   constr_hit_count[2*inx_1-1] := 2; ")
                        objWriter.WriteLine("                                   constr_hit_count[2*inx_1-2] := 2; ")
                        objWriter.WriteLine("                                   interf_merge_count +=1;")
                        objWriter.WriteLine("                                  };")
                        objWriter.WriteLine("                           };")
                        objWriter.WriteLine("                       };")
                        ' The stage ends once all n_side pairs have merged. Until then
                        ' interf_merge_op_inx stays 1, and convergence_special_operation calls
                        ' this procedure on every pass. Afterwards every edge on a side's 5*k
                        ' constraint is moved to 5*n_side+5, and the body gets its volconst.
                        objWriter.WriteLine("                    if interf_merge_count == n_side then   ")
                        objWriter.WriteLine("                       {")
                        objWriter.WriteLine("                        interf_merge_screen_inx := 0;")
                        objWriter.WriteLine("                        interf_merge_op_inx := 0;")
                        objWriter.WriteLine("                        for (inx_1 := 1; inx_1 < n_side + 1; inx_1 += 1) ")
                        ' For four sides, edges on 5, 10, 15 or 20 are moved to 25.
                        objWriter.WriteLine("                          {foreach edge ee where on_constraint 5*inx_1 do ")
                        objWriter.WriteLine("                              {unset ee constraint 5*inx_1;")
                        objWriter.WriteLine("                              set ee constraint 5*n_side+5;")
                        objWriter.WriteLine("                              }")
                        objWriter.WriteLine("                          };")
                        objWriter.WriteLine("                        set body[prism_fs_b[1]].volconst vol_total")
                        objWriter.WriteLine("                       };")
                        objWriter.WriteLine("                   }")
                    ElseIf model_id = 2 Then
                        If cbInvertedPyramid.Checked = True Then
                            If (topo_mode = 1) Then
                                ' topo_mode 1 runs the merge over all ring-vertex pairs, using the
                                ' content-free library.
                                objWriter.WriteLine("read " & Chr(34) & fwdpath & "lib/interf_merge_content_free.ses" & Chr(34))
                                objWriter.WriteLine("")
                                objWriter.WriteLine("interf_merge_op := {local inx_1; ")
                                objWriter.WriteLine("                    for (inx_1 := 1; inx_1 < n_side + 1; inx_1 += 1) ")
                                objWriter.WriteLine("                       {if inx_1 == 1 then ")
                                objWriter.WriteLine("                           {if constr_hit_count[1] ==1 and constr_hit_count[2*n_side] ==1 then ")
                                ' Unlike the prism merge, the second and fourth constraint
                                ' arguments are both the literal 5.
                                objWriter.WriteLine("                                  {interf_merge (new_vert_id[1], new_vert_id[2*n_side], 5*(n_side-1)+2, 5, 5*(n_side-1)+2, 5, prism_fs_b[1]);")
                                objWriter.WriteLine("                                   constr_hit_count[1] := 2; ")
                                objWriter.WriteLine("                                   constr_hit_count[2*n_side] := 2; ")
                                objWriter.WriteLine("                                   interf_merge_count +=1;")
                                ' Only new_fid_1 and new_fid_2 get the wall tension, while all
                                ' four new facets join gPE.
                                objWriter.WriteLine("                                   set facet[new_fid_1] tension sidewall_tension_1;")
                                objWriter.WriteLine("                                   set facet[new_fid_2] tension sidewall_tension_1;")
                                objWriter.WriteLine("                                   set facet[new_fid_1] quantity gPE;")
                                objWriter.WriteLine("                                   set facet[new_fid_2] quantity gPE;")
                                objWriter.WriteLine("                                   set facet[new_fid_3] quantity gPE;")
                                objWriter.WriteLine("                                   set facet[new_fid_4] quantity gPE;")
                                objWriter.WriteLine("                                  }")
                                objWriter.WriteLine("                           }")
                                objWriter.WriteLine("                        else")
                                objWriter.WriteLine("                           {if constr_hit_count[2*inx_1-1] ==1 and constr_hit_count[2*inx_1-2] ==1 then ")
                                objWriter.WriteLine("                                  {interf_merge (new_vert_id[2*inx_1-1], new_vert_id[2*inx_1-2], 5*(inx_1-2)+2, 5, 5*(inx_1-2)+2, 5, prism_fs_b[1]);")
                                objWriter.WriteLine("                                   constr_hit_count[2*inx_1-1] := 2; ")
                                objWriter.WriteLine("                                   constr_hit_count[2*inx_1-2] := 2; ")
                                objWriter.WriteLine("                                   interf_merge_count +=1;")
                                objWriter.WriteLine("                                   set facet[new_fid_1] tension sidewall_tension_1;")
                                objWriter.WriteLine("                                   set facet[new_fid_2] tension sidewall_tension_1;")
                                objWriter.WriteLine("                                   set facet[new_fid_1] quantity gPE;")
                                objWriter.WriteLine("                                   set facet[new_fid_2] quantity gPE;")
                                objWriter.WriteLine("                                   set facet[new_fid_3] quantity gPE;")
                                objWriter.WriteLine("                                   set facet[new_fid_4] quantity gPE;")
                                objWriter.WriteLine("                                  };")
                                objWriter.WriteLine("                           };")
                                objWriter.WriteLine("                       };")
                                ' Unlike the prism, the end of this stage moves no edges and sets
                                ' no volconst.
                                objWriter.WriteLine("                    if interf_merge_count == n_side then   ")
                                objWriter.WriteLine("                       {")
                                objWriter.WriteLine("                        interf_merge_screen_inx := 0;")
                                objWriter.WriteLine("                        interf_merge_op_inx := 0;")
                                objWriter.WriteLine("                       };")
                                objWriter.WriteLine("                   }")
                            Else
                                ' The other topo_mode uses two fixed merges across the pyramid,
                                ' with the three-plane library.
                                objWriter.WriteLine("read " & Chr(34) & fwdpath & "lib/interf_merge_content_free_3plane.ses" & Chr(34))
                                objWriter.WriteLine("")
                                objWriter.WriteLine("interf_merge_op := {")
                                ' The first new vertex of ring vertex 2 merges with the second of
                                ' ring vertex 4, and the other way round below. The stage ends
                                ' after both merges.
                                objWriter.WriteLine("                      if constr_hit_count[3] == 1 and constr_hit_count[8] == 1 then ")
                                ' Pieces 3 and 8 merge with constraints 2, 5, 17 and 5, and both
                                ' slots go to 2.
                                objWriter.WriteLine("                          {interf_merge (new_vert_id[3], new_vert_id[8], 2, 5, 17, 5, prism_fs_b[1]);")
                                objWriter.WriteLine("                           constr_hit_count[3] := 2; ")
                                objWriter.WriteLine("                           constr_hit_count[8] := 2; ")
                                objWriter.WriteLine("                           interf_merge_count +=1;")
                                objWriter.WriteLine("                           set facet[new_fid_1] tension sidewall_tension_1;")
                                objWriter.WriteLine("                           set facet[new_fid_2] tension sidewall_tension_1;")
                                objWriter.WriteLine("                           set facet[new_fid_3] tension sidewall_tension_1;")
                                objWriter.WriteLine("                           set facet[new_fid_1] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_2] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_3] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_4] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_5] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_6] quantity gPE;")
                                objWriter.WriteLine("                          };")
                                objWriter.WriteLine("                      if constr_hit_count[7] == 1 and constr_hit_count[4] == 1 then ")
                                ' Pieces 7 and 4 merge with 12, 5, 7 and 5.
                                objWriter.WriteLine("                          {interf_merge (new_vert_id[7], new_vert_id[4], 12, 5, 7, 5, prism_fs_b[1]);")
                                objWriter.WriteLine("                           constr_hit_count[7] := 2; ")
                                objWriter.WriteLine("                           constr_hit_count[4] := 2; ")
                                objWriter.WriteLine("                           interf_merge_count +=1;")
                                objWriter.WriteLine("                           set facet[new_fid_1] tension sidewall_tension_1;")
                                objWriter.WriteLine("                           set facet[new_fid_2] tension sidewall_tension_1;")
                                objWriter.WriteLine("                           set facet[new_fid_3] tension sidewall_tension_1;")
                                objWriter.WriteLine("                           set facet[new_fid_1] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_2] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_3] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_4] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_5] quantity gPE;")
                                objWriter.WriteLine("                           set facet[new_fid_6] quantity gPE;")
                                objWriter.WriteLine("                          };")
                                ' Two merges end the stage, one for each watched pair.
                                objWriter.WriteLine("                    if interf_merge_count == 2 then   ")
                                objWriter.WriteLine("                       {")
                                objWriter.WriteLine("                        interf_merge_screen_inx := 0;")
                                objWriter.WriteLine("                        interf_merge_op_inx := 0;")
                                objWriter.WriteLine("                       };")
                                objWriter.WriteLine("                   }")
                            End If
                        Else
                            ' The upright pyramid reads the four-plane merge library.
                            objWriter.WriteLine("read " & Chr(34) & fwdpath & "lib/interf_merge_4plane.ses" & Chr(34))
                            objWriter.WriteLine("")
                            objWriter.WriteLine("interf_merge_op := {")
                            objWriter.WriteLine("                      if constr_hit_count[1] == 1 and constr_hit_count[2] == 1 then ")
                            ' Ring vertices 4 and 2 merge in a single step once both have hit the
                            ' top limit. Both flags are cleared inside, so this runs once.
                            objWriter.WriteLine("                          {interf_merge (prism_fs_v[4],prism_fs_v[2],6,8,4,2,1);")
                            objWriter.WriteLine("                           set facet[new_fid_1] quantity gPE;")
                            objWriter.WriteLine("                           set facet[new_fid_2] quantity gPE;")
                            objWriter.WriteLine("                           set facet[new_fid_3] quantity gPE;")
                            objWriter.WriteLine("                           set facet[new_fid_4] quantity gPE;")
                            objWriter.WriteLine("                           interf_merge_screen_inx := 0;")
                            objWriter.WriteLine("                           interf_merge_op_inx := 0;")
                            objWriter.WriteLine("                          };")
                            objWriter.WriteLine("                   }")
                        End If
                    End If

                    objWriter.WriteLine("")
                    ' contact_line_formation is read for every shape. Each
                    ' convergence_special_operation below calls it with that shape's own
                    ' constraint numbers.
                    objWriter.WriteLine("read " & Chr(34) & fwdpath & "lib/contact_line_formation.ses" & Chr(34))
                    objWriter.WriteLine("")

                    If model_id = 1 Then
                        ' A facet whose three vertices have all hit the bottom constraint
                        ' 5*SideNumber+4 is put on 5*SideNumber+3, which is 24 and 23 for four
                        ' sides.
                        objWriter.WriteLine("contact_line_formation_screen := {foreach facet ff where ff.vertex[1].hit_constraint " & (5 * SideNumber + 4).ToString & " == 1 do  ")
                        objWriter.WriteLine("                                          {if ff.vertex[2].hit_constraint " & (5 * SideNumber + 4).ToString & " == 1 then")
                        objWriter.WriteLine("                                              {if ff.vertex[3].hit_constraint " & (5 * SideNumber + 4).ToString & " == 1 then ")
                        objWriter.WriteLine("                                                  {set ff constraint " & (5 * SideNumber + 3).ToString)
                        objWriter.WriteLine("                                                  }")
                        objWriter.WriteLine("                                              }")
                        objWriter.WriteLine("                                          }")
                        objWriter.WriteLine("                                  }")
                    ElseIf model_id = 2 Then
                        ' The inverted pyramid uses the same 5*SideNumber numbers as the prism
                        ' here.
                        If cbInvertedPyramid.Checked = True Then

                            objWriter.WriteLine("contact_line_formation_screen := {foreach facet ff where ff.vertex[1].hit_constraint " & (5 * SideNumber + 4).ToString & " == 1 do  ")
                            objWriter.WriteLine("                                          {if ff.vertex[2].hit_constraint " & (5 * SideNumber + 4).ToString & " == 1 then")
                            objWriter.WriteLine("                                              {if ff.vertex[3].hit_constraint " & (5 * SideNumber + 4).ToString & " == 1 then ")
                            objWriter.WriteLine("                                                  {set ff constraint " & (5 * SideNumber + 3).ToString)
                            objWriter.WriteLine("                                                  }")
                            objWriter.WriteLine("                                              }")
                            objWriter.WriteLine("                                          }")
                            objWriter.WriteLine("                                  }")

                        Else
                            ' For the upright pyramid, a facet whose three vertices all hit 12
                            ' goes onto 11.
                            objWriter.WriteLine("contact_line_formation_screen := {foreach facet ff where ff.vertex[1].hit_constraint 12 == 1 do  ")
                            objWriter.WriteLine("                                          {if ff.vertex[2].hit_constraint 12 == 1 then")
                            objWriter.WriteLine("                                              {if ff.vertex[3].hit_constraint 12 == 1 then ")
                            objWriter.WriteLine("                                                  {set ff constraint 11")
                            objWriter.WriteLine("                                                  }")
                            objWriter.WriteLine("                                              }")
                            objWriter.WriteLine("                                          }")
                            objWriter.WriteLine("                                  }")
                        End If
                    End If

                    objWriter.WriteLine("")

                    If model_id = 1 Then
                        ' Within one call, each screen runs before its op, so a hit found in this
                        ' pass is acted on in the same pass. In the prism, bifurcation pauses
                        ' vertex_constr_adj and merging restarts it.
                        objWriter.WriteLine("convergence_special_operation := { ")
                        ' For the prism, the order within each call is: bifurcation screen,
                        ' bifurcation op, merge screen, merge op, contact-line stage, then
                        ' vertex_constr_adj.
                        objWriter.WriteLine("                                  if interf_bifur_screen_inx == 1 then")
                        ' VB does not treat \n as an escape, so it reaches the script as written
                        ' and the script's printf turns it into a newline. Chr(34) supplies the
                        ' quote marks.
                        objWriter.WriteLine("                                      {printf " & Chr(34) & "stage interf_bifur_screen" & "\n" & Chr(34) & "; interf_bifur_screen};")
                        ' The split op runs when its flag is raised. The flag is cleared right
                        ' after, and vertex_constr_adj is switched off until a merge.
                        objWriter.WriteLine("                                  if interf_bifur_op_inx == 1 then")
                        objWriter.WriteLine("                                      {printf " & Chr(34) & "interf_bifur_op" & "\n" & Chr(34) & "; interf_bifur_op;             ")
                        objWriter.WriteLine("                                       interf_bifur_op_inx :=0;      ")
                        objWriter.WriteLine("                                       vertex_constr_adj_inx := 0;      ")
                        objWriter.WriteLine("                                      };")
                        ' A split vertex held at its side's midpoint limit is on it only every other iteration (the
                        ' engine's volume correction takes it off in between), so the screen looks once more after one step.
                        objWriter.WriteLine("                                  if interf_merge_screen_inx == 1 then")
                        objWriter.WriteLine("                                      {printf " & Chr(34) & "stage interf_merge_screen" & "\n" & Chr(34) & "; interf_merge_screen; g; interf_merge_screen};")
                        objWriter.WriteLine("                                  if interf_merge_op_inx == 1 then")
                        objWriter.WriteLine("                                      {printf " & Chr(34) & "stage interf_merge_op" & "\n" & Chr(34) & "; interf_merge_op;             ")
                        ' Each merge op call switches vertex_constr_adj back on.
                        objWriter.WriteLine("                                       vertex_constr_adj_inx := 1;      ")
                        objWriter.WriteLine("                                      };")
                        ' The formation screen runs on each pass until contact_line_formation has
                        ' run, and the count test below decides when to call it.
                        objWriter.WriteLine("                                  if contact_line_formation_inx == 1 then")
                        objWriter.WriteLine("                                      {printf " & Chr(34) & "stage contact_line_formation_screen" & "\n" & Chr(34) & "; contact_line_formation_screen;")

                        If prism_mode = 1 Then
                            ' Once more than five facets carry 5*SideNumber+3,
                            ' contact_line_formation runs with 23, 24, 26 and 27 for four sides.
                            ' Its flag is then cleared, so it runs only once.
                            objWriter.WriteLine("                                   if count(facet where on_constraint " & (5 * SideNumber + 3).ToString & ", id) > 5 then      ")
                            objWriter.WriteLine("                                      {contact_line_formation ( " & (5 * SideNumber + 3).ToString & "," & (5 * SideNumber + 4).ToString & "," & (5 * SideNumber + 6).ToString & "," & (5 * SideNumber + 7).ToString & " );")
                            objWriter.WriteLine("                                       contact_line_formation_inx := 0;")
                            objWriter.WriteLine("                                      };")
                        ElseIf prism_mode = 2 Then
                            objWriter.WriteLine("                                  if count(facet where on_constraint " & (5 * SideNumber + 3).ToString & ", id) > 5 then      ")
                            objWriter.WriteLine("                                      {contact_line_formation ( " & (5 * SideNumber + 3).ToString & "," & (5 * SideNumber + 4).ToString & "," & (5 * SideNumber + 6).ToString & "," & (5 * SideNumber + 7).ToString & " );")
                            objWriter.WriteLine("                                      contact_line_formation_inx := 0;")
                            objWriter.WriteLine("                                      };")
                        End If
                        ' This closes the contact_line_formation_inx block outside the prism_mode
                        ' branches, so the braces balance even when prism_mode is neither 1 nor 2.
                        objWriter.WriteLine("                                      };")

                        ' vertex_constr_adj runs last, so any split or merge earlier in the same
                        ' pass has already set its flag.
                        objWriter.WriteLine("                                  if vertex_constr_adj_inx == 1 then")
                        objWriter.WriteLine("                                      {printf " & Chr(34) & "stage vertex_constr_adj" & "\n" & Chr(34) & ";  vertex_constr_adj")
                        objWriter.WriteLine("                                      };")
                        objWriter.WriteLine("                                  }")
                    ElseIf model_id = 2 Then
                        ' The inverted pyramid follows the same sequence as the prism.
                        If cbInvertedPyramid.Checked = True Then

                            objWriter.WriteLine("convergence_special_operation := { ")
                            objWriter.WriteLine("                                  if interf_bifur_screen_inx == 1 then")
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "stage interf_bifur_screen" & "\n" & Chr(34) & "; interf_bifur_screen};")
                            objWriter.WriteLine("                                  if interf_bifur_op_inx == 1 then")
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "interf_bifur_op" & "\n" & Chr(34) & "; interf_bifur_op;             ")
                            objWriter.WriteLine("                                       interf_bifur_op_inx :=0;      ")
                            ' Unlike the prism, the inverted pyramid keeps vertex_constr_adj on
                            ' after bifurcation.
                            objWriter.WriteLine("                                       vertex_constr_adj_inx := 1;      ")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  if interf_merge_screen_inx == 1 then")
                            ' The inverted pyramid screens merges once per pass, without the extra
                            ' g step the prism uses.
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "stage interf_merge_screen" & "\n" & Chr(34) & "; interf_merge_screen};")
                            objWriter.WriteLine("                                  if interf_merge_op_inx == 1 then")
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "stage interf_merge_op" & "\n" & Chr(34) & "; interf_merge_op;             ")
                            objWriter.WriteLine("                                       vertex_constr_adj_inx := 1;      ")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  if contact_line_formation_inx == 1 then")
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "stage contact_line_formation_screen" & "\n" & Chr(34) & "; contact_line_formation_screen;")
                            ' For four sides this counts facets on 23 and calls formation with 23,
                            ' 24, 26 and 27.
                            objWriter.WriteLine("                                      if count(facet where on_constraint " & (5 * SideNumber + 3).ToString & ", id) > 5 then      ")
                            objWriter.WriteLine("                                          {contact_line_formation ( " & (5 * SideNumber + 3).ToString & "," & (5 * SideNumber + 4).ToString & "," & (5 * SideNumber + 6).ToString & "," & (5 * SideNumber + 7).ToString & " );")
                            objWriter.WriteLine("                                          contact_line_formation_inx := 0;")
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")

                            objWriter.WriteLine("                                  if vertex_constr_adj_inx == 1 then")
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "stage vertex_constr_adj" & "\n" & Chr(34) & ";  vertex_constr_adj")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  }")
                        Else
                            ' The upright pyramid has no bifurcation stage. Its formation call
                            ' uses 11 to 14, which match its own numbering.
                            objWriter.WriteLine("convergence_special_operation := { ")
                            objWriter.WriteLine("                                  if interf_merge_screen_inx == 1 then")
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "stage interf_merge_screen" & "\n" & Chr(34) & "; interf_merge_screen};")
                            ' This merge op leaves vertex_constr_adj_inx alone, so it keeps the
                            ' value 1 it had at load.
                            objWriter.WriteLine("                                  if interf_merge_op_inx == 1 then")
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "stage interf_merge_op" & "\n" & Chr(34) & "; interf_merge_op;             ")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  if contact_line_formation_inx == 1 then")
                            objWriter.WriteLine("                                      {printf " & Chr(34) & "stage contact_line_formation_screen" & "\n" & Chr(34) & "; contact_line_formation_screen;")
                            ' More than five facets on 11 trigger formation with 11, 12, 13 and
                            ' 14.
                            objWriter.WriteLine("                                      if count(facet where on_constraint 11, id) > 5 then      ")
                            objWriter.WriteLine("                                          {contact_line_formation (11,12,13,14);")
                            objWriter.WriteLine("                                          contact_line_formation_inx := 0;")
                            objWriter.WriteLine("                                          };")
                            objWriter.WriteLine("                                      };")

                            objWriter.WriteLine("                                  if vertex_constr_adj_inx == 1 then")
                            ' Here vertex_constr_adj runs without printing a stage line.
                            objWriter.WriteLine("                                      {vertex_constr_adj")
                            objWriter.WriteLine("                                      };")
                            objWriter.WriteLine("                                  }")
                        End If
                    End If

                End Using
            End If

            ' This load runs in either mode, but the file is rewritten only when contact-line mode
            ' is checked.
            objHost.PlugInSimpleLoad("read " & Chr(34) & FILE_FREESURF.Replace("\", "/") & Chr(34))
            ' These commands are sent after the read, so the mesh and procedures from the script
            ' exist by the time they run. They go one per call in the order written.
            objHost.PlugInSendCommand("r 3")
            objHost.PlugInSendCommand("show")
            objHost.PlugInSendCommand("r3d3")

            ' q and then v are sent after the display commands and before the hessian_seek_idx
            ' assignment.
            objHost.PlugInSendCommand("q")
            objHost.PlugInSendCommand("v")
            ' This is set before the dump, so the saved state carries 0.
            objHost.PlugInSendCommand("hessian_seek_idx := 0")

            objHost.PlugInInternalDump()
            ' This call comes after the dump and is the last step of the handler, whichever mode
            ' was checked.
            objHost.PlugInSetParNameAcqValue(False)

        End If
    End Sub

End Class
