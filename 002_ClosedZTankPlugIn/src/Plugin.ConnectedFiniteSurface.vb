' Writes a block of script text that builds a closed free-surface mesh from vertices, edges,
' facets and one body, arranged around vane_ct vanes spaced by beta. Each vane sector gets 5
' vertices, 10 edges and 5 facets. Each sector's edges and facets also reach into the next sector,
' and the last sector wraps round to sector 1. The emitted text runs in a fixed order: a script
' procedure fills an id array and is then called, and only after that does VB emit per-vane
' constraint lines with literal array indices. Vertices come first, then edges, then facets,
' because each stage looks up the ids stored by the one before.
Imports System.IO
Imports SEFITPlugInAPI

Partial Public Class Plugin
    Inherits Form
    Implements IPlugin

    ''' <summary>
    ''' vane_ct must match the script variable of the same name. The emitted procedures size and
    ''' loop on the script's vane_ct, while the VB loops below write literal indices taken from this
    ''' argument. The text also uses script names such as beta, disp, vane_w, vane_t and
    ''' freesurf_z_ini, so they have to be defined earlier in the same stream.
    ''' </summary>
    Private Sub free_surface_vane_connected_finite_thickness(ByVal sw As StreamWriter, ByVal vane_ct As Integer)

        ' Slots 5*(idx-1)+1 to +5 hold the 5 vertex ids of sector idx. For example, with vane_ct =
        ' 4, sector 3 uses slots 11 to 15.
        sw.WriteLine("define freesurf_v_id integer[5*vane_ct]")
        sw.WriteLine("freesurf_v_setup := {")
        ' The generated loop covers only sectors 1 to vane_ct-1. The last sector is emitted
        ' separately after it so that its wrap-around links can point at sector 1. With vane_ct =
        ' 1 this loop body never runs, and only the block after it builds the mesh.
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        ' Only the sign of lower_cap_half_z matters here. If it is positive, vertices 1 and 2
        ' start at freesurf_z_ini. If it is zero, they start at -len_cyl/2. A negative value emits
        ' neither line; sponge2_sanity_check refuses it before Create writes this file.
        If lower_cap_half_z > 0 Then
            sw.WriteLine("  {freesurf_v_id[5 * (idx - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
            sw.WriteLine("   freesurf_v_id[5 * (idx - 1) + 2] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
        ElseIf lower_cap_half_z = 0 Then
            sw.WriteLine("  {freesurf_v_id[5 * (idx - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   -len_cyl/2);")
            sw.WriteLine("   freesurf_v_id[5 * (idx - 1) + 2] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   -len_cyl/2);")
        End If
        ' Only the two contact-line vertices (slots 1 and 2) are tied to lowcap_cl and
        ' initialize_xy. The other three are handled separately below.
        sw.WriteLine("   for (idx1 := 1; idx1 < 3; idx1 += 1)")
        sw.WriteLine("      {set vertex[freesurf_v_id[5 * (idx - 1) + idx1]] constraint lowcap_cl;")
        sw.WriteLine("       set vertex[freesurf_v_id[5 * (idx - 1) + idx1]] constraint initialize_xy;")
        sw.WriteLine("      };")
        ' Slots 3 and 4 sit at radius disp + vane_w, offset by ±vane_t/2 across the vane direction
        ' (idx-1)*beta. Their height is always freesurf_z_ini, whatever the lower_cap_half_z
        ' branch chose for slots 1 and 2.
        sw.WriteLine("   freesurf_v_id[5 * (idx - 1) + 3] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
        sw.WriteLine("   freesurf_v_id[5 * (idx - 1) + 4] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
        ' Slot 5 takes its x and y from names formatted from this sector and the next one, for
        ' example x_int_2_3 for idx = 2. The last sector uses x_int_<vane_ct>_1 instead.
        sw.WriteLine("   x_temp := sprintf ""x_int_%g_%g"",idx, idx + 1;")
        sw.WriteLine("   y_temp := sprintf ""y_int_%g_%g"",idx, idx + 1;")
        sw.WriteLine("   freesurf_v_id[5 * (idx - 1) + 5] := new_vertex(x_temp, y_temp,    freesurf_z_ini);")
        sw.WriteLine("   for (idx1 := 3; idx1 < 6; idx1 += 1)")
        sw.WriteLine("      {set vertex[freesurf_v_id[5 * (idx - 1) + idx1]] constraint initialize_z};")
        sw.WriteLine("  };")
        ' The same two-vertex choice as in the loop, made for the last sector. Here any nonzero
        ' value falls into the freesurf_z_ini branch.
        If lower_cap_half_z = 0 Then
            sw.WriteLine("freesurf_v_id[5 * (vane_ct - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((vane_ct - 1)*beta) + vane_t/2*sin((vane_ct - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((vane_ct - 1)*beta) - vane_t/2*cos((vane_ct - 1)*beta),   -len_cyl/2);")
            sw.WriteLine("freesurf_v_id[5 * (vane_ct - 1) + 2] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((vane_ct - 1)*beta) - vane_t/2*sin((vane_ct - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((vane_ct - 1)*beta) + vane_t/2*cos((vane_ct - 1)*beta),   -len_cyl/2);")
        Else
            sw.WriteLine("freesurf_v_id[5 * (vane_ct - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((vane_ct - 1)*beta) + vane_t/2*sin((vane_ct - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((vane_ct - 1)*beta) - vane_t/2*cos((vane_ct - 1)*beta),   freesurf_z_ini);")
            sw.WriteLine("freesurf_v_id[5 * (vane_ct - 1) + 2] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((vane_ct - 1)*beta) - vane_t/2*sin((vane_ct - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((vane_ct - 1)*beta) + vane_t/2*cos((vane_ct - 1)*beta),   freesurf_z_ini);")
        End If
        sw.WriteLine("for (idx1 := 1; idx1 < 3; idx1 += 1)")
        sw.WriteLine("  {set vertex[freesurf_v_id[5 * (vane_ct - 1) + idx1]] constraint lowcap_cl;")
        sw.WriteLine("   set vertex[freesurf_v_id[5 * (vane_ct - 1) + idx1]] constraint initialize_xy};")
        sw.WriteLine("freesurf_v_id[5 * (vane_ct - 1) + 3] := new_vertex((disp + vane_w)*cos((vane_ct - 1)*beta) + vane_t/2*sin((vane_ct - 1)*beta),   (disp + vane_w)*sin((vane_ct - 1)*beta) - vane_t/2*cos((vane_ct - 1)*beta),   freesurf_z_ini);")
        sw.WriteLine("freesurf_v_id[5 * (vane_ct - 1) + 4] := new_vertex((disp + vane_w)*cos((vane_ct - 1)*beta) - vane_t/2*sin((vane_ct - 1)*beta),   (disp + vane_w)*sin((vane_ct - 1)*beta) + vane_t/2*cos((vane_ct - 1)*beta),   freesurf_z_ini);")
        sw.WriteLine("   x_temp := sprintf ""x_int_%g_1"",vane_ct;")
        sw.WriteLine("   y_temp := sprintf ""y_int_%g_1"",vane_ct;")
        sw.WriteLine("freesurf_v_id[5 * (vane_ct - 1) + 5] := new_vertex(x_temp, y_temp,    freesurf_z_ini);")
        sw.WriteLine("   for (idx1 := 3; idx1 < 6; idx1 += 1)")
        sw.WriteLine("      {set vertex[freesurf_v_id[5 * (vane_ct - 1) + idx1]] constraint initialize_z};")
        ' Inside the procedure, only the last sector's slot 5 gets wall_1_l. The VB loop below
        ' gives every slot 5 its wall pair.
        sw.WriteLine("set vertex[freesurf_v_id[5 * (vane_ct - 1) + 5]] constraint wall_1_l;")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        ' The procedure call must come before the per-vane lines that follow, since those lines
        ' read freesurf_v_id entries that the procedure fills.
        sw.WriteLine("freesurf_v_setup")
        sw.WriteLine("")
        ' Per-vane wall constraints are written with concrete indices. For vane_ct = 4 and idx =
        ' 2, slots 6 and 7 get wall_2_l and wall_2_u only when the checkbox is set, slots 8 and 9
        ' always get them plus vane_2_end_face, and slot 10 gets wall_2_u and wall_3_l.
        For idx = 1 To vane_ct
            If cbAddVaneOneSidedConstraint.Checked Then
                sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + 1).ToString + "]] constraint  wall_" + idx.ToString + "_l")
                sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + 2).ToString + "]] constraint  wall_" + idx.ToString + "_u")
            End If
            sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + 3).ToString + "]] constraint  wall_" + idx.ToString + "_l")
            sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + 4).ToString + "]] constraint  wall_" + idx.ToString + "_u")
            For idx1 = 3 To 4
                sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + idx1).ToString + "]] constraint vane_" + idx.ToString + "_end_face;")
            Next idx1
            sw.WriteLine("")
            ' Slot 5 sits between vane idx and the next vane, so on the last vane "next" becomes
            ' vane 1.
            If idx = vane_ct Then
                sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + 5).ToString + "]] constraint wall_" + idx.ToString + "_u;")
                sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + 5).ToString + "]] constraint wall_1_l;")
            Else
                sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + 5).ToString + "]] constraint wall_" + idx.ToString + "_u;")
                sw.WriteLine("set vertex[freesurf_v_id[" + (5 * (idx - 1) + 5).ToString + "]] constraint wall_" + (idx + 1).ToString + "_l;")
            End If

        Next idx
        ' Ten edges per sector. Unlike the vertex array, the size here is written as a literal
        ' from the VB argument.
        sw.WriteLine("define freesurf_e_id integer[10*" + vane_ct.ToString + "]")
        sw.WriteLine("freesurf_e_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        ' Within sector idx: e1 joins v1–v2, e2 joins v1–v3, e3 joins v1–v4, e4 joins v2–v4, e6
        ' joins v4–v3 and e7 joins v5–v4. Edges e5 (v2 to the next sector's v3), e8 (v2 to the
        ' next v1), e9 (v4 to the next v3) and e10 (the next v3 to v5) reach into sector idx+1
        ' through slots 5*idx+1 and 5*idx+3.
        sw.WriteLine("  {freesurf_e_id[10 * (idx - 1) + 1] := new_edge(freesurf_v_id[5 * (idx - 1) + 1], freesurf_v_id[5 * (idx - 1) + 2]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 2] := new_edge(freesurf_v_id[5 * (idx - 1) + 1], freesurf_v_id[5 * (idx - 1) + 3]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 3] := new_edge(freesurf_v_id[5 * (idx - 1) + 1], freesurf_v_id[5 * (idx - 1) + 4]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 4] := new_edge(freesurf_v_id[5 * (idx - 1) + 2], freesurf_v_id[5 * (idx - 1) + 4]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 5] := new_edge(freesurf_v_id[5 * (idx - 1) + 2], freesurf_v_id[5 * idx + 3]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 6] := new_edge(freesurf_v_id[5 * (idx - 1) + 4], freesurf_v_id[5 * (idx - 1) + 3]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 7] := new_edge(freesurf_v_id[5 * (idx - 1) + 5], freesurf_v_id[5 * (idx - 1) + 4]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 8] := new_edge(freesurf_v_id[5 * (idx - 1) + 2], freesurf_v_id[5 * idx + 1]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 9] := new_edge(freesurf_v_id[5 * (idx - 1) + 4], freesurf_v_id[5 * idx + 3]);")
        sw.WriteLine("   freesurf_e_id[10 * (idx - 1) + 10] := new_edge(freesurf_v_id[5 * idx + 3], freesurf_v_id[5 * (idx - 1) + 5]);")
        ' Edges e2 to e5 get both lowcap_in and cylinder_in. The condition idx1 < 6 stops after 5.
        sw.WriteLine("   for (idx1 := 2; idx1 < 6; idx1 += 1)")
        sw.WriteLine("      {set edge[freesurf_e_id[10 * (idx - 1) + idx1]] constraint lowcap_in;")
        sw.WriteLine("      };")
        sw.WriteLine("   for (idx1 := 2; idx1 < 6; idx1 += 1)")
        sw.WriteLine("      {set edge[freesurf_e_id[10 * (idx - 1) + idx1]] constraint cylinder_in;")
        sw.WriteLine("      };")
        sw.WriteLine("   set edge[freesurf_e_id[10 * (idx - 1) + 9]] constraint cylinder_in;")
        sw.WriteLine("   set edge[freesurf_e_id[10 * (idx - 1) + 9]] constraint lowcap_in;")
        sw.WriteLine("   set edge[freesurf_e_id[10 * (idx - 1) + 7]] constraint z_zone;")
        sw.WriteLine("   set edge[freesurf_e_id[10 * (idx - 1) + 10]] constraint z_zone;")
        ' Stepping by 7 from 1 with the bound < 9 visits only idx1 = 1 and 8. So e1 (v1–v2) and e8
        ' (v2 to the next v1), the two edges that join contact-line vertices, get lowcap_cl and
        ' the __e_on_cl flag.
        sw.WriteLine("   for (idx1 := 1; idx1 < 9; idx1 += 7)")
        sw.WriteLine("      {set edge[freesurf_e_id[10 * (idx - 1) + idx1]] constraint lowcap_cl;")
        sw.WriteLine("       edge[freesurf_e_id[10 * (idx - 1) + idx1]].__e_on_cl := 1 ;")
        sw.WriteLine("      };")
        sw.WriteLine("  };")
        ' The last sector repeats the loop body, but its next-sector links use sector 1's slots:
        ' freesurf_v_id[1] and [3]. The loop formula 5*idx+3 with idx = vane_ct would give
        ' 5*vane_ct+3, past the end of the array.
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 1] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 1], freesurf_v_id[5 * (vane_ct - 1) + 2]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 2] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 1], freesurf_v_id[5 * (vane_ct - 1) + 3]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 3] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 1], freesurf_v_id[5 * (vane_ct - 1) + 4]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 4] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 2], freesurf_v_id[5 * (vane_ct - 1) + 4]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 5] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 2], freesurf_v_id[3]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 6] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 4], freesurf_v_id[5 * (vane_ct - 1) + 3]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 7] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 5], freesurf_v_id[5 * (vane_ct - 1) + 4]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 8] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 2], freesurf_v_id[1]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 9] := new_edge(freesurf_v_id[5 * (vane_ct - 1) + 4], freesurf_v_id[3]);")
        sw.WriteLine("freesurf_e_id[10 * (vane_ct - 1) + 10] := new_edge(freesurf_v_id[3], freesurf_v_id[5 * (vane_ct - 1) + 5]);")
        sw.WriteLine("   for (idx1 := 2; idx1 < 6; idx1 += 1)")
        sw.WriteLine("      {set edge[freesurf_e_id[10 * (vane_ct - 1) + idx1]] constraint lowcap_in;")
        sw.WriteLine("      };")
        sw.WriteLine("   for (idx1 := 2; idx1 < 6; idx1 += 1)")
        sw.WriteLine("      {set edge[freesurf_e_id[10 * (vane_ct - 1) + idx1]] constraint cylinder_in;")
        sw.WriteLine("      };")
        sw.WriteLine("   set edge[freesurf_e_id[10 * (vane_ct - 1) + 9]] constraint cylinder_in;")
        sw.WriteLine("   set edge[freesurf_e_id[10 * (vane_ct - 1) + 9]] constraint lowcap_in;")
        sw.WriteLine("   set edge[freesurf_e_id[10 * (vane_ct - 1) + 7]] constraint z_zone;")
        sw.WriteLine("   set edge[freesurf_e_id[10 * (vane_ct - 1) + 10]] constraint z_zone;")
        sw.WriteLine("   for (idx1 := 1; idx1 < 9; idx1 += 7)")
        sw.WriteLine("      {set edge[freesurf_e_id[10 * (vane_ct - 1) + idx1]] constraint lowcap_cl;")
        sw.WriteLine("       edge[freesurf_e_id[10 * (vane_ct - 1) + idx1]].__e_on_cl := 1;")
        sw.WriteLine("      };")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("freesurf_e_setup")
        sw.WriteLine("//")



        ' These lines need freesurf_e_setup to have run, so they are emitted after its call. Each
        ' edge's constraints are written as separate lines, one constraint at a time.
        For idx = 1 To vane_ct
            ' e6 spans the vane tip between slots 3 and 4, so it goes on that vane's end face and
            ' is marked no_refine.
            sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 6).ToString + "]] constraint  vane_" + idx.ToString + "_end_face_cl")
            sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 6).ToString + "]] constraint  wall_" + idx.ToString + "_end_face_brac")
            sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 6).ToString + "]] constraint  z_zone")
            sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 6).ToString + "]] no_refine")

            ' e7 joins slot 5 to slot 4 along the upper wall of vane idx and is flagged as a
            ' contact-line edge.
            sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 7).ToString + "]] constraint  wall_" + idx.ToString + "_u_cl")
            sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 7).ToString + "]] constraint  wall_" + idx.ToString + "_u_side_brac")
            sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 7).ToString + "]] constraint  z_zone")
            sw.WriteLine("edge[freesurf_e_id[" + (10 * (idx - 1) + 7).ToString + "]].__e_on_cl := 1")

            ' e10 lies on the lower wall of the next vane and e9 is tied to both walls. For the
            ' last vane the next vane is 1, so for vane_ct = 4 and idx = 4 the edges are 40 and 39
            ' and the walls are wall_4_u and wall_1_l.
            If idx = vane_ct Then
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 10).ToString + "]] constraint  wall_1_l_cl")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 10).ToString + "]] constraint  wall_1_l_side_brac")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 10).ToString + "]] constraint  z_zone")
                sw.WriteLine("edge[freesurf_e_id[" + (10 * (idx - 1) + 10).ToString + "]].__e_on_cl := 1")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (vane_ct - 1) + 9).ToString + "]] constraint wall_" + vane_ct.ToString + "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (vane_ct - 1) + 9).ToString + "]] constraint wall_1_l_np;")

            Else
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 10).ToString + "]] constraint  wall_" + (idx + 1).ToString + "_l_cl")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 10).ToString + "]] constraint  wall_" + (idx + 1).ToString + "_l_side_brac")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 10).ToString + "]] constraint  z_zone")
                sw.WriteLine("edge[freesurf_e_id[" + (10 * (idx - 1) + 10).ToString + "]].__e_on_cl := 1")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 9).ToString + "]] constraint wall_" + idx.ToString + "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 9).ToString + "]] constraint wall_" + (idx + 1).ToString + "_l_np;")

            End If
            ' The optional one-sided vane constraints go on e2, e3 and e4, the edges that meet at
            ' the vane tip vertices. e2 also gets the lower wall and e4 the upper wall.
            If cbAddVaneOneSidedConstraint.Checked Then
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 2).ToString + "]] constraint vane_" + idx.ToString + "_end_face_out")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 2).ToString + "]] constraint wall_" + idx.ToString + "_l")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 3).ToString + "]] constraint vane_" + idx.ToString + "_end_face_out")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 4).ToString + "]] constraint vane_" + idx.ToString + "_end_face_out")
                sw.WriteLine("set edge[freesurf_e_id[" + (10 * (idx - 1) + 4).ToString + "]] constraint wall_" + idx.ToString + "_u")

            End If

        Next idx

        sw.WriteLine("//")

        ' A single body encloses the whole free surface. Every facet is attached to it as its
        ' front body in the facet setup below.
        sw.WriteLine("define freesurf_b_id integer[1]")
        sw.WriteLine("freesurf_b_id[1] := new_body")
        ' Five facets per sector, each built from three signed edge ids. A minus sign reverses
        ' that edge so the three edges form a closed loop.
        sw.WriteLine("define freesurf_f_id integer[5*" + vane_ct.ToString + "]")
        sw.WriteLine("")
        sw.WriteLine("freesurf_f_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        ' Traced for one sector: f1 = e3, e6, -e2 runs v1→v4→v3→v1, and f2 = e1, e4, -e3 runs
        ' v1→v2→v4→v1.
        sw.WriteLine("   {freesurf_f_id[5 * (idx - 1) + 1] := new_facet(freesurf_e_id[10 * (idx - 1) + 3],  freesurf_e_id[10 * (idx - 1) + 6],  -freesurf_e_id[10 * (idx - 1) + 2]);")
        sw.WriteLine("    freesurf_f_id[5 * (idx - 1) + 2] := new_facet(freesurf_e_id[10 * (idx - 1) + 1],  freesurf_e_id[10 * (idx - 1) + 4],  -freesurf_e_id[10 * (idx - 1) + 3]);")
        ' f3 = e8, next e2, -e5 runs v2 → next v1 → next v3 → v2. f4 = e5, -e9, -e4 runs v2 → next
        ' v3 → v4 → v2. f5 = e9, e10, e7 runs v4 → next v3 → v5 → v4.
        sw.WriteLine("    freesurf_f_id[5 * (idx - 1) + 3] := new_facet(freesurf_e_id[10 * (idx - 1) + 8],  freesurf_e_id[10 * idx + 2],  -freesurf_e_id[10 * (idx - 1) + 5]);")
        sw.WriteLine("    freesurf_f_id[5 * (idx - 1) + 4] := new_facet(freesurf_e_id[10 * (idx - 1) + 5],  -freesurf_e_id[10 * (idx - 1) + 9],  -freesurf_e_id[10 * (idx - 1) + 4]);")
        sw.WriteLine("    freesurf_f_id[5 * (idx - 1) + 5] := new_facet(freesurf_e_id[10 * (idx - 1) + 9],  freesurf_e_id[10 * (idx - 1) + 10],  freesurf_e_id[10 * (idx - 1) + 7]);")
        sw.WriteLine("  };")
        ' For the last sector, f3's middle edge is freesurf_e_id[2], sector 1's e2, which closes
        ' the ring.
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 1] := new_facet(freesurf_e_id[10 * (vane_ct - 1) + 3],  freesurf_e_id[10 * (vane_ct - 1) + 6],  -freesurf_e_id[10 * (vane_ct - 1) + 2]);")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 2] := new_facet(freesurf_e_id[10 * (vane_ct - 1) + 1],  freesurf_e_id[10 * (vane_ct - 1) + 4],  -freesurf_e_id[10 * (vane_ct - 1) + 3]);")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 3] := new_facet(freesurf_e_id[10 * (vane_ct - 1) + 8],  freesurf_e_id[2],  -freesurf_e_id[10 * (vane_ct - 1) + 5]);")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 4] := new_facet(freesurf_e_id[10 * (vane_ct - 1) + 5],  -freesurf_e_id[10 * (vane_ct - 1) + 9],  -freesurf_e_id[10 * (vane_ct - 1) + 4]);")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 5] := new_facet(freesurf_e_id[10 * (vane_ct - 1) + 9],  freesurf_e_id[10 * (vane_ct - 1) + 10],  freesurf_e_id[10 * (vane_ct - 1) + 7]);")
        ' The bound < 5*vane_ct + 1 makes this loop visit every facet from 1 to 5*vane_ct. Each
        ' facet gets tension 1, both inner constraints and the body link.
        sw.WriteLine("for (idx := 1; idx < 5*vane_ct + 1; idx += 1)")
        sw.WriteLine("  {set facet[freesurf_f_id[idx]] frontbody freesurf_b_id[1];")
        sw.WriteLine("   set facet[freesurf_f_id[idx]] tension 1;")
        sw.WriteLine("   set facet[freesurf_f_id[idx]] constraint lowcap_in;")
        sw.WriteLine("   set facet[freesurf_f_id[idx]] constraint cylinder_in;")
        sw.WriteLine("   set facet[freesurf_f_id[idx]] frontcolor lightblue;")
        sw.WriteLine("  };")
        sw.WriteLine("          };")
        sw.WriteLine("//")
        sw.WriteLine("freesurf_f_setup")
        sw.WriteLine("//")

        ' Only facet 5 of each sector, the triangle whose outer edges are e9 and e10 and which
        ' touches the wall pair between vanes idx and idx+1, gets the _nn and _np wall
        ' constraints. The wall index wraps to 1 on the last vane.
        For idx = 1 To vane_ct
            sw.WriteLine("set facet[freesurf_f_id[" + (5 * (idx - 1) + 5).ToString + "]] constraint wall_" + idx.ToString + "_u_nn;")
            If idx = vane_ct Then
                sw.WriteLine("set facet[freesurf_f_id[" + (5 * (idx - 1) + 5).ToString + "]] constraint wall_1_l_np;")
            Else
                sw.WriteLine("set facet[freesurf_f_id[" + (5 * (idx - 1) + 5).ToString + "]] constraint wall_" + (idx + 1).ToString + "_l_np;")
            End If
            ' When the checkbox is set, facets 1 and 2, the two triangles that contain the
            ' vane-tip vertices, also get the vane's end-face-out constraint.
            If cbAddVaneOneSidedConstraint.Checked Then
                sw.WriteLine("set facet[freesurf_f_id[" + (5 * (idx - 1) + 1).ToString + "]] constraint vane_" + idx.ToString + "_end_face_out")
                sw.WriteLine("set facet[freesurf_f_id[" + (5 * (idx - 1) + 2).ToString + "]] constraint vane_" + idx.ToString + "_end_face_out")
            End If

        Next idx


        ' The body's volume is held at the fill fraction of vol_total. For example, with
        ' fill_fraction 0.3 and vol_total 10, the target is 3.
        sw.WriteLine("body[freesurf_b_id[1]].target := fill_fraction*vol_total")
        sw.WriteLine("set body[freesurf_b_id[1]] density 0")

    End Sub
End Class
