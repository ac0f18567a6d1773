' Appends to the file named by FILE_NAME a block of surface-modelling script for one ring baffle.
' The block first builds the baffle as a fixed, refined annulus in the plane x = x_ringbaf. It
' then defines procedures suffixed with the counter: cons_adj_ringbaf_N pulls vertices near that
' plane onto the inner rim, the Na variant assigns side constraints, cl_v_check_N extends the rim
' chain until two or fewer end or branch vertices remain, and topo_cl_N splits the chain into an
' upper and a lower contact line. String arguments are pasted verbatim, counter picks names and
' branches, and counter - 1 ties each baffle to the previous one.
Imports System.IO, System.Math, SEFITPlugInAPI

Partial Public Class Plugin
    Inherits Form
    Implements IPlugin

    ''' <summary>
    ''' write ring shape baffles
    ''' </summary>
    Private Sub preb_ring_baffle(ByVal ringbaf_v_id As String, _
                                 ByVal ringbaf_e_id As String, _
                                 ByVal ringbaf_f_id As String, _
                                 ByVal rad_inners As String, _
                                 ByVal x_ringbaf As String, _
                                 ByVal counter As Integer, _
                                 ByVal num_ringbaf As Integer)

        ' Each call appends one complete baffle block. The Using block disposes the writer when it
        ' ends, which flushes the text, and File.AppendText creates the file if it is absent.
        ' String arguments go in without conversion: with ringbaf_v_id = "rbv" and x_ringbaf =
        ' "1.5", the first line written is rbv[1] := new_vertex(1.5, -rad, 0). rad is a script
        ' name, not a VB variable, so the script must hold it before this block runs. counter only
        ' appears through ToString inside names such as ringbaf_2_x, while num_ringbaf only
        ' chooses a branch.
        Using sw As StreamWriter = File.AppendText(FILE_NAME)

            ' Vertices 1 to 4 lie on the outer circle at the four axis directions of the y-z
            ' plane, in the order -y, -z, +y, +z, and all sixteen share x = x_ringbaf. The script
            ' arrays named by ringbaf_v_id, ringbaf_e_id and ringbaf_f_id are written at indices 1
            ' to 16, 1 to 32 and 1 to 16, so each must have at least that many slots when this
            ' text runs.
            sw.WriteLine(ringbaf_v_id & "[1] := new_vertex(" & x_ringbaf & ", -rad, 0)")
            sw.WriteLine(ringbaf_v_id & "[2] := new_vertex(" & x_ringbaf & ", 0, -rad)")
            sw.WriteLine(ringbaf_v_id & "[3] := new_vertex(" & x_ringbaf & ", rad,  0)")
            sw.WriteLine(ringbaf_v_id & "[4] := new_vertex(" & x_ringbaf & ", 0,  rad)")

            ' Vertices 5 to 8 repeat the axis directions on the inner radius. The minus sign is
            ' written in front of the rad_inners text, so the argument is expected as a plain
            ' magnitude: "0.4" yields new_vertex(x, -0.4, 0) here.
            sw.WriteLine(ringbaf_v_id & "[5] := new_vertex(" & x_ringbaf & ",-" & rad_inners & ", 0)")
            sw.WriteLine(ringbaf_v_id & "[6] := new_vertex(" & x_ringbaf & ", 0, -" & rad_inners & ")")
            sw.WriteLine(ringbaf_v_id & "[7] := new_vertex(" & x_ringbaf & ", " & rad_inners & ", 0)")
            sw.WriteLine(ringbaf_v_id & "[8] := new_vertex(" & x_ringbaf & ", 0, " & rad_inners & ")")

            ' Vertices 9 to 12 sit on the outer circle at the 45-degree diagonals: sqrt(2)/2*r for
            ' both y and z gives a point at radius r, because 2·(r²/2) = r². Going round by angle,
            ' the outer ring reads 1, 9, 2, 10, 3, 11, 4, 12 and the inner ring reads 5, 13, 6,
            ' 14, 7, 15, 8, 16. The edge list below follows that order.
            sw.WriteLine(ringbaf_v_id & "[9] := new_vertex(" & x_ringbaf & ", -sqrt(2)/2*rad, -sqrt(2)/2*rad)")
            sw.WriteLine(ringbaf_v_id & "[10] := new_vertex(" & x_ringbaf & ", sqrt(2)/2*rad, -sqrt(2)/2*rad)")
            sw.WriteLine(ringbaf_v_id & "[11] := new_vertex(" & x_ringbaf & ", sqrt(2)/2*rad, sqrt(2)/2*rad)")
            sw.WriteLine(ringbaf_v_id & "[12] := new_vertex(" & x_ringbaf & ", -sqrt(2)/2*rad, sqrt(2)/2*rad)")

            ' The inner diagonals repeat the expression with the rad_inners text. With "0.4", each
            ' coordinate evaluates to about 0.283 in magnitude, and 0.283² + 0.283² ≈ 0.16 = 0.4²,
            ' so these points sit on the inner circle.
            sw.WriteLine(ringbaf_v_id & "[13] := new_vertex(" & x_ringbaf & ", -sqrt(2)/2*" & rad_inners & ", -sqrt(2)/2*" & rad_inners & ")")
            sw.WriteLine(ringbaf_v_id & "[14] := new_vertex(" & x_ringbaf & ", sqrt(2)/2*" & rad_inners & ", -sqrt(2)/2*" & rad_inners & ")")
            sw.WriteLine(ringbaf_v_id & "[15] := new_vertex(" & x_ringbaf & ", sqrt(2)/2*" & rad_inners & ", sqrt(2)/2*" & rad_inners & ")")
            sw.WriteLine(ringbaf_v_id & "[16] := new_vertex(" & x_ringbaf & ", -sqrt(2)/2*" & rad_inners & ", sqrt(2)/2*" & rad_inners & ")")

            ' The bound 17 makes id_ind run from 1 to 16, so every baffle vertex is fixed before
            ' any edge refers to it.
            sw.WriteLine("for (id_ind := 1; id_ind < 17; id_ind+=1) {set vertex[" & ringbaf_v_id & "[id_ind]] fixed}")
            sw.WriteLine("")

            ' Edges 1 to 8 join the outer vertices in angular order, and edge 8 returns from 12 to
            ' 1, so together they close the outer rim.
            sw.WriteLine(ringbaf_e_id & "[1] := new_edge(" & ringbaf_v_id & "[1]," & ringbaf_v_id & "[9])")
            sw.WriteLine(ringbaf_e_id & "[2] := new_edge(" & ringbaf_v_id & "[9]," & ringbaf_v_id & "[2])")
            sw.WriteLine(ringbaf_e_id & "[3] := new_edge(" & ringbaf_v_id & "[2]," & ringbaf_v_id & "[10])")
            sw.WriteLine(ringbaf_e_id & "[4] := new_edge(" & ringbaf_v_id & "[10]," & ringbaf_v_id & "[3])")
            sw.WriteLine(ringbaf_e_id & "[5] := new_edge(" & ringbaf_v_id & "[3]," & ringbaf_v_id & "[11])")
            sw.WriteLine(ringbaf_e_id & "[6] := new_edge(" & ringbaf_v_id & "[11]," & ringbaf_v_id & "[4])")
            sw.WriteLine(ringbaf_e_id & "[7] := new_edge(" & ringbaf_v_id & "[4]," & ringbaf_v_id & "[12])")
            sw.WriteLine(ringbaf_e_id & "[8] := new_edge(" & ringbaf_v_id & "[12]," & ringbaf_v_id & "[1])")
            ' Edges 9, 12, 15 and 18 are the axis spokes 1-5, 2-6, 3-7 and 4-8, and edges 29 to 32
            ' are the diagonal spokes 9-13 to 12-16. The other edges in 10 to 20 each run from an
            ' outer diagonal vertex to a neighbouring inner axis vertex, which splits each
            ' 45-degree sector into two triangles.
            sw.WriteLine(ringbaf_e_id & "[9] := new_edge(" & ringbaf_v_id & "[1]," & ringbaf_v_id & "[5])")
            sw.WriteLine(ringbaf_e_id & "[10] := new_edge(" & ringbaf_v_id & "[9]," & ringbaf_v_id & "[5])")
            sw.WriteLine(ringbaf_e_id & "[11] := new_edge(" & ringbaf_v_id & "[9]," & ringbaf_v_id & "[6])")
            sw.WriteLine(ringbaf_e_id & "[12] := new_edge(" & ringbaf_v_id & "[2]," & ringbaf_v_id & "[6])")
            sw.WriteLine(ringbaf_e_id & "[13] := new_edge(" & ringbaf_v_id & "[10]," & ringbaf_v_id & "[6])")
            sw.WriteLine(ringbaf_e_id & "[14] := new_edge(" & ringbaf_v_id & "[10]," & ringbaf_v_id & "[7])")
            sw.WriteLine(ringbaf_e_id & "[15] := new_edge(" & ringbaf_v_id & "[3]," & ringbaf_v_id & "[7])")
            sw.WriteLine(ringbaf_e_id & "[16] := new_edge(" & ringbaf_v_id & "[11]," & ringbaf_v_id & "[7])")
            sw.WriteLine(ringbaf_e_id & "[17] := new_edge(" & ringbaf_v_id & "[11]," & ringbaf_v_id & "[8])")
            sw.WriteLine(ringbaf_e_id & "[18] := new_edge(" & ringbaf_v_id & "[4]," & ringbaf_v_id & "[8])")
            sw.WriteLine(ringbaf_e_id & "[19] := new_edge(" & ringbaf_v_id & "[12]," & ringbaf_v_id & "[8])")
            sw.WriteLine(ringbaf_e_id & "[20] := new_edge(" & ringbaf_v_id & "[12]," & ringbaf_v_id & "[5])")
            ' Edges 21 to 28 form the inner rim, visiting 5, 13, 6, 14, 7, 15, 8, 16 and back to
            ' 5. Their directions alternate (5 to 13, then 6 to 13), and the signs in the facet
            ' list account for that.
            sw.WriteLine(ringbaf_e_id & "[21] := new_edge(" & ringbaf_v_id & "[5]," & ringbaf_v_id & "[13])")
            sw.WriteLine(ringbaf_e_id & "[22] := new_edge(" & ringbaf_v_id & "[6]," & ringbaf_v_id & "[13])")
            sw.WriteLine(ringbaf_e_id & "[23] := new_edge(" & ringbaf_v_id & "[6]," & ringbaf_v_id & "[14])")
            sw.WriteLine(ringbaf_e_id & "[24] := new_edge(" & ringbaf_v_id & "[7]," & ringbaf_v_id & "[14])")
            sw.WriteLine(ringbaf_e_id & "[25] := new_edge(" & ringbaf_v_id & "[7]," & ringbaf_v_id & "[15])")
            sw.WriteLine(ringbaf_e_id & "[26] := new_edge(" & ringbaf_v_id & "[8]," & ringbaf_v_id & "[15])")
            sw.WriteLine(ringbaf_e_id & "[27] := new_edge(" & ringbaf_v_id & "[8]," & ringbaf_v_id & "[16])")
            sw.WriteLine(ringbaf_e_id & "[28] := new_edge(" & ringbaf_v_id & "[5]," & ringbaf_v_id & "[16])")
            sw.WriteLine(ringbaf_e_id & "[29] := new_edge(" & ringbaf_v_id & "[9]," & ringbaf_v_id & "[13])")
            sw.WriteLine(ringbaf_e_id & "[30] := new_edge(" & ringbaf_v_id & "[10]," & ringbaf_v_id & "[14])")
            sw.WriteLine(ringbaf_e_id & "[31] := new_edge(" & ringbaf_v_id & "[11]," & ringbaf_v_id & "[15])")
            sw.WriteLine(ringbaf_e_id & "[32] := new_edge(" & ringbaf_v_id & "[12]," & ringbaf_v_id & "[16])")

            ' Only the axis spokes get plane constraints. Spokes 1-5 and 3-7 run along y with z =
            ' 0 and take constr_ze0, while 2-6 and 4-8 run along z with y = 0 and take constr_ye0.
            ' The diagonal and cross edges get no such constraint.
            sw.WriteLine("set edge[" & ringbaf_e_id & "[9]] constraint constr_ze0 ")
            sw.WriteLine("set edge[" & ringbaf_e_id & "[12]] constraint constr_ye0 ")
            sw.WriteLine("set edge[" & ringbaf_e_id & "[15]] constraint constr_ze0 ")
            sw.WriteLine("set edge[" & ringbaf_e_id & "[18]] constraint constr_ye0 ")
            sw.WriteLine("")

            ' Each facet lists three signed edges that chain head to tail, and a leading minus
            ' reverses an edge. Facet 1 is -e9 (5 to 1), e1 (1 to 9), e10 (9 to 5). Facet 2 is
            ' -e10 (5 to 9), e29 (9 to 13), -e21 (13 to 5). The pair tiles the sector bounded by
            ' vertices 1, 9, 13 and 5. The shared edge e10 appears with opposite signs in the two
            ' facets, and the same pairing repeats round all eight sectors.
            sw.WriteLine(ringbaf_f_id & "[1] := new_facet(-" & ringbaf_e_id & "[9]," & ringbaf_e_id & "[1]," & ringbaf_e_id & "[10])")
            sw.WriteLine(ringbaf_f_id & "[2] := new_facet(-" & ringbaf_e_id & "[10]," & ringbaf_e_id & "[29],-" & ringbaf_e_id & "[21])")
            sw.WriteLine(ringbaf_f_id & "[3] := new_facet(" & ringbaf_e_id & "[11]," & ringbaf_e_id & "[22],-" & ringbaf_e_id & "[29])")
            ' Facets 3 and 4 tile the next sector, 9, 2, 6, 13, split along the cross edge 9-6.
            ' Facets 5 to 16 continue round the ring two at a time.
            sw.WriteLine(ringbaf_f_id & "[4] := new_facet(-" & ringbaf_e_id & "[11]," & ringbaf_e_id & "[2]," & ringbaf_e_id & "[12])")
            sw.WriteLine(ringbaf_f_id & "[5] := new_facet(-" & ringbaf_e_id & "[12]," & ringbaf_e_id & "[3]," & ringbaf_e_id & "[13])")
            sw.WriteLine(ringbaf_f_id & "[6] := new_facet(-" & ringbaf_e_id & "[13]," & ringbaf_e_id & "[30],-" & ringbaf_e_id & "[23])")
            sw.WriteLine(ringbaf_f_id & "[7] := new_facet(" & ringbaf_e_id & "[14]," & ringbaf_e_id & "[24],-" & ringbaf_e_id & "[30])")
            sw.WriteLine(ringbaf_f_id & "[8] := new_facet(-" & ringbaf_e_id & "[14]," & ringbaf_e_id & "[4]," & ringbaf_e_id & "[15])")
            sw.WriteLine(ringbaf_f_id & "[9] := new_facet(-" & ringbaf_e_id & "[15]," & ringbaf_e_id & "[5]," & ringbaf_e_id & "[16])")
            sw.WriteLine(ringbaf_f_id & "[10] := new_facet(-" & ringbaf_e_id & "[16]," & ringbaf_e_id & "[31],-" & ringbaf_e_id & "[25])")
            sw.WriteLine(ringbaf_f_id & "[11] := new_facet(" & ringbaf_e_id & "[17]," & ringbaf_e_id & "[26],-" & ringbaf_e_id & "[31])")
            sw.WriteLine(ringbaf_f_id & "[12] := new_facet(-" & ringbaf_e_id & "[17]," & ringbaf_e_id & "[6]," & ringbaf_e_id & "[18])")
            sw.WriteLine(ringbaf_f_id & "[13] := new_facet(-" & ringbaf_e_id & "[18]," & ringbaf_e_id & "[7]," & ringbaf_e_id & "[19])")
            sw.WriteLine(ringbaf_f_id & "[14] := new_facet(-" & ringbaf_e_id & "[19]," & ringbaf_e_id & "[32],-" & ringbaf_e_id & "[27])")
            sw.WriteLine(ringbaf_f_id & "[15] := new_facet(" & ringbaf_e_id & "[20]," & ringbaf_e_id & "[28],-" & ringbaf_e_id & "[32])")
            sw.WriteLine(ringbaf_f_id & "[16] := new_facet(-" & ringbaf_e_id & "[20]," & ringbaf_e_id & "[8]," & ringbaf_e_id & "[9])")
            sw.WriteLine("")

            ' The eight original outer-circle vertices, 1 to 4 and 9 to 12, go on ringbaf_N_oe,
            ' and then all sixteen go on ringbaf_N_x. N is counter.ToString, so every baffle gets
            ' its own constraint names; counter 2, for example, writes ringbaf_2_oe and
            ' ringbaf_2_x.
            sw.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set vertex[" & ringbaf_v_id & "[id_ind]] constraint ringbaf_" & _
                         counter.ToString & "_oe}")
            sw.WriteLine("for (id_ind := 9; id_ind < 13; id_ind+=1){set vertex[" & ringbaf_v_id & "[id_ind]] constraint ringbaf_" & _
                         counter.ToString & "_oe}")
            sw.WriteLine("for (id_ind := 1; id_ind < 17; id_ind+=1){set vertex[" & ringbaf_v_id & "[id_ind]] constraint ringbaf_" & _
                         counter.ToString & "_x}")

            ' Outer rim edges 1 to 8 go on ringbaf_N_oe and are coloured magenta, and the inner
            ' rim edges get the same colour below. The later color -1 statement excludes magenta
            ' edges, so both rims keep magenta while the other baffle edges are recoloured.
            sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" & ringbaf_e_id & "[id_ind]] constraint ringbaf_" & _
                         counter.ToString & "_oe}")
            sw.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" & ringbaf_e_id & "[id_ind]] color magenta}")

            ' Inner rim edges get ringbaf_N_ie. The later procedures use this name and its _nonpos
            ' and _nonneg variants to mark the rim chain and the contact lines.
            sw.WriteLine("for (id_ind := 21; id_ind < 29; id_ind+=1) {set edge[" & ringbaf_e_id & "[id_ind]] constraint ringbaf_" & _
                         counter.ToString & "_ie}")
            sw.WriteLine("for (id_ind := 21; id_ind < 29; id_ind+=1) {set edge[" & ringbaf_e_id & "[id_ind]] color magenta}")
            ' All 32 edges and then all 16 facets go on ringbaf_N_x. That one constraint is the
            ' handle for everything that follows: the refine and fix statements select by it
            ' instead of by the id arrays.
            sw.WriteLine("for (id_ind := 1; id_ind < 33; id_ind+=1) {set edge[" & ringbaf_e_id & "[id_ind]] constraint ringbaf_" & _
                         counter.ToString & "_x}")
            sw.WriteLine("for (id_ind := 1; id_ind < 17; id_ind+=1) {set facet[" & ringbaf_f_id & "[id_ind]] constraint ringbaf_" & _
                         counter.ToString & "_x}")
            sw.WriteLine("")
            ' The braced block runs twice, and each pass refines every edge on ringbaf_N_x and
            ' then runs V 10 and u. The statements after it select by ringbaf_N_x rather than by
            ' index, so they reach whatever elements carry that constraint after both refinements,
            ' not only the original sixteen vertices.
            sw.WriteLine("{refine edge where on_constraint ringbaf_" & counter.ToString & "_x; V 10; u}2")
            ' Coming after the refinement, these statements freeze the refined baffle. Vertices
            ' become fixed; edges become fixed, no_refine and bare; facets become fixed and blue.
            sw.WriteLine("set vertex fixed where on_constraint ringbaf_" & counter.ToString & "_x")
            sw.WriteLine("set edge no_refine where on_constraint ringbaf_" & counter.ToString & "_x")
            sw.WriteLine("set edge fixed where on_constraint ringbaf_" & counter.ToString & "_x")
            sw.WriteLine("set edge bare where on_constraint ringbaf_" & counter.ToString & "_x")
            ' Baffle edges that are not magenta get color -1. The condition color != magenta is
            ' what leaves both rims magenta.
            sw.WriteLine("set edge color -1 where on_constraint ringbaf_" & counter.ToString & "_x and color != magenta ")
            sw.WriteLine("set facet fixed where on_constraint ringbaf_" & counter.ToString & "_x")
            sw.WriteLine("set facet color blue where on_constraint ringbaf_" & counter.ToString & "_x")
            sw.WriteLine("")

            ' cons_adj_ringbaf_N is only defined here. When run, it acts only if more than five
            ' unfixed vertices lie on each side of x_ringbaf, that is, once the surface reaches
            ' across the baffle plane; otherwise it returns without change.
            sw.WriteLine("cons_adj_ringbaf_" & counter.ToString & " := {if count(vertex where not fixed and x > " & x_ringbaf & ", id) > 5 && ")
            sw.WriteLine("                                                 count(vertex where not fixed and x < " & x_ringbaf & ", id) > 5 then")
            ' A vertex counts as near the plane when |x - x_ringbaf| is below half the shortest
            ' unfixed edge. With a shortest edge of 0.02, the band is 0.01 wide on each side: a
            ' vertex at x_ringbaf + 0.004 is examined and one at x_ringbaf + 0.012 is not. The
            ' band therefore narrows as the mesh gets finer.
            sw.WriteLine("                              {foreach vertex vv where abs(vv.x- " & x_ringbaf & ") < min(edge where not fixed, length)*1/2 do ")
            sw.WriteLine("                                  {")
            ' vconadj works as a per-vertex flag. Only vertices still at 0 are moved, and each
            ' moved vertex is set to 1, so repeated calls leave it alone until something resets
            ' the flag to 0, as topo_cl_N and the Na procedures do.
            sw.WriteLine("                                   if vv.vconadj == 0 then ")
            ' The radius test compares y² + z² with 0.95·rad_inners². For rad_inners = 0.5 the
            ' limit is 0.2375, a radius of about 0.487, so a vertex slightly inside the inner
            ' rim's radius still qualifies, and so does any vertex farther out.
            sw.WriteLine("                                      {if vv.y^2 + vv.z^2 > 0.95*" & rad_inners & "^2 then ")
            sw.WriteLine("                                          { ")
            ' The loop removes constraints one at a time: it unsets the constraint held at
            ' position 2 of __v_constraint_list for as long as position 1 is above zero. The
            ' vertex therefore carries none of its earlier constraints when the baffle ones are
            ' applied.
            sw.WriteLine("                                           while vv.__v_constraint_list[1] >0 do ")
            sw.WriteLine("                                              {unset vv constraint vv.__v_constraint_list[2]};")
            ' x is set to x_ringbaf before ringbaf_N_ie_nonpos and ringbaf_N_xm are attached, so
            ' the vertex already lies in the baffle plane when the constraints take hold. vconadj
            ' 1 then marks it as handled.
            sw.WriteLine("                                           set vv.x " & x_ringbaf & ";")
            sw.WriteLine("                                           set vv constraint ringbaf_" & counter.ToString & "_ie_nonpos;")
            sw.WriteLine("                                           set vv constraint ringbaf_" & counter.ToString & "_xm;")
            sw.WriteLine("                                           set vv vconadj 1")
            sw.WriteLine("                                          }")
            sw.WriteLine("                                      }")
            sw.WriteLine("                                  };")
            ' After the vertex pass, every edge with both ends on ringbaf_N_ie_nonpos is rebuilt
            ' the same way: constraints stripped, the two baffle constraints set, econadj 1, and a
            ' colour equal to the counter (colour 2 for the second baffle, for instance). These
            ' edges form the rim chain that cl_v_check_N, do_v_iso_count_N and topo_cl_N walk
            ' later.
            sw.WriteLine("                               foreach edge ee where ee.vertex[1] on_constraint ringbaf_" & counter.ToString & "_ie_nonpos && ee.vertex[2] on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do")
            ' This is the same strip loop used for vertices, applied through __e_constraint_list.
            sw.WriteLine("                                  {while ee.__e_constraint_list[1] >0 do ")
            sw.WriteLine("                                      {unset ee constraint ee.__e_constraint_list[2]};")
            sw.WriteLine("                                   set ee constraint ringbaf_" & counter.ToString & "_ie_nonpos;")
            sw.WriteLine("                                   set ee constraint ringbaf_" & counter.ToString & "_xm;")
            sw.WriteLine("                                   set ee econadj 1; set ee color " & counter.ToString)
            sw.WriteLine("                                  };")
            sw.WriteLine("                              }")
            sw.WriteLine("                          }")
            sw.WriteLine("  ")

            ' Which cons_adj_ringbaf_Na body is written depends on where the baffle sits in the
            ' row. Counter 1 covers its low-x side, and its high-x side too if it is the only
            ' baffle. The last counter covers the region between it and the previous baffle plus
            ' everything beyond it. Any other counter covers only the region between it and the
            ' previous baffle. With num_ringbaf = 3, baffle 1 takes this branch, baffle 2 the Else
            ' branch and baffle 3 the ElseIf branch.
            If counter = 1 Then
                sw.WriteLine("                      ")
                sw.WriteLine("/* preparing for generating contact line */")
                ' The release step is guarded by x_min_unfix <= x_ringbaf, where x_min_unfix is a
                ' script variable that is read here but not set. Inside the guard, if fewer than
                ' five unfixed vertices remain at or below x_ringbaf, every vertex on ringbaf_1_xm
                ' or ringbaf_1_x_nonpos loses that constraint and gets vconadj 0.
                sw.WriteLine("cons_adj_ringbaf_" & counter.ToString & "a := {if x_min_unfix <= " & x_ringbaf & " then ")
                sw.WriteLine("                              {if count(vertex where not fixed && x <= " & x_ringbaf & ",id) < 5 then")
                sw.WriteLine("                                  {foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_xm do")
                sw.WriteLine("                                      {set vv vconadj 0; ")
                sw.WriteLine("                                       unset vv constraint ringbaf_" & counter.ToString & "_xm")
                sw.WriteLine("                                      };")
                sw.WriteLine("                                   foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_x_nonpos do")
                sw.WriteLine("                                      {set vv vconadj 0; ")
                sw.WriteLine("                                       unset vv constraint ringbaf_" & counter.ToString & "_x_nonpos")
                sw.WriteLine("                                      }")
                sw.WriteLine("                                  }")
                sw.WriteLine("                              };")
                ' The brace above closes the x_min_unfix test, so this tagging runs on every call.
                ' Each vertex with vconadj 0 and x below x_ringbaf whose squared radius exceeds
                ' rad_inners² gets ringbaf_1_x_nonpos. No 0.95 factor is used here: for rad_inners
                ' 0.5 the squared limit is 0.25, not 0.2375.
                sw.WriteLine("                          foreach vertex vv where vconadj == 0 && vv.x < " & x_ringbaf & " do")
                sw.WriteLine("                              {if vv.y^2 + vv.z^2 > " & rad_inners & "^2 then ")
                sw.WriteLine("                                  { set vv constraint ringbaf_" & counter.ToString & "_x_nonpos};")
                sw.WriteLine("                              };")
                ' Counter 1 tags its high-x side with ringbaf_1_x_nonneg only when it is the sole
                ' baffle. With more baffles, the region between baffle 1 and baffle 2 is tagged by
                ' baffle 2's procedure, which writes ringbaf_1_x_nonneg through its counter - 1
                ' references.
                If num_ringbaf = 1 Then
                    sw.WriteLine("                          foreach vertex vv where vconadj == 0 && vv.x > " & x_ringbaf & " do")
                    sw.WriteLine("                              {if vv.y^2 + vv.z^2 > " & rad_inners & "^2 then ")
                    sw.WriteLine("                                  {set vv constraint ringbaf_" & counter.ToString & "_x_nonneg}")
                    sw.WriteLine("                              }")
                End If

                sw.WriteLine("                      }")
            ElseIf counter = num_ringbaf Then
                ' The guard requires x_min_unfix to lie in (x_ringbaf_{N-1}, x_ringbaf_N]. The
                ' previous index is computed in VB and written as a literal, so counter 3 writes
                ' x_ringbaf_2 here and rad_inner_2 below. Those script variables must exist when
                ' the procedure runs, whereas this baffle's own position and radius are pasted in
                ' as literal values.
                sw.WriteLine("cons_adj_ringbaf_" & counter.ToString & "a := {if x_min_unfix > x_ringbaf_" & (counter - 1).ToString & _
                             " && x_min_unfix <= x_ringbaf_" & counter.ToString & " then")
                ' The release step is the same as for counter 1, only under the narrower guard.
                sw.WriteLine("                              {if count(vertex where not fixed and x <= " & x_ringbaf & ",id) < 5 then")
                sw.WriteLine("                                  {foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_xm do")
                sw.WriteLine("                                      {set vv vconadj 0; unset vv constraint ringbaf_" & counter.ToString & "_xm};")
                sw.WriteLine("                                   foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_x_nonpos do")
                sw.WriteLine("                                      {set vv vconadj 0; unset vv constraint ringbaf_" & counter.ToString & "_x_nonpos}")
                sw.WriteLine("                                  }")
                sw.WriteLine("                              };")
                ' As the last baffle, it also tags vertices beyond x_ringbaf, when their radius
                ' allows, with its own _x_nonneg, because no later counter's procedure covers that
                ' region.
                sw.WriteLine("                          foreach vertex vv where vconadj == 0 and vv.x > " & x_ringbaf & " do")
                sw.WriteLine("                              {if vv.y^2 + vv.z^2 > " & rad_inners & "^2 then ")
                sw.WriteLine("                                  {set vv constraint ringbaf_" & counter.ToString & "_x_nonneg};")
                sw.WriteLine("                              };")
                ' Between the previous baffle and this one, a vertex may get two constraints: this
                ' baffle's _x_nonpos if its squared radius exceeds this rad_inners², and the
                ' previous baffle's _x_nonneg if it exceeds rad_inner_{N-1}². With this inner
                ' radius 0.4 and the previous one 0.5, a vertex at radius 0.45 gets only the
                ' first, while one at 0.55 gets both.
                sw.WriteLine("                          foreach vertex vv where vconadj == 0 and vv.x < " & x_ringbaf & " && vv.x > x_ringbaf_" & _
                             (counter - 1).ToString & " do")
                sw.WriteLine("                              {if vv.y^2 + vv.z^2 > " & rad_inners & "^2 then ")
                sw.WriteLine("                                  {set vv constraint ringbaf_" & counter.ToString & "_x_nonpos};")
                sw.WriteLine("                               if vv.y^2 + vv.z^2 > rad_inner_" & (counter - 1).ToString & "^2 then ")
                sw.WriteLine("                                  {set vv constraint ringbaf_" & (counter - 1).ToString & "_x_nonneg}")
                sw.WriteLine("                              }")
                sw.WriteLine("                      }")
            Else
                ' A middle baffle writes the same guard and the same between-baffles tagging as
                ' the last one. It leaves its high-x side to the next counter's procedure, which
                ' reaches it through counter - 1.
                sw.WriteLine("cons_adj_ringbaf_" & counter.ToString & "a := {if x_min_unfix > x_ringbaf_" & (counter - 1).ToString & _
                             " && x_min_unfix <= x_ringbaf_" & counter.ToString & " then")
                sw.WriteLine("                              {if count(vertex where not fixed && x <= " & x_ringbaf & ",id) < 5 then")
                sw.WriteLine("                                  {foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_xm do")
                sw.WriteLine("                                      {set vv vconadj 0; ")
                sw.WriteLine("                                       unset vv constraint ringbaf_" & counter.ToString & "_xm")
                sw.WriteLine("                                      };")
                sw.WriteLine("                                   foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_x_nonpos do")
                sw.WriteLine("                                      {set vv vconadj 0; ")
                sw.WriteLine("                                       unset vv constraint ringbaf_" & counter.ToString & "_x_nonpos")
                sw.WriteLine("                                      }")
                sw.WriteLine("                                  }")
                sw.WriteLine("                              };")
                sw.WriteLine("                          foreach vertex vv where vconadj == 0 && vv.x < " & x_ringbaf & " && vv.x > x_ringbaf_" & _
                             (counter - 1).ToString & " do")
                sw.WriteLine("                              {if vv.y^2 + vv.z^2 > " & rad_inners & "^2 then ")
                sw.WriteLine("                                  {set vv constraint ringbaf_" & counter.ToString & "_x_nonpos};")
                sw.WriteLine("                               if vv.y^2 + vv.z^2 > rad_inner_" & (counter - 1).ToString & "^2 then")
                sw.WriteLine("                                  {set vv constraint ringbaf_" & (counter - 1).ToString & "_x_nonneg}")
                sw.WriteLine("                              }")
                sw.WriteLine("                      }")
            End If
            sw.WriteLine("")

            sw.WriteLine("/* cl_v_check_" & counter.ToString & ", to connect the contact line on the edge of the baffle in case there is isolated points */ ")
            sw.WriteLine("define v_nei_id integer[12]")
            ' cl_v_check_sub_N does one extension pass over the rim chain; cl_v_check_N below runs
            ' it repeatedly.
            sw.WriteLine("cl_v_check_sub_" & counter.ToString & " := {  ")
            sw.WriteLine("		        local vv_att_count; ")
            sw.WriteLine("		        local vni_idx;  ")
            sw.WriteLine("		        local vni_x_min; ")
            sw.WriteLine("		        local vni_x_min_id; ")

            ' For each rim-chain vertex, the loop visits every incident edge and looks at the
            ' edge's far endpoint. vv_att_count counts the far ends that are also on
            ' ringbaf_N_ie_nonpos. Far ends at or beyond x_ringbaf that pass the angular test are
            ' appended to v_nei_id. The two halves differ only in whether vv is the edge's
            ' vertex[1] or vertex[2].
            sw.WriteLine("              foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do ")
            sw.WriteLine("                  {print vv.id; ")
            sw.WriteLine("                   vni_idx := 0; ")
            sw.WriteLine("                   vv_att_count := 0; ")
            ' e_id runs from 1 to the vertex's valence, so each incident edge is visited once per
            ' vertex.
            sw.WriteLine("		             for (e_id := 1; e_id < vv.valence+1; e_id+=1) ")
            sw.WriteLine("			            {if vv.id == vv.edge[e_id].vertex[1].id then ")
            sw.WriteLine("				            {if vv.edge[e_id].vertex[2] on_constraint ringbaf_" & counter.ToString & _
                         "_ie_nonpos then vv_att_count += 1;")
            ' Only neighbours at or beyond the baffle plane (x >= x_ringbaf) become candidates, so
            ' the chain grows using vertices in the plane or on its high-x side.
            sw.WriteLine("				             if vv.edge[e_id].vertex[2].x >= " & x_ringbaf & " then                         ")
            sw.WriteLine("                              {if vv.z > 0 then  ")
            ' For vv with z > 0, a neighbour is kept if it also has z > 0 and a larger y/z. For
            ' example, vv at (y, z) = (0.1, 0.4) has ratio 0.25, so a neighbour at (0.2, 0.4) with
            ' ratio 0.5 is kept and one at (0.05, 0.4) is not. For z < 0 the ratio -z/y is
            ' compared instead, without a sign check on the neighbour. A vv with z exactly 0
            ' matches neither branch.
            sw.WriteLine("                                  {if vv.edge[e_id].vertex[2].z > 0 && (vv.edge[e_id].vertex[2].y/vv.edge[e_id].vertex[2].z) > (vv.y/vv.z) then    ")
            sw.WriteLine("						                {vni_idx += 1;")
            sw.WriteLine("						                 v_nei_id[vni_idx] := vv.edge[e_id].vertex[2].id")
            sw.WriteLine("						                }")
            sw.WriteLine("                                  };                   ")
            sw.WriteLine("                               if vv.z < 0 then  ")
            sw.WriteLine("                                  {if (-vv.edge[e_id].vertex[2].z/vv.edge[e_id].vertex[2].y) > (-vv.z/vv.y) then    ")
            sw.WriteLine("						                {vni_idx += 1;")
            sw.WriteLine("						                 v_nei_id[vni_idx] := vv.edge[e_id].vertex[2].id")
            sw.WriteLine("						                }")
            sw.WriteLine("                                  }                   ")
            sw.WriteLine("						        }")
            sw.WriteLine("				            };")
            ' The print statements in these procedures only write values to the console; they do
            ' not change the surface.
            sw.WriteLine("				         print vv_att_count;")

            ' This is the same scan with the roles of the edge's two vertices swapped.
            sw.WriteLine("			             if vv.id == vv.edge[e_id].vertex[2].id then")
            sw.WriteLine("				            {if vv.edge[e_id].vertex[1] on_constraint ringbaf_" & counter.ToString & _
                         "_ie_nonpos then vv_att_count += 1;")
            sw.WriteLine("				             if vv.edge[e_id].vertex[1].x >= " & x_ringbaf & " then")
            sw.WriteLine("                              {if vv.z > 0 then   ")
            sw.WriteLine("                                  {if vv.edge[e_id].vertex[1].z >0 && (vv.edge[e_id].vertex[1].y/vv.edge[e_id].vertex[1].z) > (vv.y/vv.z) then ")
            sw.WriteLine("						                {vni_idx += 1;")
            sw.WriteLine("						                 v_nei_id[vni_idx] := vv.edge[e_id].vertex[1].id")
            sw.WriteLine("						                }")
            sw.WriteLine("                                  };              ")
            sw.WriteLine("                               if vv.z < 0 then   ")
            sw.WriteLine("                                  {if (-vv.edge[e_id].vertex[1].z/vv.edge[e_id].vertex[1].y) > (-vv.z/vv.y) then ")
            sw.WriteLine("						                {vni_idx += 1;")
            sw.WriteLine("						                 v_nei_id[vni_idx] := vv.edge[e_id].vertex[1].id")
            sw.WriteLine("						                }")
            sw.WriteLine("                                  };              ")
            sw.WriteLine("						        }")
            sw.WriteLine("				            };")
            sw.WriteLine("			            };")
            sw.WriteLine("                  print vv_att_count; ")
            sw.WriteLine("                  print vni_idx; ")
            ' A vertex with no rim-chain neighbour (isolated) or exactly one (a chain end) is
            ' extended if candidates were found. The candidate with the smallest x is picked by a
            ' running minimum. Because the id is replaced whenever an entry equals the current
            ' minimum, ties go to the later entry in v_nei_id.
            sw.WriteLine("		            if vv_att_count == 0 && vni_idx > 0 then")
            sw.WriteLine("			            {vni_x_min := vertex[v_nei_id[1]].x; ")
            sw.WriteLine("			             vni_x_min_id := vertex[v_nei_id[1]].id;")
            ' e_id is reused here as a plain counter over the candidates from 2 to vni_idx.
            sw.WriteLine("			             for (e_id := 2; e_id < vni_idx+1; e_id+=1)")
            sw.WriteLine("				            {vni_x_min := minimum(vni_x_min, vertex[v_nei_id[e_id]].x);")
            sw.WriteLine("				             if vertex[v_nei_id[e_id]].x == vni_x_min then vni_x_min_id := v_nei_id[e_id]")
            sw.WriteLine("				            };")
            sw.WriteLine("			             print vni_x_min_id;")

            ' The chosen neighbour is pulled onto the rim only if its squared radius beats
            ' 0.95·rad_inners², the same limit cons_adj_ringbaf_N uses. It is then stripped, moved
            ' to x_ringbaf, constrained and flagged exactly as there.
            sw.WriteLine("                       if vertex[vni_x_min_id].y^2 + vertex[vni_x_min_id].z^2 >0.95*" & rad_inners & "^2 then")
            sw.WriteLine("			                {while vertex[vni_x_min_id].__v_constraint_list[1] > 0 do ")
            sw.WriteLine("				                {unset vertex[vni_x_min_id] constraint vertex[vni_x_min_id].__v_constraint_list[2] ")
            sw.WriteLine("				                }; ")
            sw.WriteLine("			                 set vertex[vni_x_min_id].x " & x_ringbaf & "; ")
            sw.WriteLine("			                 set vertex[vni_x_min_id] constraint ringbaf_" & counter.ToString & "_ie_nonpos; ")
            sw.WriteLine("			                 set vertex[vni_x_min_id] constraint ringbaf_" & counter.ToString & "_xm; ")
            sw.WriteLine("			                 set vertex[vni_x_min_id] vconadj 1;")
            sw.WriteLine("                          }")
            sw.WriteLine("			            };")

            ' The one-neighbour case repeats the isolated case step for step, so either kind of
            ' vertex extends the chain by at most one vertex per pass. Vertices with two or more
            ' chain neighbours are left as they are.
            sw.WriteLine("		            if vv_att_count == 1 && vni_idx > 0 then")
            sw.WriteLine("			            {vni_x_min := vertex[v_nei_id[1]].x; ")
            sw.WriteLine("			             vni_x_min_id := vertex[v_nei_id[1]].id;")
            sw.WriteLine("			             for (e_id := 2; e_id < vni_idx+1; e_id+=1)")
            sw.WriteLine("				            {vni_x_min := minimum(vni_x_min, vertex[v_nei_id[e_id]].x);")
            sw.WriteLine("				             if vertex[v_nei_id[e_id]].x == vni_x_min then vni_x_min_id := v_nei_id[e_id]")
            sw.WriteLine("				            };")
            sw.WriteLine("			             print vni_x_min_id;")

            sw.WriteLine("                       if vertex[vni_x_min_id].y^2 + vertex[vni_x_min_id].z^2 > 0.95*" & rad_inners & "^2 then")
            sw.WriteLine("			                {while vertex[vni_x_min_id].__v_constraint_list[1] > 0 do ")
            sw.WriteLine("				                {unset vertex[vni_x_min_id] constraint vertex[vni_x_min_id].__v_constraint_list[2] ")
            sw.WriteLine("				                }; ")
            sw.WriteLine("			                 set vertex[vni_x_min_id].x " & x_ringbaf & "; ")
            sw.WriteLine("			                 set vertex[vni_x_min_id] constraint ringbaf_" & counter.ToString & "_ie_nonpos; ")
            sw.WriteLine("			                 set vertex[vni_x_min_id] constraint ringbaf_" & counter.ToString & "_xm; ")
            sw.WriteLine("			                 set vertex[vni_x_min_id] vconadj 1;")
            sw.WriteLine("                          }")
            sw.WriteLine("			            };")
            sw.WriteLine("		            };")

            ' After the vertex pass, edges joining two rim-chain vertices are rebuilt as in
            ' cons_adj_ringbaf_N, but they are coloured with the literal 1 instead of the counter.
            sw.WriteLine("	                 foreach edge ee where ee.vertex[1] on_constraint ringbaf_" & counter.ToString & "_ie_nonpos && ee.vertex[2] on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do ")
            sw.WriteLine("		                {while ee.__e_constraint_list[1] >0 do ")
            sw.WriteLine("                          {unset ee constraint ee.__e_constraint_list[2]};")
            sw.WriteLine("		                 set ee constraint ringbaf_" & counter.ToString & "_ie_nonpos;")
            sw.WriteLine("                       set ee constraint ringbaf_" & counter.ToString & "_xm; ")
            sw.WriteLine("                       set ee econadj 1; ")
            sw.WriteLine("                       set ee color 1")
            sw.WriteLine("                      }")
            sw.WriteLine("	               }")
            sw.WriteLine("")
            ' do_v_iso_count_N resets the global v_iso_count and then counts rim-chain vertices
            ' with exactly one or three rim-chain edges, that is, chain ends and branch points. A
            ' single open chain scores 2 and a closed loop scores 0; each extra piece adds its own
            ' ends. Each counted vertex with y < 0 is written to first_vid_rb_N, so the last one
            ' visited wins.
            sw.WriteLine("do_v_iso_count_" & counter.ToString & " := {v_iso_count :=0;")
            sw.WriteLine("                   local ee_att_count;")
            sw.WriteLine("                   local e_id;")
            sw.WriteLine("                   foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do")
            ' ee_att_count starts from zero for every vertex, while v_iso_count accumulates over
            ' all of them.
            sw.WriteLine("			            {ee_att_count := 0;")
            sw.WriteLine("			             for (e_id := 1; e_id < vv.valence+1; e_id+=1)")
            ' on_constraint is used here as a value that is 1 when the edge carries the
            ' constraint, so ee_att_count ends as the number of rim-chain edges at the vertex.
            sw.WriteLine("				            {if vv.edge[e_id].on_constraint ringbaf_" & counter.ToString & "_ie_nonpos ==1 then ")
            sw.WriteLine("                              {ee_att_count +=1};     ")
            sw.WriteLine("                          };                          ")
            sw.WriteLine("			             if ee_att_count == 1 or ee_att_count == 3 then      ")
            sw.WriteLine("                          {v_iso_count +=1;           ")
            sw.WriteLine("                           if vv.y<0 then             ")
            sw.WriteLine("                              {first_vid_rb_" & counter.ToString & ":= vv.id }")
            sw.WriteLine("                          }                           ")
            sw.WriteLine("			            }")
            sw.WriteLine("	                }")
            sw.WriteLine("")
            ' cl_v_check_N seeds v_iso_count with 3 so that the while body runs at least once.
            ' Each pass extends the chain with cl_v_check_sub_N and recounts with
            ' do_v_iso_count_N. The loop ends only when two or fewer end or branch vertices
            ' remain. The dumps write the surface to one file before the loop and to a differently
            ' named file after it.
            sw.WriteLine("cl_v_check_" & counter.ToString & " := {v_iso_count := 3;")
            sw.WriteLine("  dump ""fuel_tank.dmp"";")
            sw.WriteLine("              while (v_iso_count > 2) do")
            sw.WriteLine("                  {cl_v_check_sub_" & counter.ToString & ";")
            sw.WriteLine("                   do_v_iso_count_" & counter.ToString & ";")
            sw.WriteLine("                  };")
            sw.WriteLine("  dump ""fueel_tank.dmp"";")
            sw.WriteLine("              }")
            sw.WriteLine("")

            ' cl_zone_N gives each neighbour of an unfixed rim-chain vertex vconadj 1 and a side
            ' constraint: ringbaf_N_x_nonneg if the neighbour's x is greater than the rim
            ' vertex's, and ringbaf_N_x_nonpos if it is smaller. The work is split by the sign of
            ' y, so rim vertices with y exactly 0 fall into neither half.
            sw.WriteLine("/* cl_zone" & counter.ToString & ", to assign constraints to the vertices that are adjacent to the contact line */ ")
            ' Only unfixed rim-chain vertices are taken, so fixed baffle vertices never spread
            ' constraints to their neighbours.
            sw.WriteLine("cl_zone_" & counter.ToString & " := {foreach vertex vv where not fixed and on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do ")
            sw.WriteLine("  {if vv.y > 0 then ")
            ' In each half, the rim vertex with the smallest z among that half's rim vertices is
            ' skipped. In this y > 0 half, a neighbour with exactly equal x gets no constraint.
            ' The y < 0 half uses else, so there such a neighbour gets _x_nonpos. Either way its
            ' vconadj becomes 1, so cons_adj_ringbaf_N will not snap it afterwards.
            sw.WriteLine("      {if vv.z != min(vertex where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos && y>0, z) then ")
            sw.WriteLine("          { for (e_id := 1; e_id < vv.valence+1; e_id+=1) ")
            sw.WriteLine("              {if vv.id == vv.edge[e_id].vertex[1].id then ")
            ' Whichever end of the edge vv is, the opposite end is the neighbour that gets flagged
            ' and constrained.
            sw.WriteLine("                  { vv.edge[e_id].vertex[2].vconadj := 1; ")
            sw.WriteLine("                    if vv.edge[e_id].vertex[2].x > vv.x then ")
            sw.WriteLine("                      {set vv.edge[e_id].vertex[2] constraint ringbaf_" & counter.ToString & "_x_nonneg}; ")
            sw.WriteLine("                    if vv.edge[e_id].vertex[2].x < vv.x then ")
            sw.WriteLine("                      {set vv.edge[e_id].vertex[2] constraint ringbaf_" & counter.ToString & "_x_nonpos} ")
            sw.WriteLine("                  };")
            sw.WriteLine("              if vv.id == vv.edge[e_id].vertex[2].id then ")
            sw.WriteLine("                  { vv.edge[e_id].vertex[1].vconadj := 1; ")
            sw.WriteLine("                    if vv.edge[e_id].vertex[1].x > vv.x then ")
            sw.WriteLine("                      {set vv.edge[e_id].vertex[1] constraint ringbaf_" & counter.ToString & "_x_nonneg}; ")
            sw.WriteLine("                    if vv.edge[e_id].vertex[1].x < vv.x then ")
            sw.WriteLine("                      {set vv.edge[e_id].vertex[1] constraint ringbaf_" & counter.ToString & "_x_nonpos} ")
            sw.WriteLine("                  };")
            sw.WriteLine("              }")
            sw.WriteLine("          }")
            sw.WriteLine("      };")
            sw.WriteLine("  if vv.y < 0 then")
            sw.WriteLine("      {if vv.z != min(vertex where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos and y<0, z) then ")
            sw.WriteLine("          { for (e_id := 1; e_id < vv.valence+1; e_id+=1)")
            sw.WriteLine("              {if vv.id == vv.edge[e_id].vertex[1].id then ")
            sw.WriteLine("                  { vv.edge[e_id].vertex[2].vconadj := 1; ")
            sw.WriteLine("                    if vv.edge[e_id].vertex[2].x > vv.x then ")
            sw.WriteLine("                      {set vv.edge[e_id].vertex[2] constraint ringbaf_" & counter.ToString & "_x_nonneg} ")
            sw.WriteLine("                    else ")
            sw.WriteLine("                      {set vv.edge[e_id].vertex[2] constraint ringbaf_" & counter.ToString & "_x_nonpos} ")
            sw.WriteLine("                  };")
            sw.WriteLine("              if vv.id == vv.edge[e_id].vertex[2].id then ")
            sw.WriteLine("                  { vv.edge[e_id].vertex[1].vconadj := 1; ")
            sw.WriteLine("                    if vv.edge[e_id].vertex[1].x > vv.x then ")
            sw.WriteLine("                      {set vv.edge[e_id].vertex[1] constraint ringbaf_" & counter.ToString & "_x_nonneg} ")
            sw.WriteLine("                    else ")
            sw.WriteLine("                      {set vv.edge[e_id].vertex[1] constraint ringbaf_" & counter.ToString & "_x_nonpos} ")
            sw.WriteLine("                  };")
            sw.WriteLine("              }")
            sw.WriteLine("          }")
            sw.WriteLine("      }")
            sw.WriteLine("  }")
            sw.WriteLine("}")

            ' cons_adj_cap and cons_adj_cyl are written as empty procedures. topo_cl_N calls both
            ' once per released edge, so with these bodies those calls do nothing.
            sw.WriteLine("cons_adj_cap := {}      ")
            sw.WriteLine("cons_adj_cyl := {}      ")

            ' These // lines are copied into the script as the script's own comments.
            sw.WriteLine("// Create contact line for bubble shaped free surface in contact with")
            sw.WriteLine("// a solid boundary such as a baffle. The contact line is either or not closed.	")
            sw.WriteLine("// constraint for contact line.	")
            sw.WriteLine("")

            ' topo_cl_N sizes its arrays at four times the number of unfixed rim-chain vertices,
            ' so 25 such vertices give 100 slots each. vid_topo_N stores upper-line vertex ids in
            ' walking order, and eid_topo_rbN stores the contact edge leaving each of them.
            ' fid_topo_N stores the facet below that edge, and vid_nei_arN stores the off-line
            ' vertex of that facet, which is what the lower line is stitched to.
            sw.WriteLine("topo_cl_" & counter.ToString & ":={v_count := 4*count(vertex where not fixed && on_constraint ringbaf_" & _
                         counter.ToString & "_ie_nonpos, id);")
            ' This dump records the surface before any topology change, under a third file name.
            sw.WriteLine("  dump ""fueeel_tank.dmp"";")
            sw.WriteLine("            define vid_topo_" & counter.ToString & " integer[v_count];   /* THE ARRAY OF ID NUMBER OF VERTICES RIGHT ON THE CL */												")
            sw.WriteLine("            define vid_nei_ar" & counter.ToString & " integer[v_count];  /* THE ARRAY OF ID NUMBER OF VERTICES RIGHT BELOW THE CL */												")
            sw.WriteLine("            define eid_topo_rb" & counter.ToString & " integer[v_count];   /* THE ARRAY OF ID NUMBER OF FACETS RIGHT BELOW THE CL */												")
            sw.WriteLine("            define fid_topo_" & counter.ToString & " integer[v_count];   /* THE ARRAY OF ID NUMBER OF FACETS RIGHT BELOW THE CL */												")
            sw.WriteLine("            local cl_vert_number;                                 ")
            sw.WriteLine("            local zmax_topo;										")
            sw.WriteLine("			  local eid_topo_1min;									")
            sw.WriteLine("			  local eid_topo_1max;									")
            sw.WriteLine("			  local z_1min; local z_1max;								")
            sw.WriteLine("			  local eid_topo_2; local eid_topo_3;	")
            sw.WriteLine("			  local vid_nei_1; local vid_nei_2;						")
            sw.WriteLine("			  local first_eid_topo_3; 								")
            sw.WriteLine("			  local new_vid_1; local new_vid_2; 						")
            sw.WriteLine("			  local new_eid_1; local new_eid_2;local new_eid_3;		")
            sw.WriteLine("			  local new_fid_1;									")
            sw.WriteLine("			  local new_vid_2p; local new_eid_2p; local new_eid_3p;									")
            sw.WriteLine("			  local inx_g;           /* index of array vid_topo_" & counter.ToString & " */									")
            sw.WriteLine("			  local nei_ind;         /* index of array vid_nei  */									")
            sw.WriteLine("			  local e_dis_id_2; local e_dis_id_3; /* id of dissolved edges */									")
            sw.WriteLine("			  local eid_topo_2_fid ;									")
            sw.WriteLine("			  local vid_int; local new_eid_int; local new_fid_int;									")
            sw.WriteLine("            local v_inx_g_e_count;                                                                 ")

            ' nei_ind indexes vid_nei_arN separately from inx_g. It is stepped back whenever a
            ' step reuses the previous neighbour, so consecutive repeats share one slot and the
            ' array lists distinct neighbours in order.
            sw.WriteLine("			  nei_ind := 1; 									")
            sw.WriteLine("			  inx_g := 1;									")
            sw.WriteLine("			  /* LOCATE THE RIGHT MOST VERTEX vid_topo_" & counter.ToString & "[1] ON THE CL */									")
            ' Recounting first refreshes first_vid_rb_N, a chain end or branch vertex with y < 0.
            ' That vertex becomes vid_topo_N[1], the point the whole walk starts from.
            sw.WriteLine("            do_v_iso_count_" & counter.ToString & ";          ")
            sw.WriteLine("            vid_topo_" & counter.ToString & "[1] := first_vid_rb_" & counter.ToString & ";")
            ' Of the start vertex's rim-chain edges, the one with the smallest id and the one with
            ' the largest are compared. z_1min and z_1max get the z of each edge's endpoint other
            ' than the start, and the edge whose far end is higher is taken. Far ends at z = -0.3
            ' (min id) and -0.1 (max id) select the max-id edge. At a chain end with a single
            ' edge, both ids coincide.
            sw.WriteLine("			  eid_topo_1min := min(vertex[vid_topo_" & counter.ToString & "[1]].edge where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos, id);")
            sw.WriteLine("			  eid_topo_1max := max(vertex[vid_topo_" & counter.ToString & "[1]].edge where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos, id);")

            sw.WriteLine("			  if edge[eid_topo_1min].vertex[1].id == vid_topo_" & counter.ToString & "[1] then 									")
            sw.WriteLine("				  {z_1min:= edge[eid_topo_1min].vertex[2].z} 								")
            sw.WriteLine("			  else									")
            sw.WriteLine("				  {z_1min:= edge[eid_topo_1min].vertex[1].z};								")
            sw.WriteLine("			  if edge[eid_topo_1max].vertex[1].id == vid_topo_" & counter.ToString & "[1] then 									")
            sw.WriteLine("				  {z_1max:= edge[eid_topo_1max].vertex[2].z} 								")
            sw.WriteLine("			  else 									")
            sw.WriteLine("				  {z_1max:= edge[eid_topo_1max].vertex[1].z};								")
            sw.WriteLine("			  if z_1min > z_1max then 									")
            sw.WriteLine("				  {eid_topo_rb" & counter.ToString & "[1] := eid_topo_1min} 								")
            sw.WriteLine("			  else 									")
            sw.WriteLine("				  {eid_topo_rb" & counter.ToString & "[1] := eid_topo_1max}; 								")
            sw.WriteLine("			  /* LOCATE THE SECOND VERTEX vid_topo_" & counter.ToString & "[2] ON THE CL clockwisely*/									")
            ' The first contact edge is reversed if needed so that its tail is vid_topo_N[1], and
            ' its head becomes vid_topo_N[2]. Every later step reads vertex[2] of a contact edge
            ' as the next vertex, so each edge on the walk is oriented this way before it is used.
            sw.WriteLine("			  if edge[eid_topo_rb" & counter.ToString & "[1]].vertex[1].id == vid_topo_" & counter.ToString & "[1] then 									")
            sw.WriteLine("				  {vid_topo_" & counter.ToString & "[2] := edge[eid_topo_rb" & counter.ToString & "[1]].vertex[2].id} 								")
            sw.WriteLine("			  else 										")
            ' reverse_orientation flips the edge in place, after which vertex[2] is the former
            ' tail.
            sw.WriteLine("				  {reverse_orientation edge[eid_topo_rb" & counter.ToString & "[1]]; 								")
            sw.WriteLine("				   vid_topo_" & counter.ToString & "[2] := edge[eid_topo_rb" & counter.ToString & "[1]].vertex[2].id								")
            sw.WriteLine("				  };								")
            ' The start vertex is stripped and given ringbaf_N_ie rather than the _nonpos form,
            ' plus _xm and the point_value_1_rbN quantity. vid_topo_N[2] and the first edge join
            ' ringbaf_N_cl_u, the upper line.
            sw.WriteLine("			  while vertex[vid_topo_" & counter.ToString & "[1]].__v_constraint_list[1] >0 do 							")
            sw.WriteLine("				    {unset vertex[vid_topo_" & counter.ToString & "[1]] constraint vertex[vid_topo_" & counter.ToString & _
                         "[1]].__v_constraint_list[2]};						")
            sw.WriteLine("			  set vertex[vid_topo_" & counter.ToString & "[1]] constraint ringbaf_" & counter.ToString & "_ie;")
            sw.WriteLine("			  set vertex[vid_topo_" & counter.ToString & "[1]] constraint ringbaf_" & counter.ToString & "_xm;")
            sw.WriteLine("			  set vertex[vid_topo_" & counter.ToString & "[1]] quantity point_value_1_rb" & counter.ToString & ";")
            sw.WriteLine("			  set vertex[vid_topo_" & counter.ToString & "[2]] constraint ringbaf_" & counter.ToString & "_cl_u;")
            sw.WriteLine("			  set edge[eid_topo_rb" & counter.ToString & "[1]] constraint ringbaf_" & counter.ToString & "_cl_u;")
            sw.WriteLine("			  list edge[eid_topo_rb" & counter.ToString & "[1]];")
            sw.WriteLine("			  /* IDENTIFY THE VERTEX VID_NEI[1] AND THE FACET FID_TOPO[1] */									")
            ' Each contact edge borders two facets. These loops find, in each facet, the vertex
            ' that is not on the edge. The one with the smaller x is taken as the neighbour below
            ' the baffle, and its facet is stored in fid_topo_N[1]. On equal x, facet[1]'s vertex
            ' is used.
            sw.WriteLine("			  foreach edge[eid_topo_rb" & counter.ToString & "[1]].facet[1].vertex vv do 				")
            sw.WriteLine("				  {if vv.id != vid_topo_" & counter.ToString & "[1] then 	")
            sw.WriteLine("					  {if vv.id != vid_topo_" & counter.ToString & "[2] then ")
            ' break leaves the foreach at the first vertex that is neither end of the edge, which
            ' in a triangle is its only third vertex.
            sw.WriteLine("						  {vid_nei_1 := vv.id; print vid_nei_1; 			")
            sw.WriteLine("						   break						")
            sw.WriteLine("						  }						")
            sw.WriteLine("					  }							")
            sw.WriteLine("				  };								")
            sw.WriteLine("			  foreach edge[eid_topo_rb" & counter.ToString & "[1]].facet[2].vertex vv do ")
            sw.WriteLine("				  {if vv.id != vid_topo_" & counter.ToString & "[1] then ")
            sw.WriteLine("					  {if vv.id != vid_topo_" & counter.ToString & "[2] then ")
            sw.WriteLine("						  {vid_nei_2 := vv.id; print vid_nei_2;	")
            sw.WriteLine("							break						")
            sw.WriteLine("						  }						")
            sw.WriteLine("					  }							")
            sw.WriteLine("				  };								")
            ' The other facet, on the larger-x side, stays attached to the contact edge here. The
            ' magenta pass near the end of the procedure replaces it.
            sw.WriteLine("			  if vertex[vid_nei_1].x > vertex[vid_nei_2].x then 									")
            sw.WriteLine("				  {vid_nei_ar" & counter.ToString & "[nei_ind] := vid_nei_2; 								")
            sw.WriteLine("				   fid_topo_" & counter.ToString & "[1] := edge[eid_topo_rb" & counter.ToString & "[1]].facet[2].id								")
            sw.WriteLine("				  } 								")
            sw.WriteLine("			  else 										")
            sw.WriteLine("				  {vid_nei_ar" & counter.ToString & "[nei_ind] := vid_nei_1;								")
            sw.WriteLine("				   fid_topo_" & counter.ToString & "[1] := edge[eid_topo_rb" & counter.ToString & "[1]].facet[1].id								")
            sw.WriteLine("				  };								")
            sw.WriteLine("			  /* IDENTIFY THE OTHER TWO EDGES, EID_TOPO_2 & EID_TOPO_3 OF THE FACET fid_topo_" & counter.ToString & "[1] */									")
            ' Whichever of the facet's three slots holds the contact edge, the next slot
            ' cyclically becomes eid_topo_2 and the one after it eid_topo_3. For example, a
            ' contact edge in slot 2 gives eid_topo_2 from slot 3 and eid_topo_3 from slot 1.
            ' eid_topo_3 is read as oid, the signed id, so it can go straight into new_facet with
            ' the orientation it had in this facet.
            sw.WriteLine("			  if facet[fid_topo_" & counter.ToString & "[1]].edge[1].id == eid_topo_rb" & counter.ToString & "[1] then 									")
            sw.WriteLine("				  {eid_topo_2 := facet[fid_topo_" & counter.ToString & "[1]].edge[2].id; 								")
            sw.WriteLine("				   eid_topo_3 := facet[fid_topo_" & counter.ToString & "[1]].edge[3].oid								")
            sw.WriteLine("				  };								")
            sw.WriteLine("			  if facet[fid_topo_" & counter.ToString & "[1]].edge[2].id == eid_topo_rb" & counter.ToString & "[1] then 									")
            sw.WriteLine("				  {eid_topo_2 := facet[fid_topo_" & counter.ToString & "[1]].edge[3].id; 								")
            sw.WriteLine("				   eid_topo_3 := facet[fid_topo_" & counter.ToString & "[1]].edge[1].oid								")
            sw.WriteLine("				  };								")
            sw.WriteLine("			  if facet[fid_topo_" & counter.ToString & "[1]].edge[3].id == eid_topo_rb" & counter.ToString & "[1] then 									")
            sw.WriteLine("				  {eid_topo_2 := facet[fid_topo_" & counter.ToString & "[1]].edge[1].id;								")
            sw.WriteLine("				   eid_topo_3 := facet[fid_topo_" & counter.ToString & "[1]].edge[2].oid									")
            sw.WriteLine("				  };								")
            sw.WriteLine("			  print eid_topo_2; 									")
            sw.WriteLine("			  print eid_topo_3;									")
            sw.WriteLine("			  /* SAVE THE ID OF THE VERY FIRST EID_TOPO_3 FOR THE CASE OF LOOP CL */									")
            ' On a closed line, this first eid_topo_3 is dissolved only after the walk has
            ' returned to the start, so its id is kept here.
            sw.WriteLine("			  first_eid_topo_3 := eid_topo_3;    									")
            sw.WriteLine("			  /* CREATE NEW VERTICES AND EDGES */									")
            ' The lower line is made of new vertices placed at the positions of upper-line
            ' vertices and constrained to ringbaf_N_cl_l. The first lower edge, new_eid_1, starts
            ' from the upper start vertex itself, so both lines share vid_topo_N[1]. new_eid_2
            ' joins the new vertex to the neighbour below.
            sw.WriteLine("			  new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[2]].x, vertex[vid_topo_" & counter.ToString & "[2]].y, vertex[vid_topo_" & _
                         counter.ToString & "[2]].z); 									")
            sw.WriteLine("			  set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l;									")
            sw.WriteLine("			  new_eid_1 := new_edge(vid_topo_" & counter.ToString & "[1],new_vid_2); 									")
            sw.WriteLine("			  set edge[new_eid_1] color white; 									")
            sw.WriteLine("			  set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;									")
            sw.WriteLine("			  new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]); 									")
            sw.WriteLine("			  set edge[new_eid_2] color white;									")
            sw.WriteLine("			  /* CREATE THE FIRST NEW FACET BELOW THE BAFFLE WITH ONE EDGE AS PART OF CONTACT LINE */									")
            ' The facet below the first contact edge is dissolved and rebuilt from new_eid_1,
            ' new_eid_2 and the signed eid_topo_3, so it now hangs from the lower line instead of
            ' from the contact edge. Every replacement facet in this procedure gets frontbody 1,
            ' tension 1 and the mygrav, xmc, ymc and zmc quantities. Yellow marks those rebuilt
            ' below the line, and magenta marks those rebuilt above it at the end.
            sw.WriteLine("			  dissolve facet[fid_topo_" & counter.ToString & "[1]]; 									")
            sw.WriteLine("			  new_fid_1 := new_facet(new_eid_1,new_eid_2,eid_topo_3);									")
            sw.WriteLine("			  facet[new_fid_1].frontbody := 1; 									")
            sw.WriteLine("			  facet[new_fid_1].tension := 1; 									")
            sw.WriteLine("			  set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			  set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			  set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			  set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("			  facet[new_fid_1].color := yellow;									")
            sw.WriteLine("			  /* DISSOLVE THE FACET NEXT TO THE EDGE[EID_TOPO_2] IF IT HAS INTERMEDIATE FACET THAT HAS ONLY ONE VERTEX ON THE BAFFLE */									")
            ' This handles the facet on eid_topo_2's facet[1] side when it does not have exactly
            ' two rim-chain vertices, for instance a facet meeting the line only at vid_topo_N[2].
            ' Its next edge (plain id) and previous edge (signed oid) are saved, and then the
            ' facet and eid_topo_2 are dissolved. multi_br_idx, e_dis_id_3a, new_eid_4 and
            ' new_fid_2 are not in the local list, so they are global script variables that keep
            ' their values between calls.
            sw.WriteLine("			  if count(edge[eid_topo_2].facet[1].vertex where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos,id) != 2 then 									")
            sw.WriteLine("				  {eid_topo_2_fid := edge[eid_topo_2].facet[1].id;	")
            sw.WriteLine("				   if facet[eid_topo_2_fid].edge[1].id == eid_topo_2 then ")
            sw.WriteLine("					  {e_dis_id_2 := facet[eid_topo_2_fid].edge[2].id;  /* oid includes orientation */	")
            sw.WriteLine("					   e_dis_id_3 := facet[eid_topo_2_fid].edge[3].oid	")
            sw.WriteLine("					  };	")
            sw.WriteLine("				   if facet[eid_topo_2_fid].edge[2].id == eid_topo_2 then 	")
            sw.WriteLine("					  {e_dis_id_2 := facet[eid_topo_2_fid].edge[3].id;		")
            sw.WriteLine("					   e_dis_id_3 := facet[eid_topo_2_fid].edge[1].oid		")
            sw.WriteLine("					  };						")
            sw.WriteLine("				   if facet[eid_topo_2_fid].edge[3].id == eid_topo_2 then 	")
            sw.WriteLine("					  {e_dis_id_2 := facet[eid_topo_2_fid].edge[1].id;		")
            sw.WriteLine("					   e_dis_id_3 := facet[eid_topo_2_fid].edge[2].oid		")
            sw.WriteLine("					  };						")
            sw.WriteLine("				   dissolve facet[eid_topo_2_fid];							")
            sw.WriteLine("				   dissolve edge[eid_topo_2];								")
            sw.WriteLine("				   multi_br_idx := 1; 								")
            sw.WriteLine("				  } ;								")
            ' With multi_br_idx set, the loop fans around vid_topo_N[2] through consecutive facets
            ' that have exactly one rim-chain vertex. Each pass takes the far end of e_dis_id_2 as
            ' vid_int and keeps the old previous edge in e_dis_id_3a. It then reads the next
            ' facet's edges, dissolves that facet and the shared edge, and adds edge new_vid_2 to
            ' vid_int with facet (new_eid_int, e_dis_id_3a, -new_eid_2). The fan is thereby
            ' reattached to the lower vertex, and the flag is cleared afterwards.
            sw.WriteLine("			  if multi_br_idx == 1 then									")
            sw.WriteLine("				  {								")
            sw.WriteLine("				   while (count(edge[e_dis_id_2].facet[1].vertex where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos,id) == 1) do								")
            sw.WriteLine("					  {if edge[e_dis_id_2].vertex[1].id == vid_topo_" & counter.ToString & "[2] then 							")
            sw.WriteLine("						  {vid_int := edge[e_dis_id_2].vertex[2].id};						")
            sw.WriteLine("					   if edge[e_dis_id_2].vertex[2].id == vid_topo_" & counter.ToString & "[2] then 							")
            sw.WriteLine("						  {vid_int := edge[e_dis_id_2].vertex[1].id};						")
            sw.WriteLine("					   eid_topo_2 := e_dis_id_2; 							")
            sw.WriteLine("					   e_dis_id_3a := e_dis_id_3;							")
            sw.WriteLine("						   eid_topo_2_fid := edge[eid_topo_2].facet[1].id;							")
            sw.WriteLine("						   if facet[eid_topo_2_fid].edge[1].id == eid_topo_2 then 							")
            sw.WriteLine("							  {e_dis_id_2 := facet[eid_topo_2_fid].edge[2].id;  /* oid includes orientation */					")
            sw.WriteLine("							   e_dis_id_3 := facet[eid_topo_2_fid].edge[3].oid					")
            sw.WriteLine("							  };					")
            sw.WriteLine("						   if facet[eid_topo_2_fid].edge[2].id == eid_topo_2 then 							")
            sw.WriteLine("							  {e_dis_id_2 := facet[eid_topo_2_fid].edge[3].id;					")
            sw.WriteLine("							   e_dis_id_3 := facet[eid_topo_2_fid].edge[1].oid					")
            sw.WriteLine("							  };					")
            sw.WriteLine("						   if facet[eid_topo_2_fid].edge[3].id == eid_topo_2 then 							")
            sw.WriteLine("							  {e_dis_id_2 := facet[eid_topo_2_fid].edge[1].id;					")
            sw.WriteLine("							   e_dis_id_3 := facet[eid_topo_2_fid].edge[2].oid					")
            sw.WriteLine("							  };					")
            sw.WriteLine("						 dissolve edge[eid_topo_2].facet[1];							")
            sw.WriteLine("						 dissolve edge[eid_topo_2];							")
            sw.WriteLine("						 new_eid_int := new_edge(new_vid_2,vid_int); 							")
            sw.WriteLine("						 set edge[new_eid_int] color white;							")
            ' The signed e_dis_id_3a keeps the orientation that edge had in the dissolved facet,
            ' so the new fan facet uses it the same way.
            sw.WriteLine("						 new_fid_int := new_facet(new_eid_int,e_dis_id_3a,-new_eid_2); 							")
            sw.WriteLine("						 facet[new_fid_int].frontbody := 1; 							")
            sw.WriteLine("						 facet[new_fid_int].tension := 1; 							")
            sw.WriteLine("			             set facet[new_fid_int] quantity mygrav; 									")
            sw.WriteLine("			             set facet[new_fid_int] quantity xmc; 									")
            sw.WriteLine("			             set facet[new_fid_int] quantity ymc; 									")
            sw.WriteLine("			             set facet[new_fid_int] quantity zmc; 									")
            sw.WriteLine("						 facet[new_fid_int].color := yellow;							")
            ' new_eid_2 and the neighbour slot move to the newest spoke, so the next fan facet and
            ' the next step along the line attach to it.
            sw.WriteLine("						 new_eid_2 := new_eid_int; 							")
            sw.WriteLine("						 vid_nei_ar" & counter.ToString & "[nei_ind] := vid_int;							")
            sw.WriteLine("						};							")
            ' Clearing the flag means the next step's fan walk runs only if that step's own check
            ' sets it again.
            sw.WriteLine("					multi_br_idx := 0; 								")
            sw.WriteLine("				};								")
            sw.WriteLine("				/* STORE UP THE IDS OF NEWLY CREATED VERTICES AND EDGES, P: PREVIOUS  */									")
            ' The p variables carry the previous step's lower vertex and edges, which every later
            ' step attaches to.
            sw.WriteLine("			  new_vid_2p := new_vid_2; 									")
            sw.WriteLine("			  new_eid_2p := new_eid_2; 									")
            sw.WriteLine("			  new_eid_3p := new_eid_3;									")
            sw.WriteLine("			  /* nei_ind += 1; */									")
            ' inx_g is the index of the last vertex found. The do-while that follows only walks
            ' and counts the line, changing edge orientations but no facets; the loop after it
            ' repeats the walk and does the rebuilding.
            sw.WriteLine("			  inx_g := 2;									")
            sw.WriteLine("			  /* LOOP THROUGH THE VERTICES ON CL THAT ARE NOT THE END POINTS */									")
            ' Each pass takes the rim-chain edge at vid_topo_N[inx_g-1] other than the one just
            ' used, turns it to point away, records its head and counts that vertex's rim-chain
            ' edges. The walk breaks on returning to the vertex before last (a dead end) or to the
            ' start (a closed loop). Otherwise it continues while the new vertex lies exactly at x
            ' = x_ringbaf, has a squared radius above 0.95·rad_inners² and has exactly two
            ' rim-chain edges.
            sw.WriteLine("			  do {inx_g +=1;									")
            sw.WriteLine("                v_inx_g_e_count := 0;                         ")
            ' The foreach stops at the first rim-chain edge different from the one that led here;
            ' at a vertex with exactly two such edges, that is the onward edge.
            sw.WriteLine("				  foreach vertex[vid_topo_" & counter.ToString & "[inx_g-1]].edge ee where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do 								")
            sw.WriteLine("				    {if ee.id != eid_topo_rb" & counter.ToString & "[inx_g - 2] then 							")
            sw.WriteLine("					    {eid_topo_rb" & counter.ToString & "[inx_g - 1] := ee.id; 						")
            sw.WriteLine("						 break						")
            sw.WriteLine("						}						")
            sw.WriteLine("					};							")
            ' Orientation is fixed the same way as for the first edge, so vertex[2] gives the next
            ' vertex.
            sw.WriteLine("				  if edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[1].id == vid_topo_" & counter.ToString & "[inx_g-1] then 								")
            sw.WriteLine("					{vid_topo_" & counter.ToString & "[inx_g] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[2].id							")
            sw.WriteLine("					}							")
            sw.WriteLine("	    		  else 										")
            sw.WriteLine("					{reverse_orientation edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]]; 							")
            sw.WriteLine("					vid_topo_" & counter.ToString & "[inx_g] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[2].id							")
            sw.WriteLine("					};							")
            ' v_inx_g_e_count is reset at the top of each pass, so it holds the count for the
            ' newest vertex when the while condition reads it.
            sw.WriteLine("                foreach vertex[vid_topo_" & counter.ToString & "[inx_g]].edge ee where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do")
            sw.WriteLine("                  {v_inx_g_e_count += 1};")
            sw.WriteLine("                if vid_topo_" & counter.ToString & "[inx_g] == vid_topo_" & counter.ToString & "[inx_g-2] then break;")
            ' Reaching vid_topo_N[1] again means the line is a closed loop.
            sw.WriteLine("                if vid_topo_" & counter.ToString & "[inx_g] == vid_topo_" & counter.ToString & "[1] then break;")
            sw.WriteLine("                printf ""inx_g: %g, vid_topo: %g\n"",inx_g, vid_topo_" & counter.ToString & "[inx_g];")
            sw.WriteLine("				 }						")
            ' The x test is an exact equality with the pasted x_ringbaf text. It holds for
            ' vertices that were placed with set vv.x to that same value.
            sw.WriteLine("				while (vertex[vid_topo_" & counter.ToString & "[inx_g]].x==" & x_ringbaf & " && 									")
            sw.WriteLine("				       vertex[vid_topo_" & counter.ToString & "[inx_g]].y^2 + vertex[vid_topo_" & counter.ToString & "[inx_g]].z^2 >0.95*" & rad_inners & "^2  && 	")
            sw.WriteLine("					   v_inx_g_e_count == 2 ) ; 								")
            ' cl_vert_number is how many line vertices the main loop covers: inx_g-2 after a dead
            ' end, whose last entry repeats an earlier vertex, and inx_g-1 otherwise. A loop A, B,
            ' C, D breaks at inx_g = 5 with vid_topo_N[5] = A, giving 4. A vertex that failed the
            ' while test is likewise left out of the count.
            sw.WriteLine("            if vid_topo_" & counter.ToString & "[inx_g] == vid_topo_" & counter.ToString & "[inx_g-2] then ")
            sw.WriteLine("               {cl_vert_number := inx_g-2}")
            sw.WriteLine("            else                          ")
            sw.WriteLine("               {cl_vert_number := inx_g-1};")
            sw.WriteLine("            printf ""vert_n: %d"", cl_vert_number;")
            ' The main loop repeats the walk for indices 3 to cl_vert_number, over edges the first
            ' walk already oriented, and now rebuilds the surface below each step. It leaves inx_g
            ' at cl_vert_number + 1, which the code after it steps back.
            sw.WriteLine("            for(inx_g := 3; inx_g < cl_vert_number+1; inx_g+=1) ")
            sw.WriteLine("			     {/* inx_g +=1; */									")
            sw.WriteLine("	   			  nei_ind += 1;	printf ""inx_g: %d"", inx_g;")
            sw.WriteLine("				  foreach vertex[vid_topo_" & counter.ToString & "[inx_g-1]].edge ee where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do 								")
            sw.WriteLine("				    {if ee.id != eid_topo_rb" & counter.ToString & "[inx_g - 2] then 							")
            sw.WriteLine("					    {eid_topo_rb" & counter.ToString & "[inx_g - 1] := ee.id; 						")
            sw.WriteLine("						 break						")
            sw.WriteLine("						}						")
            sw.WriteLine("					};							")
            sw.WriteLine("				  if edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[1].id == vid_topo_" & counter.ToString & "[inx_g-1] then 								")
            sw.WriteLine("					{vid_topo_" & counter.ToString & "[inx_g] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[2].id							")
            sw.WriteLine("					}							")
            sw.WriteLine("	    		  else 										")
            sw.WriteLine("					{reverse_orientation edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]]; 							")
            sw.WriteLine("					vid_topo_" & counter.ToString & "[inx_g] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[2].id							")
            sw.WriteLine("					};							")
            sw.WriteLine("				  /* APPLY CONSTRAINT TO THE ADJACENT VERTEX */								")
            ' Each new upper-line vertex joins ringbaf_N_cl_u; the start vertex, if reached, keeps
            ' the ringbaf_N_ie it was given.
            sw.WriteLine("				  if vid_topo_" & counter.ToString & "[inx_g] != vid_topo_" & counter.ToString & "[1] then 					")
            sw.WriteLine("					{set vertex[vid_topo_" & counter.ToString & "[inx_g]] constraint ringbaf_" & counter.ToString & "_cl_u	")
            sw.WriteLine("					}; 							")
            ' Every contact edge walked joins ringbaf_N_cl_u, including one that ends at the
            ' start.
            sw.WriteLine("				  set edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]] constraint ringbaf_" & counter.ToString & "_cl_u;								")
            sw.WriteLine("				  list edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]];								")
            sw.WriteLine("				  print vid_topo_" & counter.ToString & "[inx_g-1]; 								")
            sw.WriteLine("				  /* SEARCH FOR THE FACET BELOW THE BAFFLE */						")
            ' Neighbour and facet are chosen as for the first edge: the off-edge vertex with the
            ' smaller x, with facet[1]'s vertex taken on a tie.
            sw.WriteLine("				  foreach edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].facet[1].vertex vv do 					")
            sw.WriteLine("					{if vv.id != vid_topo_" & counter.ToString & "[inx_g-1] then 	")
            sw.WriteLine("						{if vv.id != vid_topo_" & counter.ToString & "[inx_g] then 	")
            sw.WriteLine("							{vid_nei_1 := vv.id; print vid_nei_1; 					")
            sw.WriteLine("							break 					")
            sw.WriteLine("							} 					")
            sw.WriteLine("						}						")
            sw.WriteLine("					};							")
            sw.WriteLine("				  foreach edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].facet[2].vertex vv do 					")
            sw.WriteLine("					{if vv.id != vid_topo_" & counter.ToString & "[inx_g-1] then 	")
            sw.WriteLine("						{if vv.id != vid_topo_" & counter.ToString & "[inx_g] then 	")
            sw.WriteLine("							{vid_nei_2 := vv.id; print vid_nei_2; 					")
            sw.WriteLine("							break 					                                ")
            sw.WriteLine("							} 					                                    ")
            sw.WriteLine("						}						                                    ")
            sw.WriteLine("					};							                                    ")
            sw.WriteLine("				  if vertex[vid_nei_1].x > vertex[vid_nei_2].x then 								")
            sw.WriteLine("					{vid_nei_ar" & counter.ToString & "[nei_ind] := vid_nei_2; 							")
            sw.WriteLine("					 fid_topo_" & counter.ToString & "[inx_g-1] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].facet[2].id							")
            sw.WriteLine("					} 							")
            sw.WriteLine("				  else 								")
            sw.WriteLine("					{vid_nei_ar" & counter.ToString & "[nei_ind] := vid_nei_1; 							")
            sw.WriteLine("					 fid_topo_" & counter.ToString & "[inx_g-1] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].facet[1].id							")
            sw.WriteLine("					};							")
            ' In this loop, eid_topo_2 and eid_topo_3 are read as plain ids, not oids. The below
            ' facet and eid_topo_3 are dissolved at once, and eid_topo_2 is left for the fan check
            ' below.
            sw.WriteLine("				  if facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[1].id == eid_topo_rb" & counter.ToString & "[inx_g - 1] then 								")
            sw.WriteLine("					{eid_topo_2 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[2].id; 							")
            sw.WriteLine("					 eid_topo_3 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[3].id							")
            sw.WriteLine("					};							")
            sw.WriteLine("				  if facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[2].id == eid_topo_rb" & counter.ToString & "[inx_g - 1] then 								")
            sw.WriteLine("					{eid_topo_2 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[3].id; 							")
            sw.WriteLine("					 eid_topo_3 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[1].id							")
            sw.WriteLine("					};							")
            sw.WriteLine("				  if facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[3].id == eid_topo_rb" & counter.ToString & "[inx_g - 1] then 								")
            sw.WriteLine("					{eid_topo_2 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[1].id; 							")
            sw.WriteLine("					 eid_topo_3 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[2].id							")
            sw.WriteLine("					};							")
            sw.WriteLine("				  print eid_topo_2; 								")
            sw.WriteLine("				  print eid_topo_3;								")
            sw.WriteLine("				  dissolve facet[fid_topo_" & counter.ToString & "[inx_g-1]]; 								")
            sw.WriteLine("				  dissolve edge[eid_topo_3];								")
            sw.WriteLine("				  /* DISSOLVE ADJACENT FACETS WHICH HAS ONLY ONE VERTEX ON THE BAFFLE */								")
            sw.WriteLine("				  /* oid includes orientation */								")
            ' The count guards the lookup: after the dissolves above, eid_topo_2 may have no facet
            ' left, and then the fan check is skipped.
            sw.WriteLine("				  if count(edge[eid_topo_2].facet,id) >= 1 then								")
            sw.WriteLine("					{if count(edge[eid_topo_2].facet[1].vertex where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos,id) != 2 then 							")
            sw.WriteLine("						{eid_topo_2_fid := edge[eid_topo_2].facet[1].id;					")
            sw.WriteLine("					     if facet[eid_topo_2_fid].edge[1].id == eid_topo_2 then 			")
            sw.WriteLine("						    {e_dis_id_2 := facet[eid_topo_2_fid].edge[2].id;  				")
            sw.WriteLine("						    e_dis_id_3 := facet[eid_topo_2_fid].edge[3].oid				    ")
            sw.WriteLine("						    };				                                                ")
            sw.WriteLine("					     if facet[eid_topo_2_fid].edge[2].id == eid_topo_2 then 			")
            sw.WriteLine("						    {e_dis_id_2 := facet[eid_topo_2_fid].edge[3].id;				")
            sw.WriteLine("						    e_dis_id_3 := facet[eid_topo_2_fid].edge[1].oid				    ")
            sw.WriteLine("						    };				                                                ")
            sw.WriteLine("					     if facet[eid_topo_2_fid].edge[3].id == eid_topo_2 then 			")
            sw.WriteLine("						    {e_dis_id_2 := facet[eid_topo_2_fid].edge[1].id;				")
            sw.WriteLine("						    e_dis_id_3 := facet[eid_topo_2_fid].edge[2].oid				    ")
            sw.WriteLine("						    };				                                                ")
            sw.WriteLine("					 dissolve facet[eid_topo_2_fid];						                    ")
            sw.WriteLine("					 dissolve edge[eid_topo_2];						                        ")
            sw.WriteLine("					 multi_br_idx := 1; 						                                ")
            sw.WriteLine("						} 						")
            sw.WriteLine("					};							")
            sw.WriteLine("					/* MAKE NEW FACETS */								")
            ' New lower facets are made only while the walk has not returned to the start. When
            ' the neighbour equals the previous one, a single triangle fills the gap: previous
            ' lower vertex, then new lower vertex, then neighbour, closed by the reversed previous
            ' spoke -new_eid_2p. nei_ind is then stepped back so the repeated neighbour keeps a
            ' single slot.
            sw.WriteLine("				  if vid_topo_" & counter.ToString & "[inx_g] != vid_topo_" & counter.ToString & "[1] then 								")
            sw.WriteLine("				        {/* MAKE NEW FACET WHERE IT IS DISSOLVED, 2 OPTIONS. 1: THE NEIGHBOUR VERTEX IS THE SAME AS THE PREVIOUS ONE. 2: OTHERWISE */							")
            sw.WriteLine("					     if vid_nei_ar" & counter.ToString & "[nei_ind] == vid_nei_ar" & counter.ToString & "[nei_ind-1] then 							")
            sw.WriteLine("						    {new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[inx_g]].x, vertex[vid_topo_" & counter.ToString & _
                         "[inx_g]].y, vertex[vid_topo_" & counter.ToString & "[inx_g]].z);						")
            sw.WriteLine("						     set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l;						")
            sw.WriteLine("						     new_eid_1 := new_edge(new_vid_2p,new_vid_2);						")
            sw.WriteLine("						     set edge[new_eid_1] color white;						")
            sw.WriteLine("						     set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;						")
            sw.WriteLine("						     new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]);						")
            sw.WriteLine("						     set edge[new_eid_2] color white;						")
            ' The previous spoke, new_eid_2p, ran from the previous lower vertex to this same
            ' neighbour, so its reverse closes the triangle.
            sw.WriteLine("						     new_fid_1 := new_facet(new_eid_1,new_eid_2,-new_eid_2p);						")
            sw.WriteLine("						     facet[new_fid_1].frontbody := 1; 						")
            sw.WriteLine("						     facet[new_fid_1].tension := 1; 						")
            sw.WriteLine("			                 set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			                 set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			                 set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			                 set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("						     facet[new_fid_1].color := yellow;						")
            sw.WriteLine("						     nei_ind -= 1;						")
            sw.WriteLine("					        }						")
            sw.WriteLine("					    else 							")
            ' When the neighbour has changed, two triangles fill the gap. The first is (new_eid_1,
            ' new_eid_2, new_eid_3), where new_eid_3 runs from the new neighbour back to the
            ' previous lower vertex. The second lies between new_eid_3, the existing edge joining
            ' the two neighbours, and new_eid_2p.
            sw.WriteLine("						    {new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[inx_g]].x, vertex[vid_topo_" & counter.ToString & _
                         "[inx_g]].y, vertex[vid_topo_" & counter.ToString & "[inx_g]].z);						")
            sw.WriteLine("						     set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l;						")
            sw.WriteLine("						     new_eid_1 := new_edge(new_vid_2p,new_vid_2); 						")
            sw.WriteLine("						     set edge[new_eid_1] color white;						")
            sw.WriteLine("						     set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;						")
            sw.WriteLine("						     new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]); 						")
            sw.WriteLine("						     set edge[new_eid_2] color white;						")
            sw.WriteLine("						     new_eid_3 := new_edge(vid_nei_ar" & counter.ToString & "[nei_ind],new_vid_2p); 						")
            sw.WriteLine("						     set edge[new_eid_3] color white;						")
            sw.WriteLine("						     new_fid_1 := new_facet(new_eid_1,new_eid_2,new_eid_3);						")
            sw.WriteLine("						     facet[new_fid_1].frontbody := 1; 						")
            sw.WriteLine("						     facet[new_fid_1].tension := 1; 						")
            sw.WriteLine("			                 set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			                 set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			                 set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			                 set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("						     facet[new_fid_1].color := yellow;						")
            sw.WriteLine("						     /* MAKE NEW FACET WHICH HAS ONLY ONE VERTEX ON THE BAFFLE PLANE */						")
            ' The edge between the current and previous neighbour may point either way, so it is
            ' searched for in both directions. Found as current to previous, it is used forward;
            ' found as previous to current, it is used reversed. Either way the facet runs
            ' previous lower vertex, current neighbour, previous neighbour and back, and break
            ' stops at the first match.
            sw.WriteLine("						     foreach edge ee where ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind] do						")
            sw.WriteLine("							    {				")
            sw.WriteLine("							     if ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind-1] then				")
            sw.WriteLine("								    {new_eid_4 := ee.id;			")
            sw.WriteLine("								     list edge[new_eid_3];			")
            sw.WriteLine("								     list ee;			")
            sw.WriteLine("								     list edge[new_eid_2p];			")
            sw.WriteLine("								     new_fid_2 := new_facet(-new_eid_3,new_eid_4,-new_eid_2p);			")
            sw.WriteLine("								     facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("						             facet[new_fid_2].tension := 1; 						")
            sw.WriteLine("			                         set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                         set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                         set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                         set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("									 facet[new_fid_2].color := yellow; 			")
            sw.WriteLine("								     break; 			")
            sw.WriteLine("								    }; 			")
            sw.WriteLine("							    };					")
            sw.WriteLine("						    foreach edge ee where ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind] do						")
            sw.WriteLine("							    {				")
            sw.WriteLine("							     if ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind-1] then				")
            sw.WriteLine("								    {new_eid_4 := ee.id;			")
            sw.WriteLine("								     list edge[new_eid_3];			")
            sw.WriteLine("								     list ee;			")
            sw.WriteLine("								     list edge[new_eid_2p];			")
            sw.WriteLine("								     new_fid_2 := new_facet(-new_eid_3,-new_eid_4,-new_eid_2p);			")
            sw.WriteLine("								     facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("						             facet[new_fid_2].tension := 1; 						")
            sw.WriteLine("			                         set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                         set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                         set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                         set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("								     facet[new_fid_2].color := yellow;  			")
            sw.WriteLine("								     break; 			")
            sw.WriteLine("								    }; 			")
            sw.WriteLine("							    }					")
            sw.WriteLine("						    };						")
            ' The fan step around vid_topo_N[inx_g] repeats the one done for vid_topo_N[2] before
            ' the loop.
            sw.WriteLine("					    if multi_br_idx == 1 then							")
            sw.WriteLine("						    {while (count(edge[e_dis_id_2].facet[1].vertex where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos,id) == 1) do						")
            sw.WriteLine("							    {if edge[e_dis_id_2].vertex[1].id == vid_topo_" & counter.ToString & "[inx_g] then 					")
            sw.WriteLine("								    {vid_int := edge[e_dis_id_2].vertex[2].id};				")
            sw.WriteLine("							     if edge[e_dis_id_2].vertex[2].id == vid_topo_" & counter.ToString & "[inx_g] then 					")
            sw.WriteLine("									{vid_int := edge[e_dis_id_2].vertex[1].id};				")
            sw.WriteLine("								 eid_topo_2 := e_dis_id_2; 					")
            sw.WriteLine("								 e_dis_id_3a := e_dis_id_3;					")
            sw.WriteLine("								 eid_topo_2_fid := edge[eid_topo_2].facet[1].id;					")
            sw.WriteLine("								 if facet[eid_topo_2_fid].edge[1].id == eid_topo_2 then 			")
            sw.WriteLine("										{e_dis_id_2 := facet[eid_topo_2_fid].edge[2].id;  			")
            sw.WriteLine("										 e_dis_id_3 := facet[eid_topo_2_fid].edge[3].oid			")
            sw.WriteLine("										};			")
            sw.WriteLine("								 if facet[eid_topo_2_fid].edge[2].id == eid_topo_2 then 			")
            sw.WriteLine("										{e_dis_id_2 := facet[eid_topo_2_fid].edge[3].id;			")
            sw.WriteLine("										 e_dis_id_3 := facet[eid_topo_2_fid].edge[1].oid			")
            sw.WriteLine("										};			")
            sw.WriteLine("								 if facet[eid_topo_2_fid].edge[3].id == eid_topo_2 then 			")
            sw.WriteLine("										{e_dis_id_2 := facet[eid_topo_2_fid].edge[1].id;			")
            sw.WriteLine("										 e_dis_id_3 := facet[eid_topo_2_fid].edge[2].oid			")
            sw.WriteLine("										};			")
            sw.WriteLine("								 dissolve edge[eid_topo_2].facet[1];					")
            sw.WriteLine("								 dissolve edge[eid_topo_2];					")
            sw.WriteLine("								 new_eid_int := new_edge(new_vid_2,vid_int); 					")
            sw.WriteLine("								 set edge[new_eid_int] color white;					")
            sw.WriteLine("								 new_fid_int := new_facet(new_eid_int,e_dis_id_3a,-new_eid_2); 					")
            sw.WriteLine("								 facet[new_fid_int].frontbody := 1; 					")
            sw.WriteLine("								 facet[new_fid_int].tension := 1; 					")
            sw.WriteLine("			                     set facet[new_fid_int] quantity mygrav; 									")
            sw.WriteLine("			                     set facet[new_fid_int] quantity xmc; 									")
            sw.WriteLine("			                     set facet[new_fid_int] quantity ymc; 									")
            sw.WriteLine("			                     set facet[new_fid_int] quantity zmc; 									")
            sw.WriteLine("								 facet[new_fid_int].color := yellow;					")
            sw.WriteLine("								 new_eid_2 := new_eid_int; 					")
            sw.WriteLine("								 vid_nei_ar" & counter.ToString & "[nei_ind] := vid_int;					")
            sw.WriteLine("								};					")
            sw.WriteLine("							multi_br_idx := 0; 						")
            sw.WriteLine("							};						")
            sw.WriteLine("						};							")
            sw.WriteLine("					    /* THIS PART TAKES CARE OF LOOP CLOSING POINT, AT LEAST 4 POSSIBLE CONFIGURATIONS MUST BE EXAMINED */								")
            ' When the walk returns to vid_topo_N[1], a new lower vertex at the start's position
            ' closes the lower line. Four bodies follow, chosen by whether the current neighbour
            ' equals the first one and whether it equals the previous one. The two bodies where it
            ' equals the first dissolve first_eid_topo_3 themselves.
            sw.WriteLine("				  if vid_topo_" & counter.ToString & "[inx_g] == vid_topo_" & counter.ToString & "[1] then 								")
            sw.WriteLine("				        {							")
            sw.WriteLine("						 if vid_nei_ar" & counter.ToString & "[nei_ind] == vid_nei_ar" & counter.ToString & "[1] then							")
            ' When the current neighbour equals both the first and the previous one, a single
            ' triangle is built as in the repeated-neighbour step, and then first_eid_topo_3 is
            ' dissolved.
            sw.WriteLine("							{if vid_nei_ar" & counter.ToString & "[nei_ind] == vid_nei_ar" & counter.ToString & "[nei_ind-1] then 						")
            sw.WriteLine("								{new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[1]].x, vertex[vid_topo_" & counter.ToString & _
                         "[1]].y, vertex[vid_topo_" & counter.ToString & "[1]].z); 					")
            sw.WriteLine("								 set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l;					")
            sw.WriteLine("								 new_eid_1 := new_edge(new_vid_2p,new_vid_2); 					")
            sw.WriteLine("								 set edge[new_eid_1] color white;					")
            sw.WriteLine("								 set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;					")
            sw.WriteLine("								 new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]); 					")
            sw.WriteLine("								 edge[new_eid_2].color := white;					")
            sw.WriteLine("								 new_fid_1 := new_facet(new_eid_1,new_eid_2,-new_eid_2p);					")
            sw.WriteLine("								 facet[new_fid_1].frontbody := 1; 					")
            sw.WriteLine("								 facet[new_fid_1].tension := 1; 					")
            sw.WriteLine("			                     set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("								 facet[new_fid_1].color := yellow;					")
            sw.WriteLine("								 dissolve edge[first_eid_topo_3];					")
            sw.WriteLine("								 nei_ind -= 1;					")
            sw.WriteLine("								}					")
            sw.WriteLine("							 else						")
            ' When it equals the first neighbour but not the previous one, the two-triangle fill
            ' is used as in the changed-neighbour step.
            sw.WriteLine("								{new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[1]].x, vertex[vid_topo_" & counter.ToString & _
                         "[1]].y, vertex[vid_topo_" & counter.ToString & "[1]].z); 					")
            sw.WriteLine("								 set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l;					")
            sw.WriteLine("								 new_eid_1 := new_edge(new_vid_2p,new_vid_2);					")
            sw.WriteLine("								 set edge[new_eid_1] color white;					")
            sw.WriteLine("								 set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;					")
            sw.WriteLine("								 new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]);					")
            sw.WriteLine("								 new_eid_3 := new_edge(vid_nei_ar" & counter.ToString & "[nei_ind],new_vid_2p); 					")
            sw.WriteLine("								 set edge[new_eid_3] color white;					")
            sw.WriteLine("								 new_fid_1 := new_facet(new_eid_1,new_eid_2,new_eid_3);					")
            sw.WriteLine("								 facet[new_fid_1].frontbody := 1; 					")
            sw.WriteLine("								 facet[new_fid_1].tension := 1; 					")
            sw.WriteLine("			                     set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("								 facet[new_fid_1].color := yellow;					")
            sw.WriteLine("								 foreach edge ee where ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind] do					")
            sw.WriteLine("									{if ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind-1] then				")
            sw.WriteLine("										{new_eid_4 := ee.id;			")
            sw.WriteLine("										 new_fid_2 := new_facet(-new_eid_3,new_eid_4,-new_eid_2p);			")
            sw.WriteLine("										 facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("										 facet[new_fid_2].tension := 1; 			")
            sw.WriteLine("			                             set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_2].color := yellow; 			")
            sw.WriteLine("										 break; 			                        ")
            sw.WriteLine("										}; 			                                ")
            sw.WriteLine("									};				                                ")
            sw.WriteLine("								 foreach edge ee where ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind] do					")
            sw.WriteLine("									{	if ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind-1] then			")
            sw.WriteLine("											{new_eid_4 := ee.id;		")
            sw.WriteLine("											 new_fid_2 := new_facet(-new_eid_3,-new_eid_4,-new_eid_2p);		")
            sw.WriteLine("											 facet[new_fid_2].frontbody := 1; 		")
            sw.WriteLine("											 facet[new_fid_2].tension := 1; 		")
            sw.WriteLine("			                                 set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                                 set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                                 set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                                 set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("											 facet[new_fid_2].color := yellow; 		")
            sw.WriteLine("											 break; 		")
            sw.WriteLine("											}; 		")
            sw.WriteLine("									};				")
            sw.WriteLine("								 dissolve edge[first_eid_topo_3];					")
            sw.WriteLine("								}					")
            sw.WriteLine("							}						")
            sw.WriteLine("						 else							")
            ' When it differs from the first neighbour but equals the previous one, this body
            ' builds the single triangle and runs the fan step. It then adds a closing triangle
            ' from new_vid_2 to vid_nei_arN[1] to the current neighbour and back, joining the
            ' lower line to the first neighbour. The neighbour edge is again searched for in both
            ' directions.
            sw.WriteLine("							{if vid_nei_ar" & counter.ToString & "[nei_ind] == vid_nei_ar" & counter.ToString & "[nei_ind-1] then 						")
            sw.WriteLine("								{new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[1]].x, vertex[vid_topo_" & counter.ToString & _
                         "[1]].y, vertex[vid_topo_" & counter.ToString & "[1]].z);					")
            sw.WriteLine("								 set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l;					")
            sw.WriteLine("								 new_eid_1 := new_edge(new_vid_2p,new_vid_2); 					")
            sw.WriteLine("								 set edge[new_eid_1] color white;					")
            sw.WriteLine("								 set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;					")
            sw.WriteLine("								 new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]); 					")
            sw.WriteLine("								 set edge[new_eid_2] color white;					")
            sw.WriteLine("								 new_fid_1 := new_facet(new_eid_1,new_eid_2,-new_eid_2p);					")
            sw.WriteLine("								 facet[new_fid_1].frontbody := 1; 					")
            sw.WriteLine("								 facet[new_fid_1].tension := 1; 					")
            sw.WriteLine("			                     set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("								 facet[new_fid_1].color := yellow;					")
            sw.WriteLine("								 					                                ")
            sw.WriteLine("								 if multi_br_idx == 1 then					        ")
            sw.WriteLine("									{while (count(edge[e_dis_id_2].facet[1].vertex where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos,id) == 1) do				")
            sw.WriteLine("										{if edge[e_dis_id_2].vertex[1].id == vid_topo_" & counter.ToString & "[inx_g] then 			")
            sw.WriteLine("											{vid_int := edge[e_dis_id_2].vertex[2].id};		")
            sw.WriteLine("										 if edge[e_dis_id_2].vertex[2].id == vid_topo_" & counter.ToString & "[inx_g] then 			")
            sw.WriteLine("											{vid_int := edge[e_dis_id_2].vertex[1].id};		")
            sw.WriteLine("										 eid_topo_2 := e_dis_id_2; 			                ")
            sw.WriteLine("										 e_dis_id_3a := e_dis_id_3;			                ")
            sw.WriteLine("										 eid_topo_2_fid := edge[eid_topo_2].facet[1].id;			")
            sw.WriteLine("										 if facet[eid_topo_2_fid].edge[1].id == eid_topo_2 then 	")
            sw.WriteLine("												{e_dis_id_2 := facet[eid_topo_2_fid].edge[2].id;  	")
            sw.WriteLine("												 e_dis_id_3 := facet[eid_topo_2_fid].edge[3].oid	")
            sw.WriteLine("												};	")
            sw.WriteLine("										 if facet[eid_topo_2_fid].edge[2].id == eid_topo_2 then 	")
            sw.WriteLine("												{e_dis_id_2 := facet[eid_topo_2_fid].edge[3].id;	")
            sw.WriteLine("												 e_dis_id_3 := facet[eid_topo_2_fid].edge[1].oid	")
            sw.WriteLine("												};	")
            sw.WriteLine("										 if facet[eid_topo_2_fid].edge[3].id == eid_topo_2 then 	")
            sw.WriteLine("												{e_dis_id_2 := facet[eid_topo_2_fid].edge[1].id;	")
            sw.WriteLine("												 e_dis_id_3 := facet[eid_topo_2_fid].edge[2].oid	")
            sw.WriteLine("												};	")
            sw.WriteLine("										 dissolve edge[eid_topo_2].facet[1];			            ")
            sw.WriteLine("										 dissolve edge[eid_topo_2];			                        ")
            sw.WriteLine("										 new_eid_int := new_edge(new_vid_2,vid_int); 			    ")
            sw.WriteLine("										 set edge[new_eid_int] color white;			                ")
            sw.WriteLine("										 new_fid_int := new_facet(new_eid_int,e_dis_id_3a,-new_eid_2); 			")
            sw.WriteLine("										 facet[new_fid_int].frontbody := 1; 			            ")
            sw.WriteLine("										 facet[new_fid_int].tension := 1; 			            ")
            sw.WriteLine("			                             set facet[new_fid_int] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_int] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_int] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_int] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_int].color := yellow;			            ")
            sw.WriteLine("										 new_eid_2 := new_eid_int; 			                        ")
            sw.WriteLine("										 vid_nei_ar" & counter.ToString & "[nei_ind] := vid_int;	")
            sw.WriteLine("										};			                                                ")
            sw.WriteLine("									 multi_br_idx := 0; 				                                ")
            sw.WriteLine("									};				")
            sw.WriteLine("													")
            ' new_eid_3, from the closing lower vertex to the first neighbour, completes the ring
            ' below the line.
            sw.WriteLine("								 new_eid_3 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[1]);					")
            sw.WriteLine("								 foreach edge ee where ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[1] do					")
            sw.WriteLine("									{if ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind] then				")
            sw.WriteLine("										{new_eid_4 := ee.id;			")
            sw.WriteLine("										 new_fid_2 := new_facet(new_eid_3,new_eid_4,-new_eid_2);			")
            sw.WriteLine("										 facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("										 facet[new_fid_2].tension := 1; 			")
            sw.WriteLine("			                             set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_2].color := yellow; 			")
            sw.WriteLine("										 break; 			")
            sw.WriteLine("										}; 			")
            sw.WriteLine("									};				")
            sw.WriteLine("								 foreach edge ee where ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[1] do					")
            sw.WriteLine("									{if ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind] then				")
            sw.WriteLine("										{new_eid_4 := ee.id;			")
            sw.WriteLine("										 new_fid_2 := new_facet(new_eid_3,-new_eid_4,-new_eid_2);			")
            sw.WriteLine("										 facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("										 facet[new_fid_2].tension := 1; 			")
            sw.WriteLine("			                             set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_2].color := yellow; 			")
            sw.WriteLine("										 break; 			")
            sw.WriteLine("										}; 			")
            sw.WriteLine("									};				")
            ' Stepping back keeps the repeated neighbour in one slot, as in the main loop.
            sw.WriteLine("								 nei_ind -= 1;					")
            sw.WriteLine("								}					")
            sw.WriteLine("							 else						")
            ' When it differs from both, this body builds the two-triangle fill, runs the fan step
            ' and adds the same closing triangle back to the first neighbour.
            sw.WriteLine("								{new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[1]].x, vertex[vid_topo_" & counter.ToString & _
                         "[1]].y, vertex[vid_topo_" & counter.ToString & "[1]].z);					")
            sw.WriteLine("								 set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l;					")
            sw.WriteLine("								 new_eid_1 := new_edge(new_vid_2p,new_vid_2); 					")
            sw.WriteLine("								 set edge[new_eid_1] color white;					")
            sw.WriteLine("								 set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;					")
            sw.WriteLine("								 new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]); 					")
            sw.WriteLine("								 set edge[new_eid_2] color white;					")
            sw.WriteLine("								 new_eid_3 := new_edge(vid_nei_ar" & counter.ToString & "[nei_ind],new_vid_2p); 					")
            sw.WriteLine("								 set edge[new_eid_3] color white;					")
            sw.WriteLine("								 new_fid_1 := new_facet(new_eid_1,new_eid_2,new_eid_3);					")
            sw.WriteLine("								 facet[new_fid_1].frontbody := 1; 					")
            sw.WriteLine("								 facet[new_fid_1].tension := 1; 					")
            sw.WriteLine("			                     set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			                     set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("								 facet[new_fid_1].color := yellow;					")
            sw.WriteLine("								 foreach edge ee where ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind] do					")
            sw.WriteLine("									{ if ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind-1] then				")
            sw.WriteLine("										{new_eid_4 := ee.id;			")
            sw.WriteLine("										 new_fid_2 := new_facet(-new_eid_3,new_eid_4,-new_eid_2p);			")
            sw.WriteLine("										 facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("										 facet[new_fid_2].tension := 1; 			")
            sw.WriteLine("			                             set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_2].color := yellow; 			")
            sw.WriteLine("										 break; 			")
            sw.WriteLine("										}; 			")
            sw.WriteLine("									};				")
            sw.WriteLine("								 foreach edge ee where ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind] do					")
            sw.WriteLine("									{ if ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind-1] then				")
            sw.WriteLine("										{new_eid_4 := ee.id;			")
            sw.WriteLine("										 new_fid_2 := new_facet(-new_eid_3,-new_eid_4,-new_eid_2p);			")
            sw.WriteLine("										 facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("										 facet[new_fid_2].tension := 1; 			")
            sw.WriteLine("			                             set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_2].color := yellow; 			")
            sw.WriteLine("										 break; 			")
            sw.WriteLine("										}; 			")
            sw.WriteLine("									};				")
            sw.WriteLine("													")
            sw.WriteLine("								 if multi_br_idx == 1 then					")
            sw.WriteLine("									{while (count(edge[e_dis_id_2].facet[1].vertex where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos,id) == 1) do")
            sw.WriteLine("										{if edge[e_dis_id_2].vertex[1].id == vid_topo_" & counter.ToString & "[inx_g] then 			")
            sw.WriteLine("											{vid_int := edge[e_dis_id_2].vertex[2].id};		")
            sw.WriteLine("										 if edge[e_dis_id_2].vertex[2].id == vid_topo_" & counter.ToString & "[inx_g] then 			")
            sw.WriteLine("											{vid_int := edge[e_dis_id_2].vertex[1].id};		")
            sw.WriteLine("										 eid_topo_2 := e_dis_id_2; 			")
            sw.WriteLine("										 e_dis_id_3a := e_dis_id_3;			")
            sw.WriteLine("										 eid_topo_2_fid := edge[eid_topo_2].facet[1].id;			")
            sw.WriteLine("										 if facet[eid_topo_2_fid].edge[1].id == eid_topo_2 then 	")
            sw.WriteLine("												{e_dis_id_2 := facet[eid_topo_2_fid].edge[2].id;  	")
            sw.WriteLine("												 e_dis_id_3 := facet[eid_topo_2_fid].edge[3].oid	")
            sw.WriteLine("												};	")
            sw.WriteLine("										 if facet[eid_topo_2_fid].edge[2].id == eid_topo_2 then 	")
            sw.WriteLine("												{e_dis_id_2 := facet[eid_topo_2_fid].edge[3].id;	")
            sw.WriteLine("												 e_dis_id_3 := facet[eid_topo_2_fid].edge[1].oid	")
            sw.WriteLine("												};	")
            sw.WriteLine("										 if facet[eid_topo_2_fid].edge[3].id == eid_topo_2 then 	")
            sw.WriteLine("												{e_dis_id_2 := facet[eid_topo_2_fid].edge[1].id;	")
            sw.WriteLine("												 e_dis_id_3 := facet[eid_topo_2_fid].edge[2].oid	")
            sw.WriteLine("												};	")
            sw.WriteLine("										 dissolve edge[eid_topo_2].facet[1];			            ")
            sw.WriteLine("										 dissolve edge[eid_topo_2];			                        ")
            sw.WriteLine("										 new_eid_int := new_edge(new_vid_2,vid_int); 			    ")
            sw.WriteLine("										 set edge[new_eid_int] color white;			                ")
            sw.WriteLine("										 new_fid_int := new_facet(new_eid_int,e_dis_id_3a,-new_eid_2); 			")
            sw.WriteLine("										 facet[new_fid_int].frontbody := 1; 			            ")
            sw.WriteLine("										 facet[new_fid_int].tension := 1; 			            ")
            sw.WriteLine("			                             set facet[new_fid_int] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_int] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_int] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_int] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_int].color := yellow;			            ")
            sw.WriteLine("										 new_eid_2 := new_eid_int; 			                        ")
            sw.WriteLine("										 vid_nei_ar" & counter.ToString & "[nei_ind] := vid_int;	")
            sw.WriteLine("										};			")
            sw.WriteLine("									multi_br_idx := 0; 				")
            sw.WriteLine("									};				")
            sw.WriteLine("													")
            sw.WriteLine("								 new_eid_3 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[1]);					")
            sw.WriteLine("								 foreach edge ee where ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[1] do					")
            sw.WriteLine("									{ if ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind] then				")
            sw.WriteLine("										{new_eid_4 := ee.id;			")
            sw.WriteLine("										 new_fid_2 := new_facet(new_eid_3,new_eid_4,-new_eid_2);			")
            sw.WriteLine("										 facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("										 facet[new_fid_2].tension := 1; 			")
            sw.WriteLine("			                             set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_2].color := yellow; 			")
            sw.WriteLine("										 break; 			")
            sw.WriteLine("										}; 			")
            sw.WriteLine("									};				")
            sw.WriteLine("								 foreach edge ee where ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[1] do					")
            sw.WriteLine("									{ if ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind] then				")
            sw.WriteLine("										{new_eid_4 := ee.id;			")
            sw.WriteLine("										 new_fid_2 := new_facet(new_eid_3,-new_eid_4,-new_eid_2);			")
            sw.WriteLine("										 facet[new_fid_2].frontbody := 1; 			")
            sw.WriteLine("										 facet[new_fid_2].tension := 1; 			")
            sw.WriteLine("			                             set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                             set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("										 facet[new_fid_2].color := yellow; 			")
            sw.WriteLine("										 break; 			")
            sw.WriteLine("										}; 			")
            sw.WriteLine("									};				")
            sw.WriteLine("								}					")
            sw.WriteLine("							}						")
            sw.WriteLine("						};							")
            ' At the end of each pass, the lower vertex and edges just made become the previous
            ' ones for the next pass.
            sw.WriteLine("					new_eid_2p := new_eid_2; 								")
            sw.WriteLine("					new_eid_3p := new_eid_3;								")
            sw.WriteLine("					new_vid_2p := new_vid_2;								")
            sw.WriteLine("					};								")

            ' The for loop leaves inx_g at cl_vert_number + 1, so it is stepped back to the last
            ' vertex handled. If that vertex is not the start, one more step is taken to the next
            ' vertex along the chain. In the A, B, C, D loop that step goes from D to A, so the
            ' final contact edge is recorded even when the line closes.
            sw.WriteLine("              inx_g -=1;")
            sw.WriteLine("				if vid_topo_" & counter.ToString & "[inx_g] != vid_topo_" & counter.ToString & "[1] then")
            sw.WriteLine("				    {inx_g +=1;									")
            sw.WriteLine("				     nei_ind += 1;									")
            sw.WriteLine("				     /* a clockwise searching of adjacent vertex */									")
            ' The search excludes eid_topo_rbN[inx_g - 2], the edge that led to the current
            ' vertex, exactly as in the main loop.
            sw.WriteLine("				     foreach vertex[vid_topo_" & counter.ToString & "[inx_g-1]].edge ee where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do 									")
            sw.WriteLine("					    {if ee.id != eid_topo_rb" & counter.ToString & "[inx_g - 2] then 								")
            sw.WriteLine("						    {eid_topo_rb" & counter.ToString & "[inx_g - 1] := ee.id; break}							")
            sw.WriteLine("					    };								")
            sw.WriteLine("				     print eid_topo_rb" & counter.ToString & "[inx_g - 1];									")
            sw.WriteLine("				     if edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[1].id == vid_topo_" & counter.ToString & "[inx_g-1] then 									")
            sw.WriteLine("					    {vid_topo_" & counter.ToString & "[inx_g] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[2].id} 								")
            sw.WriteLine("				     else 									")
            sw.WriteLine("					    {reverse_orientation edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]]; 								")
            sw.WriteLine("					     vid_topo_" & counter.ToString & "[inx_g] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].vertex[2].id								")
            sw.WriteLine("					    };								")
            sw.WriteLine("				     /* force the adjacent vertex onto the baffle plane */									")
            ' The end vertex of an open line is pinned like the start: it is stripped and given
            ' ringbaf_N_ie, _xm and the point_value_2_rbN quantity, a different quantity from the
            ' start's point_value_1_rbN.
            sw.WriteLine("				     if vid_topo_" & counter.ToString & "[inx_g] != vid_topo_" & counter.ToString & "[1] then 									")
            sw.WriteLine("						 {while vertex[vid_topo_" & counter.ToString & "[inx_g]].__v_constraint_list[1] >0 do 							")
            sw.WriteLine("							{unset vertex[vid_topo_" & counter.ToString & "[inx_g]] constraint vertex[vid_topo_" & counter.ToString & _
                         "[inx_g]].__v_constraint_list[2]};						")
            sw.WriteLine("						  set vertex[vid_topo_" & counter.ToString & "[inx_g]] constraint ringbaf_" & counter.ToString & "_ie;							")
            sw.WriteLine("					      set vertex[vid_topo_" & counter.ToString & "[inx_g]] constraint ringbaf_" & counter.ToString & "_xm; 								")
            sw.WriteLine("			              set vertex[vid_topo_" & counter.ToString & "[inx_g]] quantity point_value_2_rb" & counter.ToString & ";")
            sw.WriteLine("                       };")
            ' The final contact edge joins the upper line whether or not it ends at the start.
            sw.WriteLine("				     set edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]] constraint ringbaf_" & counter.ToString & "_cl_u;									")
            sw.WriteLine("				     list edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]];									")
            sw.WriteLine("				     print vid_topo_" & counter.ToString & "[inx_g-1]; 									")
            sw.WriteLine("				     print vid_topo_" & counter.ToString & "[inx_g]; 									")
            sw.WriteLine("				     /* search for the facet below the baffle */									")
            ' The neighbour and the facet below are chosen exactly as before.
            sw.WriteLine("				     foreach edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].facet[1].vertex vv do 									")
            sw.WriteLine("					    {if vv.id != vid_topo_" & counter.ToString & "[inx_g-1] then 								")
            sw.WriteLine("						    {if vv.id != vid_topo_" & counter.ToString & "[inx_g] then 							")
            sw.WriteLine("							    {vid_nei_1 := vv.id; 						")
            sw.WriteLine("							     print vid_nei_1; 						")
            sw.WriteLine("							     break 						")
            sw.WriteLine("							    } 						")
            sw.WriteLine("						    }							")
            sw.WriteLine("					    };								")
            sw.WriteLine("				     foreach edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].facet[2].vertex vv do 									")
            sw.WriteLine("					    {if vv.id != vid_topo_" & counter.ToString & "[inx_g-1] then 								")
            sw.WriteLine("						    {if vv.id != vid_topo_" & counter.ToString & "[inx_g] then 							")
            sw.WriteLine("							    {vid_nei_2 := vv.id; 						")
            sw.WriteLine("							     print vid_nei_2; 						")
            sw.WriteLine("							     break 						")
            sw.WriteLine("							    } 						")
            sw.WriteLine("						    }							")
            sw.WriteLine("					    };								")
            sw.WriteLine("				     if vertex[vid_nei_1].x > vertex[vid_nei_2].x then 									")
            sw.WriteLine("					    {vid_nei_ar" & counter.ToString & "[nei_ind] := vid_nei_2; 	")
            sw.WriteLine("					     fid_topo_" & counter.ToString & "[inx_g-1] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].facet[2].id	")
            sw.WriteLine("					    } 								")
            sw.WriteLine("				     else 									")
            sw.WriteLine("					    {vid_nei_ar" & counter.ToString & "[nei_ind] := vid_nei_1; 	")
            sw.WriteLine("					     fid_topo_" & counter.ToString & "[inx_g-1] := edge[eid_topo_rb" & counter.ToString & "[inx_g - 1]].facet[1].id	")
            sw.WriteLine("					    };								")
            ' Here eid_topo_2 is read as a signed oid and eid_topo_3 as a plain id, because
            ' eid_topo_2 goes unchanged into new_fid_1 below while eid_topo_3 is only dissolved.
            sw.WriteLine("				     if facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[1].id == eid_topo_rb" & counter.ToString & "[inx_g - 1] then 	")
            sw.WriteLine("					    {eid_topo_2 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[2].oid; 	")
            sw.WriteLine("					     eid_topo_3 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[3].id		")
            sw.WriteLine("					    };								")
            sw.WriteLine("				     if facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[2].id == eid_topo_rb" & counter.ToString & "[inx_g - 1] then 	")
            sw.WriteLine("					    {eid_topo_2 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[3].oid; 	")
            sw.WriteLine("					     eid_topo_3 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[1].id		")
            sw.WriteLine("					    };								")
            sw.WriteLine("				     if facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[3].id == eid_topo_rb" & counter.ToString & "[inx_g - 1] then 	")
            sw.WriteLine("					    {eid_topo_2 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[1].oid; 	")
            sw.WriteLine("					     eid_topo_3 := facet[fid_topo_" & counter.ToString & "[inx_g-1]].edge[2].id		")
            sw.WriteLine("					    };								")
            sw.WriteLine("				     print eid_topo_2; 									")
            sw.WriteLine("				     print eid_topo_3;									")
            ' Dissolving the below facet and eid_topo_3 clears room for the last lower facet.
            sw.WriteLine("				     dissolve facet[fid_topo_" & counter.ToString & "[inx_g-1]]; 									")
            sw.WriteLine("				     dissolve edge[eid_topo_3];									")
            sw.WriteLine("				    };	")
            sw.WriteLine("				    /* make new facets */									")
            sw.WriteLine("				if vid_topo_" & counter.ToString & "[inx_g] != vid_topo_" & counter.ToString & "[1] then 									")
            sw.WriteLine("					{								")
            sw.WriteLine("					 /* make new facet where it is dissolved, 2 options. 1: the neighbour vertex is the same as the previous one. 2: otherwise */								")
            ' These are the same two cases as in the main loop, with the upper end vertex standing
            ' in for a new lower vertex.
            sw.WriteLine("					 if vid_nei_ar" & counter.ToString & "[nei_ind] == vid_nei_ar" & counter.ToString & "[nei_ind-1] then 								")
            sw.WriteLine("						{/* new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[inx_g]].x, vertex[vid_topo_" & counter.ToString & _
                         "[inx_g]].y, vertex[vid_topo_" & counter.ToString & "[inx_g]].z); */							")
            sw.WriteLine("						 /* set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l;*/							")
            ' new_eid_1 ends at the upper vertex vid_topo_N[inx_g], which was pinned to
            ' ringbaf_N_ie above, so the lower line's last edge ends on a pinned vertex.
            sw.WriteLine("						 new_eid_1 := new_edge(new_vid_2p,vid_topo_" & counter.ToString & "[inx_g]); 							")
            sw.WriteLine("						 set edge[new_eid_1] color white; 							")
            sw.WriteLine("						 set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;							")
            sw.WriteLine("						 /* new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]); set edge[new_eid_2] color white; */							")
            sw.WriteLine("						 new_fid_1 := new_facet(new_eid_1,eid_topo_2,-new_eid_2p);							")
            sw.WriteLine("						 facet[new_fid_1].frontbody := 1; 							")
            sw.WriteLine("						 facet[new_fid_1].tension := 1; 							")
            sw.WriteLine("			             set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			             set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			             set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			             set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("						 facet[new_fid_1].color := yellow;							")
            sw.WriteLine("						 nei_ind -= 1;							")
            sw.WriteLine("					    }								")
            sw.WriteLine("				     else 									")
            sw.WriteLine("						{/* new_vid_2 := new_vertex(vertex[vid_topo_" & counter.ToString & "[inx_g]].x, vertex[vid_topo_" & counter.ToString & _
                         "[inx_g]].y, vertex[vid_topo_" & counter.ToString & "[inx_g]].z); */							")
            sw.WriteLine("						 /* set vertex[new_vid_2] constraint ringbaf_" & counter.ToString & "_cl_l; */							")
            sw.WriteLine("						 new_eid_1 := new_edge(new_vid_2p,vid_topo_" & counter.ToString & "[inx_g]); 							")
            sw.WriteLine("						 set edge[new_eid_1] color white;							")
            sw.WriteLine("						 set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_l;							")
            sw.WriteLine("						 /* new_eid_2 := new_edge(new_vid_2,vid_nei_ar" & counter.ToString & "[nei_ind]); set edge[new_eid_2] color white; */							")
            ' With a changed neighbour, new_eid_3 and the edge between the two neighbours again
            ' form the extra triangle, searched for in both directions as in the main loop.
            sw.WriteLine("						 new_eid_3 := new_edge(vid_nei_ar" & counter.ToString & "[nei_ind],new_vid_2p); 							")
            sw.WriteLine("						 set edge[new_eid_3] color white;							")
            sw.WriteLine("						 new_fid_1 := new_facet(new_eid_1,eid_topo_2,new_eid_3);							")
            sw.WriteLine("						 facet[new_fid_1].frontbody := 1; 							")
            sw.WriteLine("						 facet[new_fid_1].tension := 1; 							")
            sw.WriteLine("			             set facet[new_fid_1] quantity mygrav; 									")
            sw.WriteLine("			             set facet[new_fid_1] quantity xmc; 									")
            sw.WriteLine("			             set facet[new_fid_1] quantity ymc; 									")
            sw.WriteLine("			             set facet[new_fid_1] quantity zmc; 									")
            sw.WriteLine("						 facet[new_fid_1].color := yellow;							")
            sw.WriteLine("						 /* make new facet which has only one vertex on the baffle plane */							")
            sw.WriteLine("						 foreach edge ee where ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind] do							")
            sw.WriteLine("							{ if ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind-1] then						")
            sw.WriteLine("								{new_eid_4 := ee.id;					")
            sw.WriteLine("								 list edge[new_eid_3];					")
            sw.WriteLine("								 list ee;					")
            sw.WriteLine("								 list edge[new_eid_2p];					")
            sw.WriteLine("								 new_fid_2 := new_facet(-new_eid_3,new_eid_4,-new_eid_2p);					")
            sw.WriteLine("								 facet[new_fid_2].frontbody := 1; 					")
            sw.WriteLine("								 facet[new_fid_2].tension := 1; 					")
            sw.WriteLine("			                     set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                     set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                     set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                     set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("								 facet[new_fid_2].color := yellow; 					")
            sw.WriteLine("								 break; 					")
            sw.WriteLine("								}; 					")
            sw.WriteLine("							};						")
            sw.WriteLine("						 foreach edge ee where ee.vertex[2].id == vid_nei_ar" & counter.ToString & "[nei_ind] do							")
            sw.WriteLine("							{ if ee.vertex[1].id == vid_nei_ar" & counter.ToString & "[nei_ind-1] then						")
            sw.WriteLine("								{new_eid_4 := ee.id;					")
            sw.WriteLine("								 list edge[new_eid_3];					")
            sw.WriteLine("								 list ee;					            ")
            sw.WriteLine("								 list edge[new_eid_2p];					")
            sw.WriteLine("								 new_fid_2 := new_facet(-new_eid_3,-new_eid_4,-new_eid_2p);					")
            sw.WriteLine("								 facet[new_fid_2].frontbody := 1; 					")
            sw.WriteLine("								 facet[new_fid_2].tension := 1; 					")
            sw.WriteLine("			                     set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("			                     set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("			                     set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("			                     set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("								 facet[new_fid_2].color := yellow; 					")
            sw.WriteLine("								 break; 					")
            sw.WriteLine("								}; 					")
            sw.WriteLine("							}						")
            sw.WriteLine("						};							")
            sw.WriteLine("					};								")

            ' Each upper contact edge is replaced. The facet on its facet[1] side is taken apart
            ' and its two other edges are kept as signed oids. The facet and the contact edge are
            ' dissolved, and a fresh ringbaf_N_cl_u edge from vid_topo_N[inx] to vid_topo_N[inx+1]
            ' is used reversed with those two edges in a magenta facet. inx runs up to inx_g - 1,
            ' one pass per contact edge; in the A, B, C, D loop inx_g ends at 5, so edges A-B to
            ' D-A are all replaced.
            sw.WriteLine("			    for(inx := 1; inx < inx_g; inx+=1)")
            sw.WriteLine("	                {eid_topo_2_fid := edge[eid_topo_rb" & counter.ToString & "[inx]].facet[1].id;	")
            sw.WriteLine("                   if facet[eid_topo_2_fid].edge[1].id == eid_topo_rb" & counter.ToString & "[inx] then ")
            sw.WriteLine("		                {e_dis_id_2 := facet[eid_topo_2_fid].edge[2].oid;  /* oid includes orientation */	")
            sw.WriteLine("		                 e_dis_id_3 := facet[eid_topo_2_fid].edge[3].oid	")
            sw.WriteLine("		                };	")
            sw.WriteLine("	                 if facet[eid_topo_2_fid].edge[2].id == eid_topo_rb" & counter.ToString & "[inx] then 	")
            sw.WriteLine("		                {e_dis_id_2 := facet[eid_topo_2_fid].edge[3].oid;		")
            sw.WriteLine("		                 e_dis_id_3 := facet[eid_topo_2_fid].edge[1].oid		")
            sw.WriteLine("		                };						")
            sw.WriteLine("	                 if facet[eid_topo_2_fid].edge[3].id == eid_topo_rb" & counter.ToString & "[inx] then 	")
            sw.WriteLine("		                {e_dis_id_2 := facet[eid_topo_2_fid].edge[1].oid;		")
            sw.WriteLine("		                 e_dis_id_3 := facet[eid_topo_2_fid].edge[2].oid		")
            sw.WriteLine("		                };						")
            sw.WriteLine("	                 dissolve facet[eid_topo_2_fid];							")
            sw.WriteLine("	                 dissolve edge[eid_topo_rb" & counter.ToString & "[inx]];								")
            sw.WriteLine("	                 new_eid_1 := new_edge(vid_topo_" & counter.ToString & "[inx],vid_topo_" & counter.ToString & "[inx+1]); 					")
            sw.WriteLine("	                 set edge[new_eid_1] color white;					")
            sw.WriteLine("	                 set edge[new_eid_1] constraint ringbaf_" & counter.ToString & "_cl_u;					")
            sw.WriteLine("	                 new_fid_2 := new_facet(-new_eid_1,e_dis_id_2,e_dis_id_3);					")
            sw.WriteLine("	                 facet[new_fid_2].frontbody := 1; 					")
            sw.WriteLine("	                 facet[new_fid_2].tension := 1; 					")
            sw.WriteLine("	                 set facet[new_fid_2] quantity mygrav; 									")
            sw.WriteLine("	                 set facet[new_fid_2] quantity xmc; 									")
            sw.WriteLine("	                 set facet[new_fid_2] quantity ymc; 									")
            sw.WriteLine("	                 set facet[new_fid_2] quantity zmc; 									")
            sw.WriteLine("	                 facet[new_fid_2].color := magenta; 					")
            sw.WriteLine("	                };")
            ' On a closed line, first_eid_topo_3, the edge saved before the walk, is dissolved as
            ' well.
            sw.WriteLine("				if vid_topo_" & counter.ToString & "[inx_g] == vid_topo_" & counter.ToString & "[1] then")
            sw.WriteLine("					{dissolve edge[first_eid_topo_3]};	")

            ' Every lower-line and upper-line element is flagged 1, so cons_adj_ringbaf_N and the
            ' Na procedures, which act only on vconadj 0 vertices, leave them alone. Edges left
            ' with no facet that are not fixed are then removed, which clears what the rebuild
            ' detached.
            sw.WriteLine("				set vertex where on_constraint ringbaf_" & counter.ToString & _
                         "_cl_l vconadj 1;									")
            sw.WriteLine("				set vertex where on_constraint ringbaf_" & counter.ToString & "_cl_u vconadj 1;									")
            sw.WriteLine("				set edge where on_constraint ringbaf_" & counter.ToString & _
                         "_cl_l econadj 1;									")
            sw.WriteLine("				set edge where on_constraint ringbaf_" & counter.ToString & "_cl_u econadj 1;									")
            sw.WriteLine("              dissolve edge where valence == 0 && not fixed;")
            ' Lower-line vertices and edges swap ringbaf_N_ie_nonpos for ringbaf_N_ie_nonneg plus
            ' ringbaf_N_oe_nonpos. When _ie_nonpos is absent, the else branch adds the same pair,
            ' so every lower-line element ends up with both.
            sw.WriteLine("		        foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_cl_l do ")
            sw.WriteLine("			        {if vv on_constraint ringbaf_" & counter.ToString & "_ie_nonpos then ")
            sw.WriteLine("				        {unset vv constraint ringbaf_" & counter.ToString & "_ie_nonpos; ")
            sw.WriteLine("				         set vv constraint ringbaf_" & counter.ToString & "_ie_nonneg;")
            sw.WriteLine("				         set vv constraint ringbaf_" & counter.ToString & "_oe_nonpos;")
            sw.WriteLine("				        }")
            sw.WriteLine("			         else ")
            sw.WriteLine("				        {set vv constraint ringbaf_" & counter.ToString & "_ie_nonneg;")
            sw.WriteLine("				         set vv constraint ringbaf_" & counter.ToString & "_oe_nonpos;}")
            sw.WriteLine("			        };")
            sw.WriteLine("		        foreach edge ee where on_constraint ringbaf_" & counter.ToString & "_cl_l do ")
            sw.WriteLine("			        {if ee on_constraint ringbaf_" & counter.ToString & "_ie_nonpos then ")
            sw.WriteLine("				        {unset ee constraint ringbaf_" & counter.ToString & "_ie_nonpos; ")
            sw.WriteLine("				         set ee constraint ringbaf_" & counter.ToString & "_ie_nonneg;")
            sw.WriteLine("				         set ee constraint ringbaf_" & counter.ToString & "_oe_nonpos;")
            sw.WriteLine("				        }")
            sw.WriteLine("			         else ")
            sw.WriteLine("				        {set ee constraint ringbaf_" & counter.ToString & "_ie_nonneg;")
            sw.WriteLine("				         set ee constraint ringbaf_" & counter.ToString & "_oe_nonpos;}")
            sw.WriteLine("			        };")
            ' Upper-line elements first lose ringbaf_N_xm and then get the same constraint swap as
            ' the lower line.
            sw.WriteLine("		        foreach vertex vv where on_constraint ringbaf_" & counter.ToString & "_cl_u do ")
            sw.WriteLine("			        {unset vv constraint ringbaf_" & counter.ToString & "_xm;")
            sw.WriteLine("			         if vv on_constraint ringbaf_" & counter.ToString & "_ie_nonpos then ")
            sw.WriteLine("				        {unset vv constraint ringbaf_" & counter.ToString & "_ie_nonpos; ")
            sw.WriteLine("				         set vv constraint ringbaf_" & counter.ToString & "_ie_nonneg;")
            sw.WriteLine("				         set vv constraint ringbaf_" & counter.ToString & "_oe_nonpos;")
            sw.WriteLine("				        }")
            sw.WriteLine("			         else ")
            sw.WriteLine("				        {set vv constraint ringbaf_" & counter.ToString & "_ie_nonneg;")
            sw.WriteLine("				         set vv constraint ringbaf_" & counter.ToString & "_oe_nonpos;}")
            sw.WriteLine("                  };")
            sw.WriteLine("		        foreach edge ee where on_constraint ringbaf_" & counter.ToString & "_cl_u do ")
            sw.WriteLine("			        {unset ee constraint ringbaf_" & counter.ToString & "_xm;")
            sw.WriteLine("			         if ee on_constraint ringbaf_" & counter.ToString & "_ie_nonpos then ")
            sw.WriteLine("				        {unset ee constraint ringbaf_" & counter.ToString & "_ie_nonpos; ")
            sw.WriteLine("				         set ee constraint ringbaf_" & counter.ToString & "_ie_nonneg;")
            sw.WriteLine("				         set ee constraint ringbaf_" & counter.ToString & "_oe_nonpos;")
            sw.WriteLine("				        }")
            sw.WriteLine("			         else ")
            sw.WriteLine("				        {set ee constraint ringbaf_" & counter.ToString & "_ie_nonneg;")
            sw.WriteLine("				         set ee constraint ringbaf_" & counter.ToString & "_oe_nonpos;}")
            sw.WriteLine("			        };")

            ' Anything still on ringbaf_N_ie_nonpos now belongs to neither line. Each such edge
            ' loses _xm and _ie_nonpos and gets econadj 0. Each endpoint not on ringbaf_N_ie is
            ' released the same way and gets vconadj 0, so cons_adj_ringbaf_N can take it again
            ' later. The pinned ends, which carry ringbaf_N_ie, stay as they are.
            sw.WriteLine("              foreach edge ee where on_constraint ringbaf_" & counter.ToString & "_ie_nonpos do")
            sw.WriteLine("                  {if ee.vertex[1].on_constraint ringbaf_" & counter.ToString & "_ie == 0 then")
            sw.WriteLine("                      {unset ee.vertex[1] constraint ringbaf_" & counter.ToString & "_xm;")
            sw.WriteLine("                       unset ee.vertex[1] constraint ringbaf_" & counter.ToString & "_ie_nonpos;")
            sw.WriteLine("                       set ee.vertex[1].vconadj 0;")
            sw.WriteLine("                      };")
            sw.WriteLine("                   if ee.vertex[2].on_constraint ringbaf_" & counter.ToString & "_ie == 0 then")
            sw.WriteLine("                      {unset ee.vertex[2] constraint ringbaf_" & counter.ToString & "_xm;")
            sw.WriteLine("                       unset ee.vertex[2] constraint ringbaf_" & counter.ToString & "_ie_nonpos;")
            sw.WriteLine("                       set ee.vertex[2].vconadj 0;")
            sw.WriteLine("                       };	 ")
            sw.WriteLine("                   unset ee constraint ringbaf_" & counter.ToString & "_xm;")
            sw.WriteLine("                   unset ee constraint ringbaf_" & counter.ToString & "_ie_nonpos;")
            sw.WriteLine("                   set ee.econadj 0;  ")
            ' cons_adj_cap and cons_adj_cyl are called once for every released edge, inside the
            ' loop.
            sw.WriteLine("                   cons_adj_cap;      ")
            sw.WriteLine("                   cons_adj_cyl;      ")
            sw.WriteLine("                  };                  ")
            ' The list commands print the two ends and both lines for inspection and change
            ' nothing.
            sw.WriteLine("list vertex[vid_topo_" & counter.ToString & "[1]];")
            sw.WriteLine("list vertex[vid_topo_" & counter.ToString & "[inx_g]];")
            sw.WriteLine("list vertex where on_constraint ringbaf_" & counter.ToString & "_cl_l;")
            sw.WriteLine("list edge where on_constraint ringbaf_" & counter.ToString & "_cl_l;")
            sw.WriteLine("list vertex where on_constraint ringbaf_" & counter.ToString & "_cl_u;")
            sw.WriteLine("list edge where on_constraint ringbaf_" & counter.ToString & "_cl_u;")

            ' topo_cl_N ends by calling cl_re_ringbaf_N, a name built from the counter that this
            ' method does not write, and then dumps the surface under a fourth file name.
            sw.WriteLine("cl_re_ringbaf_" & counter.ToString & ";                               ")
            sw.WriteLine("dump ""fueeeel_tank.dmp""; ")
            ' This brace closes topo_cl_N; the Using block then closes the file.
            sw.WriteLine("				}")


        End Using

    End Sub

End Class
