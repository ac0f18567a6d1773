' Writes a Surface Evolver datafile for N flat, zero-thickness vanes set radially around the z
' axis between two lid planes, then passes the finished file to LoadFEDMP. The form's text-box
' values are copied verbatim into the file as parameters and expressions. The text goes out in a
' fixed order: parameters and macros, constraints, a quantity, vertices, edges, facets, and a read
' section of commands run after loading. ComboBox.SelectedIndex chooses between two meshes, index
' 0 and index 1; both share the per-vane rectangles and the two axis vertices numbered 10N+1 and
' 10N+2. Every vertex, edge and facet number is computed from N, so the vertex, edge and facet
' blocks must stay in step when any of them changes.
Option Strict Off
Option Explicit On
Imports SEFITPlugInAPI
Imports System.IO
Partial Public Class frmOpenStar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole file is built inside one Using block, so the writer is flushed and closed before
    ''' LoadFEDMP reads the file. Only the vane count is parsed here, because the loops need it;
    ''' every other field is written as text for Evolver to evaluate.
    ''' </summary>
    Private Sub zeroVaneThickness(sender As System.Object, e As System.EventArgs)
        Dim VNumber As Integer
        ' Convert.ToInt16 throws FormatException on non-numeric text and OverflowException above
        ' 32767. The same text is also written unchanged as vane_ct, so the mesh built by these
        ' loops and the angle beta used by Evolver come from one value. For example, "4" gives
        ' four vanes 90 degrees apart.
        VNumber = Convert.ToInt16(tbVaneCount.Text)

        ' File.CreateText replaces any existing file at FILE_NAME_FE.
        Using fptr As StreamWriter = File.CreateText(FILE_NAME_FE)

        With fptr
            .WriteLine("// SE-FIT generated data file.")
            .WriteLine("keep_macros")
            .WriteLine("keep_originals")
            ' Contact-line edges are tagged later with "__e_on_cl 1", so the attribute is declared
            ' here, before the edge block refers to it.
            .WriteLine("define edge attribute __e_on_cl integer")
            .WriteLine("parameter vane_ct = " & tbVaneCount.Text)
            .WriteLine("parameter vane_l = " & tbVaneLength.Text)
            .WriteLine("parameter vane_w = " & tbVaneWidth.Text)
            .WriteLine("parameter vane_t = " & tbVaneThickness.Text)
            .WriteLine("parameter disp = " & tbDisplacement.Text)
            .WriteLine("parameter ca = " & tbContactAngle.Text)
            .WriteLine("parameter Bond = " & tbBond.Text)
            .WriteLine("parameter phi_g = " & tbPhiG.Text)
            ' GX and GZ turn the gravity angle phi_g, in degrees, into x and z components. phi_g =
            ' 0 gives GX = 0 and GZ = -1, which is gravity along -z.
            .WriteLine("#define GX  (sin(phi_g*pi/180))")
            .WriteLine("#define GZ  (-cos(phi_g*pi/180))")
            ' wall_t is minus the cosine of the contact angle ca, in degrees, and is used as the
            ' wall-wetting tension. ca = 90 gives 0 and ca = 0 gives -1.
            .WriteLine("#define wall_t (-cos(ca*pi/180))")
            ' beta is the angle between neighbouring vanes, and vane i lies at (i-1)*beta. Four
            ' vanes give 0, 90, 180 and 270 degrees.
            .WriteLine("#define beta (2*pi/vane_ct)")
            .WriteLine("")
            ' The plain lid constraints hold vertices on z = 0 and z = vane_l. The _cl variants
            ' are placed on contact-line edges and carry line integrals.
            .WriteLine("constraint lower_lid")
            .WriteLine("formula: z")
            .WriteLine("")
            ' The lower contact line gets only the wall term -wall_t*y. It needs no gravity term
            ' because the gEnergy integrand below is zero at z = 0.
            .WriteLine("constraint lower_lid_cl")
            .WriteLine("formula: z")
            .WriteLine("energy:")
            .WriteLine("e1: -wall_t*y")
            .WriteLine("e2: 0")
            .WriteLine("e3: 0")
            .WriteLine("")
            .WriteLine("constraint upper_lid")
            .WriteLine("formula: z - vane_l")
            .WriteLine("")
            ' The upper contact line adds the same wall term plus the negative of gEnergy's
            ' integrand evaluated at z = vane_l, multiplied by y. It also adds a content integrand
            ' vane_l*y, which contributes to body volume along this line.
            .WriteLine("constraint upper_lid_cl")
            .WriteLine("formula: z - vane_l")
            .WriteLine("energy:")
            .WriteLine("e1: -wall_t*y + Bond*(vane_l*GX*x*y + 1/2*vane_l^2*GZ*y)")
            .WriteLine("e2: 0")
            .WriteLine("e3: 0")
            .WriteLine("content:")
            .WriteLine("c1: vane_l*y")
            .WriteLine("c2: 0")
            .WriteLine("c3: 0")
            .WriteLine("")
            ' lid_outer_edge is the cylinder r = disp + vane_w that passes through the vane tips.
            ' The nonpositive copy lid_outer_edge_in only keeps points at or inside that radius.
            .WriteLine("constraint lid_outer_edge")
            .WriteLine("formula: sqrt(x^2+y^2)-(disp+vane_w)")
            .WriteLine("")
            .WriteLine("constraint lid_outer_edge_in nonpositive")
            .WriteLine("formula: sqrt(x^2+y^2)-(disp+vane_w)")
            .WriteLine("")
            'Wall Constraint
            For i As Integer = 1 To VNumber
                ' Each vane gets four constraints: its plane, the plane with a contact-line
                ' energy, and two one-sided forms. The VB code only inserts the number i-1;
                ' Evolver evaluates the conditional expressions when it loads the file.
                .WriteLine("constraint wall_" & i.ToString)
                ' The plane through the z axis at angle theta = (i-1)*beta is y - x*tan(theta) =
                ' 0, but tan is undefined at 90 and 270 degrees. Those two cases are therefore
                ' tested first, via (i-1)*2/vane_ct equal to 1/2 or 3/2, and use x = 0 instead.
                ' With 4 vanes, i = 2 gives 1*2/4 = 1/2, so wall_2 is x; i = 1 gives y - x*tan(0),
                ' which is y.
                .WriteLine("formula: " & (i - 1).ToString & "*2/vane_ct == 1/2 ? (x) : (" & (i - 1).ToString & "*2/vane_ct == 3/2 ? (x) : (y - x*tan(" & (i - 1).ToString & "*beta)))")
                .WriteLine("")
                .WriteLine("constraint wall_" & i.ToString & "_cl")
                .WriteLine("formula: " & (i - 1).ToString & "*2/vane_ct == 1/2 ? (x) : (" & (i - 1).ToString & "*2/vane_ct == 3/2 ? (x) : (y - x*tan(" & (i - 1).ToString & "*beta)))")
                .WriteLine("energy:")
                .WriteLine("e1: 0")
                .WriteLine("e2: 0")
                ' The term x/cos(theta) is the radius of a point on the plane y = x*tan(theta). At
                ' 90 degrees the radius is y and at 270 degrees it is -y, which explains the
                ' special cases. Integrated against dz along the contact line, e3 yields wall_t
                ' times an area on the vane measured outward from radius disp.
                .WriteLine("e3: " & (i - 1).ToString & "*2/vane_ct == 1/2 ? (wall_t*(y-disp)) : (" & (i - 1).ToString & "*2/vane_ct == 3/2 ? (wall_t*(-y-disp)) : (wall_t*(x/cos(" & (i - 1).ToString & "*beta)-disp)))")
                .WriteLine("")
                .WriteLine("constraint wall_" & i.ToString & "_nn nonnegative")
                ' The sign flips for angles strictly between 90 and 270 degrees, where
                ' (theta-pi/2)*(theta-3*pi/2) < 0. With that flip the nonnegative side is the
                ' counterclockwise side of the vane. theta = 0 gives y >= 0. theta = 180 degrees
                ' gives -y >= 0, that is y <= 0. theta = 90 degrees gives -x >= 0. theta = 315
                ' degrees gives y + x >= 0, which a point at 330 degrees satisfies.
                .WriteLine("formula: " & (i - 1).ToString & "*2/vane_ct == 1/2 ? (-x) : (" & (i - 1).ToString & "*2/vane_ct == 3/2 ? (x) : ((" & (i - 1).ToString & "*beta-pi/2)*(" & (i - 1).ToString & "*beta-3*pi/2) < 0 ? (-y + x*tan(" & (i - 1).ToString & "*beta)) : (y - x*tan(" & (i - 1).ToString & "*beta))))")
                .WriteLine("")
                ' wall_i_np is the same expression made nonpositive, so it keeps the clockwise
                ' side. A sector's liquid facets use wall_i_nn together with wall_(i+1)_np, which
                ' holds them between vane i and the next vane.
                .WriteLine("constraint wall_" & i.ToString & "_np nonpositive")
                .WriteLine("formula: " & (i - 1).ToString & "*2/vane_ct == 1/2 ? (-x) : (" & (i - 1).ToString & "*2/vane_ct == 3/2 ? (x) : ((" & (i - 1).ToString & "*beta-pi/2)*(" & (i - 1).ToString & "*beta-3*pi/2) < 0 ? (-y + x*tan(" & (i - 1).ToString & "*beta)) : (y - x*tan(" & (i - 1).ToString & "*beta))))")
                .WriteLine("")
            Next
            'Central Cylinder
            Select Case ComboBox.SelectedIndex
                ' Any index other than 0 or 1, such as -1 when nothing is selected, writes none of
                ' the mode-specific constraints. The same holds for the vertex, edge and facet
                ' sections.
                Case 0
                    If cbCentralCylinder.Checked = True Then
                        .WriteLine("constraint central_cylinder")
                        ' The radius text is pasted directly into the expression, so it must be a
                        ' valid Evolver number or expression.
                        .WriteLine("formula: sqrt(x^2+y^2)-" + tbCylinderRadius.Text)
                        .WriteLine("")
                        .WriteLine("constraint cylinder_upper_rim")
                        ' This is the plane of the cylinder's top rim, at height tbCylinderHeight
                        ' above the upper lid.
                        .WriteLine("formula: z = vane_l + " + tbCylinderHeight.Text)
                        .WriteLine("")
                        .WriteLine("constraint central_cylinder_cl")
                        .WriteLine("formula: sqrt(x^2+y^2)-" + tbCylinderRadius.Text)
                        .WriteLine("energy:")
                        ' On the circle x^2 + y^2 = R^2, the vector (-y, x)/R is the unit tangent.
                        ' The line integral therefore gives wall_t times the integral of (z -
                        ' vane_l) along the line, which is the cylinder wall area between the
                        ' upper lid and the line when traversed counterclockwise.
                        .WriteLine("e1: -wall_t*(z-vane_l)*y/" + tbCylinderRadius.Text)
                        .WriteLine("e2: wall_t*(z-vane_l)*x/" + tbCylinderRadius.Text)
                        .WriteLine("e3: 0")
                        .WriteLine("")
                        ' With flute_count = 3, even_distri, sin(3*atan2(y,x)) = 0, holds at every
                        ' multiple of 60 degrees. These are the six angles where the mid-height
                        ' cylinder vertices are placed; the redefined r command in the read
                        ' section doubles flute_count.
                        .WriteLine("parameter flute_count = 3")
                        .WriteLine("")
                        .WriteLine("constraint even_distri")
                        .WriteLine("formula:  sin(flute_count*atan2(y,x))")
                        .WriteLine("")
                    End If
                Case 1
                    ' Mode 1 adds an inner-edge line at radius disp for each vane. At 0 degrees it
                    ' is x = disp; when (i-1)*2/vane_ct equals 1 (180 degrees) it is x = -disp;
                    ' otherwise it is y = disp*sin(theta). With 4 vanes, i = 3 gives 2*2/4 = 1, so
                    ' the line is x + disp = 0.
                    For i As Integer = 1 To VNumber
                        .WriteLine("constraint wall_inner_edge_" + i.ToString)
                        .WriteLine("formula: " & (i - 1).ToString & "*beta == 0 ? (x-disp) : (" & (i - 1).ToString & "*2/vane_ct == 1 ?  (x+disp) : (y - disp*sin(" & (i - 1).ToString & "*beta)))")
                        .WriteLine("")
                    Next
                    ' x_center and y_center pin mode 1's two axis vertices to x = 0 and y = 0
                    ' while leaving z free.
                    .WriteLine("constraint x_center")
                    .WriteLine("formula: x")
                    .WriteLine("")
                    .WriteLine("constraint y_center")
                    .WriteLine("formula: y")
            End Select
            'Upper and Bottom Plane Constraint
            .WriteLine("")
            ' z*(z - vane_l) <= 0 holds exactly for 0 <= z <= vane_l, so it keeps vertices between
            ' the lids. For example, z = vane_l/2 gives -vane_l^2/4.
            .WriteLine("constraint z_zone nonpositive")
            .WriteLine("formula: z*(z-vane_l)")
            .WriteLine("")
            ' gEnergy has only a z component, -Bond*(GX*x*z + GZ*z^2/2). Facets that list it add
            ' this integral to the energy, scaled by Bond and oriented by GX and GZ.
            .WriteLine("quantity gEnergy energy method facet_vector_integral")
            .WriteLine("vector_integrand:")
            .WriteLine("q1: 0")
            .WriteLine("q2: 0")
            .WriteLine("q3: -Bond*(GX*x*z + GZ*z^2/2) ")
            .WriteLine("")
            'Vertex
            .WriteLine("vertex")
            ' Vertices 4(i-1)+1 to +4 are the fixed corners of vane i at angle (i-1)*beta. In
            ' order they are inner bottom at radius disp, outer bottom at disp+vane_w, outer top,
            ' and inner top. With 3 vanes these are vertices 1 to 12.
            For i As Integer = 1 To VNumber
                .WriteLine((4 * (i - 1) + 1).ToString & "   disp*cos(" & (i - 1).ToString & "*beta)    disp*sin(" & (i - 1).ToString & "*beta)   0.0    fixed")
                .WriteLine((4 * (i - 1) + 2).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.0   fixed")
                .WriteLine((4 * (i - 1) + 3).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   vane_l    fixed")
                .WriteLine((4 * (i - 1) + 4).ToString & "   disp*cos(" & (i - 1).ToString & "*beta)    disp*sin(" & (i - 1).ToString & "*beta)   vane_l fixed")
            Next
            ' Additional Vertexes Coordinate
            Select Case ComboBox.SelectedIndex
                Case 0
                    ' Mode 0 numbering continues at 4N+1 with two fixed vertices per vane at the
                    ' outer tip, at -0.1 and 1.1 times vane_l. They bound the rim bands written as
                    ' facets 1 to 2N.
                    For i As Integer = 1 To VNumber
                        .WriteLine((4 * VNumber + 2 * (i - 1) + 1).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   -0.1*vane_l   fixed")
                        .WriteLine((4 * VNumber + 2 * (i - 1) + 2).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   1.1*vane_l    fixed")
                    Next
                    ' Vertices 6N+4(i-1)+1 to +4 are movable contact points at vane i's tip: +1
                    ' and +3 at z = 0, +2 and +4 at vane_l. The coincident pairs give each side of
                    ' the zero-thickness vane its own vertices. In the edge block, +1 and +2 serve
                    ' the sector before vane i and +3 and +4 serve the sector after it.
                    For i As Integer = 1 To VNumber
                        .WriteLine((6 * VNumber + 4 * (i - 1) + 1).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta)    (disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0          constraint lid_outer_edge_in lower_lid wall_" & i.ToString)
                        .WriteLine((6 * VNumber + 4 * (i - 1) + 2).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta)    vane_l     constraint lid_outer_edge_in upper_lid wall_" & i.ToString)
                        .WriteLine((6 * VNumber + 4 * (i - 1) + 3).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta)    0          constraint lid_outer_edge_in lower_lid wall_" & i.ToString)
                        .WriteLine((6 * VNumber + 4 * (i - 1) + 4).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta)    (disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   vane_l     constraint lid_outer_edge_in upper_lid wall_" & i.ToString)
                    Next
                    ' The axis vertices are 10N+1 at the top and 10N+2 at the bottom, and the lid
                    ' spokes end at them. For N = 3 they are vertices 31 and 32.
                    .WriteLine((10 * VNumber + 1).ToString & "   0   0   vane_l    fixed")
                    .WriteLine((10 * VNumber + 2).ToString & "   0   0   0    fixed")
                    ' Vertices 10N+3 to +6 lie on the cylinder circle at lid height, at 0, 90, 180
                    ' and 270 degrees, and +7 to +10 sit above them at the rim. Vertices +11 to
                    ' +16 are six mid-height points at multiples of 60 degrees, held by
                    ' central_cylinder and even_distri.
                    If cbCentralCylinder.Checked = True Then
                        .WriteLine((10 * VNumber + 3).ToString & "   " & tbCylinderRadius.Text & "    0   vane_l  fixed")
                        .WriteLine((10 * VNumber + 4).ToString & "   0    " & tbCylinderRadius.Text & "    vane_l  fixed")
                        .WriteLine((10 * VNumber + 5).ToString & "   -" & tbCylinderRadius.Text & "    0   vane_l  fixed")
                        .WriteLine((10 * VNumber + 6).ToString & "   0    -" & tbCylinderRadius.Text & "    vane_l  fixed")
                        .WriteLine((10 * VNumber + 7).ToString & "   " + tbCylinderRadius.Text + "    0   vane_l + " + tbCylinderHeight.Text + "  fixed")
                        .WriteLine((10 * VNumber + 8).ToString & "   0    " + tbCylinderRadius.Text + "    vane_l + " + tbCylinderHeight.Text + "  fixed")
                        .WriteLine((10 * VNumber + 9).ToString & "   -" + tbCylinderRadius.Text + "    0   vane_l + " + tbCylinderHeight.Text + "  fixed")
                        .WriteLine((10 * VNumber + 10).ToString & "   0    -" + tbCylinderRadius.Text + "    vane_l + " + tbCylinderHeight.Text + "  fixed")
                        .WriteLine((10 * VNumber + 11).ToString & "    " + tbCylinderRadius.Text + "*cos(0*pi/3)   " + tbCylinderRadius.Text + "*sin(0*pi/3)  vane_l + " + tbCylinderHeight.Text + "/2 constraints central_cylinder even_distri")
                        .WriteLine((10 * VNumber + 12).ToString & "    " + tbCylinderRadius.Text + "*cos(1*pi/3)   " + tbCylinderRadius.Text + "*sin(1*pi/3)  vane_l + " + tbCylinderHeight.Text + "/2 constraints central_cylinder even_distri")
                        .WriteLine((10 * VNumber + 13).ToString & "    " + tbCylinderRadius.Text + "*cos(2*pi/3)   " + tbCylinderRadius.Text + "*sin(2*pi/3)  vane_l + " + tbCylinderHeight.Text + "/2 constraints central_cylinder even_distri")
                        .WriteLine((10 * VNumber + 14).ToString & "    " + tbCylinderRadius.Text + "*cos(3*pi/3)   " + tbCylinderRadius.Text + "*sin(3*pi/3)  vane_l + " + tbCylinderHeight.Text + "/2 constraints central_cylinder even_distri")
                        .WriteLine((10 * VNumber + 15).ToString & "    " + tbCylinderRadius.Text + "*cos(4*pi/3)   " + tbCylinderRadius.Text + "*sin(4*pi/3)  vane_l + " + tbCylinderHeight.Text + "/2 constraints central_cylinder even_distri")
                        .WriteLine((10 * VNumber + 16).ToString & "    " + tbCylinderRadius.Text + "*cos(5*pi/3)   " + tbCylinderRadius.Text + "*sin(5*pi/3)  vane_l + " + tbCylinderHeight.Text + "/2 constraints central_cylinder even_distri")
                    End If
                Case 1
                    ' Mode 1 uses six vertices per vane, numbered from 4N+6(i-1)+1. Vertices +1
                    ' and +4 lie on the inner edge at 0.1 and 0.9 of vane_l. Vertices +2 and +3,
                    ' and the coincident +5 and +6, lie at 0.9 of the tip radius at the same
                    ' heights. In the edges, +2 and +3 serve the sector before vane i and +5 and
                    ' +6 the sector after it.
                    For i As Integer = 1 To VNumber
                        .WriteLine((4 * VNumber + 6 * (i - 1) + 1).ToString & "   disp*cos(" & (i - 1).ToString & "*beta)    disp*sin(" & (i - 1).ToString & "*beta)   0.1*vane_l    constraint z_zone wall_" & i.ToString & " wall_inner_edge_" & i.ToString)
                        .WriteLine((4 * VNumber + 6 * (i - 1) + 2).ToString & "   0.9*(disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   0.9*(disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.1*vane_l    constraint lid_outer_edge_in z_zone wall_" & i.ToString)
                        .WriteLine((4 * VNumber + 6 * (i - 1) + 3).ToString & "   0.9*(disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   0.9*(disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.9*vane_l    constraint lid_outer_edge_in z_zone wall_" & i.ToString)
                        .WriteLine((4 * VNumber + 6 * (i - 1) + 4).ToString & "   disp*cos(" & (i - 1).ToString & "*beta)    disp*sin(" & (i - 1).ToString & "*beta)   0.9*vane_l    constraint z_zone wall_" & i.ToString & " wall_inner_edge_" & i.ToString)
                        .WriteLine((4 * VNumber + 6 * (i - 1) + 5).ToString & "   0.9*(disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   0.9*(disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.1*vane_l    constraint lid_outer_edge_in z_zone wall_" & i.ToString)
                        .WriteLine((4 * VNumber + 6 * (i - 1) + 6).ToString & "   0.9*(disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   0.9*(disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.9*vane_l    constraint lid_outer_edge_in z_zone wall_" & i.ToString)
                    Next
                    ' Mode 1's axis vertices sit at 0.1 and 0.9 of vane_l and are free to move
                    ' only along z.
                    .WriteLine((10 * VNumber + 1).ToString & "   0   0   0.1*vane_l    constraint x_center y_center")
                    .WriteLine((10 * VNumber + 2).ToString & "   0   0   0.9*vane_l    constraint x_center y_center")
            End Select
            'Edge
            .WriteLine("")
            .WriteLine("edge")
            ' Edges 4(i-1)+1 to +4 run around vane i's corners 1→2→3→4→1. They are fixed, bare and
            ' no_refine, so they outline the vane without bounding any facet.
            For i As Integer = 1 To VNumber
                .WriteLine((4 * (i - 1) + 1).ToString & " " & (4 * (i - 1) + 1).ToString & " " & (4 * (i - 1) + 2).ToString & "  fixed bare no_refine color red")
                .WriteLine((4 * (i - 1) + 2).ToString & " " & (4 * (i - 1) + 2).ToString & " " & (4 * (i - 1) + 3).ToString & "  fixed bare no_refine color red")
                .WriteLine((4 * (i - 1) + 3).ToString & " " & (4 * (i - 1) + 3).ToString & " " & (4 * (i - 1) + 4).ToString & "  fixed bare no_refine color red")
                .WriteLine((4 * (i - 1) + 4).ToString & " " & (4 * (i - 1) + 4).ToString & " " & (4 * (i - 1) + 1).ToString & "  fixed bare no_refine color red")
            Next

            Select Case ComboBox.SelectedIndex
                Case 0
                    ' Edges 4N+2(i-1)+1 and +2 join the outer bottom and outer top corners of vane
                    ' i to those of vane i+1 along lid_outer_edge. The two lines after the loop
                    ' close the ring from vane N back to vertices 2 and 3; with N = 3, edge 17
                    ' joins vertex 10 to vertex 2.
                    For i As Integer = 1 To VNumber - 1
                        .WriteLine((4 * VNumber + 2 * (i - 1) + 1).ToString & " " & (4 * (i - 1) + 2).ToString & " " & (4 * i + 2).ToString & "  constraint lid_outer_edge fixed color red")
                        .WriteLine((4 * VNumber + 2 * (i - 1) + 2).ToString & " " & (4 * (i - 1) + 3).ToString & " " & (4 * i + 3).ToString & "  constraint lid_outer_edge fixed color red")
                    Next
                    .WriteLine((4 * VNumber + 2 * (VNumber - 1) + 1).ToString & " " & (4 * (VNumber - 1) + 2).ToString & " " & (2).ToString & "  constraint lid_outer_edge fixed color red")
                    .WriteLine((4 * VNumber + 2 * (VNumber - 1) + 2).ToString & " " & (4 * (VNumber - 1) + 3).ToString & " " & (3).ToString & "  constraint lid_outer_edge fixed color red")

                    ' Edges 6N+i and 7N+i run the same ring through the lower and upper extension
                    ' vertices. Edges 8N+i and 9N+i are the vertical edges from each tip corner to
                    ' its extension vertex, and together they bound the rim facets.
                    For i As Integer = 1 To VNumber - 1
                        .WriteLine((6 * VNumber + i).ToString & " " & (4 * VNumber + 2 * (i - 1) + 1).ToString & " " & (4 * VNumber + 2 * i + 1).ToString & "  constraint lid_outer_edge fixed color red")
                    Next
                    .WriteLine((6 * VNumber + VNumber).ToString & " " & (4 * VNumber + 2 * (VNumber - 1) + 1).ToString & " " & (4 * VNumber + 1).ToString & "  constraint lid_outer_edge fixed color red")

                    For i As Integer = 1 To VNumber - 1
                        .WriteLine((7 * VNumber + i).ToString & " " & (4 * VNumber + 2 * (i - 1) + 2).ToString & " " & (4 * VNumber + 2 * i + 2).ToString & "  constraint lid_outer_edge fixed color red")
                    Next
                    .WriteLine((7 * VNumber + VNumber).ToString & " " & (4 * VNumber + 2 * (VNumber - 1) + 2).ToString & " " & (4 * VNumber + 2).ToString & "  constraint lid_outer_edge fixed color red")

                    For i As Integer = 1 To VNumber
                        .WriteLine((8 * VNumber + i).ToString & " " & (4 * (i - 1) + 2).ToString & " " & (4 * VNumber + 2 * (i - 1) + 1).ToString & "  fixed no_refine color -1")
                    Next
                    For i As Integer = 1 To VNumber
                        .WriteLine((9 * VNumber + i).ToString & " " & (4 * (i - 1) + 3).ToString & " " & (4 * VNumber + 2 * (i - 1) + 2).ToString & "  fixed no_refine color -1")
                    Next

                    ' Each sector has six contact edges, numbered 10N+6(i-1)+1 to +6. +1 runs up
                    ' vane i's side, +2 crosses the upper lid to vane i+1, +3 runs up vane i+1's
                    ' side, and +4 crosses the lower lid. +5 and +6 retrace +2 and +4 in reverse
                    ' as separate no_refine edges that bound the lid facets. Only +1 to +4 carry
                    ' __e_on_cl 1. For N = 3 these are edges 31 to 48.
                    For i As Integer = 1 To VNumber - 1
                        .WriteLine((10 * VNumber + 6 * (i - 1) + 1).ToString & " " & (6 * VNumber + 4 * (i - 1) + 3).ToString & " " & (6 * VNumber + 4 * (i - 1) + 4).ToString & "  constraint lid_outer_edge_in wall_" & i.ToString & "_cl z_zone __e_on_cl 1")
                        .WriteLine((10 * VNumber + 6 * (i - 1) + 2).ToString & " " & (6 * VNumber + 4 * (i - 1) + 4).ToString & " " & (6 * VNumber + 4 * i + 2).ToString & "  constraint lid_outer_edge_in upper_lid_cl __e_on_cl 1")
                        .WriteLine((10 * VNumber + 6 * (i - 1) + 3).ToString & " " & (6 * VNumber + 4 * i + 1).ToString & " " & (6 * VNumber + 4 * i + 2).ToString & "  constraint lid_outer_edge_in wall_" & (i + 1).ToString & "_cl z_zone __e_on_cl 1")
                        .WriteLine((10 * VNumber + 6 * (i - 1) + 4).ToString & " " & (6 * VNumber + 4 * (i - 1) + 3).ToString & " " & (6 * VNumber + 4 * i + 1).ToString & "  constraint lid_outer_edge_in lower_lid_cl __e_on_cl 1")
                        .WriteLine((10 * VNumber + 6 * (i - 1) + 5).ToString & " " & (6 * VNumber + 4 * i + 2).ToString & " " & (6 * VNumber + 4 * (i - 1) + 4).ToString & "  constraint lid_outer_edge_in upper_lid_cl no_refine color -1")
                        .WriteLine((10 * VNumber + 6 * (i - 1) + 6).ToString & " " & (6 * VNumber + 4 * i + 1).ToString & " " & (6 * VNumber + 4 * (i - 1) + 3).ToString & "  constraint lid_outer_edge_in lower_lid_cl no_refine color -1")
                    Next

                    ' The last sector wraps from vane N to vane 1, reusing vane 1's contact
                    ' vertices 6N+1 and 6N+2.
                    .WriteLine((10 * VNumber + 6 * (VNumber - 1) + 1).ToString & " " & (6 * VNumber + 4 * (VNumber - 1) + 3).ToString & " " & (6 * VNumber + 4 * (VNumber - 1) + 4).ToString & "  constraint lid_outer_edge_in wall_" & VNumber.ToString & "_cl z_zone __e_on_cl 1")
                    .WriteLine((10 * VNumber + 6 * (VNumber - 1) + 2).ToString & " " & (6 * VNumber + 4 * (VNumber - 1) + 4).ToString & " " & (6 * VNumber + 2).ToString & "  constraint lid_outer_edge_in upper_lid_cl __e_on_cl 1")
                    .WriteLine((10 * VNumber + 6 * (VNumber - 1) + 3).ToString & " " & (6 * VNumber + 1).ToString & " " & (6 * VNumber + 2).ToString & "  constraint lid_outer_edge_in wall_1_cl z_zone __e_on_cl 1")
                    .WriteLine((10 * VNumber + 6 * (VNumber - 1) + 4).ToString & " " & (6 * VNumber + 4 * (VNumber - 1) + 3).ToString & " " & (6 * VNumber + 1).ToString & "  constraint lid_outer_edge_in lower_lid_cl __e_on_cl 1")
                    .WriteLine((10 * VNumber + 6 * (VNumber - 1) + 5).ToString & " " & (6 * VNumber + 2).ToString & " " & (6 * VNumber + 4 * (VNumber - 1) + 4).ToString & "  constraint lid_outer_edge_in upper_lid_cl no_refine color -1")
                    .WriteLine((10 * VNumber + 6 * (VNumber - 1) + 6).ToString & " " & (6 * VNumber + 1).ToString & " " & (6 * VNumber + 4 * (VNumber - 1) + 3).ToString & "  constraint lid_outer_edge_in lower_lid_cl no_refine color -1")


                    ' Spokes 16N+4(i-1)+1 to +4 join the top axis vertex to vane i's two top
                    ' contact vertices, and the bottom axis vertex to its two bottom ones.
                    For i As Integer = 1 To VNumber
                        .WriteLine((16 * VNumber + 4 * (i - 1) + 1).ToString & " " & (10 * VNumber + 1).ToString & " " & (6 * VNumber + 4 * (i - 1) + 2).ToString & "  constraint upper_lid no_refine color -1")
                        .WriteLine((16 * VNumber + 4 * (i - 1) + 2).ToString & " " & (10 * VNumber + 1).ToString & " " & (6 * VNumber + 4 * (i - 1) + 4).ToString & "  constraint upper_lid no_refine color -1")
                        .WriteLine((16 * VNumber + 4 * (i - 1) + 3).ToString & " " & (10 * VNumber + 2).ToString & " " & (6 * VNumber + 4 * (i - 1) + 1).ToString & "  constraint lower_lid no_refine color -1")
                        .WriteLine((16 * VNumber + 4 * (i - 1) + 4).ToString & " " & (10 * VNumber + 2).ToString & " " & (6 * VNumber + 4 * (i - 1) + 3).ToString & "  constraint lower_lid no_refine color -1")
                    Next
                    ' Cylinder edges 20N+1 to +4 form a square at lid height and +5 to +8 a square
                    ' at the rim. +9 to +12 are vertical, and +13 to +18 form the mid-height ring
                    ' of six that bounds facet 5N+1.
                    If cbCentralCylinder.Checked = True Then
                        .WriteLine((20 * VNumber + 1).ToString & " " & (10 * VNumber + 3).ToString & " " & (10 * VNumber + 4).ToString & "  constraint central_cylinder upper_lid color red fixed bare")
                        .WriteLine((20 * VNumber + 2).ToString & " " & (10 * VNumber + 4).ToString & " " & (10 * VNumber + 5).ToString & "  constraint central_cylinder upper_lid color red fixed bare")
                        .WriteLine((20 * VNumber + 3).ToString & " " & (10 * VNumber + 5).ToString & " " & (10 * VNumber + 6).ToString & "  constraint central_cylinder upper_lid color red fixed bare")
                        .WriteLine((20 * VNumber + 4).ToString & " " & (10 * VNumber + 6).ToString & " " & (10 * VNumber + 3).ToString & "  constraint central_cylinder upper_lid color red fixed bare")
                        .WriteLine((20 * VNumber + 5).ToString & " " & (10 * VNumber + 7).ToString & " " & (10 * VNumber + 8).ToString & "  constraint central_cylinder cylinder_upper_rim color red fixed bare")
                        .WriteLine((20 * VNumber + 6).ToString & " " & (10 * VNumber + 8).ToString & " " & (10 * VNumber + 9).ToString & "  constraint central_cylinder cylinder_upper_rim color red fixed bare")
                        .WriteLine((20 * VNumber + 7).ToString & " " & (10 * VNumber + 9).ToString & " " & (10 * VNumber + 10).ToString & "  constraint central_cylinder cylinder_upper_rim color red fixed bare")
                        .WriteLine((20 * VNumber + 8).ToString & " " & (10 * VNumber + 10).ToString & " " & (10 * VNumber + 7).ToString & "  constraint central_cylinder cylinder_upper_rim color red fixed bare")
                        .WriteLine((20 * VNumber + 9).ToString & " " & (10 * VNumber + 3).ToString & " " & (10 * VNumber + 7).ToString & "  color red fixed no_refine bare")
                        .WriteLine((20 * VNumber + 10).ToString & " " & (10 * VNumber + 4).ToString & " " & (10 * VNumber + 8).ToString & "  color red fixed no_refine bare")
                        .WriteLine((20 * VNumber + 11).ToString & " " & (10 * VNumber + 5).ToString & " " & (10 * VNumber + 9).ToString & "  color red fixed no_refine bare")
                        .WriteLine((20 * VNumber + 12).ToString & " " & (10 * VNumber + 6).ToString & " " & (10 * VNumber + 10).ToString & "  color red fixed no_refine bare")
                        .WriteLine((20 * VNumber + 13).ToString & " " & (10 * VNumber + 11).ToString & " " & (10 * VNumber + 12).ToString & " constraint central_cylinder_cl even_distri")
                        .WriteLine((20 * VNumber + 14).ToString & " " & (10 * VNumber + 12).ToString & " " & (10 * VNumber + 13).ToString & " constraint central_cylinder_cl even_distri")
                        .WriteLine((20 * VNumber + 15).ToString & " " & (10 * VNumber + 13).ToString & " " & (10 * VNumber + 14).ToString & " constraint central_cylinder_cl even_distri")
                        .WriteLine((20 * VNumber + 16).ToString & " " & (10 * VNumber + 14).ToString & " " & (10 * VNumber + 15).ToString & " constraint central_cylinder_cl even_distri")
                        .WriteLine((20 * VNumber + 17).ToString & " " & (10 * VNumber + 15).ToString & " " & (10 * VNumber + 16).ToString & " constraint central_cylinder_cl even_distri")
                        .WriteLine((20 * VNumber + 18).ToString & " " & (10 * VNumber + 16).ToString & " " & (10 * VNumber + 11).ToString & " constraint central_cylinder_cl even_distri")
                    End If
                Case 1
                    ' Mode 1 uses twelve edges per sector, numbered from 4N+12(i-1)+1. +1 and +3
                    ' are spokes from the axis vertices to vane i's inner vertices, and +2 and +4
                    ' join the inner vertices of vanes i and i+1. +5 to +7 trace vane i through +2
                    ' and +3, and +8 to +10 through +5 and +6. +11 and +12 cross from vane i's +5
                    ' and +6 to vane i+1's +2 and +3. Edges written with no constraint text are
                    ' free.
                    For i As Integer = 1 To VNumber - 1
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 1).ToString & " " & (10 * VNumber + 1).ToString & " " & (4 * VNumber + 6 * (i - 1) + 1).ToString & "  ")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 2).ToString & " " & (4 * VNumber + 6 * (i - 1) + 1).ToString & " " & (4 * VNumber + 6 * i + 1).ToString & "  ")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 3).ToString & " " & (10 * VNumber + 2).ToString & " " & (4 * VNumber + 6 * (i - 1) + 4).ToString & "  ")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 4).ToString & " " & (4 * VNumber + 6 * (i - 1) + 4).ToString & " " & (4 * VNumber + 6 * i + 4).ToString & "  ")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 5).ToString & " " & (4 * VNumber + 6 * (i - 1) + 1).ToString & " " & (4 * VNumber + 6 * (i - 1) + 2).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 6).ToString & " " & (4 * VNumber + 6 * (i - 1) + 2).ToString & " " & (4 * VNumber + 6 * (i - 1) + 3).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 7).ToString & " " & (4 * VNumber + 6 * (i - 1) + 3).ToString & " " & (4 * VNumber + 6 * (i - 1) + 4).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 8).ToString & " " & (4 * VNumber + 6 * (i - 1) + 1).ToString & " " & (4 * VNumber + 6 * (i - 1) + 5).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 9).ToString & " " & (4 * VNumber + 6 * (i - 1) + 5).ToString & " " & (4 * VNumber + 6 * (i - 1) + 6).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 10).ToString & " " & (4 * VNumber + 6 * (i - 1) + 6).ToString & " " & (4 * VNumber + 6 * (i - 1) + 4).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 11).ToString & " " & (4 * VNumber + 6 * (i - 1) + 5).ToString & " " & (4 * VNumber + 6 * i + 2).ToString & "  ")
                        .WriteLine((4 * VNumber + 12 * (i - 1) + 12).ToString & " " & (4 * VNumber + 6 * (i - 1) + 6).ToString & " " & (4 * VNumber + 6 * i + 3).ToString & "  ")
                    Next
                    ' The closing sector connects vane N to vane 1's vertices 4N+1 to 4N+4.
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 1).ToString & " " & (10 * VNumber + 1).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 1).ToString & "  ")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 2).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 1).ToString & " " & (4 * VNumber + 1).ToString & "  ")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 3).ToString & " " & (10 * VNumber + 2).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 4).ToString & "  ")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 4).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 4).ToString & " " & (4 * VNumber + 4).ToString & "  ")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 5).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 1).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 2).ToString & "  constraint lid_outer_edge_in z_zone wall_" & VNumber.ToString & "_cl")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 6).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 2).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 3).ToString & "  constraint lid_outer_edge_in z_zone wall_" & VNumber.ToString & "_cl")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 7).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 3).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 4).ToString & "  constraint lid_outer_edge_in z_zone wall_" & VNumber.ToString & "_cl")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 8).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 1).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 5).ToString & "  constraint lid_outer_edge_in z_zone wall_" & VNumber.ToString & "_cl")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 9).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 5).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 6).ToString & "  constraint lid_outer_edge_in z_zone wall_" & VNumber.ToString & "_cl")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 10).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 6).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 4).ToString & "  constraint lid_outer_edge_in z_zone wall_" & VNumber.ToString & "_cl")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 11).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 5).ToString & " " & (4 * VNumber + 2).ToString & "  ")
                    .WriteLine((4 * VNumber + 12 * (VNumber - 1) + 12).ToString & " " & (4 * VNumber + 6 * (VNumber - 1) + 6).ToString & " " & (4 * VNumber + 3).ToString & "  ")
            End Select

            'Facet
            .WriteLine("")
            .WriteLine("facet")
            Select Case ComboBox.SelectedIndex
                Case 0
                    ' Facets 1 to N are fixed, zero-tension bands under the lower rim. Each is
                    ' bounded by a rim edge, the next vane's vertical edge, the lower ring edge
                    ' reversed and its own vertical edge reversed. With N = 3, facet 1 is edges
                    ' 13, 26, -19, -25. Facets N+1 to 2N do the same above the upper rim.
                    For i As Integer = 1 To VNumber - 1
                        .WriteLine(i.ToString & "   " & (4 * VNumber + 2 * (i - 1) + 1).ToString & "    " & (8 * VNumber + i + 1).ToString & "  -" & (6 * VNumber + i).ToString & "    -" & (8 * VNumber + i).ToString & "   color lightgray tension 0 constraint lid_outer_edge")
                    Next
                    .WriteLine(VNumber.ToString & "   " & (4 * VNumber + 2 * (VNumber - 1) + 1).ToString & "    " & (8 * VNumber + 1).ToString & "  -" & (7 * VNumber).ToString & "    -" & (9 * VNumber).ToString & "   color lightgray tension 0 constraint lid_outer_edge")

                    For i As Integer = 1 To VNumber - 1
                        .WriteLine((VNumber + i).ToString & "   " & (4 * VNumber + 2 * (i - 1) + 2).ToString & "    " & (9 * VNumber + i + 1).ToString & "  -" & (7 * VNumber + i).ToString & "    -" & (9 * VNumber + i).ToString & "   color lightgray tension 0 constraint lid_outer_edge")
                    Next
                    .WriteLine((2 * VNumber).ToString & "   " & (4 * VNumber + 2 * (VNumber - 1) + 2).ToString & "    " & (9 * VNumber + 1).ToString & "  -" & (8 * VNumber).ToString & "    -" & (10 * VNumber).ToString & "   color lightgray tension 0 constraint lid_outer_edge")

                    ' Facets 2N+1 to 3N are the liquid surface of each sector. Each follows its
                    ' contact loop: across the bottom, up vane i+1, back across the top, and down
                    ' vane i. They carry gEnergy, and the listed z_zone and one-sided wall
                    ' constraints keep the facet between the lids and inside its sector.
                    For i As Integer = 1 To VNumber - 1
                        .WriteLine((2 * VNumber + i).ToString & "   " & (10 * VNumber + 6 * (i - 1) + 4).ToString & "    " & (10 * VNumber + 6 * (i - 1) + 3).ToString & "  -" & (10 * VNumber + 6 * (i - 1) + 2).ToString & "    -" & (10 * VNumber + 6 * (i - 1) + 1).ToString & "   frontcolor lightblue gEnergy constraint z_zone wall_" & i.ToString & "_nn wall_" & (i + 1).ToString & "_np")
                    Next
                    .WriteLine((3 * VNumber).ToString & "   " & (10 * VNumber + 6 * (VNumber - 1) + 4).ToString & "    " & (10 * VNumber + 6 * (VNumber - 1) + 3).ToString & "  -" & (10 * VNumber + 6 * (VNumber - 1) + 2).ToString & "    -" & (10 * VNumber + 6 * (VNumber - 1) + 1).ToString & "   frontcolor lightblue gEnergy constraint z_zone wall_" & VNumber.ToString & "_nn wall_1_np")

                    For i As Integer = 1 To VNumber - 1
                        ' Facets 3N+1 to 4N are upper-lid triangles made from the reversed contact
                        ' edge +5 and two spokes, with tension wall_t. With N = 3, facet 10 is
                        ' edges -35, -53, 50.
                        .WriteLine((3 * VNumber + i).ToString & "   -" & (10 * VNumber + 6 * (i - 1) + 5).ToString & "   -" & (16 * VNumber + 4 * i + 1).ToString & "  " & (16 * VNumber + 4 * (i - 1) + 2).ToString & "   no_refine color -1 gEnergy tension wall_t")
                    Next
                    .WriteLine((4 * VNumber).ToString & "   -" & (10 * VNumber + 6 * (VNumber - 1) + 5).ToString & "   -" & (16 * VNumber + 1).ToString & "  " & (16 * VNumber + 4 * (VNumber - 1) + 2).ToString & "   no_refine color -1 gEnergy tension wall_t")

                    For i As Integer = 1 To VNumber - 1
                        ' Facets 4N+1 to 5N are the matching lower-lid triangles, built from edge
                        ' +6 and the bottom spokes.
                        .WriteLine((4 * VNumber + i).ToString & "   " & (10 * VNumber + 6 * (i - 1) + 6).ToString & "   -" & (16 * VNumber + 4 * (i - 1) + 4).ToString & "  " & (16 * VNumber + 4 * i + 3).ToString & "   no_refine color -1 gEnergy tension wall_t")
                    Next
                    .WriteLine((5 * VNumber).ToString & "   " & (10 * VNumber + 6 * (VNumber - 1) + 6).ToString & "   -" & (16 * VNumber + 4 * (VNumber - 1) + 4).ToString & "  " & (16 * VNumber + 3).ToString & "   no_refine color -1 gEnergy tension wall_t")

                    If cbCentralCylinder.Checked = True Then
                        ' The six mid-height ring edges bound one facet on the cylinder, and it
                        ' carries gEnergy.
                        .WriteLine((5 * VNumber + 1).ToString & "   " & (20 * VNumber + 13).ToString & "   " & (20 * VNumber + 14).ToString & "   " & (20 * VNumber + 15).ToString & "   " & (20 * VNumber + 16).ToString & "   " & (20 * VNumber + 17).ToString & "  " & (20 * VNumber + 18).ToString & "   frontcolor lightblue gEnergy")
                    End If
                Case 1
                    ' Mode 1 uses five facets per sector, numbered from 5(i-1)+1. +1 is the piece
                    ' at the low axis level and +5 the piece at the high axis level. +2 to +4 are
                    ' three bands stacked between vane i's +5/+6 path and vane i+1's +2/+3 path.
                    ' With N = 3, facet 1 is edges 25, -14, -13.
                    For i As Integer = 1 To VNumber - 1
                        .WriteLine((5 * (i - 1) + 1).ToString & " " & (4 * VNumber + 12 * i + 1).ToString & " -" & (4 * VNumber + 12 * (i - 1) + 2).ToString & "     -" & (4 * VNumber + 12 * (i - 1) + 1).ToString & "   frontcolor lightblue gEnergy")
                        .WriteLine((5 * (i - 1) + 2).ToString & " " & (4 * VNumber + 12 * (i - 1) + 2).ToString & "   " & (4 * VNumber + 12 * i + 5).ToString & "   -" & (4 * VNumber + 12 * (i - 1) + 11).ToString & "  -" & (4 * VNumber + 12 * (i - 1) + 8).ToString & "  frontcolor lightblue gEnergy")
                        .WriteLine((5 * (i - 1) + 3).ToString & " " & (4 * VNumber + 12 * (i - 1) + 11).ToString & "   " & (4 * VNumber + 12 * i + 6).ToString & "   -" & (4 * VNumber + 12 * (i - 1) + 12).ToString & "  -" & (4 * VNumber + 12 * (i - 1) + 9).ToString & "  frontcolor lightblue gEnergy")
                        .WriteLine((5 * (i - 1) + 4).ToString & " -" & (4 * VNumber + 12 * (i - 1) + 4).ToString & "  -" & (4 * VNumber + 12 * (i - 1) + 10).ToString & "   " & (4 * VNumber + 12 * (i - 1) + 12).ToString & "  " & (4 * VNumber + 12 * i + 7).ToString & "  frontcolor lightblue gEnergy")
                        .WriteLine((5 * (i - 1) + 5).ToString & " -" & (4 * VNumber + 12 * i + 3).ToString & "    " & (4 * VNumber + 12 * (i - 1) + 3).ToString & "        " & (4 * VNumber + 12 * (i - 1) + 4).ToString & "   frontcolor lightblue gEnergy")
                    Next
                    ' The last sector's facets reuse vane 1's edges 4N+1, 4N+3, 4N+5, 4N+6 and
                    ' 4N+7 to close the ring.
                    .WriteLine((5 * (VNumber - 1) + 1).ToString & " " & (4 * VNumber + 1).ToString & " -" & (4 * VNumber + 12 * (VNumber - 1) + 2).ToString & "     -" & (4 * VNumber + 12 * (VNumber - 1) + 1).ToString & "   frontcolor lightblue gEnergy")
                    .WriteLine((5 * (VNumber - 1) + 2).ToString & " " & (4 * VNumber + 12 * (VNumber - 1) + 2).ToString & "   " & (4 * VNumber + 5).ToString & "   -" & (4 * VNumber + 12 * (VNumber - 1) + 11).ToString & "  -" & (4 * VNumber + 12 * (VNumber - 1) + 8).ToString & "  frontcolor lightblue gEnergy")
                    .WriteLine((5 * (VNumber - 1) + 3).ToString & " " & (4 * VNumber + 12 * (VNumber - 1) + 11).ToString & "   " & (4 * VNumber + 6).ToString & "   -" & (4 * VNumber + 12 * (VNumber - 1) + 12).ToString & "  -" & (4 * VNumber + 12 * (VNumber - 1) + 9).ToString & "  frontcolor lightblue gEnergy")
                    .WriteLine((5 * (VNumber - 1) + 4).ToString & " -" & (4 * VNumber + 12 * (VNumber - 1) + 4).ToString & "  -" & (4 * VNumber + 12 * (VNumber - 1) + 10).ToString & "   " & (4 * VNumber + 12 * (VNumber - 1) + 12).ToString & "  " & (4 * VNumber + 7).ToString & "  frontcolor lightblue gEnergy")
                    .WriteLine((5 * (VNumber - 1) + 5).ToString & " -" & (4 * VNumber + 3).ToString & "    " & (4 * VNumber + 12 * (VNumber - 1) + 3).ToString & "        " & (4 * VNumber + 12 * (VNumber - 1) + 4).ToString & "   frontcolor lightblue gEnergy")
            End Select
            .WriteLine("")
            ' Everything after "read" is a set of commands that run once the mesh has loaded.
            .WriteLine("read")
            .WriteLine("")
            ' char_length is the chord between neighbouring vane tips, 2*R*sin(pi/N) with R = disp
            ' + vane_w. For example, R = 1 and N = 4 give about 1.414.
            .WriteLine("char_length := 2*(disp+vane_w)*sin(pi/vane_ct)")
            ' The braces repeat the group three times, refining only the fixed rim edges. The set
            ' commands that follow then fix everything on lid_outer_edge and mark its edges
            ' no_refine, so later refining leaves the rim alone.
            .WriteLine("{refine edge where fixed and on_constraint lid_outer_edge; u; V 3}3")
            .WriteLine("set edge where on_constraint lid_outer_edge fixed")
            .WriteLine("set facet where on_constraint lid_outer_edge fixed")
            .WriteLine("set edge where on_constraint lid_outer_edge no_refine")
            .WriteLine("set vertex where on_constraint lid_outer_edge fixed")
            .WriteLine("set edge where on_constraint lid_outer_edge color -1")

            .WriteLine("body_id := new_body")
            ' This must come after the "set facet … fixed" line: the rim facets are fixed by then,
            ' so the new body, whose target volume is tbVolume, gets only the liquid, lid and
            ' cylinder facets. In mode 1 no facet is fixed, so every facet joins the body.
            .WriteLine("foreach facet ff where not fixed do {set ff frontbody body_id}")
            .WriteLine("body[body_id].target := " + tbVolume.Text)

            ' Both conditions are checked because central_cylinder and flute_count exist in the
            ' file only when both hold. Inside, volconst subtracts pi*R^2*vane_l, the volume of a
            ' cylinder of radius R and length vane_l, from the body's computed volume.
            If cbCentralCylinder.Checked = True AndAlso ComboBox.SelectedIndex = 0 Then
                ' Central Cylinder Section
                .WriteLine("body[body_id].volconst := -pi*" + tbCylinderRadius.Text + "^2*vane_l")
                ' The cylinder's edges are refined three times and then frozen with no_refine.
                .WriteLine("{refine edge where on_constraint central_cylinder}3")
                .WriteLine("set edge where on_constraint central_cylinder no_refine")
                ' r is redefined so that each use first doubles flute_count and then runs the
                ' refine command. After one r the six-vertex ring has twelve vertices 30 degrees
                ' apart, and even_distri becomes sin(6*atan2(y,x)), which is zero at each of them.
                .WriteLine("r :::= { flute_count *= 2; 'r'; }")
            End If
            .WriteLine("v")
        End With

        End Using

        ' This runs after End Using, so the file is complete on disk. Forward slashes are replaced
        ' with backslashes before the path is stored in gOriginalFilename and passed to LoadFEDMP.
        gOriginalFilename = FILE_NAME_FE.Replace("/", "\")
        LoadFEDMP(gOriginalFilename, True)

    End Sub
End Class
