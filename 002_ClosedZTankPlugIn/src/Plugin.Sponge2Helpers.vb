' Writes the vane geometry for the second sponge setup and checks that setup's form inputs first.
' The vane data goes out in two ways: as numbered vertex, edge and facet lines appended to the
' file named by File_Name_Vane, and as script text written through a writer the caller passes in.
' The free-vertex, free-edge and facet writers share one numbering scheme, so facets can be built
' by arithmetic from the same offsets the callers pass in: a vertex block holds five IDs, a ring
' of edges five, and a strip of connecting edges four. Each of those writers opens and closes the
' file itself, so the lines appear in the order of the calls. file_merger then splices the vane
' lines into a main geometry file just ahead of its vertices section.
Option Strict On
Imports System.IO

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin

    'Subroutine to make a number of free vertices during container geometry setup process:
    Private Sub make_free_vertex(ByVal fixed_vertex_count As Integer, ByVal free_vertex_idx As Integer, ByVal bdry_on As Boolean, ByVal bdry_idx As Integer)
        ' Appends five vertex lines with IDs fixed_vertex_count + 5*free_vertex_idx + 1 through +
        ' 5. With fixed_vertex_count = 20 and free_vertex_idx = 2 they are 31 to 35, so successive
        ' indices never overlap. make_free_edge, make_free_edge_1 and make_free_facet repeat this
        ' block arithmetic to refer back to these IDs.
        Using Scribe As StreamWriter = System.IO.File.AppendText(File_Name_Vane)
            ' On a boundary, the first two vertices are given by the parameter values 0.1 and 0.3
            ' on boundary bdry_idx. Otherwise they take coordinate names built from 6*(bdry_idx -
            ' 1) + 5 and + 6, so bdry_idx = 2 yields x_011 and x_012.
            If bdry_on = True Then
                Scribe.WriteLine((fixed_vertex_count + 5 * free_vertex_idx + 1).ToString + "	    0.1		boundary " + bdry_idx.ToString)
                Scribe.WriteLine((fixed_vertex_count + 5 * free_vertex_idx + 2).ToString + "	    0.3		boundary " + bdry_idx.ToString)
            Else
                Scribe.WriteLine((fixed_vertex_count + 5 * free_vertex_idx + 1).ToString + "	    x_0" + (6 * (bdry_idx - 1) + 5).ToString + "   y_0" + (6 * (bdry_idx - 1) + 5).ToString + "   z_0" + (6 * (bdry_idx - 1) + 5).ToString)
                Scribe.WriteLine((fixed_vertex_count + 5 * free_vertex_idx + 2).ToString + "	    x_0" + (6 * (bdry_idx - 1) + 6).ToString + "   y_0" + (6 * (bdry_idx - 1) + 6).ToString + "   z_0" + (6 * (bdry_idx - 1) + 6).ToString)
            End If
            ' Vertices three to five are always written from the coordinate names, whatever
            ' bdry_on is. Three and four scale x and y of the +6 set by 1.4, four also takes 2.8
            ' times z, and five keeps x and y of the +5 set with 1.8 times z.
            Scribe.WriteLine((fixed_vertex_count + 5 * free_vertex_idx + 3).ToString + "	    1.4*x_0" + (6 * (bdry_idx - 1) + 6).ToString + "   1.4*y_0" + (6 * (bdry_idx - 1) + 6).ToString + "   z_0" + (6 * (bdry_idx - 1) + 6).ToString)
            Scribe.WriteLine((fixed_vertex_count + 5 * free_vertex_idx + 4).ToString + "	    1.4*x_0" + (6 * (bdry_idx - 1) + 6).ToString + "   1.4*y_0" + (6 * (bdry_idx - 1) + 6).ToString + "   2.8*z_0" + (6 * (bdry_idx - 1) + 6).ToString)
            Scribe.WriteLine((fixed_vertex_count + 5 * free_vertex_idx + 5).ToString + "	        x_0" + (6 * (bdry_idx - 1) + 5).ToString + "       y_0" + (6 * (bdry_idx - 1) + 5).ToString + "   1.8*z_0" + (6 * (bdry_idx - 1) + 5).ToString)
        End Using
    End Sub

    'Subroutine to make a number of free edges during container geometry setup process:
    Private Sub make_free_edge(ByVal edge_count As Integer, ByVal free_edge_idx As Integer, ByVal fixed_vertex_count As Integer, ByVal free_vertex_idx As Integer, ByVal bdry_on As Boolean, ByVal bdry_idx As Integer)
        ' Writes a closed loop of five edges over the block made by make_free_vertex with the same
        ' fixed_vertex_count and free_vertex_idx: 1→2, 2→3, 3→4, 4→5 and 5→1. Edge IDs step by
        ' five per free_edge_idx, so edge_count = 40 and free_edge_idx = 1 give 46 to 50.
        Using Scribe As StreamWriter = System.IO.File.AppendText(File_Name_Vane)
            ' Only the first edge, between the two base vertices, is green. When bdry_on is set it
            ' is also tied to boundary bdry_idx, matching the two boundary vertices written by
            ' make_free_vertex.
            If bdry_on = True Then Scribe.WriteLine((edge_count + 5 * free_edge_idx + 1).ToString + " 	" + (fixed_vertex_count + 5 * free_vertex_idx + 1).ToString + "	" + (fixed_vertex_count + 5 * free_vertex_idx + 2).ToString + "	boundary " + bdry_idx.ToString + " color green") Else Scribe.WriteLine((edge_count + 5 * free_edge_idx + 1).ToString + " 	" + (fixed_vertex_count + 5 * free_vertex_idx + 1).ToString + "	" + (fixed_vertex_count + 5 * free_vertex_idx + 2).ToString + " color green")
            Scribe.WriteLine((edge_count + 5 * free_edge_idx + 2).ToString + " 	" + (fixed_vertex_count + 5 * free_vertex_idx + 2).ToString + "	" + (fixed_vertex_count + 5 * free_vertex_idx + 3).ToString)
            Scribe.WriteLine((edge_count + 5 * free_edge_idx + 3).ToString + " 	" + (fixed_vertex_count + 5 * free_vertex_idx + 3).ToString + "	" + (fixed_vertex_count + 5 * free_vertex_idx + 4).ToString)
            Scribe.WriteLine((edge_count + 5 * free_edge_idx + 4).ToString + " 	" + (fixed_vertex_count + 5 * free_vertex_idx + 4).ToString + "	" + (fixed_vertex_count + 5 * free_vertex_idx + 5).ToString)
            ' The fifth edge goes back to the block's first vertex, closing the ring.
            Scribe.WriteLine((edge_count + 5 * free_edge_idx + 5).ToString + " 	" + (fixed_vertex_count + 5 * free_vertex_idx + 5).ToString + "	" + (fixed_vertex_count + 5 * free_vertex_idx + 1).ToString)
        End Using
    End Sub

    'Subroutine to make a free edge connecting fixed vertices in the container geometry setup process:
    Private Sub make_free_edge_1(ByVal edge_count As Integer, ByVal free_edge_idx As Integer, ByVal fixed_vertex_count As Integer, ByVal free_vertex_idx As Integer, ByVal local_idx As Integer)
        ' Writes free_vertex_idx + 1 clear edges, each joining local vertex local_idx of block idx
        ' to the same local vertex of block idx + 1, so block free_vertex_idx + 1 must also be
        ' written. Example: fixed_vertex_count = 10, local_idx = 2 and free_vertex_idx = 3 give
        ' 12→17, 17→22, 22→27 and 27→32. Edge IDs step by four per free_edge_idx.
        Using Scribe As StreamWriter = System.IO.File.AppendText(File_Name_Vane)
            For idx As Integer = 0 To free_vertex_idx
                Scribe.WriteLine((edge_count + 4 * free_edge_idx + idx + 1).ToString + " 	" + (fixed_vertex_count + 5 * idx + local_idx).ToString + "	" + (fixed_vertex_count + 5 * (idx + 1) + local_idx).ToString + " color clear")
            Next
        End Using
    End Sub

    'Subroutine to make a number of free facets during container geometry setup process by using a combination of fixed and free edges:
    Private Sub make_free_facet(ByVal facet_idx As Integer, ByVal edge_count As Integer, ByVal free_edge_idx_1 As Integer, ByVal fixed_edge_count As Integer, ByVal edge_local_id As Integer, ByVal free_edge_idx_2 As Integer)
        ' Writes four facets with IDs 4*facet_idx + 1 to + 4, one per step between consecutive
        ' vertex blocks. Each facet lists four edges, and a minus sign takes that edge in reverse.
        ' Strip edges are numbered as in make_free_edge_1. Ring edges are numbered as in
        ' make_free_edge with fixed_edge_count as the offset, so ring edge edge_local_id of blocks
        ' idx - 1 and idx forms the facet's other two sides.
        Using Scribe As StreamWriter = System.IO.File.AppendText(File_Name_Vane)
            For idx As Integer = 1 To 4
                ' For step idx, strip 1 reversed runs from block idx down to block idx - 1. The
                ' ring edge of block idx - 1, reversed, runs from local vertex edge_local_id + 1
                ' back to edge_local_id; strip 2 climbs to block idx; and the ring edge of block
                ' idx returns to the start. The loop closes only if strip 1 follows the vertex
                ' after edge_local_id (vertex 1 when edge_local_id is 5) and strip 2 follows
                ' edge_local_id itself.
                Scribe.WriteLine((4 * facet_idx + idx).ToString + "  " + (-(edge_count + 4 * free_edge_idx_1 + idx)).ToString + "	" + (-(fixed_edge_count + 5 * (idx - 1) + edge_local_id)).ToString + "	" + (edge_count + 4 * free_edge_idx_2 + idx).ToString + "	" + (fixed_edge_count + 5 * idx + edge_local_id).ToString + " frontcolor lightblue xmc ymc zmc tension 1")
            Next idx
        End Using
    End Sub

    'Subroutine to check Sanity of the third tab page of Constraints, Sponge Setup 2, parameters:
    Private Sub sponge2_sanity_check(ByRef excFound As Boolean)

        ' The vane scripts define the start height and the lower dome's contact line for a flat
        ' or convex previewed lower dome alone (lower_cap_half_z > 0 or = 0).
        If lower_cap_half_z < 0 Then
            ' Each failing check shows a message, sets excFound and returns at once, so only the
            ' first problem is reported. excFound is never set back to False here, so the caller
            ' has to clear it before the call.
            objHost.PlugInShowMessage("The vanes cannot stand on a concave lower dome, please preview a container with a positive real number or zero for Semimajor Axis (lower)", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        'Check Sanity for Vane Count:
        If (tbVaneCount.TextLength = 0) Then
            objHost.PlugInShowMessage("Please enter a non-zero integer for the vane count", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        ' Non-numeric text or values outside -32768 to 32767 are reported as invalid. A
        ' negative count passes this check.
        Dim vaneCount As Short
        If (Not Int16.TryParse(tbVaneCount.Text, vaneCount)) OrElse (vaneCount = 0) Then
            objHost.PlugInShowMessage("Please enter a non-zero integer for the vane count", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        'Check vane length:
        If (tbVaneLength.TextLength = 0) Then
            objHost.PlugInShowMessage("Please enter a non-zero real number for the vane length", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        If (Convert.ToDouble(tbVaneLength.Text) = 0) Then
            objHost.PlugInShowMessage("Please enter a non-zero real number for the vane length", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        'Check Sanity for Vane Width:
        If (tbVaneWidth.TextLength = 0) Then
            objHost.PlugInShowMessage("Please enter a non-zero real number for the vane width", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        ' As with the length, a negative width passes; only zero is rejected.
        If (Convert.ToDouble(tbVaneWidth.Text) = 0) Then
            objHost.PlugInShowMessage("Please enter a non-zero real number for the vane width", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        ' Thickness, displacement and contact angle are only checked for being empty; zero,
        ' negatives and any other text pass this routine.
        If (tbVaneThickness.TextLength = 0) Then
            objHost.PlugInShowMessage("Please enter a real number for the vane thickness", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        If (tbDisplacement.TextLength = 0) Then
            objHost.PlugInShowMessage("Please enter a real number for the vane inner side displacement", "Cylindrical/Spherical container sponge 2")
            excFound = True
            Exit Sub
        End If

        ' Being the last check, this one needs no Exit Sub.
        If (tbCAVaneWall.TextLength = 0) Then
            objHost.PlugInShowMessage("Please enter a real number for the contact angle on the vane walls", "Cylindrical/Spherical container sponge 2")
            excFound = True
        End If
    End Sub

    'Procedure to merge the vane file and the main cylindrical container geometry files:
    Private Sub file_merger(ByVal fn1 As String, ByVal fn2 As String, ByVal fn3 As String)
        Try
            ' Both inputs are read whole before anything is written, so fn3 may name the same file
            ' as fn1. Forward slashes become backslashes before each path is used.
            Dim MainFileLine() As String = System.IO.File.ReadAllLines(fn1.Replace("/", "\"))
            Dim VaneFileLine() As String = System.IO.File.ReadAllLines(fn2.Replace("/", "\"))
            Dim NombreLineList As New List(Of String) 'Renvoie une liste de taille définie automatiquement
            Dim credit = True
            For index = 0 To MainFileLine.Length - 1
                ' A line starting with vertices_ is copied unchanged, while a vertices header is
                ' preceded by the vane lines. Example: main lines a, vertices, 1 0 0 0 become a,
                ' all vane lines, vertices, 1 0 0 0.
                If (MainFileLine(index).StartsWith("vertices") And (Not (MainFileLine(index).StartsWith("vertices_"))) = True) Then
                    If (credit = True) Then
                        For index_1 = 0 To VaneFileLine.Length - 1
                            NombreLineList.Add(VaneFileLine(index_1)) ' Ajoute l'élément à la suite de ceux déjà ajoutés
                        Next
                        ' credit limits the insertion to the first matching line, and later
                        ' matches are only copied. With no match, the output is the main file
                        ' unchanged.
                        credit = False
                    End If
                    NombreLineList.Add(MainFileLine(index))
                Else
                    NombreLineList.Add(MainFileLine(index))
                End If
            Next

            System.IO.File.WriteAllLines(fn3.Replace("/", "\"), NombreLineList.ToArray)
        Catch ex As Exception
            ' Any read or write error is shown with its full text and the merge is dropped, and
            ' the caller gets no sign of it. fn3 stays as it was if the failure came before
            ' WriteAllLines.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    'Procedure to write the edge element IDs and vertex element IDs of connected or connectible vanes on the sponge into the geometry files:
    Private Sub vane_connected_finite_thickness(ByVal sw As System.IO.StreamWriter, ByVal vane_ct As Integer)
        ' Writes script text that creates six vertex slots and eleven edge slots per vane and ties
        ' adjacent vanes together. The array size here is left as the text vane_ct for the script
        ' to evaluate. The wall constraint names and the edge array size below take this call's
        ' numeric vane_ct.
        sw.WriteLine("define vane_v_id integer[6*vane_ct]")
        sw.WriteLine("//vertex")
        sw.WriteLine("vane_v_setup := {")
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        ' Vane idx stands at angle (idx - 1)*beta. Slot 1 sits at radius disp and slot 2 at disp +
        ' vane_w, both shifted by -vane_t/2 across the vane, while slot 3 sits at the outer radius
        ' on the other side, +vane_t/2. These three form the base and are fixed on constraint
        ' lowcap_f.
        sw.WriteLine("  {vane_v_id[6 * (idx - 1) + 1] := new_vertex(disp*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   disp*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base);")
        sw.WriteLine("   vane_v_id[6 * (idx - 1) + 2] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_oe_z_base);")
        sw.WriteLine("   vane_v_id[6 * (idx - 1) + 3] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   vane_oe_z_base);")
        sw.WriteLine("   for (idx1 := 1; idx1 < 4; idx1 += 1)")
        sw.WriteLine("      {set vertex[vane_v_id[6 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set vertex[vane_v_id[6 * (idx - 1) + idx1]] constraint lowcap_f;")
        sw.WriteLine("      };")
        ' Slot 4 is slot 1 raised by vane_l.
        sw.WriteLine("   vane_v_id[6 * (idx - 1) + 4] := new_vertex(disp*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   disp*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base+vane_l);")

        ' The top's outer slots 5 and 6 sit at slot 4's height for a flat top and vane_w lower for
        ' a curved top.
        If (rbVaneTopFlat.Checked = True) Then
            sw.WriteLine("   vane_v_id[6 * (idx - 1) + 5] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base+vane_l);")
            sw.WriteLine("   vane_v_id[6 * (idx - 1) + 6] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base+vane_l);")
        ElseIf (rbVaneTopCurved.Checked = True) Then
            sw.WriteLine("   vane_v_id[6 * (idx - 1) + 5] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base+vane_l-vane_w);")
            sw.WriteLine("   vane_v_id[6 * (idx - 1) + 6] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   vane_ie_z_base+vane_l-vane_w);")
        End If

        ' The top slots are fixed but get no constraint.
        sw.WriteLine("   for (idx1 := 4; idx1 < 7; idx1 += 1)")
        sw.WriteLine("      {set vertex[vane_v_id[6 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("      };")
        sw.WriteLine("  };")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        ' The procedure runs right after its definition, because the wall constraint lines below
        ' index vane_v_id and need the vertices to exist.
        sw.WriteLine("vane_v_setup")

        ' Slots 1 and 4 of each vane go on two walls: the previous vane's upper wall and the
        ' vane's own lower wall, wrapping to vane_ct for the first vane. With vane_ct = 3, slots
        ' 1/4 get wall_3_u with wall_1_l, slots 7/10 get wall_1_u with wall_2_l, and slots 13/16
        ' get wall_2_u with wall_3_l.
        For idx1 As Integer = 1 To vane_ct
            sw.WriteLine("")
            If idx1 = 1 Then
                sw.WriteLine("set vertex[vane_v_id[" + (6 * (idx1 - 1) + 1).ToString + "]] constraint wall_" + vane_ct.ToString + "_u;")
                sw.WriteLine("set vertex[vane_v_id[" + (6 * (idx1 - 1) + 1).ToString + "]] constraint wall_1_l;")
                sw.WriteLine("set vertex[vane_v_id[" + (6 * (idx1 - 1) + 4).ToString + "]] constraint wall_" + vane_ct.ToString + "_u;")
                sw.WriteLine("set vertex[vane_v_id[" + (6 * (idx1 - 1) + 4).ToString + "]] constraint wall_1_l;")
            Else
                sw.WriteLine("set vertex[vane_v_id[" + (6 * (idx1 - 1) + 1).ToString + "]] constraint wall_" + (idx1 - 1).ToString + "_u;")
                sw.WriteLine("set vertex[vane_v_id[" + (6 * (idx1 - 1) + 1).ToString + "]] constraint wall_" + idx1.ToString + "_l;")
                sw.WriteLine("set vertex[vane_v_id[" + (6 * (idx1 - 1) + 4).ToString + "]] constraint wall_" + (idx1 - 1).ToString + "_u;")
                sw.WriteLine("set vertex[vane_v_id[" + (6 * (idx1 - 1) + 4).ToString + "]] constraint wall_" + idx1.ToString + "_l;")
            End If
        Next

        sw.WriteLine("")
        ' Each vane owns eleven edge slots: 1 to 4 round the base, 5 to 8 round the top, and 9 to
        ' 11 the verticals from slots 1, 2 and 3 up to 4, 5 and 6.
        sw.WriteLine("define vane_e_id integer[11*" + vane_ct.ToString + "]")
        sw.WriteLine("")
        sw.WriteLine("vane_e_setup := {")
        ' The script loop stops before vane_ct because edges 3 and 4 (and 7 and 8) reach into the
        ' next vane's slot 1 (and 4). The last vane is written separately below with vane 1 as its
        ' neighbour.
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        sw.WriteLine("  {vane_e_id[11 * (idx - 1) + 1] := new_edge(vane_v_id[6 * (idx - 1) + 1], vane_v_id[6 * (idx - 1) + 2]);")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 2] := new_edge(vane_v_id[6 * (idx - 1) + 2], vane_v_id[6 * (idx - 1) + 3]);")
        ' Edges 3 and 4 close the base quad between this vane and the next: from slot 3 to the
        ' next vane's slot 1, then back to this vane's slot 1.
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 3] := new_edge(vane_v_id[6 * (idx - 1) + 3], vane_v_id[6 * idx + 1]);")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 4] := new_edge(vane_v_id[6 * idx + 1], vane_v_id[6 * (idx - 1) + 1]);")
        sw.WriteLine("   for (idx1 := 1; idx1 < 5; idx1 += 1)")
        sw.WriteLine("      {set edge[vane_e_id[11 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set edge[vane_e_id[11 * (idx - 1) + idx1]] bare;")
        sw.WriteLine("       set edge[vane_e_id[11 * (idx - 1) + idx1]] color red;")
        sw.WriteLine("       set edge[vane_e_id[11 * (idx - 1) + idx1]] constraint lowcap_f;")
        ' Base edges are fixed, bare, red and on lowcap_f. The even ones, edge 2 across the vane
        ' end and edge 4 back to the vane's own slot 1, are also kept from refining.
        sw.WriteLine("       if idx1 imod 2 == 0 then")
        sw.WriteLine("          {set edge[vane_e_id[11 * (idx - 1) + idx1]] no_refine};")
        sw.WriteLine("      };")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 5] := new_edge(vane_v_id[6 * (idx - 1) + 4], vane_v_id[6 * (idx - 1) + 5]);")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 6] := new_edge(vane_v_id[6 * (idx - 1) + 5], vane_v_id[6 * (idx - 1) + 6]);")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 7] := new_edge(vane_v_id[6 * (idx - 1) + 6], vane_v_id[6 * idx + 4]);")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 8] := new_edge(vane_v_id[6 * idx + 4], vane_v_id[6 * (idx - 1) + 4]);")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 9] := new_edge(vane_v_id[6 * (idx - 1) + 1], vane_v_id[6 * (idx - 1) + 4]);")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 10] := new_edge(vane_v_id[6 * (idx - 1) + 2], vane_v_id[6 * (idx - 1) + 5]);")
        sw.WriteLine("   vane_e_id[11 * (idx - 1) + 11] := new_edge(vane_v_id[6 * (idx - 1) + 3], vane_v_id[6 * (idx - 1) + 6]);")
        ' Top and vertical edges are all fixed, bare, red and kept from refining.
        sw.WriteLine("   for (idx1 := 5; idx1 < 12; idx1 += 1)")
        sw.WriteLine("      {set edge[vane_e_id[11 * (idx - 1) + idx1]] fixed;")
        sw.WriteLine("       set edge[vane_e_id[11 * (idx - 1) + idx1]] bare;")
        sw.WriteLine("       set edge[vane_e_id[11 * (idx - 1) + idx1]] color red;")
        sw.WriteLine("       set edge[vane_e_id[11 * (idx - 1) + idx1]] no_refine;")
        sw.WriteLine("      };")

        ' For a curved top, top edges 5 and 7 go onto vane_upper_prof and may refine again. These
        ' lines are written inside the loop body, so they use the loop's idx.
        If (rbVaneTopCurved.Checked = True) Then
            sw.WriteLine("set edge[vane_e_id[11 * (idx - 1) + 5]] constraint vane_upper_prof;")
            sw.WriteLine("unset edge[vane_e_id[11 * (idx - 1) + 5]] no_refine;")
            sw.WriteLine("set edge[vane_e_id[11 * (idx - 1) + 7]] constraint vane_upper_prof;")
            sw.WriteLine("unset edge[vane_e_id[11 * (idx - 1) + 7]] no_refine;")
        End If

        sw.WriteLine("  };")
        ' Same eleven edges for the last vane, with vane_v_id[1] and [4], the first vane's slots 1
        ' and 4, as the next-vane end points.
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 1] := new_edge(vane_v_id[6 * (vane_ct - 1) + 1], vane_v_id[6 * (vane_ct - 1) + 2]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 2] := new_edge(vane_v_id[6 * (vane_ct - 1) + 2], vane_v_id[6 * (vane_ct - 1) + 3]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 3] := new_edge(vane_v_id[6 * (vane_ct - 1) + 3], vane_v_id[1]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 4] := new_edge(vane_v_id[1], vane_v_id[6 * (vane_ct - 1) + 1]);")
        sw.WriteLine("   for (idx1 := 1; idx1 < 5; idx1 += 1)")
        sw.WriteLine("      {set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] fixed;")
        sw.WriteLine("       set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] bare;")
        sw.WriteLine("       set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] color red;")
        sw.WriteLine("       set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] constraint lowcap_f;")
        sw.WriteLine("       if idx1 imod 2 == 0 then")
        sw.WriteLine("          {set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] no_refine};")
        sw.WriteLine("      };")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 5] := new_edge(vane_v_id[6 * (vane_ct - 1) + 4], vane_v_id[6 * (vane_ct - 1) + 5]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 6] := new_edge(vane_v_id[6 * (vane_ct - 1) + 5], vane_v_id[6 * (vane_ct - 1) + 6]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 7] := new_edge(vane_v_id[6 * (vane_ct - 1) + 6], vane_v_id[4]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 8] := new_edge(vane_v_id[4], vane_v_id[6 * (vane_ct - 1) + 4]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 9] := new_edge(vane_v_id[6 * (vane_ct - 1) + 1], vane_v_id[6 * (vane_ct - 1) + 4]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 10] := new_edge(vane_v_id[6 * (vane_ct - 1) + 2], vane_v_id[6 * (vane_ct - 1) + 5]);")
        sw.WriteLine("   vane_e_id[11 * (vane_ct - 1) + 11] := new_edge(vane_v_id[6 * (vane_ct - 1) + 3], vane_v_id[6 * (vane_ct - 1) + 6]);")
        sw.WriteLine("   for (idx1 := 5; idx1 < 12; idx1 += 1)")
        sw.WriteLine("      {set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] fixed;")
        sw.WriteLine("       set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] bare;")
        sw.WriteLine("       set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] color red;")
        sw.WriteLine("       set edge[vane_e_id[11 * (vane_ct - 1) + idx1]] no_refine;")
        sw.WriteLine("      };")

        ' The curved-top adjustment is repeated for the last vane.
        If (rbVaneTopCurved.Checked = True) Then
            sw.WriteLine("set edge[vane_e_id[11 * (vane_ct - 1) + 5]] constraint vane_upper_prof;")
            sw.WriteLine("unset edge[vane_e_id[11 * (vane_ct - 1) + 5]] no_refine;")
            sw.WriteLine("set edge[vane_e_id[11 * (vane_ct - 1) + 7]] constraint vane_upper_prof;")
            sw.WriteLine("unset edge[vane_e_id[11 * (vane_ct - 1) + 7]] no_refine;")
        End If

        sw.WriteLine("          }")
        sw.WriteLine("//")
        ' Runs after the vertex setup, since every edge refers to vane_v_id entries filled by
        ' vane_v_setup.
        sw.WriteLine("vane_e_setup")
    End Sub

End Class
