' Writes script text for a tank whose vanes are zero-thickness plates. The text covers fixed vane
' outlines, a triangulated free surface with one sector between each pair of neighbouring vanes,
' and a block that swaps temporary constraints for working ones. Each Sub only appends lines to
' the open StreamWriter, so script order is call order. script_vane_separated_zero_thickness uses
' freesurf_v_id and the initialize_* constraints, so it must be written after
' free_surface_vane_separated_zero_thickness. The emitted text needs script variables such as
' disp, beta and vane_w, and wall_N_* constraints, to be defined already. The only form state read
' is the vane-top radio buttons and lower_cap_half_z.
Imports SEFITPlugInAPI   ' Enables reference to SEFIT classes and interfaces
Imports System.IO

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Emits the same post-setup block as script_vane_separated_zero_thickness, except that it
    ''' addresses freesurf_v_id at 6*vane_ct + 1, so the script must already hold a freesurf_v_id
    ''' array of at least that size.
    ''' </summary>
    Private Sub script_vane_separated_finite_thickness(ByVal sw As StreamWriter, ByVal vane_ct As Integer)

        sw.WriteLine("")
        ' Turns every temporary initialize_z into z_zone and drops initialize_xy before the single
        ' named vertex is taken off z_zone.
        sw.WriteLine("foreach vertex vv where on_constraint initialize_z do {unset vv constraint initialize_z; set vv constraint z_zone}")
        sw.WriteLine("foreach vertex vv where on_constraint initialize_xy do {unset vv constraint initialize_xy}")
        sw.WriteLine("unset vertex[freesurf_v_id[6*vane_ct + 1]] constraint  z_zone;")
        ' The r command is issued only after the constraint swap, so it acts on the mesh with its
        ' working constraints in place; local_op is then reset to an empty command.
        sw.WriteLine("r")
        sw.WriteLine("local_op := {}")

    End Sub

    ''' <summary>
    ''' Writes the vane outlines. Each vane is a fixed quadrilateral of four vertices and four bare
    ''' edges in the vertical half-plane at angle (idx - 1)*beta, spanning radius disp to disp +
    ''' vane_w. vane_v_id and vane_e_id both use slots 4*(idx - 1) + 1 to 4; vane 2, for example,
    ''' uses slots 5 to 8. Each setup is defined as a script command and invoked by name right
    ''' after.
    ''' </summary>
    Private Sub vane_separated_zero_thickness(ByVal sw As StreamWriter, ByVal vane_ct As Integer)

        sw.WriteLine("define vane_v_id integer[4*vane_ct]")

        sw.WriteLine("//vertex")
        sw.WriteLine("vane_v_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        ' Slot 1 is the inner bottom corner at vane_ie_z_base and slot 2 the outer bottom corner
        ' at vane_oe_z_base; both are fixed and placed on lowcap_f, while top corners 3 and 4 are
        ' only fixed.
        sw.WriteLine("  {vane_v_id[4 * (idx - 1) + 1] := new_vertex(disp*cos((idx - 1)*beta),   disp*sin((idx - 1)*beta),   vane_ie_z_base);")
        sw.WriteLine("   vane_v_id[4 * (idx - 1) + 2] := new_vertex((disp + vane_w)*cos((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta),   vane_oe_z_base);")
        sw.WriteLine("   for (idx1 := 1; idx1 < 3; idx1 += 1)")
        sw.WriteLine("      {set vertex[vane_v_id[4 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set vertex[vane_v_id[4 * (idx - 1) + idx1]] constraint lowcap_f;")
        sw.WriteLine("      };")
        sw.WriteLine("   vane_v_id[4 * (idx - 1) + 3] := new_vertex(disp*cos((idx - 1)*beta),   disp*sin((idx - 1)*beta),   vane_ie_z_base + vane_l);")
        ' The top shape is chosen when the text is generated, not in the script. Flat puts corner
        ' 4 level with corner 3 at vane_ie_z_base + vane_l; curved lowers it by vane_w. For
        ' example, base 0, length 10 and width 2 give z 10 versus 8.
        If rbVaneTopFlat.Checked Then
            sw.WriteLine("   vane_v_id[4 * (idx - 1) + 4] := new_vertex((disp + vane_w)*cos((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta),   vane_ie_z_base + vane_l);")
        ElseIf rbVaneTopCurved.Checked Then
            sw.WriteLine("   vane_v_id[4 * (idx - 1) + 4] := new_vertex((disp + vane_w)*cos((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta),   vane_ie_z_base + vane_l - vane_w);")
        End If
        sw.WriteLine("   for (idx1 := 3; idx1 < 5; idx1 += 1)")
        sw.WriteLine("      {set vertex[vane_v_id[4 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("      };")
        sw.WriteLine("  };")
        sw.WriteLine("          }")
        sw.WriteLine("")
        sw.WriteLine("vane_v_setup")
        sw.WriteLine("")

        ' Edge slots follow the vertex slots: 1 joins the bottom corners, 2 the top corners, 3 the
        ' inner side (1 to 3) and 4 the outer side (2 to 4).
        sw.WriteLine("define vane_e_id integer[4*vane_ct]")
        sw.WriteLine("")
        sw.WriteLine("vane_e_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        sw.WriteLine("  {vane_e_id[4 * (idx - 1) + 1] := new_edge(vane_v_id[4 * (idx - 1) + 1], vane_v_id[4 * (idx - 1) + 2]);")
        sw.WriteLine("   vane_e_id[4 * (idx - 1) + 2] := new_edge(vane_v_id[4 * (idx - 1) + 3], vane_v_id[4 * (idx - 1) + 4]);")
        sw.WriteLine("   vane_e_id[4 * (idx - 1) + 3] := new_edge(vane_v_id[4 * (idx - 1) + 1], vane_v_id[4 * (idx - 1) + 3]);")
        sw.WriteLine("   vane_e_id[4 * (idx - 1) + 4] := new_edge(vane_v_id[4 * (idx - 1) + 2], vane_v_id[4 * (idx - 1) + 4]);")
        sw.WriteLine("   for (idx1 := 1; idx1 < 5; idx1 += 1)")
        sw.WriteLine("      {set edge[vane_e_id[4 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set edge[vane_e_id[4 * (idx - 1) + idx1]] bare;")
        sw.WriteLine("       set edge[vane_e_id[4 * (idx - 1) + idx1]] color red;")
        ' Only the bottom edge is tied to lowcap_f; the other three are marked no_refine, keeping
        ' one segment per side of the outline.
        sw.WriteLine("       if idx1 == 1 then")
        sw.WriteLine("          {set edge[vane_e_id[4 * (idx - 1) + idx1]] constraint lowcap_f}")
        sw.WriteLine("       else")
        sw.WriteLine("          {set edge[vane_e_id[4 * (idx - 1) + idx1]] no_refine};")
        sw.WriteLine("      };")
        ' With a curved top, edge slot 2 follows vane_upper_prof and is allowed to refine; these
        ' lines sit inside the per-vane loop so idx is still in scope.
        If rbVaneTopCurved.Checked Then
            sw.WriteLine("  set edge[vane_e_id[4 * (idx - 1) + 2]] constraint vane_upper_prof;")
            sw.WriteLine("  unset edge[vane_e_id[4 * (idx - 1) + 2]] no_refine;")
        End If
        sw.WriteLine("  };")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("vane_e_setup")

    End Sub

    '** Initializes free surface using an "omni line" for vane-separated contiguous vanes
    '** Surface vertices are at vane outer edge and container wall.  Initially the surface is the
    '** lower cap, then it lifts off from the cap. Free surface area is limited to a bounding quadrilateral.
    '** "Snake" approach below is looping sequentially over edges, not segments of the free surface line
    Private Sub free_surface_vane_separated_zero_thickness(ByVal sw As StreamWriter, ByVal vane_ct As Integer)

        Dim j As Integer
        Dim k As Integer

        ' Per vane, slot 1 is the lower-cap point offset sideways from the vane plane, slot 2 lies
        ' at the outer edge radius disp + vane_w and slot 3 at the inner radius disp. Slot
        ' 3*vane_ct + 1 is the centre vertex. Vane 2, for example, uses slots 4 to 6.
        sw.WriteLine("define freesurf_v_id integer[3*vane_ct + 1]")

        sw.WriteLine("freesurf_v_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        ' The starting height of vertex 1 is chosen at generation time: freesurf_z_ini when
        ' lower_cap_half_z is positive, -len_cyl/2 when it is exactly zero.
        If lower_cap_half_z > 0.0 Then
            ' The vane_t/2 term shifts the point along (sin, -cos) of the vane angle,
            ' perpendicular to the vane plane; at angle 0 the vertex lands at x = disp +
            ' freesurf_transv_sc*vane_w, y = -vane_t/2.
            sw.WriteLine("  {freesurf_v_id[3 * (idx - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
        ElseIf lower_cap_half_z = 0.0 Then
            sw.WriteLine("  {freesurf_v_id[3 * (idx - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   -len_cyl/2);")
        End If
        ' Vertex 1 keeps lowcap_cl; initialize_xy is temporary and is removed by the block from
        ' script_vane_separated_zero_thickness, as initialize_z is for vertices 2, 3 and the
        ' centre.
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 1]] constraint lowcap_cl;")
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 1]] constraint initialize_xy;")
        sw.WriteLine("   freesurf_v_id[3 * (idx - 1) + 2] := new_vertex((disp + vane_w)*cos((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta),   freesurf_z_ini);")
        sw.WriteLine("   freesurf_v_id[3 * (idx - 1) + 3] := new_vertex(disp*cos((idx - 1)*beta),   disp*sin((idx - 1)*beta),    freesurf_z_ini);")
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 2]] constraint initialize_z;")
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 3]] constraint initialize_z;")
        sw.WriteLine("  };")
        ' The centre vertex sits on the axis through x_center and y_center and is a corner of the
        ' fifth facet of every sector.
        sw.WriteLine("freesurf_v_id[3*vane_ct + 1] := new_vertex(0, 0,    freesurf_z_ini);")
        sw.WriteLine("set vertex[freesurf_v_id[3*vane_ct + 1]] constraint  x_center;")
        sw.WriteLine("set vertex[freesurf_v_id[3*vane_ct + 1]] constraint  y_center;")
        sw.WriteLine("set vertex[freesurf_v_id[3*vane_ct + 1]] constraint  initialize_z;")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("freesurf_v_setup")
        sw.WriteLine("")

        ' These constraint names carry the vane number, so the loop bakes literal indices; for j =
        ' 2 it puts slots 5 and 6 on wall_2_u, with slot 5 on vane_2_end_face and slot 6 on
        ' vane_2_inner_face.
        For j = 1 To vane_ct
            sw.WriteLine("set vertex[freesurf_v_id[" & CStr(3 * (j - 1) + 2) & "]] constraint wall_" & CStr(j) & "_u")
            sw.WriteLine("set vertex[freesurf_v_id[" & CStr(3 * (j - 1) + 2) & "]] constraint vane_" & CStr(j) & "_end_face;")
            sw.WriteLine("set vertex[freesurf_v_id[" & CStr(3 * (j - 1) + 3) & "]] constraint wall_" & CStr(j) & "_u")
            sw.WriteLine("set vertex[freesurf_v_id[" & CStr(3 * (j - 1) + 3) & "]] constraint vane_" & CStr(j) & "_inner_face;")
            sw.WriteLine("")
        Next


        ' There are nine edges per sector. Sector idx lies between vane idx (vertices a1, a2, a3)
        ' and the next vane (b1, b2, b3). The edges are: 1 a1-b1, 2 a1-b2, 3 a2-b2, 4 a1-a2, 5
        ' a2-b3, 6 a3-b3, 7 a3-a2, 8 a3-centre and 9 b2-b3.
        sw.WriteLine("define freesurf_e_id integer[9*" & CStr(vane_ct) & "]")

        sw.WriteLine("freesurf_e_setup := {")
        ' The loop stops before vane_ct because the last sector's next vane is vane 1; that sector
        ' is written separately below.
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        sw.WriteLine("  {freesurf_e_id[9 * (idx - 1) + 1] := new_edge(freesurf_v_id[3 * (idx - 1) + 1], freesurf_v_id[3 * idx + 1]);")
        sw.WriteLine("   freesurf_e_id[9 * (idx - 1) + 2] := new_edge(freesurf_v_id[3 * (idx - 1) + 1], freesurf_v_id[3 * idx + 2]);")
        sw.WriteLine("   freesurf_e_id[9 * (idx - 1) + 3] := new_edge(freesurf_v_id[3 * (idx - 1) + 2], freesurf_v_id[3 * idx + 2]);")
        sw.WriteLine("   freesurf_e_id[9 * (idx - 1) + 4] := new_edge(freesurf_v_id[3 * (idx - 1) + 1], freesurf_v_id[3 * (idx - 1) + 2]);")
        sw.WriteLine("   freesurf_e_id[9 * (idx - 1) + 5] := new_edge(freesurf_v_id[3 * (idx - 1) + 2], freesurf_v_id[3 * idx + 3]);")
        sw.WriteLine("   freesurf_e_id[9 * (idx - 1) + 6] := new_edge(freesurf_v_id[3 * (idx - 1) + 3], freesurf_v_id[3 * idx + 3]);")
        sw.WriteLine("   freesurf_e_id[9 * (idx - 1) + 7] := new_edge(freesurf_v_id[3 * (idx - 1) + 3], freesurf_v_id[3 * (idx - 1) + 2]);")
        sw.WriteLine("   freesurf_e_id[9 * (idx - 1) + 8] := new_edge(freesurf_v_id[3 * (idx - 1) + 3], freesurf_v_id[3*vane_ct + 1]);")
        sw.WriteLine("   freesurf_e_id[9 * (idx - 1) + 9] := new_edge(freesurf_v_id[3 * idx + 2], freesurf_v_id[3 * idx + 3]);")
        sw.WriteLine("   set edge[freesurf_e_id[9 * (idx - 1) + 1]] constraint lowcap_cl;")
        ' __e_on_cl is set to 1 on exactly the edges given a *_cl constraint: edge 1 here and
        ' edges 7 and 9 in the numbered loop further down.
        sw.WriteLine("   edge[freesurf_e_id[9 * (idx - 1) + 1]].__e_on_cl := 1;")
        sw.WriteLine("   for (idx1 := 2; idx1 < 7; idx1 += 1)")
        sw.WriteLine("      {set edge[freesurf_e_id[9 * (idx - 1) + idx1]] constraint lowcap_in;")
        sw.WriteLine("       set edge[freesurf_e_id[9 * (idx - 1) + idx1]] constraint cylinder_in;")
        sw.WriteLine("      };")
        ' Edge 9 of sector j and edge 7 of sector j + 1 join the same two vertices of vane j + 1,
        ' one on each side of the zero-thickness plate. Each bounds only its own sector's facets
        ' and later gets its own wall side, l or u.
        sw.WriteLine("   set edge[freesurf_e_id[9 * (idx - 1) + 7]] constraint z_zone;")
        sw.WriteLine("   set edge[freesurf_e_id[9 * (idx - 1) + 9]] constraint z_zone;")
        sw.WriteLine("  };")

        ' Wrap-around copy of the loop body for sector vane_ct, using freesurf_v_id[1], [2] and
        ' [3] as the next vane's vertices.
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 1] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 1], freesurf_v_id[1]);")
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 2] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 1], freesurf_v_id[2]);")
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 3] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 2], freesurf_v_id[2]);")
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 4] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 1], freesurf_v_id[3 * (vane_ct - 1) + 2]);")
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 5] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 2], freesurf_v_id[3]);")
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 6] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 3], freesurf_v_id[3]);")
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 7] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 3], freesurf_v_id[3 * (vane_ct - 1) + 2]);")
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 8] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 3], freesurf_v_id[3*vane_ct + 1]);")
        sw.WriteLine("freesurf_e_id[9 * (vane_ct - 1) + 9] := new_edge(freesurf_v_id[2], freesurf_v_id[3]);")

        sw.WriteLine("set edge[freesurf_e_id[9 * (vane_ct - 1) + 1]] constraint lowcap_cl;")
        sw.WriteLine("edge[freesurf_e_id[9 * (vane_ct - 1) + 1]].__e_on_cl := 1;")
        sw.WriteLine("for (idx1 := 2; idx1 < 7; idx1 += 1)")
        sw.WriteLine("   {set edge[freesurf_e_id[9 * (vane_ct - 1) + idx1]] constraint lowcap_in;")
        sw.WriteLine("    set edge[freesurf_e_id[9 * (vane_ct - 1) + idx1]] constraint cylinder_in;")
        sw.WriteLine("   };")
        sw.WriteLine("set edge[freesurf_e_id[9 * (vane_ct - 1) + 7]] constraint z_zone;")
        sw.WriteLine("set edge[freesurf_e_id[9 * (vane_ct - 1) + 9]] constraint z_zone;")



        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("freesurf_e_setup")
        sw.WriteLine("//")
        ' Runs after freesurf_e_setup is invoked, so the edge ids exist. For j = 2 it puts edge 16
        ' on wall_2_u_cl and edge 18 on wall_3_l_cl, and edges 12, 14 and 15 on wall_2_u_nn and
        ' wall_3_l_np.
        For j = 1 To vane_ct
            sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 7) & "]] constraint  wall_" & CStr(j) & "_u_cl")
            sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 7) & "]] constraint  wall_" & CStr(j) & "_u_side_brac")
            sw.WriteLine("edge[freesurf_e_id[" & CStr(9 * (j - 1) + 7) & "]].__e_on_cl := 1")
            ' For the last vane the neighbour is vane 1, so the lower-side names use wall_1
            ' instead of wall_(j + 1).
            If j = vane_ct Then
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 9) & "]] constraint  wall_1_l_cl")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 9) & "]] constraint  wall_1_l_side_brac")
                sw.WriteLine("edge[freesurf_e_id[" & CStr(9 * (j - 1) + 9) & "]].__e_on_cl := 1")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 3) & "]] constraint wall_" & CStr(vane_ct) & "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 3) & "]] constraint wall_1_l_np;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 5) & "]] constraint wall_" & CStr(vane_ct) & "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 5) & "]] constraint wall_1_l_np;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 6) & "]] constraint wall_" & CStr(vane_ct) & "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 6) & "]] constraint wall_1_l_np;")
            Else
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 9) & "]] constraint  wall_" & CStr(j + 1) & "_l_cl")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 9) & "]] constraint  wall_" & CStr(j + 1) & "_l_side_brac")
                sw.WriteLine("edge[freesurf_e_id[" & CStr(9 * (j - 1) + 9) & "]].__e_on_cl := 1")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 3) & "]] constraint wall_" & CStr(j) & "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 3) & "]] constraint wall_" & CStr(j + 1) & "_l_np;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 5) & "]] constraint wall_" & CStr(j) & "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 5) & "]] constraint wall_" & CStr(j + 1) & "_l_np;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 6) & "]] constraint wall_" & CStr(j) & "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" & CStr(9 * (j - 1) + 6) & "]] constraint wall_" & CStr(j + 1) & "_l_np;")
            End If
        Next

        sw.WriteLine("//")

        ' A single body collects every free-surface facet; its id is kept in a one-element array
        ' like the other id lists.
        sw.WriteLine("define freesurf_b_id integer[1]")
        sw.WriteLine("freesurf_b_id[1] := new_body")

        ' There are five triangles per sector. Each is closed by walking its edges head to tail,
        ' with a minus sign for a reversed edge. The triangles are 1 a1-b1-b2, 2 a1-b2-a2, 3
        ' a2-b2-b3, 4 a2-b3-a3 and 5 a3-b3-centre.
        sw.WriteLine("define freesurf_f_id integer[5*" & CStr(vane_ct) & "]")
        sw.WriteLine("")
        sw.WriteLine("freesurf_f_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        ' Facets 1 and 5 borrow the next sector's edge 4 (b1-b2) and edge 8 (b3-centre) through
        ' 9*idx + 4 and 9*idx + 8. This is why the last sector below uses freesurf_e_id[4] and
        ' freesurf_e_id[8].
        sw.WriteLine("   {freesurf_f_id[5 * (idx - 1) + 1] := new_facet(freesurf_e_id[9 * (idx - 1) + 1],  freesurf_e_id[9 * idx + 4],  -freesurf_e_id[9 * (idx - 1) + 2]);")
        sw.WriteLine("    freesurf_f_id[5 * (idx - 1) + 2] := new_facet(freesurf_e_id[9 * (idx - 1) + 2], -freesurf_e_id[9 * (idx - 1) + 3],  -freesurf_e_id[9 * (idx - 1) + 4]);")
        sw.WriteLine("    freesurf_f_id[5 * (idx - 1) + 3] := new_facet(freesurf_e_id[9 * (idx - 1) + 3],  freesurf_e_id[9 * (idx - 1) + 9],  -freesurf_e_id[9 * (idx - 1) + 5]);")
        sw.WriteLine("    freesurf_f_id[5 * (idx - 1) + 4] := new_facet(freesurf_e_id[9 * (idx - 1) + 5],  -freesurf_e_id[9 * (idx - 1) + 6],  freesurf_e_id[9 * (idx - 1) + 7]);")
        sw.WriteLine("    freesurf_f_id[5 * (idx - 1) + 5] := new_facet(freesurf_e_id[9 * (idx - 1) + 6],  freesurf_e_id[9 * idx + 8], -freesurf_e_id[9 * (idx - 1) + 8]);")
        sw.WriteLine("  };")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 1] := new_facet(freesurf_e_id[9 * (vane_ct - 1) + 1],  freesurf_e_id[4],  -freesurf_e_id[9 * (vane_ct - 1) + 2]);")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 2] := new_facet(freesurf_e_id[9 * (vane_ct - 1) + 2], -freesurf_e_id[9 * (vane_ct - 1) + 3],  -freesurf_e_id[9 * (vane_ct - 1) + 4]);")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 3] := new_facet(freesurf_e_id[9 * (vane_ct - 1) + 3],  freesurf_e_id[9 * (vane_ct - 1) + 9],  -freesurf_e_id[9 * (vane_ct - 1) + 5]);")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 4] := new_facet(freesurf_e_id[9 * (vane_ct - 1) + 5],  -freesurf_e_id[9 * (vane_ct - 1) + 6],  freesurf_e_id[9 * (vane_ct - 1) + 7]);")
        sw.WriteLine("freesurf_f_id[5 * (vane_ct - 1) + 5] := new_facet(freesurf_e_id[9 * (vane_ct - 1) + 6],  freesurf_e_id[8], -freesurf_e_id[9 * (vane_ct - 1) + 8]);")
        ' Every facet gets unit tension, the same lowcap_in and cylinder_in constraints as edges 2
        ' to 6, and is attached to the body by its front side.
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
        ' Facets 3 and 4 of each sector get the same wall_k_u_nn and next-vane _l_np pair as edges
        ' 3, 5 and 6; for k = 2 that is facets 8 and 9.
        For k = 1 To vane_ct
            sw.WriteLine("set facet[freesurf_f_id[" & CStr(5 * (k - 1) + 3) & "]] constraint wall_" & CStr(k) & "_u_nn;")
            sw.WriteLine("set facet[freesurf_f_id[" & CStr(5 * (k - 1) + 4) & "]] constraint wall_" & CStr(k) & "_u_nn;")
            If k = vane_ct Then
                sw.WriteLine("set facet[freesurf_f_id[" & CStr(5 * (k - 1) + 3) & "]] constraint wall_1_l_np;")
                sw.WriteLine("set facet[freesurf_f_id[" & CStr(5 * (k - 1) + 4) & "]] constraint wall_1_l_np;")
            Else
                sw.WriteLine("set facet[freesurf_f_id[" & CStr(5 * (k - 1) + 3) & "]] constraint wall_" & CStr(k + 1) & "_l_np;")
                sw.WriteLine("set facet[freesurf_f_id[" & CStr(5 * (k - 1) + 4) & "]] constraint wall_" & CStr(k + 1) & "_l_np;")
            End If
        Next
        ' The target is written as an expression evaluated in the script; for example,
        ' fill_fraction 0.4 and vol_total 100 hold the body at volume 40.
        sw.WriteLine("body[freesurf_b_id[1]].target := fill_fraction*vol_total")
        sw.WriteLine("set body[freesurf_b_id[1]] density 0")


    End Sub

    '** Script in spread command to make constraints work
    Private Sub script_vane_separated_zero_thickness(ByVal sw As StreamWriter, ByVal vane_ct As Integer)

        sw.WriteLine("")
        ' After this loop, vertices 2 and 3 of each vane and the centre are on z_zone, and vertex
        ' 1 keeps only lowcap_cl. The next line can only take the centre off z_zone because this
        ' loop has just put it there.
        sw.WriteLine("foreach vertex vv where on_constraint initialize_z do {unset vv constraint initialize_z; set vv constraint z_zone}")
        sw.WriteLine("foreach vertex vv where on_constraint initialize_xy do {unset vv constraint initialize_xy}")
        ' The centre vertex at slot 3*vane_ct + 1 is left with only x_center and y_center.
        sw.WriteLine("unset vertex[freesurf_v_id[3*vane_ct + 1]] constraint  z_zone;")
        ' The r command follows the swap so it works on the mesh under its working constraints;
        ' local_op is then reset to an empty command.
        sw.WriteLine("r")
        sw.WriteLine("local_op := {}")

    End Sub

End Class
