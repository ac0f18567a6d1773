Option Strict Off

Imports SEFITPlugInAPI
Imports System.IO
Imports System.Math

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin



#Region "Surface  Evolver - free-surface vane configuration"

    ''' <summary>
    ''' Writes the free-surface mesh for vane_ct vanes, with vane idx at angle (idx - 1)*beta. Each
    ''' vane owns 6 vertices, 15 edges and 8 facets, plus one shared center vertex, so 6 vanes give
    ''' 37 vertices, 90 edges and 48 facets. vane_ct must be at least 1, because the last vane's
    ''' lines index 15*(vane_ct - 1) + 1. Each block is defined as a script command and run straight
    ''' after. The vertex, edge and facet blocks must keep this order, since each reads ids stored
    ''' by the one before.
    ''' </summary>
    Private Sub free_surface_vane_separated_finite_thickness(ByVal sw As System.IO.StreamWriter, ByVal vane_ct As Integer)
        'Create the free surface vanes based on vane boundaries and vane centerline coordinates ********************************************************
        'This subrountine generates finite thickness vanes
        '******************************************************************************************************
        ' Note:
        '       Vanes 
        '                A __ B     D__ C   E __ F               G__ H   I __ J       K __ L      M __ N
        '                    /       \     /          /          \     /           \      /   
        '                   \         \   /          /            \ \ /             \   /
        '                         \         \   /             \             \    /
        '                        vertice/vane   -(vertice/vane+1)   -(vertice/vane+2)   -(vertice/vane+3)
        'create the new vertice in cylindrical coordinates which means vertices are created by R, alpha and Z (height) ***************************************
        sw.WriteLine("define freesurf_v_id integer[6*vane_ct+1]")
        ' Slot k of vane idx is stored at 6*(idx - 1) + k, which is how the edges below find their
        ' vertices.
        sw.WriteLine("freesurf_v_setup := {")
        ' This loop covers every vane; vertices need no wrap to vane 1.
        sw.WriteLine("for (idx := 1; idx < vane_ct + 1; idx += 1)")
        'Separate the vertice creation from initial condition check, so make sure you have vertice before use it
        'Also here is used the finite thicness ****************************************************************************************************
        'Due to that this whole subroutine only generates the vanes from the bottom to the cylinder inside, the Z of all the vanes are at the bottom
        'Fix the first vertex at closed end of downstream earth (at bottom of the tank)
        If Me.lower_cap_half_z > 0 Then
            ' The opening brace of the script loop body is written inside this If, and the "  };"
            ' after the loop closes it, so every branch has to emit it. For vane 1 (angle 0),
            ' vertex 1 lands at (R, -vane_t/2) and vertex 2 at (R, +vane_t/2), where R = disp +
            ' freesurf_transv_sc*vane_w. The pair therefore straddles the vane by its thickness.
            sw.WriteLine("  {freesurf_v_id[6 * (idx - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
            sw.WriteLine("   freesurf_v_id[6 * (idx - 1) + 2] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
        ElseIf Me.lower_cap_half_z = 0 Then
            ' When lower_cap_half_z is exactly 0, vertices 1 and 2 start at z = -len_cyl/2 instead
            ' of freesurf_z_ini.
            sw.WriteLine("  {freesurf_v_id[6 * (idx - 1) + 1] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   -len_cyl/2);")
            sw.WriteLine("   freesurf_v_id[6 * (idx - 1) + 2] := new_vertex((disp + freesurf_transv_sc*vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),  (disp + freesurf_transv_sc*vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   -len_cyl/2);")
        End If


        'initial condition of these vertices(vane end face inner contact line) which should be set on the lower cap (since Evolver is positive z down and "-h" is lower cap height due to that z = 0 is the initial free surface level) which means
        'z coordinate i.e. z-position is equal to "-lower_cap_half_z" in Evolver frame and 
        'r (radius) coordinate are equal to disp*vane_percentage in Evolver frame
        'alpha (θ) coordinate has two different value occupation on the bottom of the clylindrical (CCW) frame which are 1.5vane_w*gamma/D, for 
        '"+" side (parallel to the closer vane) and "-" side (parallel to the further vane)
        '*************************

        'alpha coordinate has two different value occupation on the initial free surface which are "+ vw/D" and  "- vw/D" for "+" side and "-" side
        'z-position is equal to "-freesurf_z" in Evolver frame,

        sw.WriteLine("   for (idx1 := 1; idx1 < 3; idx1 += 1)")
        ' idx1 takes 1 and 2, the two vertices at radius disp + freesurf_transv_sc*vane_w.
        sw.WriteLine("      {set vertex[freesurf_v_id[6 * (idx - 1) + idx1]] constraint lowcap_cl;")
        sw.WriteLine("       set vertex[freesurf_v_id[6 * (idx - 1) + idx1]] constraint initialize_xy;")
        sw.WriteLine("      };")

        'Other vertices(vane end face outer contact line) of the vanes with some initial condition pre-defined 
        'Here we need to fix all the outer contact line to the cylinder, and due to the initialization, a greater than 2-D area is bounded by vanes, cylinders 
        'and contact line, so it is a very regular shape, which results in that these vertices are only fixed at cylinder only on z ("freesurf_z_ini"), 
        'and other parts still need refine and the shape is changed by the energy
        sw.WriteLine("   freesurf_v_id[6 * (idx - 1) + 3] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
        ' Vertices 3 and 4 sit at radius disp + vane_w, while 5 and 6 sit at radius disp. The
        ' sides do not follow slot order: 1, 3 and 6 are offset by -vane_t/2 across the vane, and
        ' 2, 4 and 5 by +vane_t/2. The wall_*_l and wall_*_u constraints below follow this split.
        sw.WriteLine("   freesurf_v_id[6 * (idx - 1) + 4] := new_vertex((disp + vane_w)*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   (disp + vane_w)*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),   freesurf_z_ini);")
        sw.WriteLine("   freesurf_v_id[6 * (idx - 1) + 5] := new_vertex(disp*cos((idx - 1)*beta) - vane_t/2*sin((idx - 1)*beta),   disp*sin((idx - 1)*beta) + vane_t/2*cos((idx - 1)*beta),    freesurf_z_ini);")
        sw.WriteLine("   freesurf_v_id[6 * (idx - 1) + 6] := new_vertex(disp*cos((idx - 1)*beta) + vane_t/2*sin((idx - 1)*beta),   disp*sin((idx - 1)*beta) - vane_t/2*cos((idx - 1)*beta),    freesurf_z_ini);")
        'in Evolver , initial coodrinate is (x, y, z), which means the default initial y and z coordinates are only z = 0 for the y and z = 0 for the z which means these two vertex are on the 
        ' initial free surface which is the Z = 0 (original coordinate), since the "axis_aligned.cmd" has been loaded in the matrix setup.cmd, which make the center x, y = 0(Evolver coordinate), 
        'so it will rotate the cylinder coordinate and to make the new axis in the Evolver command still "z" is the rotationary axis please refer to the comment in the 
        'matrix_setup_code.evolver
        sw.WriteLine("   for (idx1 := 3; idx1 < 7; idx1 += 1)")
        ' idx1 runs 3 to 6.
        sw.WriteLine("      {set vertex[freesurf_v_id[6 * (idx - 1) + idx1]] constraint initialize_z};")
        'rested by idx (# of vanes)
        sw.WriteLine("  };")

        'center vertex (which is set at the initial gas liquid free surface and the tangent point between 6 vanes, the origin of the whole coordinates)
        sw.WriteLine("freesurf_v_id[6*vane_ct + 1] := new_vertex(0, 0,    freesurf_z_ini);")
        'fix the center of the tank
        sw.WriteLine("set vertex[freesurf_v_id[6*vane_ct + 1]] constraint  x_center;")
        ' The center vertex takes the last slot, 6*vane_ct + 1 (37 for 6 vanes), and edges 14 and
        ' 15 of every vane end on it.
        sw.WriteLine("set vertex[freesurf_v_id[6*vane_ct + 1]] constraint  y_center;")
        sw.WriteLine("set vertex[freesurf_v_id[6*vane_ct + 1]] constraint  initialize_z;")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("freesurf_v_setup")
        sw.WriteLine("")
        'wall of each vane
        For idx As Integer = 1 To vane_ct
            'define vane_vertex (vane wall vertex, so defined the vane surface) which are last 4 vertices in each vane definition (6*idx - 5) ~ (6*idx - 2)
            sw.WriteLine("")
            ' Constraint vertex of those vanes' wall to the cylinder which is the 2nd and fifth vertex (6*idx-4 and 6*idx-2) of each wall
            If cbAddVaneOneSidedConstraint.Checked = True Then
                ' Vertices 1 and 2 take wall constraints only in one-sided mode, while 3 and 4
                ' always do. Vertex 1 goes to _l and vertex 2 to _u, matching their offsets.
                sw.WriteLine("set vertex[freesurf_v_id[" + (6 * (idx - 1) + 1).ToString() + "]] constraint  wall_" + (idx).ToString() + "_l")
                sw.WriteLine("set vertex[freesurf_v_id[" + (6 * (idx - 1) + 2).ToString() + "]] constraint  wall_" + (idx).ToString() + "_u")
            End If
            sw.WriteLine("set vertex[freesurf_v_id[" + (6 * (idx - 1) + 3).ToString() + "]] constraint  wall_" + (idx).ToString() + "_l")
            sw.WriteLine("set vertex[freesurf_v_id[" + (6 * (idx - 1) + 4).ToString() + "]] constraint  wall_" + (idx).ToString() + "_u")
            For idx1 As Integer = 3 To 4
                ' Vertices 3 and 4 also sit on this vane's end face, and 5 and 6 (below) on its
                ' inner face.
                sw.WriteLine("set vertex[freesurf_v_id[" + (6 * (idx - 1) + idx1).ToString() + "]] constraint vane_" + (idx).ToString() + "_end_face;")
            Next idx1

            'Constraint vertex of those vanes' wall to the end face of the vane which is the 1st, 3rd, 4th and 6th vertex (6*idx-5, 6*idx-3, and 6*idx-2, 6*idx-0) of each wall
            sw.WriteLine("")
            sw.WriteLine("set vertex[freesurf_v_id[" + (6 * (idx - 1) + 5).ToString() + "]] constraint  wall_" + (idx).ToString() + "_u")
            sw.WriteLine("set vertex[freesurf_v_id[" + (6 * (idx - 1) + 6).ToString() + "]] constraint  wall_" + (idx).ToString() + "_l")
            For idx1 As Integer = 5 To 6
                sw.WriteLine("set vertex[freesurf_v_id[" + (6 * (idx - 1) + idx1).ToString() + "]] constraint vane_" + (idx).ToString() + "_inner_face;")
            Next idx1

        Next idx
        '
        sw.WriteLine("define freesurf_e_id integer[15*" + vane_ct.ToString() + "]")
        sw.WriteLine("freesurf_e_setup := {")
        ' The loop stops one short of vane_ct because edges 5 and 8 to 11 reach into the next
        ' vane's vertices (6*idx + 1, + 3, + 6). For example, with vane_ct = 6 and idx = 5, 6*5 +
        ' 3 = 33 is vertex 3 of vane 6. The last vane is written out below and wraps to vertices
        ' 1, 3 and 6 of vane 1.
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        sw.WriteLine("  {freesurf_e_id[15 * (idx - 1) + 1] := new_edge(freesurf_v_id[6 * (idx - 1) + 1], freesurf_v_id[6 * (idx - 1) + 2]);") 'For Evolver , the current edge connecting the vertex
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 2] := new_edge(freesurf_v_id[6 * (idx - 1) + 1], freesurf_v_id[6 * (idx - 1) + 3]);") 'A, C and D, F and G, H of the #1 vane in figure.
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 3] := new_edge(freesurf_v_id[6 * (idx - 1) + 1], freesurf_v_id[6 * (idx - 1) + 4]);") 'cannot cross the other facet edge( B, D, E, G, H, I, J, L, M, N points)

        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 4] := new_edge(freesurf_v_id[6 * (idx - 1) + 2], freesurf_v_id[6 * (idx - 1) + 4]);")
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 5] := new_edge(freesurf_v_id[6 * (idx - 1) + 2], freesurf_v_id[6 * idx + 3]);") 'B, D and E, G and H, I and J, L and M, N and A of the #1 vane in figure
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 6] := new_edge(freesurf_v_id[6 * (idx - 1) + 4], freesurf_v_id[6 * (idx - 1) + 3]);")

        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 7] := new_edge(freesurf_v_id[6 * (idx - 1) + 5], freesurf_v_id[6 * (idx - 1) + 4]);")
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 8] := new_edge(freesurf_v_id[6 * (idx - 1) + 2], freesurf_v_id[6 * idx + 1]);") 'Edge make up of the center vertex as well as the inner edge of the 6 vanes
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 9] := new_edge(freesurf_v_id[6 * (idx - 1) + 4], freesurf_v_id[6 * idx + 3]);")
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 10] := new_edge(freesurf_v_id[6 * (idx - 1) + 5], freesurf_v_id[6 * idx + 6]);")
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 11] := new_edge(freesurf_v_id[6 * (idx - 1) + 4], freesurf_v_id[6 * idx + 6]);")
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 12] := new_edge(freesurf_v_id[6 * (idx - 1) + 6], freesurf_v_id[6 * (idx - 1) + 5]);")
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 13] := new_edge(freesurf_v_id[6 * (idx - 1) + 3], freesurf_v_id[6 * (idx - 1) + 6]);")
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 14] := new_edge(freesurf_v_id[6 * (idx - 1) + 5], freesurf_v_id[6*vane_ct+1]);") 'Edge make up of the center vertex as well as the lower end edge of the 6 vanes
        sw.WriteLine("   freesurf_e_id[15 * (idx - 1) + 15] := new_edge(freesurf_v_id[6*vane_ct + 1], freesurf_v_id[6 * (idx - 1) + 6]);") 'J and M points connection
        'since Evolver element record the edge normal, so we can only constraint it to the lower cap BUT those edge for refine network vanes 
        'Constraint vertex of those vanes' wall to the cylinder and end at the cylinder which are the 8th, 9th, and 15th edges (15*idx-8, 15*idx-7 and 15*idx+1) of each wall
        'Since all A, B, L, M, N, B and M on the cylinder and on the lower cap, so these edges are on the lower cap and the cylinder
        sw.WriteLine("   for (idx1 := 2; idx1 < 6; idx1 += 1)")
        ' idx1 runs 2 to 5; together with edge 9, these edges take lowcap_in.
        sw.WriteLine("      {set edge[freesurf_e_id[15 * (idx - 1) + idx1]] constraint lowcap_in;")
        sw.WriteLine("      };")
        sw.WriteLine("   set edge[freesurf_e_id[15 * (idx - 1) + 9]] constraint lowcap_in;")
        ' Edges 7 (5-4), 12 (6-5) and 13 (3-6) get z_zone here. Their face and wall constraints
        ' are added after the setup runs.
        sw.WriteLine("   set edge[freesurf_e_id[15 * (idx - 1) + 7]] constraint z_zone;")
        sw.WriteLine("   set edge[freesurf_e_id[15 * (idx - 1) + 12]] constraint z_zone;")
        sw.WriteLine("   set edge[freesurf_e_id[15 * (idx - 1) + 13]] constraint z_zone;")
        'Constraint vertex of those vanes' wall to cylinder which is the 1st and 8th edge of each wall
        sw.WriteLine("   for (idx1 := 1; idx1 < 9; idx1 += 7)")
        ' idx1 takes 1 then 8 (step 7). Edges 1 and 8 are flagged as contact-line edges here, and
        ' edges 7 and 13 are flagged after the setup runs.
        sw.WriteLine("      {set edge[freesurf_e_id[15 * (idx - 1) + idx1]] constraint lowcap_cl;")
        sw.WriteLine("       edge[freesurf_e_id[15 * (idx - 1) + idx1]].__e_on_cl := 1 ;")
        sw.WriteLine("      };")
        sw.WriteLine("  };")


        'define edge surrounding last vane( which adjacent to the vane0) with some special initial condition( V J << I ( from point J to point I, from vane 1 to vane 2 )
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 1] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 1], freesurf_v_id[6 * (vane_ct - 1) + 2]);") 'For Evolver ,the current edge connecting the vertex
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 2] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 1], freesurf_v_id[6 * (vane_ct - 1) + 3]);") 'A, C and D, F and G, H of the #1 vane in figure,
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 3] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 1], freesurf_v_id[6 * (vane_ct - 1) + 4]);") 'cannot cross the other facet edge( B, D, E, G, H, I, J, L, M, N points)

        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 4] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 2], freesurf_v_id[6 * (vane_ct - 1) + 4]);") 'point B and point D in the figure
        ' Edges 5, 8, 9, 10 and 11 of the last vane close the ring on vane 1's vertices 3, 1, 3, 6
        ' and 6.
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 5] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 2], freesurf_v_id[3]);")
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 6] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 4], freesurf_v_id[6 * (vane_ct - 1) + 3]);")

        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 7] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 5], freesurf_v_id[6 * (vane_ct - 1) + 4]);")
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 8] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 2], freesurf_v_id[1]);") 'point V and DQSECT in the Figure
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 9] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 4], freesurf_v_id[3]);")
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 10] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 5], freesurf_v_id[6]);")
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 11] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 4], freesurf_v_id[6]);") 'end point J and QSECT in the Figure
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 12] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 6], freesurf_v_id[6 * (vane_ct - 1) + 5]);")
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 13] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 3], freesurf_v_id[6 * (vane_ct - 1) + 6]);")
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 14] := new_edge(freesurf_v_id[6 * (vane_ct - 1) + 5], freesurf_v_id[6*vane_ct+1]);") 'end point I and DSECT in the Figure
        sw.WriteLine("freesurf_e_id[15 * (vane_ct - 1) + 15] := new_edge(freesurf_v_id[6*vane_ct + 1], freesurf_v_id[6 * (vane_ct - 1) + 6]);") 'M and QSECT in the Figure

        'Constraint vertex of those vanes' wall to the cylinder and end at the cylinder which REPLACE THE PREVIOUS LOWCAP which are the 8th edge (15*idx-7) of each wall
        sw.WriteLine("   for (idx1 := 2; idx1 < 6; idx1 += 1)")
        ' These repeat the loop's constraint settings for the last vane, which the loop skips. A
        ' change to one must be made to the other.
        sw.WriteLine("      {set edge[freesurf_e_id[15 * (vane_ct - 1) + idx1]] constraint lowcap_in;")
        sw.WriteLine("      };")
        sw.WriteLine("   set edge[freesurf_e_id[15 * (vane_ct - 1) + 9]] constraint lowcap_in;")
        sw.WriteLine("   set edge[freesurf_e_id[15 * (vane_ct - 1) + 7]] constraint z_zone;")
        sw.WriteLine("   set edge[freesurf_e_id[15 * (vane_ct - 1) + 12]] constraint z_zone;")
        sw.WriteLine("   set edge[freesurf_e_id[15 * (vane_ct - 1) + 13]] constraint z_zone;")
        'Constraint vertex of those vanes' wall to cylinder which is the 1st and 8th edge of each wall
        sw.WriteLine("   for (idx1 := 1; idx1 < 9; idx1 += 7)")
        sw.WriteLine("      {set edge[freesurf_e_id[15 * (vane_ct - 1) + idx1]] constraint lowcap_cl;")
        sw.WriteLine("       edge[freesurf_e_id[15 * (vane_ct - 1) + idx1]].__e_on_cl := 1;")
        sw.WriteLine("      };")
        sw.WriteLine("          }")
        sw.WriteLine("//")
        sw.WriteLine("freesurf_e_setup")
        sw.WriteLine("//")
        'Three different constraint actions on each edge of the 1-5 edge -- (idx --> vane #)
        For idx1 As Integer = 1 To vane_ct
            ' This covers every vane, the last one included, because these edges stay within their
            ' own vane.
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 6).ToString() + "]] constraint  vane_" + (idx1).ToString() + "_end_face_cl")
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 6).ToString() + "]] constraint  wall_" + (idx1).ToString() + "_end_face_brac")
            ' Edges 6 and 12 span the vane thickness, 3-4 across the end face and 5-6 across the
            ' inner face. no_refine keeps each one a single edge when the surface is refined.
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 6).ToString() + "]] no_refine")
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 7).ToString() + "]] constraint  wall_" + (idx1).ToString() + "_u_cl")
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 7).ToString() + "]] constraint  wall_" + (idx1).ToString() + "_u_side_brac")
            ' Edges 7 and 13 join 1 and 8 as flagged contact-line edges. Edges 6 and 12 are not
            ' flagged.
            sw.WriteLine("edge[freesurf_e_id[" + (15 * (idx1 - 1) + 7).ToString() + "]].__e_on_cl := 1")
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 12).ToString() + "]] constraint  vane_" + (idx1).ToString() + "_inner_face_cl")
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 12).ToString() + "]] constraint  wall_" + (idx1).ToString() + "_inner_face_brac")
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 12).ToString() + "]] no_refine")
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 13).ToString() + "]] constraint  wall_" + (idx1).ToString() + "_l_cl")
            sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 13).ToString() + "]] constraint  wall_" + (idx1).ToString() + "_l_side_brac")
            sw.WriteLine("edge[freesurf_e_id[" + (15 * (idx1 - 1) + 13).ToString() + "]].__e_on_cl := 1")
            If idx1 = vane_ct Then
                ' 9-10-2013 delete the previous setup of vane_ct vane constraint since it has been merged in the beginning (attain the connectivity )  
                'The previous setup still keep since although it is the same as it is, but they are belong different vanes, until now, they are not actual the same, since all the edges are directional
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (vane_ct - 1) + 9).ToString() + "]] constraint wall_" + (vane_ct).ToString() + "_u_nn;")
                ' The gap after the last vane is bounded by its upper wall and by vane 1's lower
                ' wall, so the wrap uses wall_1 rather than wall_(vane_ct + 1).
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (vane_ct - 1) + 9).ToString() + "]] constraint wall_1_l_np;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (vane_ct - 1) + 10).ToString() + "]] constraint wall_" + (vane_ct).ToString() + "_u_nn;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (vane_ct - 1) + 10).ToString() + "]] constraint wall_1_l_np;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (vane_ct - 1) + 11).ToString() + "]] constraint wall_" + (vane_ct).ToString() + "_u_nn;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (vane_ct - 1) + 11).ToString() + "]] constraint wall_1_l_np;")
            Else
                ' Edges 9, 10 and 11 cross the gap from vane idx to the next vane's vertices 3 and
                ' 6. They therefore take the upper wall of this vane and the lower wall of the
                ' next.
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 9).ToString() + "]] constraint wall_" + (idx1).ToString() + "_u_nn;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 9).ToString() + "]] constraint wall_" + (idx1 + 1).ToString() + "_l_np;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 10).ToString() + "]] constraint wall_" + (idx1).ToString() + "_u_nn;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 10).ToString() + "]] constraint wall_" + (idx1 + 1).ToString() + "_l_np;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 11).ToString() + "]] constraint wall_" + (idx1).ToString() + "_u_nn;")
                sw.WriteLine("   set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 11).ToString() + "]] constraint wall_" + (idx1 + 1).ToString() + "_l_np;")
            End If

            ' Apply the 1-SIDED constraint to evolver tank
            If cbAddVaneOneSidedConstraint.Checked = True Then
                ' In one-sided mode, edges 2, 3 and 4 join vertices 1 and 2 to 3 and 4. Edge 2
                ' (1-3) stays on the _l side and edge 4 (2-4) on the _u side, matching the vertex
                ' constraints set earlier.
                sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 2).ToString() + "]] constraint vane_" + (idx1).ToString() + "_end_face_out")
                sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 2).ToString() + "]] constraint wall_" + (idx1).ToString() + "_l")
                sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 3).ToString() + "]] constraint vane_" + (idx1).ToString() + "_end_face_out")
                sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 4).ToString() + "]] constraint vane_" + (idx1).ToString() + "_end_face_out")
                sw.WriteLine("set edge[freesurf_e_id[" + (15 * (idx1 - 1) + 4).ToString() + "]] constraint wall_" + (idx1).ToString() + "_u")
            End If
        Next idx1
        sw.WriteLine("//")

        'Due to the symmetry of the vane(facet) in the same direction, so there is no need to create the corresponding vane from the top
        'define the surface for the vane
        sw.WriteLine("define freesurf_b_id integer[1]")
        ' A single body is made, and all 8*vane_ct facets take it as frontbody below.
        sw.WriteLine("freesurf_b_id[1] := new_body")
        'Separate the face definition from initialization part for the sake of thick problem
        sw.WriteLine("define freesurf_f_id integer[8*" + vane_ct.ToString() + "]") 'consider the facets for each vane on the side walls which are 8 facets (actually about half vane the whole vane is same as the previous case, for consideration that thickness of the vane is much smaller than other dimension)
        sw.WriteLine("")
        sw.WriteLine("freesurf_f_setup := {")
        ' This has the same bound as the edge loop. Facets 3, 5 and 7 use edges 2, 13 and 15 of
        ' the next vane (15*idx + 2, + 13, + 15), so the last vane is written below with the edges
        ' of vane 1. Every edge already exists here because freesurf_e_setup has run.
        sw.WriteLine("for (idx := 1; idx < vane_ct; idx += 1)")
        ' Each facet lists three edges head to tail, and a negative id runs an edge backwards.
        ' Here that is 1->4 (e3), 4->3 (e6), then -e2 for 3->1. The resulting orientation decides
        ' which side frontbody places the body on, so new facets must keep this chaining.
        sw.WriteLine("   {freesurf_f_id[8 * (idx - 1) + 1] := new_facet(freesurf_e_id[15 * (idx - 1) + 3],  freesurf_e_id[15 * (idx - 1) + 6],  -freesurf_e_id[15 * (idx - 1) + 2]);")    'left wall of vane (actually left 2/3 of the near-down half vane wall)
        sw.WriteLine("    freesurf_f_id[8 * (idx - 1) + 2] := new_facet(freesurf_e_id[15 * (idx - 1) + 1],  freesurf_e_id[15 * (idx - 1) + 4],  -freesurf_e_id[15 * (idx - 1) + 3]);")
        ' the facet_normal: freesurf_f_id[8 * (idx - 1) + 1] = 7 = 8*(1-1)+1 =  8 * (idx - 1) + 7 ===> 8 * (idx - 1) + 1 and 8 * (idx - 1) + 7 are the facets at the original surface
        ' freesurf_e_id[15 * (idx - 1) + 3] = (15*(idx-1)+3)
        ' the edge normal: -freesurf_e_id[15 * (idx - 1) + 2] = (15*(idx-1)+2)
        ' the positive right wall of vane which is corresponding to the new vane which is at the right of this vane (Define this right wall of the new vane, now it is the left wall of the new vane)
        sw.WriteLine("    freesurf_f_id[8 * (idx - 1) + 3] := new_facet(freesurf_e_id[15 * (idx - 1) + 8],  freesurf_e_id[15 * idx + 2],  -freesurf_e_id[15 * (idx - 1) + 5]);")
        sw.WriteLine("    freesurf_f_id[8 * (idx - 1) + 4] := new_facet(freesurf_e_id[15 * (idx - 1) + 5],  -freesurf_e_id[15 * (idx - 1) + 9],  -freesurf_e_id[15 * (idx - 1) + 4]);")
        sw.WriteLine("    freesurf_f_id[8 * (idx - 1) + 5] := new_facet(freesurf_e_id[15 * (idx - 1) + 9],  freesurf_e_id[15 * idx + 13], -freesurf_e_id[15 * (idx - 1) + 11]);")  'right wall of vane 
        sw.WriteLine("    freesurf_f_id[8 * (idx - 1) + 6] := new_facet(freesurf_e_id[15 * (idx - 1) + 11], -freesurf_e_id[15 * (idx - 1) + 10],  freesurf_e_id[15 * (idx - 1) + 7]);")
        sw.WriteLine("    freesurf_f_id[8 * (idx - 1) + 7] := new_facet(freesurf_e_id[15 * (idx - 1) + 10], -freesurf_e_id[15 * idx + 15], -freesurf_e_id[15 * (idx - 1) + 14]);") 'end facet of the vane
        sw.WriteLine("    freesurf_f_id[8 * (idx - 1) + 8] := new_facet(freesurf_e_id[15 * (idx - 1) + 14],  freesurf_e_id[15 * (idx - 1) + 15],  freesurf_e_id[15 * (idx - 1) + 12]);")
        sw.WriteLine("  };")
        sw.WriteLine("freesurf_f_id[8 * (vane_ct - 1) + 1] := new_facet(freesurf_e_id[15 * (vane_ct - 1) + 3],  freesurf_e_id[15 * (vane_ct - 1) + 6],  -freesurf_e_id[15 * (vane_ct - 1) + 2]);")    'left wall of vane (actually left 2/3 of the near-down half vane wall)
        sw.WriteLine("freesurf_f_id[8 * (vane_ct - 1) + 2] := new_facet(freesurf_e_id[15 * (vane_ct - 1) + 1],  freesurf_e_id[15 * (vane_ct - 1) + 4],  -freesurf_e_id[15 * (vane_ct - 1) + 3]);")
        ' Facets 3, 5 and 7 of the last vane close the ring with edges 2, 13 and 15 of vane 1.
        sw.WriteLine("freesurf_f_id[8 * (vane_ct - 1) + 3] := new_facet(freesurf_e_id[15 * (vane_ct - 1) + 8],  freesurf_e_id[2],  -freesurf_e_id[15 * (vane_ct - 1) + 5]);")
        sw.WriteLine("freesurf_f_id[8 * (vane_ct - 1) + 4] := new_facet(freesurf_e_id[15 * (vane_ct - 1) + 5],  -freesurf_e_id[15 * (vane_ct - 1) + 9],  -freesurf_e_id[15 * (vane_ct - 1) + 4]);")
        sw.WriteLine("freesurf_f_id[8 * (vane_ct - 1) + 5] := new_facet(freesurf_e_id[15 * (vane_ct - 1) + 9],  freesurf_e_id[13], -freesurf_e_id[15 * (vane_ct - 1) + 11]);")  'right wall of vane 
        sw.WriteLine("freesurf_f_id[8 * (vane_ct - 1) + 6] := new_facet(freesurf_e_id[15 * (vane_ct - 1) + 11], -freesurf_e_id[15 * (vane_ct - 1) + 10],  freesurf_e_id[15 * (vane_ct - 1) + 7]);")
        sw.WriteLine("freesurf_f_id[8 * (vane_ct - 1) + 7] := new_facet(freesurf_e_id[15 * (vane_ct - 1) + 10], -freesurf_e_id[15], -freesurf_e_id[15 * (vane_ct - 1) + 14]);") 'end facet of the vane
        sw.WriteLine("freesurf_f_id[8 * (vane_ct - 1) + 8] := new_facet(freesurf_e_id[15 * (vane_ct - 1) + 14],  freesurf_e_id[15 * (vane_ct - 1) + 15],  freesurf_e_id[15 * (vane_ct - 1) + 12]);")
        ' This runs over all 8*vane_ct facets, so it must come after the last vane's explicit
        ' facets.
        sw.WriteLine("for (idx := 1; idx < 8*vane_ct + 1; idx += 1)")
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
        For idx As Integer = 1 To vane_ct
            'constraint the side wall facets to the adjacent half thickness of vane surface
            sw.WriteLine("set facet[freesurf_f_id[" + (8 * (idx - 1) + 5).ToString() + "]] constraint wall_" + (idx).ToString() + "_u_nn;")
            sw.WriteLine("set facet[freesurf_f_id[" + (8 * (idx - 1) + 6).ToString() + "]] constraint wall_" + (idx).ToString() + "_u_nn;")
            If idx = vane_ct Then
                sw.WriteLine("set facet[freesurf_f_id[" + (8 * (idx - 1) + 5).ToString() + "]] constraint wall_1_l_np;")
                sw.WriteLine("set facet[freesurf_f_id[" + (8 * (idx - 1) + 6).ToString() + "]] constraint wall_1_l_np;")
            Else
                sw.WriteLine("set facet[freesurf_f_id[" + (8 * (idx - 1) + 5).ToString() + "]] constraint wall_" + (idx + 1).ToString() + "_l_np;")
                sw.WriteLine("set facet[freesurf_f_id[" + (8 * (idx - 1) + 6).ToString() + "]] constraint wall_" + (idx + 1).ToString() + "_l_np;")
            End If
            ' Apply the 1-SIDED constraint to evolver tank
            If cbAddVaneOneSidedConstraint.Checked = True Then
                ' In one-sided mode, facets 1 and 2, which are built from edges 1 to 4, are put on
                ' the same end_face_out constraint as edges 2 to 4.
                sw.WriteLine("set facet[freesurf_f_id[" + (8 * (idx - 1) + 1).ToString() + "]] constraint vane_" + (idx).ToString() + "_end_face_out")
                sw.WriteLine("set facet[freesurf_f_id[" + (8 * (idx - 1) + 2).ToString() + "]] constraint vane_" + (idx).ToString() + "_end_face_out")
            End If
        Next idx
        ' The target is a fraction of the total volume; for example, fill_fraction 0.3 of
        ' vol_total 2.0 gives 0.6. Density 0 keeps the body out of the gravitational energy.
        sw.WriteLine("body[freesurf_b_id[1]].target := fill_fraction*vol_total")
        sw.WriteLine("set body[freesurf_b_id[1]] density 0")
    End Sub

#End Region


End Class
