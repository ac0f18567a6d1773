' Generates text for a mesh-modelling command script and writes each line to a caller-supplied
' StreamWriter, for a tank split by radial vanes. In the zero-thickness case, one method emits the
' fixed vane frame of rim vertices, axis vertices and red bare edges. Another builds the initial
' free surface as vertex, edge, facet and body arrays indexed per vane, with the last vane
' wrapping back to the first. Two further methods emit the post-setup commands that swap the
' initialize constraints for permanent ones and define local_op; the finite-thickness variant also
' defines constr_reassign when the flat-top radio button is checked. The emitted text uses script
' variables such as vane_ct, beta, disp and vane_w, so the script must define them earlier, and
' the VB vane_ct argument must equal the script's vane_ct because literal indices computed here
' are mixed with indices the script computes itself.
Option Strict Off
Option Explicit On
Imports System.IO
Imports SEFITPlugInAPI
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin
    ''' <summary>
    ''' Writes the commands run after the free surface is built: vertices holding initialize_z move
    ''' to z_zone, initialize_xy is dropped, r is issued and op_count is set to 0. With a flat vane
    ''' top it also defines constr_reassign, which for each vane keeps the wall constraints only on
    ''' the first three edges walked from a known free-surface vertex and strips them elsewhere.
    ''' </summary>
    Private Sub script_vane_connected_finite_thickness(sw As StreamWriter, vane_ct As Integer)  ' scripts for the problem of vane connected with finite wall thickness
        sw.WriteLine("")
        ' The swap is written before r, so r acts on vertices that are already on z_zone; each
        ' foreach acts on every vertex still carrying that constraint.
        sw.WriteLine("foreach vertex vv where on_constraint initialize_z do {unset vv constraint initialize_z; set vv constraint z_zone}")
        sw.WriteLine("foreach vertex vv where on_constraint initialize_xy do {unset vv constraint initialize_xy}")
        sw.WriteLine("r")
        sw.WriteLine("op_count := 0")
        If Me.rbVaneTopFlat.Checked Then
            sw.WriteLine("constr_reassign := {")
            ' In this layout each vane k owns five freesurf_v_id slots: slot 5(k-1)+3 starts the
            ' walk on wall_k_l, slot 5(k-1)+4 starts it on wall_k_u, and each vane's fifth slot is
            ' spared from stripping. For vane_ct = 4 and k = 2, the lower walk starts at slot 8
            ' and the upper walk at slot 9.
            For k = 1 To vane_ct
                ' Walk along wall_k_l: ee is an edge at the start vertex and v_0 is its far end;
                ' ee1 is an edge at v_0 other than ee, reaching v_1; ee2 is an edge at v_1 other
                ' than ee1, reaching v_2. If several edges match at one step, the last one visited
                ' wins, because each match overwrites the ids.
                sw.WriteLine("  foreach vertex[freesurf_v_id[" & (5 * (k - 1) + 3).ToString & "]].edge ee where on_constraint wall_" & k.ToString & "_l do")
                sw.WriteLine("          {e_0_id := ee.id;")
                sw.WriteLine("           if ee.vertex[1].id == freesurf_v_id[" & (5 * (k - 1) + 3).ToString & "] then")
                sw.WriteLine("              {v_0_id := ee.vertex[2].id}")
                sw.WriteLine("           else")
                sw.WriteLine("              {v_0_id := ee.vertex[1].id};")
                sw.WriteLine("           foreach vertex[v_0_id].edge ee1 where on_constraint wall_" & k.ToString & "_l do")
                sw.WriteLine("              {if ee1.id != ee.id then")
                sw.WriteLine("                  {e_1_id := ee1.id;")
                sw.WriteLine("                   if ee1.vertex[1].id == v_0_id then")
                sw.WriteLine("                      {v_1_id := ee1.vertex[2].id}")
                sw.WriteLine("                   else")
                sw.WriteLine("                      {v_1_id := ee1.vertex[1].id};")
                sw.WriteLine("                   foreach vertex[v_1_id].edge ee2 where on_constraint wall_" & k.ToString & "_l do")
                sw.WriteLine("                      {if ee2.id != ee1.id then")
                sw.WriteLine("                          {e_2_id := ee2.id;")
                sw.WriteLine("                           if ee2.vertex[1].id == v_1_id then")
                sw.WriteLine("                              {v_2_id := ee2.vertex[2].id}")
                sw.WriteLine("                           else")
                sw.WriteLine("                              {v_2_id := ee2.vertex[1].id}")
                sw.WriteLine("                          };")
                sw.WriteLine("                      }")
                sw.WriteLine("                  }")
                sw.WriteLine("              };")
                ' Every non-fixed edge on wall_k_l other than the three walked edges loses
                ' wall_k_l and vane_k_end_face_out. The nested ifs work as a logical and of the
                ' three inequalities.
                sw.WriteLine("           foreach edge ee3 where not fixed and on_constraint wall_" & k.ToString & "_l do")
                sw.WriteLine("              {if ee3.id != e_0_id then")
                sw.WriteLine("                  {if ee3.id != e_1_id then")
                sw.WriteLine("                      {if ee3.id != e_2_id then")
                sw.WriteLine("                          {unset ee3 constraint wall_" & k.ToString & "_l;")
                sw.WriteLine("                           unset ee3 constraint vane_" & k.ToString & "_end_face_out")
                sw.WriteLine("                          }")
                sw.WriteLine("                      };")
                sw.WriteLine("                  };")
                sw.WriteLine("              };")
                ' Vertices are stripped the same way. The start vertex, the three walked vertices
                ' and one slot of the neighbouring vane keep their constraints.
                sw.WriteLine("          foreach vertex vv where not fixed and on_constraint wall_" & k.ToString & "_l do")
                sw.WriteLine("              {if vv.id != freesurf_v_id[" & (5 * (k - 1) + 3).ToString & "] then")
                ' The spared neighbour is the fifth slot of the previous vane, and for k = 1 it
                ' wraps to the last vane. With vane_ct = 4, k = 1 spares slot 20 and k = 2 spares
                ' slot 5.
                If k = 1 Then
                    sw.WriteLine("                      {if vv.id != freesurf_v_id[" & (5 * (vane_ct - 1) + 5).ToString & "] then")
                Else
                    sw.WriteLine("                      {if vv.id != freesurf_v_id[" & (5 * (k - 2) + 5).ToString & "] then")
                End If
                sw.WriteLine("                          {if vv.id != v_0_id then")
                sw.WriteLine("                              {if vv.id != v_1_id then")
                sw.WriteLine("                                  {if vv.id != v_2_id then")
                sw.WriteLine("                                      {unset vv constraint wall_" & k.ToString & "_l;")
                sw.WriteLine("                                       unset vv constraint vane_" & k.ToString & "_end_face_out")
                sw.WriteLine("                                      }")
                sw.WriteLine("                                  }")
                sw.WriteLine("                              }")
                sw.WriteLine("                          }")
                sw.WriteLine("                      }")
                sw.WriteLine("                  };")
                sw.WriteLine("          };")
                ' The upper side repeats the lower-side walk on wall_k_u from slot 5(k-1)+4, so a
                ' change to one block needs the same change in the other.
                sw.WriteLine("  foreach vertex[freesurf_v_id[" & (5 * (k - 1) + 4).ToString & "]].edge ee where on_constraint wall_" & k.ToString & "_u do")
                sw.WriteLine("          {e_0_id := ee.id;")
                sw.WriteLine("           if ee.vertex[1].id == freesurf_v_id[" & (5 * (k - 1) + 4).ToString & "] then")
                sw.WriteLine("              {v_0_id := ee.vertex[2].id}")
                sw.WriteLine("           else")
                sw.WriteLine("              {v_0_id := ee.vertex[1].id};")
                sw.WriteLine("           foreach vertex[v_0_id].edge ee1 where on_constraint wall_" & k.ToString & "_u do")
                sw.WriteLine("              {if ee1.id != ee.id then")
                sw.WriteLine("                  {e_1_id := ee1.id;")
                sw.WriteLine("                   if ee1.vertex[1].id == v_0_id then")
                sw.WriteLine("                      {v_1_id := ee1.vertex[2].id}")
                sw.WriteLine("                   else")
                sw.WriteLine("                      {v_1_id := ee1.vertex[1].id};")
                sw.WriteLine("                   foreach vertex[v_1_id].edge ee2 where on_constraint wall_" & k.ToString & "_u do")
                sw.WriteLine("                      {if ee2.id != ee1.id then")
                sw.WriteLine("                          {e_2_id := ee2.id;")
                sw.WriteLine("                           if ee2.vertex[1].id == v_1_id then")
                sw.WriteLine("                              {v_2_id := ee2.vertex[2].id}")
                sw.WriteLine("                           else")
                sw.WriteLine("                              {v_2_id := ee2.vertex[1].id}")
                sw.WriteLine("                          };")
                sw.WriteLine("                      }")
                sw.WriteLine("                  }")
                sw.WriteLine("              };")
                sw.WriteLine("           foreach edge ee3 where not fixed and on_constraint wall_" & k.ToString & "_u do")
                sw.WriteLine("              {if ee3.id != e_0_id then")
                sw.WriteLine("                  {if ee3.id != e_1_id then")
                sw.WriteLine("                      {if ee3.id != e_2_id then")
                sw.WriteLine("                          {unset ee3 constraint wall_" & k.ToString & "_u;")
                sw.WriteLine("                           unset ee3 constraint vane_" & k.ToString & "_end_face_out")
                sw.WriteLine("                          }")
                sw.WriteLine("                      };")
                sw.WriteLine("                  };")
                sw.WriteLine("              };")
                sw.WriteLine("          foreach vertex vv where not fixed and on_constraint wall_" & k.ToString & "_u do")
                sw.WriteLine("              {if vv.id != freesurf_v_id[" & (5 * (k - 1) + 4).ToString & "] then")
                ' On the upper side the spared slot is this vane's own fifth slot, so no wrap is
                ' needed; k = 2 spares slot 10.
                sw.WriteLine("                      {if vv.id != freesurf_v_id[" & (5 * (k - 1) + 5).ToString & "] then")
                sw.WriteLine("                          {if vv.id != v_0_id then")
                sw.WriteLine("                              {if vv.id != v_1_id then")
                sw.WriteLine("                                  {if vv.id != v_2_id then")
                sw.WriteLine("                                      {unset vv constraint wall_" & k.ToString & "_u;")
                sw.WriteLine("                                       unset vv constraint vane_" & k.ToString & "_end_face_out")
                sw.WriteLine("                                      }")
                sw.WriteLine("                                  }")
                sw.WriteLine("                              }")
                sw.WriteLine("                          }")
                sw.WriteLine("                      }")
                sw.WriteLine("                  };")
                sw.WriteLine("          };")
            Next
            sw.WriteLine("}")
        End If

        sw.WriteLine("")
        ' local_op is defined in both branches, so later script lines can call it whatever the top
        ' shape is. With a curved top it does nothing, and with a flat top it runs constr_reassign
        ' only while op_count equals 1.
        If Me.rbVaneTopFlat.Checked Then
            sw.WriteLine("local_op := {if op_count == 1 then {constr_reassign}}")
        Else
            sw.WriteLine("local_op := {}")
        End If
    End Sub
    ''' <summary>
    ''' Builds the fixed frame for zero-thickness vanes: two rim vertices per vane at radius disp +
    ''' vane_w and angle (idx - 1)*beta, plus two axis vertices. These are joined by three edges per
    ''' vane and one axis edge. The loops run inside the script over the script's own vane_ct.
    ''' </summary>
    Private Sub vane_connected_zero_thickness(sw As StreamWriter, vane_ct As Integer)    ' geometry script for the problem of vane connected with a given zero wall thickness 
        ' Slots 2(idx-1)+1 and 2(idx-1)+2 hold a vane's lower and upper rim vertices, and the last
        ' two slots hold the axis ends. For vane_ct = 4 the array has 10 slots and the axis uses
        ' slots 9 and 10.
        sw.WriteLine("define vane_v_id integer[2*vane_ct + 2]")
        sw.WriteLine("//vertex")
        sw.WriteLine("vane_v_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        sw.WriteLine("  {vane_v_id[2 * (idx - 1) + 1] := new_vertex((disp + vane_w)*cos((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta),   vane_oe_z_base);")
        sw.WriteLine("   set vertex[vane_v_id[2 * (idx - 1) + 1]] fixed;")
        sw.WriteLine("   set vertex[vane_v_id[2 * (idx - 1) + 1]] constraint lowcap_f;")
        ' The upper rim vertex height depends on the top shape: flat places it at vane_ie_z_base +
        ' vane_l, and curved lowers it by vane_w.
        If Me.rbVaneTopFlat.Checked Then
            sw.WriteLine("   vane_v_id[2 * (idx - 1) + 2] := new_vertex((disp + vane_w)*cos((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta),   vane_ie_z_base + vane_l);")
        ElseIf Me.rbVaneTopCurved.Checked Then
            sw.WriteLine("   vane_v_id[2 * (idx - 1) + 2] := new_vertex((disp + vane_w)*cos((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta),   vane_ie_z_base + vane_l - vane_w);")

        End If
        sw.WriteLine("   set vertex[vane_v_id[2 * (idx - 1) + 2]] fixed;")
        sw.WriteLine("  };")
        ' add centerline
        sw.WriteLine("vane_v_id[2 * vane_ct + 1] := new_vertex(0,   0,   vane_ie_z_base);")
        ' The axis vertices run from vane_ie_z_base to vane_ie_z_base + vane_l whatever the top
        ' shape, while the lower rim vertices sit at vane_oe_z_base.
        sw.WriteLine("set vertex[vane_v_id[2 * vane_ct + 1]] fixed;")
        sw.WriteLine("vane_v_id[2 * vane_ct + 2] := new_vertex(0,   0,   vane_ie_z_base + vane_l);")
        sw.WriteLine("set vertex[vane_v_id[2 * vane_ct + 2]] fixed;")
        ' Closes the vane_v_setup block, and the following line runs it, so the vertex ids exist
        ' before vane_e_setup reads them.
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("vane_v_setup")
        sw.WriteLine("")
        ' For vane idx, slot 3(idx-1)+1 joins the lower axis vertex to the lower rim vertex, slot
        ' +2 joins the upper axis vertex to the upper rim vertex, and slot +3 is the vertical rim
        ' edge. The final slot holds the axis edge, so vane_ct = 4 gives 13 slots, with vane 2
        ' using slots 4 to 6.
        sw.WriteLine("define vane_e_id integer[3*vane_ct + 1]")
        sw.WriteLine("")
        sw.WriteLine("vane_e_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        sw.WriteLine("  {vane_e_id[3 * (idx - 1) + 1] := new_edge(vane_v_id[2 * vane_ct + 1], vane_v_id[2 * (idx - 1) + 1]);")
        sw.WriteLine("   vane_e_id[3 * (idx - 1) + 2] := new_edge(vane_v_id[2 * vane_ct + 2], vane_v_id[2 * (idx - 1) + 2]);")
        sw.WriteLine("   vane_e_id[3 * (idx - 1) + 3] := new_edge(vane_v_id[2 * (idx - 1) + 1], vane_v_id[2 * (idx - 1) + 2]);")
        ' All three edges are fixed, bare and red; the first is tied to lowcap_f, and the other
        ' two are marked no_refine.
        sw.WriteLine("   for (idx1 := 1; idx1 < 4; idx1 += 1)")
        sw.WriteLine("      {set edge[vane_e_id[3 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set edge[vane_e_id[3 * (idx - 1) + idx1]] bare;")
        sw.WriteLine("       set edge[vane_e_id[3 * (idx - 1) + idx1]] color red;")
        sw.WriteLine("       if idx1 == 1 then")
        sw.WriteLine("          {set edge[vane_e_id[3 * (idx - 1) + idx1]] constraint lowcap_f}")
        sw.WriteLine("       else")
        sw.WriteLine("          {set edge[vane_e_id[3 * (idx - 1) + idx1]] no_refine};")
        sw.WriteLine("      };")
        ' With a curved top, the upper edge is put on vane_upper_prof and its no_refine mark is
        ' removed, so refinement no longer skips it.
        If Me.rbVaneTopCurved.Checked Then
            sw.WriteLine("  set edge[vane_e_id[3 * (idx - 1) + 2]] constraint vane_upper_prof;")
            sw.WriteLine("  unset edge[vane_e_id[3 * (idx - 1) + 2]] no_refine;")
        End If
        sw.WriteLine("  };")
        ' add centerline
        sw.WriteLine("vane_e_id[3 * vane_ct + 1] := new_edge(vane_v_id[2 * vane_ct + 1], vane_v_id[2 * vane_ct + 2]);")
        ' The axis edge gets the same fixed, bare, red and no_refine settings as the vane edges,
        ' but no lowcap_f.
        sw.WriteLine("set edge[vane_e_id[3 * vane_ct + 1]] fixed;")
        sw.WriteLine("set edge[vane_e_id[3 * vane_ct + 1]] bare;")
        sw.WriteLine("set edge[vane_e_id[3 * vane_ct + 1]] color red;")
        sw.WriteLine("set edge[vane_e_id[3 * vane_ct + 1]] no_refine;")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("vane_e_setup")
    End Sub
    ''' <summary>
    ''' Builds the initial free surface for zero-thickness vanes: three vertices, six edges and
    ''' three facets per vane, all facets fronting one body. The script loops cover vanes 1 to
    ''' vane_ct - 1, and the last vane is written out separately so that its references to the next
    ''' vane wrap to vane 1. VB loops then add the per-vane wall constraints using literal indices.
    ''' </summary>
    Private Sub free_surface_vane_connected_zero_thickness(sw As StreamWriter, vane_ct As Integer)
        ' Per vane idx: slot 3(idx-1)+1 is the outer vertex, +2 is the vertex on the vane line,
        ' and +3 is an axis vertex.
        sw.WriteLine("define freesurf_v_id integer[3*vane_ct]")
        sw.WriteLine("freesurf_v_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        ' The outer vertex height depends on the field lower_cap_half_z: above zero the vertex
        ' starts at freesurf_z_ini, and at exactly zero it starts at -len_cyl/2.
        If lower_cap_half_z > 0 Then
            sw.WriteLine("  {freesurf_v_id[3 * (idx - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta),   freesurf_z_ini);")
        ElseIf lower_cap_half_z = 0 Then
            sw.WriteLine("  {freesurf_v_id[3 * (idx - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta),   -len_cyl/2);")
        End If
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 1]] constraint lowcap_cl;")
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 1]] constraint initialize_xy;")
        ' Slot 2 sits on the vane line at radius disp + vane_w. Slot 3 is a separate axis vertex
        ' for each vane, held to x_center and y_center, so the axis carries vane_ct vertices at
        ' the same x and y.
        sw.WriteLine("   freesurf_v_id[3 * (idx - 1) + 2] := new_vertex((disp + vane_w)*cos((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta),   freesurf_z_ini);")
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 2]] constraint initialize_z;")
        sw.WriteLine("   freesurf_v_id[3 * (idx - 1) + 3] := new_vertex(0,   0,   freesurf_z_ini);")
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 3]] constraint initialize_z;")
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 3]] constraint x_center;")
        sw.WriteLine("   set vertex[freesurf_v_id[3 * (idx - 1) + 3]] constraint y_center;")
        sw.WriteLine("  };")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("freesurf_v_setup")
        sw.WriteLine("")
        ' Slot 2 of vane k is put on wall_k_u and vane_k_end_face; for k = 2 this is slot 5.
        For k = 1 To vane_ct
            sw.WriteLine("set vertex[freesurf_v_id[" & (3 * (k - 1) + 2).ToString & "]] constraint  wall_" & k.ToString & "_u")
            sw.WriteLine("set vertex[freesurf_v_id[" & (3 * (k - 1) + 2).ToString & "]] constraint vane_" & k.ToString & "_end_face;")
            sw.WriteLine("")
        Next
        ' Edges of vane idx at base 6(idx-1): +1 runs from the outer vertex to the vane vertex, +2
        ' from the outer vertex to the next vane vertex, and +3 from the vane vertex to the next
        ' vane vertex. +4 runs from the outer vertex to the next outer vertex, +5 from the axis
        ' vertex to the vane vertex, and +6 from the next vane vertex to the axis vertex. Here
        ' "next" means slots 3*idx+1 and 3*idx+2.
        sw.WriteLine("define freesurf_e_id integer[6*vane_ct]")
        sw.WriteLine("freesurf_e_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        sw.WriteLine("  {freesurf_e_id[6 * (idx - 1) + 1] := new_edge(freesurf_v_id[3 * (idx - 1) + 1], freesurf_v_id[3 * (idx - 1) + 2]);")
        sw.WriteLine("   freesurf_e_id[6 * (idx - 1) + 2] := new_edge(freesurf_v_id[3 * (idx - 1) + 1], freesurf_v_id[3 * idx + 2]);")
        sw.WriteLine("   freesurf_e_id[6 * (idx - 1) + 3] := new_edge(freesurf_v_id[3 * (idx - 1) + 2], freesurf_v_id[3 * idx + 2]);")
        sw.WriteLine("   freesurf_e_id[6 * (idx - 1) + 4] := new_edge(freesurf_v_id[3 * (idx - 1) + 1], freesurf_v_id[3 * idx + 1]);")
        sw.WriteLine("   freesurf_e_id[6 * (idx - 1) + 5] := new_edge(freesurf_v_id[3 * (idx - 1) + 3], freesurf_v_id[3 * (idx - 1) + 2]);")
        sw.WriteLine("   freesurf_e_id[6 * (idx - 1) + 6] := new_edge(freesurf_v_id[3 * idx + 2], freesurf_v_id[3 * (idx - 1) + 3]);")
        sw.WriteLine("   for (idx1 := 1; idx1 < 4; idx1 += 1)")
        ' Edges 1 to 3 lie on lowcap_in and cylinder_in, edge 4 lies on lowcap_cl with __e_on_cl
        ' set to 1, and edges 5 and 6 lie on z_zone.
        sw.WriteLine("      {set edge[freesurf_e_id[6 * (idx - 1) + idx1]] constraint lowcap_in;")
        sw.WriteLine("       set edge[freesurf_e_id[6 * (idx - 1) + idx1]] constraint cylinder_in;")
        sw.WriteLine("      };")
        sw.WriteLine("   set edge[freesurf_e_id[6 * (idx - 1) + 4]] constraint lowcap_cl;")
        sw.WriteLine("   edge[freesurf_e_id[6 * (idx - 1) + 4]].__e_on_cl := 1 ;")
        sw.WriteLine("   set edge[freesurf_e_id[6 * (idx - 1) + 5]] constraint z_zone;")
        sw.WriteLine("   set edge[freesurf_e_id[6 * (idx - 1) + 6]] constraint z_zone;")
        sw.WriteLine("  };")
        ' The last vane repeats the pattern with "next" replaced by vane 1's slots 1 and 2. For
        ' vane_ct = 3 its edges are 13 to 18, and edge 14 runs from vertex slot 7 to slot 2.
        sw.WriteLine("freesurf_e_id[6 * (vane_ct - 1) + 1] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 1], freesurf_v_id[3 * (vane_ct - 1) + 2]);")
        sw.WriteLine("freesurf_e_id[6 * (vane_ct - 1) + 2] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 1], freesurf_v_id[2]);")
        sw.WriteLine("freesurf_e_id[6 * (vane_ct - 1) + 3] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 2], freesurf_v_id[2]);")
        sw.WriteLine("freesurf_e_id[6 * (vane_ct - 1) + 4] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 1], freesurf_v_id[1]);")
        sw.WriteLine("freesurf_e_id[6 * (vane_ct - 1) + 5] := new_edge(freesurf_v_id[3 * (vane_ct - 1) + 3], freesurf_v_id[3 * (vane_ct - 1) + 2]);")
        sw.WriteLine("freesurf_e_id[6 * (vane_ct - 1) + 6] := new_edge(freesurf_v_id[2], freesurf_v_id[3 * (vane_ct - 1) + 3]);")
        sw.WriteLine("for (idx1 := 1; idx1 < 4; idx1 += 1)")
        sw.WriteLine("   {set edge[freesurf_e_id[6 * (vane_ct - 1) + idx1]] constraint lowcap_in;")
        sw.WriteLine("    set edge[freesurf_e_id[6 * (vane_ct - 1) + idx1]] constraint cylinder_in;")
        sw.WriteLine("   };")
        sw.WriteLine("set edge[freesurf_e_id[6 * (vane_ct - 1) + 4]] constraint lowcap_cl;")
        sw.WriteLine("edge[freesurf_e_id[6 * (vane_ct - 1) + 4]].__e_on_cl := 1 ;")
        sw.WriteLine("set edge[freesurf_e_id[6 * (vane_ct - 1) + 5]] constraint z_zone;")
        sw.WriteLine("set edge[freesurf_e_id[6 * (vane_ct - 1) + 6]] constraint z_zone;")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("freesurf_e_setup")
        sw.WriteLine("//")
        ' Edge 5 of vane k, from the axis to this vane's vertex, goes on vane k's upper wall
        ' constraints. Edge 6, from the next vane vertex to the axis, goes on the next vane's
        ' lower wall constraints, wrapping to wall_1 for the last vane. For vane_ct = 3 and k = 2,
        ' edge 11 gets wall_2_u_cl and edge 12 gets wall_3_l_cl.
        For k = 1 To vane_ct
            sw.WriteLine("set edge[freesurf_e_id[" & (6 * (k - 1) + 5).ToString & "]] constraint  wall_" & k.ToString & "_u_cl")
            sw.WriteLine("set edge[freesurf_e_id[" & (6 * (k - 1) + 5).ToString & "]] constraint  wall_" & k.ToString & "_u_side_brac")
            sw.WriteLine("edge[freesurf_e_id[" & (6 * (k - 1) + 5).ToString & "]].__e_on_cl := 1")
            ' Edge 3, which joins this vane vertex to the next one, gets wall_k_u_nn plus the next
            ' vane's lower np constraint. For the last vane that next vane is wall_1, and the
            ' index 6(vane_ct-1)+3 equals 6(k-1)+3 because k = vane_ct.
            If k = vane_ct Then
                sw.WriteLine("set edge[freesurf_e_id[" & (6 * (k - 1) + 6).ToString & "]] constraint  wall_1_l_cl")
                sw.WriteLine("set edge[freesurf_e_id[" & (6 * (k - 1) + 6).ToString & "]] constraint  wall_1_l_side_brac")
                sw.WriteLine("edge[freesurf_e_id[" & (6 * (k - 1) + 6).ToString & "]].__e_on_cl := 1")
                ' nn condition
                sw.WriteLine("set edge[freesurf_e_id[" & (6 * (vane_ct - 1) + 3).ToString & "]] constraint wall_" & vane_ct.ToString & "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" & (6 * (vane_ct - 1) + 3).ToString & "]] constraint wall_1_l_np;")
            Else
                sw.WriteLine("set edge[freesurf_e_id[" & (6 * (k - 1) + 6).ToString & "]] constraint  wall_" & (k + 1).ToString & "_l_cl")
                sw.WriteLine("set edge[freesurf_e_id[" & (6 * (k - 1) + 6).ToString & "]] constraint  wall_" & (k + 1).ToString & "_l_side_brac")
                sw.WriteLine("edge[freesurf_e_id[" & (6 * (k - 1) + 6).ToString & "]].__e_on_cl := 1")
                ' nn condition
                sw.WriteLine("set edge[freesurf_e_id[" & (6 * (k - 1) + 3).ToString & "]] constraint wall_" & k.ToString & "_u_nn;")
                sw.WriteLine("set edge[freesurf_e_id[" & (6 * (k - 1) + 3).ToString & "]] constraint wall_" & (k + 1).ToString & "_l_np;")
            End If
        Next
        sw.WriteLine("//")
        ' One body is created, and every facet below is set to front it.
        sw.WriteLine("define freesurf_b_id integer[1]")
        sw.WriteLine("freesurf_b_id[1] := new_body")
        ' The facet array size is written as a literal from the VB vane_ct, while the facet loops
        ' use the script's vane_ct, so the two values must agree.
        sw.WriteLine("define freesurf_f_id integer[3*" & vane_ct.ToString & "]")
        sw.WriteLine("")
        sw.WriteLine("freesurf_f_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        ' Each facet is a closed loop of signed edge ids, where a minus sign traverses the edge
        ' backwards. Facet 1 runs outer vertex, next outer vertex, next vane vertex and back along
        ' reversed edge 2; facet 2 runs outer vertex, next vane vertex, own vane vertex and back
        ' to the outer vertex. Facet 3 runs vane vertex, next vane vertex, axis vertex and back.
        ' Reversing an edge's endpoints in freesurf_e_setup requires flipping its sign here.
        sw.WriteLine("   {freesurf_f_id[3 * (idx - 1) + 1] := new_facet(freesurf_e_id[6 * (idx - 1) + 4],  freesurf_e_id[6 * idx + 1],  -freesurf_e_id[6 * (idx - 1) + 2]);")
        sw.WriteLine("    freesurf_f_id[3 * (idx - 1) + 2] := new_facet(freesurf_e_id[6 * (idx - 1) + 2], -freesurf_e_id[6 * (idx - 1) + 3],  -freesurf_e_id[6 * (idx - 1) + 1]);")
        sw.WriteLine("    freesurf_f_id[3 * (idx - 1) + 3] := new_facet(freesurf_e_id[6 * (idx - 1) + 3],  freesurf_e_id[6 * (idx - 1) + 6],  freesurf_e_id[6 * (idx - 1) + 5]);")
        sw.WriteLine("  };")
        ' The last vane's facets use freesurf_e_id[1], the first edge of vane 1, as the next
        ' vane's first edge.
        sw.WriteLine("freesurf_f_id[3 * (vane_ct - 1) + 1] := new_facet(freesurf_e_id[6 * (vane_ct - 1) + 4],  freesurf_e_id[1],  -freesurf_e_id[6 * (vane_ct - 1) + 2]);")
        sw.WriteLine("freesurf_f_id[3 * (vane_ct - 1) + 2] := new_facet(freesurf_e_id[6 * (vane_ct - 1) + 2], -freesurf_e_id[6 * (vane_ct - 1) + 3],  -freesurf_e_id[6 * (vane_ct - 1) + 1]);")
        sw.WriteLine("freesurf_f_id[3 * (vane_ct - 1) + 3] := new_facet(freesurf_e_id[6 * (vane_ct - 1) + 3],  freesurf_e_id[6 * (vane_ct - 1) + 6],  freesurf_e_id[6 * (vane_ct - 1) + 5]);")
        ' All 3*vane_ct facets get the body, tension 1, the lowcap_in and cylinder_in constraints,
        ' and a colour.
        sw.WriteLine("for (idx := 1; idx < 3*vane_ct + 1; idx += 1)")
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
        ' Facet 3 of each vane, spanning both vane vertices and the axis, gets the same nn and np
        ' constraints as edge 3. For vane_ct = 3 and k = 3, facet 9 gets wall_3_u_nn and
        ' wall_1_l_np.
        For k = 1 To vane_ct
            sw.WriteLine("set facet[freesurf_f_id[" & (3 * (k - 1) + 3).ToString & "]] constraint wall_" & k.ToString & "_u_nn;")
            If k = vane_ct Then
                sw.WriteLine("set facet[freesurf_f_id[" & (3 * (k - 1) + 3).ToString & "]] constraint wall_1_l_np;")
            Else
                sw.WriteLine("set facet[freesurf_f_id[" & (3 * (k - 1) + 3).ToString & "]] constraint wall_" & (k + 1).ToString & "_l_np;")
            End If
        Next
        ' The body's target volume is fill_fraction*vol_total, and its density is set to 0.
        sw.WriteLine("body[freesurf_b_id[1]].target := fill_fraction*vol_total")
        sw.WriteLine("set body[freesurf_b_id[1]] density 0")
    End Sub
    ''' <summary>
    ''' Writes the same constraint swap and r as the finite-thickness method, but defines local_op
    ''' as empty, so no constr_reassign is created or called and op_count is never set.
    ''' </summary>
    Private Sub script_vane_connected_zero_thickness(sw As StreamWriter, vane_ct As Integer)  ' In the finite thick wall case, a facet is initialized on each vane suface so that it can be free to intersect with tank wall at the bottom of the sidewall.
        ' However in the case of zero wall thickness, it is not clear how to define two free sufaces intersecting with each other at the vane surface. 
        sw.WriteLine("")
        sw.WriteLine("foreach vertex vv where on_constraint initialize_z do {unset vv constraint initialize_z; set vv constraint z_zone}")
        sw.WriteLine("foreach vertex vv where on_constraint initialize_xy do {unset vv constraint initialize_xy}")
        sw.WriteLine("r")
        sw.WriteLine("local_op := {}")
    End Sub


End Class
