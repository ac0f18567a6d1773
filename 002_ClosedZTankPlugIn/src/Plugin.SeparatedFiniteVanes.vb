' Writes script text that builds each vane as a box of eight vertices and twelve edges, rotated
' about the z-axis by (idx - 1)*beta. It emits two procedures, vane_v_setup and vane_e_setup, and
' invokes each right after defining it, so the vertex ids exist before the edges read them. The
' state of rbVaneTopFlat and rbVaneTopCurved at generation time fixes the height of the top outer
' corners and whether two top edges follow vane_upper_prof. Names such as disp, beta, vane_t,
' vane_w, vane_l and lowcap_f are not defined here and must already exist in the script.
Imports SEFITPlugInAPI
Imports System.IO

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin

    ''' <summary>
    ''' sw must be open for writing; vane_ct sizes only the edge array, while the vertex array and
    ''' both loops use the script's own vane_ct, so the two must agree.
    ''' </summary>
    Private Sub vane_separated_finite_thickness(ByVal sw As StreamWriter, ByVal vane_ct As Integer)
        sw.WriteLine("define vane_v_id integer[8*vane_ct]")
        sw.WriteLine("//vertex")
        sw.WriteLine("vane_v_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        ' Vertices 1 and 4 sit at radius disp and vertices 2 and 3 at disp + vane_w, each shifted
        ' by vane_t/2 along (sin, -cos) of the vane angle; at angle 0 vertex 1 is (disp,
        ' -vane_t/2) and vertex 4 is (disp, vane_t/2).
        sw.WriteLine("  {vane_v_id[8 * (idx - 1) + 1] := new_vertex(disp*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   disp*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base);")
        sw.WriteLine("   vane_v_id[8 * (idx - 1) + 2] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_oe_z_base);")
        sw.WriteLine("   vane_v_id[8 * (idx - 1) + 3] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   vane_oe_z_base);")
        sw.WriteLine("   vane_v_id[8 * (idx - 1) + 4] := new_vertex(disp*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   disp*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base);")
        ' The four bottom corners are pinned and placed on lowcap_f, the inner pair at
        ' vane_ie_z_base and the outer pair at vane_oe_z_base.
        sw.WriteLine("   for (idx1 := 1; idx1 < 5; idx1 += 1)")
        sw.WriteLine("      {set vertex[vane_v_id[8 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set vertex[vane_v_id[8 * (idx - 1) + idx1]] constraint lowcap_f;")
        sw.WriteLine("      };")
        ' Top vertices 5 to 8 repeat the footprint of 1 to 4; the inner pair is always vane_l
        ' above vane_ie_z_base.
        sw.WriteLine("   vane_v_id[8 * (idx - 1) + 5] := new_vertex(disp*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   disp*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base+vane_l);")
        ' With a flat top, the outer top corners share the inner height vane_ie_z_base + vane_l.
        If rbVaneTopFlat.Checked Then
            sw.WriteLine("   vane_v_id[8 * (idx - 1) + 6] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base + vane_l);")
            sw.WriteLine("   vane_v_id[8 * (idx - 1) + 7] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base + vane_l);")
        ElseIf rbVaneTopCurved.Checked Then
            ' With a curved top, the outer top corners drop by vane_w; for vane_l = 10 and vane_w
            ' = 2 they sit 8 above vane_ie_z_base.
            sw.WriteLine("   vane_v_id[8 * (idx - 1) + 6] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base + vane_l - vane_w);")
            sw.WriteLine("   vane_v_id[8 * (idx - 1) + 7] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base + vane_l - vane_w);")
        End If
        sw.WriteLine("   vane_v_id[8 * (idx - 1) + 8] := new_vertex(disp*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   disp*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base+vane_l);")
        ' Top vertices are fixed but carry no constraint.
        sw.WriteLine("   for (idx1 := 5; idx1 < 9; idx1 += 1)")
        sw.WriteLine("      {set vertex[vane_v_id[8 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("      };")
        sw.WriteLine("  };")
        sw.WriteLine("          }")
        sw.WriteLine("")
        sw.WriteLine("vane_v_setup")
        sw.WriteLine("")
        ' Twelve edges per vane, with the count written as a literal from the argument.
        sw.WriteLine("define vane_e_id integer[12*" + vane_ct.ToString + "]")
        sw.WriteLine("")
        sw.WriteLine("vane_e_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        ' Edges 1 to 4 close the bottom loop 1-2-3-4-1.
        sw.WriteLine("  {vane_e_id[12 * (idx - 1) + 1] := new_edge(vane_v_id[8 * (idx - 1) + 1], vane_v_id[8 * (idx - 1) + 2]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 2] := new_edge(vane_v_id[8 * (idx - 1) + 2], vane_v_id[8 * (idx - 1) + 3]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 3] := new_edge(vane_v_id[8 * (idx - 1) + 3], vane_v_id[8 * (idx - 1) + 4]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 4] := new_edge(vane_v_id[8 * (idx - 1) + 4], vane_v_id[8 * (idx - 1) + 1]);")
        sw.WriteLine("   for (idx1 := 1; idx1 < 5; idx1 += 1)")
        sw.WriteLine("      {set edge[vane_e_id[12 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set edge[vane_e_id[12 * (idx - 1) + idx1]] bare;")
        sw.WriteLine("       set edge[vane_e_id[12 * (idx - 1) + idx1]] color red;")
        sw.WriteLine("       set edge[vane_e_id[12 * (idx - 1) + idx1]] constraint lowcap_f;")
        ' Even edges 2 and 4 span the vane thickness and are kept unrefined; odd edges 1 and 3 run
        ' radially and may still be subdivided.
        sw.WriteLine("       if idx1 imod 2 == 0 then")
        sw.WriteLine("          {set edge[vane_e_id[12 * (idx - 1) + idx1]] no_refine};")
        sw.WriteLine("      };")
        ' Edges 5 to 8 close the top loop, and edges 9 to 12 join each bottom corner k to top
        ' corner k + 4.
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 5] := new_edge(vane_v_id[8 * (idx - 1) + 5], vane_v_id[8 * (idx - 1) + 6]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 6] := new_edge(vane_v_id[8 * (idx - 1) + 6], vane_v_id[8 * (idx - 1) + 7]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 7] := new_edge(vane_v_id[8 * (idx - 1) + 7], vane_v_id[8 * (idx - 1) + 8]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 8] := new_edge(vane_v_id[8 * (idx - 1) + 8], vane_v_id[8 * (idx - 1) + 5]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 9] := new_edge(vane_v_id[8 * (idx - 1) + 1], vane_v_id[8 * (idx - 1) + 5]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 10] := new_edge(vane_v_id[8 * (idx - 1) + 2], vane_v_id[8 * (idx - 1) + 6]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 11] := new_edge(vane_v_id[8 * (idx - 1) + 3], vane_v_id[8 * (idx - 1) + 7]);")
        sw.WriteLine("   vane_e_id[12 * (idx - 1) + 12] := new_edge(vane_v_id[8 * (idx - 1) + 4], vane_v_id[8 * (idx - 1) + 8]);")
        sw.WriteLine("   for (idx1 := 5; idx1 < 13; idx1 += 1)")
        sw.WriteLine("      {set edge[vane_e_id[12 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set edge[vane_e_id[12 * (idx - 1) + idx1]] bare;")
        sw.WriteLine("       set edge[vane_e_id[12 * (idx - 1) + idx1]] color red;")
        sw.WriteLine("       set edge[vane_e_id[12 * (idx - 1) + idx1]] no_refine;")
        sw.WriteLine("      };")
        ' In the curved case, the radial top edges 5 and 7 are bound to vane_upper_prof and made
        ' refinable again, so they can be split along that profile.
        If rbVaneTopCurved.Checked Then
            sw.WriteLine("  set edge[vane_e_id[12 * (idx - 1) + 5]] constraint vane_upper_prof;")
            sw.WriteLine("  unset edge[vane_e_id[12 * (idx - 1) + 5]] no_refine;")
            sw.WriteLine("  set edge[vane_e_id[12 * (idx - 1) + 7]] constraint vane_upper_prof;")
            sw.WriteLine("  unset edge[vane_e_id[12 * (idx - 1) + 7]] no_refine;")
        End If
        sw.WriteLine("  };")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        ' Runs the edge procedure, which must follow vane_v_setup because it reads vane_v_id.
        sw.WriteLine("vane_e_setup")
    End Sub
End Class
