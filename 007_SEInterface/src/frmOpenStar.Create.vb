' Writes two Surface Evolver text files from the form's inputs and then loads the first one. The
' datafile (FILE_NAME_FE) holds vane_ct thin vanes spaced beta = 2*pi/vane_ct apart around the z
' axis, with a liquid surface in each gap between neighbouring vanes. The script (FILE_NAME_SES)
' holds per-vane commands that move contact-line vertices at the vane tips between constraints.
' The datafile follows the order the evolver reads: parameters and macros, constraints, the
' gravity quantity, vertex, edge and facet lists, then commands after read. Element ids are
' computed from vane_ct with fixed block offsets, so later lists point at ids made by earlier
' ones, and the STAR and CONVEX branches of the Select Case blocks must stay in step. In the
' script, convergence_special_operation steps each vane through a merging state counter.
Imports System.IO

Partial Public Class frmOpenStar
    Inherits Form

    ''' <summary>
    ''' Handles the Create button. It parses the vane count, writes both files inside Using blocks
    ''' so each writer is flushed and closed before LoadFEDMP gets the datafile path, and then loads
    ''' it. Every other input box is pasted into the output as raw text, so each box must already
    ''' hold an expression the evolver accepts; nothing here checks them.
    ''' </summary>
    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        ' Convert.ToInt16 throws FormatException on text that is not a number and
        ' OverflowException outside the Int16 range, and nothing here catches either. The same box
        ' text is also written out as the evolver parameter vane_ct, so the VB loop counts and the
        ' evolver macros use the same vane count.
        Dim vane_ct As Integer = Convert.ToInt16(tbVaneCount.Text)

        ' Write test data.
        Using str As StreamWriter = File.CreateText(FILE_NAME_FE)

            ' keep_macros keeps the #define macros usable after the read section, where the
            ' volconst command uses area_omit and the char_length command uses vane_ct.
            str.WriteLine("// SE-FIT generated data file.")
            str.WriteLine("keep_macros")
            str.WriteLine("keep_originals")
            str.WriteLine("suppress_warning 8744")
            str.WriteLine("suppress_warning 1792")

            ' Integer attributes that the script reads and writes. __v_on_cl and __e_on_cl are set
            ' to 1 on the movable contact-line vertices and edges in the lists below. The region
            ' indexes record which gap between vanes an element belongs to, starting from
            ' __f_region_index on each gap facet.
            str.WriteLine("define vertex attribute __v_on_cl integer")
            str.WriteLine("define edge attribute __e_on_cl integer")

            str.WriteLine("define vertex attribute __v_region_index integer")
            str.WriteLine("define edge attribute __e_region_index integer")
            str.WriteLine("define facet attribute __f_region_index integer")

            ' Values go in exactly as typed, so the evolver, not this method, parses them. An
            ' expression such as 2*3 in a box is evaluated there, while the VB vane count only
            ' ever comes from the Int16 parse above.
            str.WriteLine("parameter vane_ct = " & tbVaneCount.Text)
            str.WriteLine("parameter vane_l = " & tbVaneLength.Text)
            str.WriteLine("parameter vane_w = " & tbVaneWidth.Text)
            str.WriteLine("parameter vane_t = " & tbVaneThickness.Text)
            str.WriteLine("parameter disp = " & tbDisplacement.Text)
            str.WriteLine("parameter ca = " & tbContactAngle.Text)
            str.WriteLine("parameter Bond = " & tbBond.Text)
            str.WriteLine("parameter phi_g = " & tbPhiG.Text)
            str.WriteLine("parameter x2py2Limit = " & tbx2py2Limit.Text)
            ' GX and GZ are the x and z parts of a unit gravity vector tilted phi_g degrees from
            ' -z toward +x. For example, phi_g = 0 gives (0, -1) and phi_g = 90 gives (1, 0).
            str.WriteLine("#define GX  (sin(phi_g*pi/180))")
            str.WriteLine("#define GZ  (-cos(phi_g*pi/180))")
            ' wall_t = -cos(ca) with ca in degrees, and it scales every wetting energy below. ca =
            ' 90 makes it 0 and removes wall energy, while ca = 0 gives -1.
            str.WriteLine("#define wall_t (-cos(ca*pi/180))")
            ' Vane i lies along angle (i-1)*beta. For example, vane_ct = 3 puts the vanes at 0,
            ' 120 and 240 degrees.
            str.WriteLine("#define beta (2*pi/vane_ct)")
            str.WriteLine("")

            ' use alternate vertex index to get around limit of 'fe' program.
            ' x_int_4_3  y_int_4_3
            For i As Integer = 1 To vane_ct - 1

                ' Defines x_int_i_(i+1) and y_int_i_(i+1), the point where vane i's upper face
                ' meets vane i+1's lower face, which is the inner corner of gap i. VB's / is
                ' floating division, and 2*i/vane_ct comes out exactly 0.5 or 1.5 when i/vane_ct
                ' is exactly 1/4 or 3/4. These tests therefore catch faces parallel to the y axis,
                ' where the general tangent form would divide by cos = 0. With vane_ct = 8, i = 2
                ' and 6 take the first and third cases, and i = 3 and 7 take the second and
                ' fourth.
                If (2 * i / vane_ct) - 0.5 = 0 Then

                    ' Vane i+1 lies on +y, so its lower face is the plane x = vane_t/2. y is the
                    ' upper face of vane i, y = tan(a)*x + (vane_t/2)/cos(a) with a = (i-1)*beta,
                    ' taken at that x; with vane_ct = 4, a = 0 and y = vane_t/2.
                    str.WriteLine("#define x_int_" & i.ToString & "_" & (i + 1).ToString & "  (vane_t/2)")
                    str.WriteLine("#define y_int_" & i.ToString & "_" & (i + 1).ToString & "  (tan((" & i.ToString & "-1)*beta)*vane_t/2 + vane_t/2/cos((" & i.ToString & "-1)*beta))")

                ElseIf (2 * (i - 1) / vane_ct) - 0.5 = 0 Then

                    ' Here vane i lies on +y, so its upper face is x = -vane_t/2. y comes from
                    ' vane i+1's lower face, y = tan(b)*(x - vane_t/2/sin(b)) with b = i*beta,
                    ' taken at that x.
                    str.WriteLine("#define x_int_" & i.ToString & "_" & (i + 1).ToString & "  (-vane_t/2)")
                    str.WriteLine("#define y_int_" & i.ToString & "_" & (i + 1).ToString & "  (tan((" & i.ToString & ")*beta)*(-vane_t/2 - vane_t/2/sin((" & i.ToString & ")*beta)))")

                ElseIf (2 * i / vane_ct) - 1.5 = 0 Then

                    ' Here vane i+1 lies on -y, so its lower face is x = -vane_t/2. y comes from
                    ' vane i's upper face, y = tan(a)*(x + vane_t/2/sin(a)) with a = (i-1)*beta,
                    ' taken at that x.
                    str.WriteLine("#define x_int_" & i.ToString & "_" & (i + 1).ToString & "  (-vane_t/2)")
                    str.WriteLine("#define y_int_" & i.ToString & "_" & (i + 1).ToString & "  (tan((" & i.ToString & "-1)*beta)*(-vane_t/2 + vane_t/2/sin((" & i.ToString & "-1)*beta)))")

                ElseIf (2 * (i - 1) / vane_ct) - 1.5 = 0 Then

                    ' Here vane i lies on -y, so its upper face is x = +vane_t/2. y is vane i+1's
                    ' lower face taken at that x, as in the second case with the sign of x
                    ' reversed.
                    str.WriteLine("#define x_int_" & i.ToString & "_" & (i + 1).ToString & "  (vane_t/2)")
                    str.WriteLine("#define y_int_" & i.ToString & "_" & (i + 1).ToString & "  (tan((" & i.ToString & ")*beta)*(vane_t/2 - vane_t/2/sin((" & i.ToString & ")*beta)))")
                Else
                    ' General case. Vane i's upper face is y = tan(a)*x + (vane_t/2)/cos(a) with a
                    ' = (i-1)*beta, and vane i+1's lower face is y = tan(b)*x - (vane_t/2)/cos(b)
                    ' with b = i*beta. Equating them gives x = vane_t/2*(1/cos(b) +
                    ' 1/cos(a))/(tan(b) - tan(a)), and y is the upper face at that x. With vane_ct
                    ' = 3 and i = 1, x = vane_t/2*(-2 + 1)/(-sqrt(3)) = vane_t/(2*sqrt(3)) and y =
                    ' vane_t/2, a point on the 60 degree bisector.
                    str.WriteLine("#define x_int_" & i.ToString & "_" & (i + 1).ToString & "  (vane_t/2*(1/cos((" & i.ToString & ")*beta) + 1/cos((" & i.ToString & "-1)*beta))/(tan((" & i.ToString & ")*beta) - tan((" & i.ToString & "-1)*beta)))")
                    str.WriteLine("#define y_int_" & i.ToString & "_" & (i + 1).ToString & "  (x_int_" & i.ToString & "_" & (i + 1).ToString & "*tan((" & i.ToString & "-1)*beta) +  vane_t/2/cos((" & i.ToString & "-1)*beta))")
                End If
            Next

            ' The last gap closes back to vane 1, whose lower face is y = -vane_t/2. x solves
            ' tan(a)*x + (vane_t/2)/cos(a) = -vane_t/2 with a = (vane_ct-1)*beta. With vane_ct = 3
            ' this gives (vane_t/(2*sqrt(3)), -vane_t/2), on the -60 degree bisector. The loop
            ' above stops at vane_ct - 1, so this pair is only defined here.
            str.WriteLine("#define x_int_" & vane_ct.ToString & "_1  (vane_t/2*(1 + 1/cos((" & vane_ct.ToString & "-1)*beta))/(-tan((" & vane_ct.ToString & "-1)*beta)))")
            str.WriteLine("#define y_int_" & vane_ct.ToString & "_1  (-vane_t/2)")

            str.WriteLine("")
            ' x_corner, y_corner is vane 2's inner lower-face corner, the same expression as its
            ' block vertex 9 at z = 0. area_omit is vane_t/2 times the sum of disp and the
            ' distance from that corner to the gap corner x_int_1_2, y_int_1_2. The read section
            ' multiplies it by vane_ct and vane_l to set the body's volconst.
            str.WriteLine("#define x_corner (disp*cos(beta) + vane_t/2*sin(beta))")
            str.WriteLine("#define y_corner (disp*sin(beta) - vane_t/2*cos(beta))")
            str.WriteLine("#define area_omit (vane_t/2*(disp + sqrt((x_int_1_2 - x_corner)^2 + (y_int_1_2 - y_corner)^2)))")
            str.WriteLine("")

            ' lower_lid is the plane z = 0 for lid vertices and edges. lower_lid_cl is the same
            ' plane carrying edge energy e1 = -wall_t*y. Around a closed counterclockwise loop the
            ' integral of -y dx is the enclosed area, so the contact edges on it add wall_t times
            ' that area's share.
            str.WriteLine("constraint lower_lid")
            str.WriteLine("formula: z")
            str.WriteLine("")

            str.WriteLine("constraint lower_lid_cl")
            str.WriteLine("formula: z")
            str.WriteLine("energy:")
            str.WriteLine("e1: -wall_t*y")
            str.WriteLine("e2: 0")
            str.WriteLine("e3: 0")
            str.WriteLine("")

            ' upper_lid is the plane z = vane_l. It is the top bound of the region that z_zone
            ' also enforces.
            str.WriteLine("constraint upper_lid")
            str.WriteLine("formula: z - vane_l")
            str.WriteLine("")

            str.WriteLine("constraint upper_lid_cl")
            str.WriteLine("formula: z - vane_l")
            str.WriteLine("energy:")
            ' The Bond term equals -y times the gEnergy integrand q3 taken at z = vane_l. Edges on
            ' this plane therefore carry that plane's gravity contribution as a line integral,
            ' next to the same wetting term as lower_lid_cl.
            str.WriteLine("e1: -wall_t*y + Bond*(vane_l*GX*x*y + 1/2*vane_l^2*GZ*y)")
            str.WriteLine("e2: 0")
            str.WriteLine("e3: 0")
            ' Edges on upper_lid_cl add the content integral of vane_l*y dx to the body volume.
            ' Around a closed counterclockwise loop, the integral of y dx is minus the enclosed
            ' area, so this term is vane_l times that area with that sign.
            str.WriteLine("content:")
            str.WriteLine("c1: vane_l*y")
            str.WriteLine("c2: 0")
            str.WriteLine("c3: 0")
            str.WriteLine("")

            ' Both are the cylinder of radius disp + vane_w, the radius of the vane tips. The
            ' nonpositive form keeps a vertex on or inside that cylinder without pinning it to the
            ' surface.
            str.WriteLine("constraint lid_outer_edge")
            str.WriteLine("formula: sqrt(x^2+y^2)-(disp+vane_w)")
            str.WriteLine("")

            ' lid_outer_edge_in is the one the movable tip vertices and contact edges use. The
            ' script removes it from tip vertices it hands to a vane's end-face constraint, and
            ' puts it back when undoing that.
            str.WriteLine("constraint lid_outer_edge_in nonpositive")
            str.WriteLine("formula: sqrt(x^2+y^2)-(disp+vane_w)")
            str.WriteLine("")


            ' sample data
            ' constraint wall_1_l
            ' formula: y - (x - x_int_1_l)*tan(beta))
            ' energy:
            ' e1: -wall_t*z
            ' e2: 0
            ' e3: 0


            'x_int_1_l (vane_t/2/sin(0*beta))
            'x_int_1_u (-vane_t/2/sin(0*beta))

            ' formula: y + vane_t/2
            ' e1: wall_t*z
            ' e2: 0
            ' e3: 0

            ' formula: y + x*tan(2*beta))

            ' formula: x - x_int_1_l
            ' e2: wall_t*z
            ' e1: 0

            For i As Integer = 1 To vane_ct
                ' x_int_i_l and x_int_i_u are where vane i's lower and upper faces cross y = 0,
                ' that is +vane_t/(2*sin(a)) and -vane_t/(2*sin(a)) with a = (i-1)*beta. Only the
                ' general-angle formulas below use them, so a special angle whose sin is 0 never
                ' expands its macro.
                If (2 * (i - 1) / vane_ct) < 1 AndAlso (2 * (i - 1) / vane_ct) <> 0 AndAlso (2 * (i - 1) / vane_ct) <> 0.5 Then
                    str.WriteLine("#define x_int_" & i.ToString & "_l (vane_t/2/sin(" & (i - 1).ToString & "*beta))")
                    str.WriteLine("#define x_int_" & i.ToString & "_u (-vane_t/2/sin(" & (i - 1).ToString & "*beta))")
                ElseIf (2 * (i - 1) / vane_ct) <> 1 AndAlso (2 * (i - 1) / vane_ct) <> 1.5 Then
                    str.WriteLine("#define x_int_" & i.ToString & "_l (vane_t/2/sin(" & (i - 1).ToString & "*beta))")
                    str.WriteLine("#define x_int_" & i.ToString & "_u (-vane_t/2/sin(" & (i - 1).ToString & "*beta))")
                End If

                ' wall_i_l is the plane of vane i's lower face, offset vane_t/2 toward angle a -
                ' 90 degrees. q = 2*(i-1)/vane_ct is the vane angle in units of pi, and the values
                ' 0, 0.5, 1 and 1.5 get axis-aligned planes with no tangent. Any other angle uses
                ' y - (x - x_int_i_l)*tan(a), which passes through block vertices 8(i-1)+1 and
                ' 8(i-1)+2.
                str.WriteLine("constraint wall_" & i.ToString & "_l")
                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("formula: y + vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    ' 2*(i - 1)/vane_ct = 0.5
                    str.WriteLine("formula: x - vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    ' 2*(i - 1)/vane_ct = 1
                    str.WriteLine("formula: y - vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    ' 2*(i - 1)/vane_ct = 1.5
                    str.WriteLine("formula: x + vane_t/2")
                Else
                    str.WriteLine("formula: y - (x - x_int_" & i.ToString & "_l)*tan(" & (i - 1).ToString & "*beta)")
                End If

                ' The _cl copy has the same plane plus an edge energy. The movable tip corners and
                ' the contact edge running up this face are placed on it instead of on the plain
                ' constraint.
                str.WriteLine("constraint wall_" & i.ToString & "_l_cl")
                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("formula: y + vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    ' 2*(i - 1)/vane_ct = 0.5
                    str.WriteLine("formula: x - vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    ' 2*(i - 1)/vane_ct = 1
                    str.WriteLine("formula: y - vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    ' 2*(i - 1)/vane_ct = 1.5
                    str.WriteLine("formula: x + vane_t/2")
                Else
                    str.WriteLine("formula: y - (x - x_int_" & i.ToString & "_l)*tan(" & (i - 1).ToString & "*beta)")
                End If

                str.WriteLine("energy:")
                ' The energy vector (e1, e2) is integrated along edges on this face. For an
                ' axis-aligned face only one component is nonzero. At other angles it is e1 =
                ' wall_t*z/cos(a), and cos(a) is not 0 there because q = 0.5 and 1.5 are caught
                ' first. With vane_ct = 3, vane 2 gets e1 = wall_t*z/cos(120 degrees) =
                ' -2*wall_t*z.
                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("e1: wall_t*z")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("e1: 0")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    str.WriteLine("e1: -wall_t*z")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("e1: 0")
                Else
                    str.WriteLine("e1: wall_t*z/cos(" & (i - 1).ToString & "*beta)")
                End If

                ' e2 is nonzero only for the faces parallel to the y axis (q = 0.5 or 1.5), where
                ' edges run in y rather than x.
                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("e2: 0")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("e2: wall_t*z")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    str.WriteLine("e2: 0")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("e2: -wall_t*z")
                Else
                    str.WriteLine("e2: 0")
                End If

                str.WriteLine("e3: 0")
                str.WriteLine("")


                ' wall_i_u mirrors wall_i_l on the upper face, offset toward angle a + 90 degrees
                ' and passing through x_int_i_u. In every case, the energies of its _cl copy below
                ' are the negatives of the lower face's, because the two faces point opposite
                ' ways.
                str.WriteLine("constraint wall_" & i.ToString & "_u")

                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("formula: y - vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("formula: x + vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    ' 2*(i - 1)/vane_ct = 1
                    str.WriteLine("formula: y + vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("formula: x - vane_t/2")
                Else
                    str.WriteLine("formula: y - (x - x_int_" & i.ToString & "_u)*tan(" & (i - 1).ToString & "*beta)")
                End If


                str.WriteLine("constraint wall_" & i.ToString & "_u_cl")
                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("formula: y - vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("formula: x + vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    ' 2*(i - 1)/vane_ct = 1
                    str.WriteLine("formula: y + vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("formula: x - vane_t/2")
                Else
                    str.WriteLine("formula: y - (x - x_int_" & i.ToString & "_u)*tan(" & (i - 1).ToString & "*beta)")
                End If

                str.WriteLine("energy:")
                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("e1: -wall_t*z")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("e1: 0")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    str.WriteLine("e1: wall_t*z")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("e1: 0")
                Else
                    str.WriteLine("e1: -wall_t*z/cos(" & (i - 1).ToString & "*beta)")
                End If

                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("e2: 0")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("e2: -wall_t*z")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    str.WriteLine("e2: 0")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("e2: wall_t*z")
                Else
                    str.WriteLine("e2: 0")
                End If

                str.WriteLine("e3: 0")
                str.WriteLine("")


                ' wall_i_u_nn keeps a vertex on the gap side of vane i's upper face, and
                ' wall_i_l_np does the same for the lower face. Gap facet i uses wall_i_u_nn
                ' together with wall_(i+1)_l_np. y - x*tan(a) is the signed distance to the line
                ' divided by cos(a). For 0.5 < q < 1.5, cos(a) < 0, the product (q-0.5)*(q-1.5) is
                ' negative, and the formula is negated to keep the same side. With vane_ct = 3,
                ' vanes 2 (q = 2/3) and 3 (q = 4/3) take the negated form.
                str.WriteLine("constraint wall_" & i.ToString & "_u_nn nonnegative")

                If (2 * (i - 1) / vane_ct) = 0 Then
                    ' 2*(i - 1)/vane_ct = 0
                    str.WriteLine("formula: y - vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("formula: -(x + vane_t/2)")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    ' 2*(i - 1)/vane_ct = 1
                    str.WriteLine("formula: - y - vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("formula: x - vane_t/2")
                ElseIf ((2 * (i - 1) / vane_ct) - 0.5) * ((2 * (i - 1) / vane_ct) - 1.5) < 0 Then
                    str.WriteLine("formula:  -y + (x - x_int_" & i.ToString & "_u)*tan(" & (i - 1).ToString & "*beta)")
                Else
                    str.WriteLine("formula:  y - (x - x_int_" & i.ToString & "_u)*tan(" & (i - 1).ToString & "*beta)")
                End If
                str.WriteLine("")

                ' Same side rule as above, applied to the lower face. At q = 0.5 the formula -(x -
                ' vane_t/2) is nonpositive for x >= vane_t/2, which is the gap side of a vane
                ' lying on +y.
                str.WriteLine("constraint wall_" & i.ToString & "_l_np nonpositive")
                If (2 * (i - 1) / vane_ct) = 0 Then
                    str.WriteLine("formula: y + vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("formula: -(x - vane_t/2)")
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    str.WriteLine("formula: - y + vane_t/2")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("formula: x + vane_t/2")
                ElseIf ((2 * (i - 1) / vane_ct) - 0.5) * ((2 * (i - 1) / vane_ct) - 1.5) < 0 Then
                    str.WriteLine("formula:  -y + (x - x_int_" & i.ToString & "_l)*tan(" & (i - 1).ToString & "*beta)")
                Else
                    str.WriteLine("formula:  y - (x - x_int_" & i.ToString & "_l)*tan(" & (i - 1).ToString & "*beta)")
                End If
                str.WriteLine("")
            Next

            ' wall_i_m_np is the plane through the z axis along vane i, y = x*tan(a), using the
            ' same sign flip for 0.5 < q < 1.5. For q = 0 it reduces to y, and for q = 1 to -y +
            ' x*tan(pi). It is written as a plain constraint, not an inequality.
            For i As Integer = 1 To vane_ct
                ' For 2*(i - 1)/vane_ct = 0.5, 1.5
                str.WriteLine("constraint wall_" & i.ToString & "_m_np")
                If (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("formula: -x")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("formula: x")
                ElseIf ((2 * (i - 1) / vane_ct) - 0.5) * ((2 * (i - 1) / vane_ct) - 1.5) < 0 Then
                    str.WriteLine("formula:  -y + x*tan(" & (i - 1).ToString & "*beta)")
                Else
                    str.WriteLine("formula:  y - x*tan(" & (i - 1).ToString & "*beta)")
                End If
                str.WriteLine("")
            Next


            ' wall_i_m_nn has the same formula as wall_i_m_np. The script moves upper-face tip
            ' vertices onto m_nn and lower-face ones onto m_np, and the merging test counts hits
            ' on each, so the two names tell the two sides apart.
            For i As Integer = 1 To vane_ct
                ' For 2*(i - 1)/vane_ct = 0.5, 1.5
                str.WriteLine("constraint wall_" & i.ToString & "_m_nn")
                If (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("formula: -x")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("formula: x")
                ElseIf ((2 * (i - 1) / vane_ct) - 0.5) * ((2 * (i - 1) / vane_ct) - 1.5) < 0 Then
                    str.WriteLine("formula:  -y + x*tan(" & (i - 1).ToString & "*beta)")
                Else
                    str.WriteLine("formula:  y - x*tan(" & (i - 1).ToString & "*beta)")
                End If
                str.WriteLine("")
            Next

            ' x_m_i, y_m_i is the point on vane i's centre line at the tip radius disp + vane_w.
            ' The constraint named by the bare number i is the plane through that point
            ' perpendicular to the vane, that is, the vane's end face. The script moves tip
            ' contact-line vertices and edges onto it.
            For i As Integer = 1 To vane_ct
                ' For both 2*(i - 1)/vane_ct = 0.5, 1.5 and not, OK.
                str.WriteLine("#define x_m_" & i.ToString & " ((disp + vane_w)*cos(" & (i - 1).ToString & "*beta))")
                str.WriteLine("#define y_m_" & i.ToString & " ((disp + vane_w)*sin(" & (i - 1).ToString & "*beta))")

                str.WriteLine("constraint " & i.ToString)
                If (2 * (i - 1) / vane_ct) = 0 Then
                    str.WriteLine("formula: x - x_m_" & i.ToString)
                ElseIf (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("formula: y - y_m_" & i.ToString)
                ElseIf (2 * (i - 1) / vane_ct) = 1 Then
                    str.WriteLine("formula: x - x_m_" & i.ToString)
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("formula: y - y_m_" & i.ToString)
                Else
                    ' For a general angle the end face is written as an equation, with slope
                    ' -1/tan(a) perpendicular to the vane's slope tan(a). q = 0 and 1 give x = x_m
                    ' and q = 0.5 and 1.5 give y = y_m, avoiding tan = 0 or infinite.
                    str.WriteLine("formula: (y - y_m_" & i.ToString & ") = -1/tan(" & (i - 1).ToString & "*beta)*(x - x_m_" & i.ToString & ")")
                End If

                ' The end-face energy is e1 = -wall_t*z or +wall_t*z for vanes on +y or -y. Every
                ' other vane gets e2 = wall_t*z/cos(a), which is wall_t*z at q = 0 and -wall_t*z
                ' at q = 1.
                str.WriteLine("energy:")
                If (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("e1: -wall_t*z")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("e1: wall_t*z")
                Else
                    str.WriteLine("e1: 0")
                End If

                If (2 * (i - 1) / vane_ct) = 0.5 Then
                    str.WriteLine("e2: 0")
                ElseIf (2 * (i - 1) / vane_ct) = 1.5 Then
                    str.WriteLine("e2: 0")
                Else
                    str.WriteLine("e2: wall_t*z/cos(" & (i - 1).ToString & "*beta)")
                End If
                str.WriteLine("e3: 0")
            Next

            ' default case comes first

            Select Case ComboBox.SelectedIndex

                ' OPTIONAL
                ' ****************************************************
                ' Create cylinder using surface constraint
                ' ****************************************************
                Case eCurvature.STAR
                    ' Only with the check box ticked: a cylinder of radius tbCylinderRadius.Text
                    ' about the z axis, and a rim plane at vane_l plus the height box. The radius
                    ' text is placed after a minus sign and under a division in the formulas, so
                    ' it is expected to be a bare number.
                    If cbCentralCylinder.Checked Then

                        str.WriteLine("constraint central_cylinder")
                        str.WriteLine("formula: sqrt(x^2+y^2)-" & tbCylinderRadius.Text)
                        str.WriteLine("")

                        ' Limit upper extent of zone falls beneath upper_lid.
                        str.WriteLine("constraint cylinder_upper_rim")
                        str.WriteLine("formula: z = vane_l + " & tbCylinderHeight.Text)
                        str.WriteLine("")

                        ' Position vane tip thusly
                        str.WriteLine("constraint central_cylinder_cl")
                        str.WriteLine("formula: sqrt(x^2+y^2)-" & tbCylinderRadius.Text)
                        str.WriteLine("energy:")
                        ' (-y/R, x/R) is the unit counterclockwise tangent of the circle of radius
                        ' R. An edge along that circle therefore gets wall_t*(z - vane_l) times
                        ' its arc length, taken with the direction sign.
                        str.WriteLine("e1: -wall_t*(z-vane_l)*y/" & tbCylinderRadius.Text)
                        str.WriteLine("e2: wall_t*(z-vane_l)*x/" & tbCylinderRadius.Text)
                        str.WriteLine("e3: 0")
                        str.WriteLine("")

                        ' Allowed values for flute count is currently 3 or 6.
                        str.WriteLine("parameter flute_count = 3")
                        str.WriteLine("")

                        ' Assure even cylinder configuration
                        str.WriteLine("constraint even_distri")
                        ' sin(flute_count*atan2(y,x)) is zero only at angles that are multiples of
                        ' pi/flute_count. With 3, these are the six angles k*60 degrees where the
                        ' cylinder's mid-height vertices sit. The read section redefines r to
                        ' double flute_count, so the midpoints made by each refinement also
                        ' satisfy it.
                        str.WriteLine("formula:  sin(flute_count*atan2(y,x))")
                        str.WriteLine("")
                    End If

                ' Alternative layout: each vane's plane through the axis, wall_i, and its _cl copy
                ' whose e3 gives the wetted vane area from the inner edge as a line integral; a
                ' plane at each vane's inner end; and the axis lines x = 0 and y = 0 for the two
                ' centre points.
                Case eCurvature.CONVEX
                    For i As Integer = 1 To vane_ct
                        str.WriteLine("constraint wall_" & i.ToString)
                        ' (i-1) is written as a literal number and the ?: test is left for the
                        ' evolver to evaluate. A vane at q = 1/2 or 3/2 lies in the plane x = 0,
                        ' and any other vane lies in y = x*tan(a).
                        str.WriteLine("formula: " & (i - 1).ToString & "*2/vane_ct == 1/2 ? (x) : (" & (i - 1).ToString & "*2/vane_ct == 3/2 ? (x) : (y - x*tan(" & (i - 1).ToString & "*beta)))")
                        str.WriteLine("")
                        str.WriteLine("constraint wall_" & i.ToString & "_cl")
                        str.WriteLine("formula: " & (i - 1).ToString & "*2/vane_ct == 1/2 ? (x) : (" & (i - 1).ToString & "*2/vane_ct == 3/2 ? (x) : (y - x*tan(" & (i - 1).ToString & "*beta)))")
                        str.WriteLine("energy:")
                        str.WriteLine("e1: 0")
                        str.WriteLine("e2: 0")
                        ' e3 is wall_t times the distance along the vane past its inner end. On
                        ' the plane y = x*tan(a) the radius is x/cos(a), so that distance is
                        ' x/cos(a) - disp, while the vanes on the y axis use y - disp and -y -
                        ' disp.
                        str.WriteLine("e3: " & (i - 1).ToString & "*2/vane_ct == 1/2 ? (wall_t*(y-disp)) : (" & (i - 1).ToString & "*2/vane_ct == 3/2 ? (wall_t*(-y-disp)) : (wall_t*(x/cos(" & (i - 1).ToString & "*beta)-disp)))")
                        str.WriteLine("")

                        str.WriteLine("constraint wall_inner_edge_" & i.ToString)
                        ' Angle 0 gives the plane x = disp and angle pi gives x = -disp. Other
                        ' vanes use the plane y = disp*sin(a), which crosses the vane's plane at
                        ' radius disp.
                        str.WriteLine("formula: " & (i - 1).ToString & "*beta == 0 ? (x-disp) : (" & (i - 1).ToString & "*2/vane_ct == 1 ?  (x+disp) : (y - disp*sin(" & (i - 1).ToString & "*beta)))")
                        str.WriteLine("")

                    Next

                    ' x_center and y_center are the z axis lines x = 0 and y = 0. They hold the
                    ' two CONVEX centre points 14N+1 and 14N+2, which may move only in z.
                    str.WriteLine("constraint x_center")
                    str.WriteLine("formula: x")
                    str.WriteLine("")

                    str.WriteLine("constraint y_center")
                    str.WriteLine("formula: y")

            End Select

            str.WriteLine("")
            ' When all else fails constraint all zones to be below vane_l
            str.WriteLine("constraint z_zone nonpositive")
            ' z*(z - vane_l) <= 0 holds only for 0 <= z <= vane_l. One product therefore bounds
            ' both ends.
            str.WriteLine("formula: z*(z-vane_l)")
            str.WriteLine("")

            ' gEnergy is a flux integral over the facets tagged gEnergy. Since d(q3)/dz =
            ' -Bond*(GX*x + GZ*z), the divergence theorem turns the flux over a closed body
            ' boundary into the volume integral of -Bond*(GX*x + GZ*z), the gravity term scaled by
            ' Bond.
            str.WriteLine("quantity gEnergy energy method facet_vector_integral")
            str.WriteLine("vector_integrand:")
            str.WriteLine("q1: 0")
            str.WriteLine("q2: 0")
            str.WriteLine("q3: -Bond*(GX*x*z + GZ*z^2/2) ")
            str.WriteLine("")

            ' Vane blocks come first, with eight fixed corners per vane, ids 8(i-1)+1 to 8i.
            ' Corners 1 and 4 are at radius disp and 2 and 3 at disp + vane_w. 1 and 2 are shifted
            ' vane_t/2 toward the lower face and 3 and 4 toward the upper face. 5 to 8 repeat 1 to
            ' 4 at z = vane_l. With vane_ct = 3, vane 2 uses ids 9 to 16.
            str.WriteLine("vertex")
            For i As Integer = 1 To vane_ct

                str.WriteLine((8 * (i - 1) + 1).ToString & "   disp*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   disp*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   0.0    fixed")
                str.WriteLine((8 * (i - 1) + 2).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   0.0   fixed")
                str.WriteLine((8 * (i - 1) + 3).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   0.0   fixed")
                str.WriteLine((8 * (i - 1) + 4).ToString & "   disp*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   disp*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   0.0    fixed")

                str.WriteLine((8 * (i - 1) + 5).ToString & "   disp*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   disp*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   vane_l    fixed")
                str.WriteLine((8 * (i - 1) + 6).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   vane_l   fixed")
                str.WriteLine((8 * (i - 1) + 7).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   vane_l   fixed")
                str.WriteLine((8 * (i - 1) + 8).ToString & "   disp*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   disp*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   vane_l    fixed")
            Next


            ' Both branches continue numbering after 8N. The edge and facet blocks assume the STAR
            ' layout of 4N cap points, 10N copies and the cylinder points, or the CONVEX layout of
            ' 6N points plus two centre points.
            Select Case ComboBox.SelectedIndex
                ' NOTE SPECIAL DEFAULT CASE FIRST IN THE LIST
                Case eCurvature.STAR

                    ' Also center bottom and top - OPTIONAL 
                    For i As Integer = 1 To vane_ct
                        ' Four cap points per vane, ids 8N+4(i-1)+1 to +4, at tip corners 2 and 3
                        ' but at z = -0.1*vane_l and 1.1*vane_l. They anchor the cap walls below
                        ' and above. With vane_ct = 3 they are ids 25 to 36.
                        str.WriteLine((8 * vane_ct + 4 * (i - 1) + 1).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   -0.1*vane_l   fixed")
                        str.WriteLine((8 * vane_ct + 4 * (i - 1) + 2).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   -0.1*vane_l   fixed")
                        str.WriteLine((8 * vane_ct + 4 * (i - 1) + 3).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   1.1*vane_l   fixed")
                        str.WriteLine((8 * vane_ct + 4 * (i - 1) + 4).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   1.1*vane_l   fixed")
                    Next


                    ' Ten vertices per vane from 12N+1. 1 to 8 repeat the block corners. The tip
                    ' corners 2, 3, 6 and 7 are not fixed but held by lid_outer_edge_in, a lid
                    ' plane and that face's _cl wall, and are marked __v_on_cl 1. With vane_ct =
                    ' 3, vane 1 uses 37 to 46 and the last id is 66.
                    For i As Integer = 1 To vane_ct
                        str.WriteLine((12 * vane_ct + 10 * (i - 1) + 1).ToString & "   disp*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   disp*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   0.0    fixed")
                        str.WriteLine((12 * vane_ct + 10 * (i - 1) + 2).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   0.0   constraint lid_outer_edge_in lower_lid wall_" & i.ToString & "_l_cl __v_on_cl 1")
                        str.WriteLine((12 * vane_ct + 10 * (i - 1) + 3).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   0.0   constraint lid_outer_edge_in lower_lid wall_" & i.ToString & "_u_cl __v_on_cl 1")
                        str.WriteLine((12 * vane_ct + 10 * (i - 1) + 4).ToString & "   disp*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   disp*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   0.0    fixed")

                        str.WriteLine((12 * vane_ct + 10 * (i - 1) + 5).ToString & "   disp*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   disp*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   vane_l    fixed")
                        str.WriteLine((12 * vane_ct + 10 * (i - 1) + 6).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) + vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) - vane_t/2*cos(" & (i - 1).ToString & "*beta)   vane_l   constraint lid_outer_edge_in upper_lid wall_" & i.ToString & "_l_cl __v_on_cl 1")
                        str.WriteLine((12 * vane_ct + 10 * (i - 1) + 7).ToString & "   (disp + vane_w)*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   (disp + vane_w)*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   vane_l   constraint lid_outer_edge_in upper_lid wall_" & i.ToString & "_u_cl __v_on_cl 1")
                        str.WriteLine((12 * vane_ct + 10 * (i - 1) + 8).ToString & "   disp*cos(" & (i - 1).ToString & "*beta) - vane_t/2*sin(" & (i - 1).ToString & "*beta)   disp*sin(" & (i - 1).ToString & "*beta) + vane_t/2*cos(" & (i - 1).ToString & "*beta)   vane_l    fixed")

                        ' 9 and 10 are the gap corner below and above. The last vane's gap closes
                        ' to vane 1, so it uses the _1 macros defined after the first loop.
                        If i <> vane_ct Then
                            str.WriteLine((12 * vane_ct + 10 * (i - 1) + 9).ToString & "   x_int_" & i.ToString & "_" & (i + 1).ToString & "   y_int_" & i.ToString & "_" & (i + 1).ToString & "    0.0    fixed")
                            str.WriteLine((12 * vane_ct + 10 * (i - 1) + 10).ToString & "  x_int_" & i.ToString & "_" & (i + 1).ToString & "   y_int_" & i.ToString & "_" & (i + 1).ToString & "    vane_l    fixed")
                        Else
                            str.WriteLine((12 * vane_ct + 10 * (i - 1) + 9).ToString & "   x_int_" & i.ToString & "_1   y_int_" & i.ToString & "_1    0.0    fixed")
                            str.WriteLine((12 * vane_ct + 10 * (i - 1) + 10).ToString & "  x_int_" & i.ToString & "_1   y_int_" & i.ToString & "_1    vane_l    fixed")
                        End If
                    Next

                    ' Cylinder points start at 22N+3: four fixed points at z = vane_l and four at
                    ' the rim height, both on the x and y axes, then six mid-height points on the
                    ' cylinder at angles k*60 degrees.
                    If cbCentralCylinder.Checked Then
                        ' Create cylinder points - OPTIONAL
                        str.WriteLine((22 * vane_ct + 3).ToString & "   " & tbCylinderRadius.Text & "    0   vane_l  fixed")
                        str.WriteLine((22 * vane_ct + 4).ToString & "   0    " & tbCylinderRadius.Text & "    vane_l  fixed")
                        str.WriteLine((22 * vane_ct + 5).ToString & "   -" & tbCylinderRadius.Text & "    0   vane_l  fixed")
                        str.WriteLine((22 * vane_ct + 6).ToString & "   0    -" & tbCylinderRadius.Text & "    vane_l  fixed")

                        str.WriteLine((22 * vane_ct + 7).ToString & "   " & tbCylinderRadius.Text & "    0   vane_l + " & tbCylinderHeight.Text & "  fixed")
                        str.WriteLine((22 * vane_ct + 8).ToString & "   0    " & tbCylinderRadius.Text & "    vane_l + " & tbCylinderHeight.Text & "  fixed")
                        str.WriteLine((22 * vane_ct + 9).ToString & "   -" & tbCylinderRadius.Text & "    0   vane_l + " & tbCylinderHeight.Text & "  fixed")
                        str.WriteLine((22 * vane_ct + 10).ToString & "   0    -" & tbCylinderRadius.Text & "    vane_l + " & tbCylinderHeight.Text & "  fixed")

                        ' These six points keep central_cylinder and even_distri, so they stay on
                        ' the cylinder at multiples of 60 degrees while their z is free.
                        str.WriteLine((22 * vane_ct + 11).ToString & "    " & tbCylinderRadius.Text & "*cos(0*pi/3)   " & tbCylinderRadius.Text & "*sin(0*pi/3)  vane_l + " & tbCylinderHeight.Text & "/2 constraints central_cylinder even_distri")
                        str.WriteLine((22 * vane_ct + 12).ToString & "    " & tbCylinderRadius.Text & "*cos(1*pi/3)   " & tbCylinderRadius.Text & "*sin(1*pi/3)  vane_l + " & tbCylinderHeight.Text & "/2 constraints central_cylinder even_distri")
                        str.WriteLine((22 * vane_ct + 13).ToString & "    " & tbCylinderRadius.Text & "*cos(2*pi/3)   " & tbCylinderRadius.Text & "*sin(2*pi/3)  vane_l + " & tbCylinderHeight.Text & "/2 constraints central_cylinder even_distri")
                        str.WriteLine((22 * vane_ct + 14).ToString & "    " & tbCylinderRadius.Text & "*cos(3*pi/3)   " & tbCylinderRadius.Text & "*sin(3*pi/3)  vane_l + " & tbCylinderHeight.Text & "/2 constraints central_cylinder even_distri")
                        str.WriteLine((22 * vane_ct + 15).ToString & "    " & tbCylinderRadius.Text & "*cos(4*pi/3)   " & tbCylinderRadius.Text & "*sin(4*pi/3)  vane_l + " & tbCylinderHeight.Text & "/2 constraints central_cylinder even_distri")
                        str.WriteLine((22 * vane_ct + 16).ToString & "    " & tbCylinderRadius.Text & "*cos(5*pi/3)   " & tbCylinderRadius.Text & "*sin(5*pi/3)  vane_l + " & tbCylinderHeight.Text & "/2 constraints central_cylinder even_distri")
                    End If

                ' Six points per vane from 8N+1. 1 and 4 sit at the vane's inner end at 0.1 and
                ' 0.9 of vane_l on wall_i and wall_inner_edge_i. 2, 3 and 5, 6 start at 0.9 of the
                ' tip radius, with 2 and 5 at the same coordinates and 3 and 6 at the same
                ' coordinates, held by lid_outer_edge_in, z_zone and wall_i.
                Case eCurvature.CONVEX
                    For i As Integer = 1 To vane_ct
                        str.WriteLine((8 * vane_ct + 6 * (i - 1) + 1).ToString & "   disp*cos(" & (i - 1).ToString & "*beta)    disp*sin(" & (i - 1).ToString & "*beta)   0.1*vane_l    constraint z_zone wall_" & i.ToString & " wall_inner_edge_" & i.ToString)
                        str.WriteLine((8 * vane_ct + 6 * (i - 1) + 2).ToString & "   0.9*(disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   0.9*(disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.1*vane_l    constraint lid_outer_edge_in z_zone wall_" & i.ToString)
                        str.WriteLine((8 * vane_ct + 6 * (i - 1) + 3).ToString & "   0.9*(disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   0.9*(disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.9*vane_l    constraint lid_outer_edge_in z_zone wall_" & i.ToString)
                        str.WriteLine((8 * vane_ct + 6 * (i - 1) + 4).ToString & "   disp*cos(" & (i - 1).ToString & "*beta)    disp*sin(" & (i - 1).ToString & "*beta)   0.9*vane_l    constraint z_zone wall_" & i.ToString & " wall_inner_edge_" & i.ToString)
                        str.WriteLine((8 * vane_ct + 6 * (i - 1) + 5).ToString & "   0.9*(disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   0.9*(disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.1*vane_l    constraint lid_outer_edge_in z_zone wall_" & i.ToString)
                        str.WriteLine((8 * vane_ct + 6 * (i - 1) + 6).ToString & "   0.9*(disp + vane_w)*cos(" & (i - 1).ToString & "*beta)   0.9*(disp + vane_w)*sin(" & (i - 1).ToString & "*beta)   0.9*vane_l    constraint lid_outer_edge_in z_zone wall_" & i.ToString)
                    Next

                    ' DISPLACEMENT POINTS
                    str.WriteLine((14 * vane_ct + 1).ToString & "   0   0   0.1*vane_l    constraint x_center y_center")
                    ' The centre points are ids 14N+1 and 14N+2. The first and fifth facet of each
                    ' gap use them as the apex of their triangle.
                    str.WriteLine((14 * vane_ct + 2).ToString & "   0   0   0.9*vane_l    constraint x_center y_center")
            End Select
            str.WriteLine("")


            ' Block edges, twelve per vane, ids 12(i-1)+1 to 12i. 1 to 4 loop the bottom corners
            ' 1-2-3-4, 5 to 8 loop the top, and 9 to 12 join each bottom corner to the one above
            ' it. Only 2 and 6, the tip edges, are used by facets below.
            str.WriteLine("edge")
            For i As Integer = 1 To vane_ct
                str.WriteLine((12 * (i - 1) + 1).ToString & " " & (8 * (i - 1) + 1).ToString & " " & (8 * (i - 1) + 2).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 2).ToString & " " & (8 * (i - 1) + 2).ToString & " " & (8 * (i - 1) + 3).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 3).ToString & " " & (8 * (i - 1) + 3).ToString & " " & (8 * (i - 1) + 4).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 4).ToString & " " & (8 * (i - 1) + 4).ToString & " " & (8 * (i - 1) + 1).ToString & "  fixed bare no_refine color red")

                str.WriteLine((12 * (i - 1) + 5).ToString & " " & (8 * (i - 1) + 5).ToString & " " & (8 * (i - 1) + 6).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 6).ToString & " " & (8 * (i - 1) + 6).ToString & " " & (8 * (i - 1) + 7).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 7).ToString & " " & (8 * (i - 1) + 7).ToString & " " & (8 * (i - 1) + 8).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 8).ToString & " " & (8 * (i - 1) + 8).ToString & " " & (8 * (i - 1) + 5).ToString & "  fixed bare no_refine color red")

                str.WriteLine((12 * (i - 1) + 9).ToString & " " & (8 * (i - 1) + 1).ToString & " " & (8 * (i - 1) + 5).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 10).ToString & " " & (8 * (i - 1) + 2).ToString & " " & (8 * (i - 1) + 6).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 11).ToString & " " & (8 * (i - 1) + 3).ToString & " " & (8 * (i - 1) + 7).ToString & "  fixed bare no_refine color red")
                str.WriteLine((12 * (i - 1) + 12).ToString & " " & (8 * (i - 1) + 4).ToString & " " & (8 * (i - 1) + 8).ToString & "  fixed bare no_refine color red")
            Next

            Select Case ComboBox.SelectedIndex
                ' NOTE SPECIAL DEFAULT CASE FIRST IN THE LIST
                Case eCurvature.STAR
                    ' main lid walls
                    For i As Integer = 1 To vane_ct - 1
                        ' Outer lid arcs, two per gap, ids 12N+2(i-1)+1 and +2. They run from tip
                        ' corner 3 of vane i to tip corner 2 of vane i+1 (vertex 8i+2) at z = 0,
                        ' and from 7 to 6 at z = vane_l, on lid_outer_edge.
                        str.WriteLine((12 * vane_ct + 2 * (i - 1) + 1).ToString & " " & (8 * (i - 1) + 3).ToString & " " & (8 * i + 2).ToString & "  constraint lid_outer_edge fixed color red")
                        str.WriteLine((12 * vane_ct + 2 * (i - 1) + 2).ToString & " " & (8 * (i - 1) + 7).ToString & " " & (8 * i + 6).ToString & "  constraint lid_outer_edge fixed color red")
                    Next
                    ' The last gap closes onto vane 1's block vertices 2 and 6.
                    str.WriteLine((12 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & " " & (8 * (vane_ct - 1) + 3).ToString & " 2  constraint lid_outer_edge fixed color red")
                    str.WriteLine((12 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & " " & (8 * (vane_ct - 1) + 7).ToString & " 6  constraint lid_outer_edge fixed color red")

                    ' lower cap walls 
                    For i As Integer = 1 To vane_ct - 1
                        ' Lower cap arcs, ids 14N+1 to 16N. Each vane's two low cap points are
                        ' joined, and vane i's second point is joined to vane i+1's first. The
                        ' last pair closes onto 8N+1, vane 1's first cap point.
                        str.WriteLine((14 * vane_ct + 2 * (i - 1) + 1).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 1).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 2).ToString & "  constraint lid_outer_edge fixed color red")
                        str.WriteLine((14 * vane_ct + 2 * (i - 1) + 2).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 2).ToString & " " & (8 * vane_ct + 4 * i + 1).ToString & "  constraint lid_outer_edge fixed color red")
                    Next
                    str.WriteLine((14 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & " " & (8 * vane_ct + 4 * (vane_ct - 1) + 1).ToString & " " & (8 * vane_ct + 4 * (vane_ct - 1) + 2).ToString & "  constraint lid_outer_edge fixed color red")
                    str.WriteLine((16 * vane_ct).ToString & " " & (8 * vane_ct + 4 * (vane_ct - 1) + 2).ToString & " " & (8 * vane_ct + 1).ToString & "  constraint lid_outer_edge fixed color red")

                    ' upper cap walls
                    For i As Integer = 1 To vane_ct - 1
                        ' Upper cap arcs, ids 16N+1 to 18N, built the same way from cap points 3
                        ' and 4. The last one closes onto 8N+3.
                        str.WriteLine((16 * vane_ct + 2 * (i - 1) + 1).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 3).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 4).ToString & "  constraint lid_outer_edge fixed color red")
                        str.WriteLine((16 * vane_ct + 2 * (i - 1) + 2).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 4).ToString & " " & (8 * vane_ct + 4 * i + 3).ToString & "  constraint lid_outer_edge fixed color red")
                    Next
                    str.WriteLine((16 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & " " & (8 * vane_ct + 4 * (vane_ct - 1) + 3).ToString & " " & (8 * vane_ct + 4 * (vane_ct - 1) + 4).ToString & "  constraint lid_outer_edge fixed color red")
                    str.WriteLine((18 * vane_ct).ToString & " " & (8 * vane_ct + 4 * (vane_ct - 1) + 4).ToString & " " & (8 * vane_ct + 3).ToString & "  constraint lid_outer_edge fixed color red")

                    ' main lid walls displacements
                    For i As Integer = 1 To vane_ct
                        ' Fixed vertical edges from the block tip corners 2 and 3 down to the low
                        ' cap points (18N+1 to 20N), and in the next loop from 6 and 7 up to the
                        ' high ones (20N+1 to 22N). They are the sides of the cap wall quads.
                        str.WriteLine((18 * vane_ct + 2 * (i - 1) + 1).ToString & " " & (8 * (i - 1) + 2).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 1).ToString & "  fixed no_refine color -1")
                        str.WriteLine((18 * vane_ct + 2 * (i - 1) + 2).ToString & " " & (8 * (i - 1) + 3).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 2).ToString & "  fixed no_refine color -1")
                    Next

                    For i As Integer = 1 To vane_ct
                        str.WriteLine((20 * vane_ct + 2 * (i - 1) + 1).ToString & " " & (8 * (i - 1) + 6).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 3).ToString & "  fixed no_refine color -1")
                        str.WriteLine((20 * vane_ct + 2 * (i - 1) + 2).ToString & " " & (8 * (i - 1) + 7).ToString & " " & (8 * vane_ct + 4 * (i - 1) + 4).ToString & "  fixed no_refine color -1")
                    Next

                    ' outer vane edges 
                    For i As Integer = 1 To vane_ct - 1
                        ' Gap contact loop, six edges per gap from 22N+1, on the copied vertices.
                        ' Edge 1 runs up vane i's corner 3 to 7 on wall_i_u_cl. Edge 2 crosses the
                        ' top to vane i+1's corner 6 on upper_lid_cl. Edge 3 runs down to its
                        ' corner 2 on wall_(i+1)_l_cl. Edge 4 crosses the bottom on lower_lid_cl.
                        ' With vane_ct = 3 these are ids 67 to 84.
                        str.WriteLine((22 * vane_ct + 6 * (i - 1) + 1).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 3).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 7).ToString & "  constraint lid_outer_edge_in wall_" & i.ToString & "_u_cl z_zone __e_on_cl 1")
                        str.WriteLine((22 * vane_ct + 6 * (i - 1) + 2).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 7).ToString & " " & (12 * vane_ct + 10 * i + 6).ToString & "  constraint lid_outer_edge_in upper_lid_cl __e_on_cl 1")
                        str.WriteLine((22 * vane_ct + 6 * (i - 1) + 3).ToString & " " & (12 * vane_ct + 10 * i + 6).ToString & " " & (12 * vane_ct + 10 * i + 2).ToString & "  constraint lid_outer_edge_in wall_" & (i + 1).ToString & "_l_cl z_zone __e_on_cl 1")
                        str.WriteLine((22 * vane_ct + 6 * (i - 1) + 4).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 3).ToString & " " & (12 * vane_ct + 10 * i + 2).ToString & "  constraint lid_outer_edge_in lower_lid_cl __e_on_cl 1")
                        ' Edges 5 and 6 repeat 2 and 4 with reversed ends and without __e_on_cl.
                        ' The lid facets use them, so the lids and the gap surface each have their
                        ' own edge along the top and bottom contact lines.
                        str.WriteLine((22 * vane_ct + 6 * (i - 1) + 5).ToString & " " & (12 * vane_ct + 10 * i + 6).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 7).ToString & "  constraint lid_outer_edge_in upper_lid_cl no_refine color -1")
                        str.WriteLine((22 * vane_ct + 6 * (i - 1) + 6).ToString & " " & (12 * vane_ct + 10 * i + 2).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 3).ToString & "  constraint lid_outer_edge_in lower_lid_cl no_refine color -1")
                    Next
                    ' The last gap closes onto vane 1's copies 12N+2 and 12N+6 and onto vane 1's
                    ' lower face, wall_1_l_cl.
                    str.WriteLine((22 * vane_ct + 6 * (vane_ct - 1) + 1).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 3).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 7).ToString & "  constraint lid_outer_edge_in wall_" & vane_ct.ToString & "_u_cl z_zone __e_on_cl 1")
                    str.WriteLine((22 * vane_ct + 6 * (vane_ct - 1) + 2).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 7).ToString & " " & (12 * vane_ct + 6).ToString & "  constraint lid_outer_edge_in upper_lid_cl __e_on_cl 1")
                    str.WriteLine((22 * vane_ct + 6 * (vane_ct - 1) + 3).ToString & " " & (12 * vane_ct + 6).ToString & " " & (12 * vane_ct + 2).ToString & "  constraint lid_outer_edge_in wall_1_l_cl z_zone __e_on_cl 1")
                    str.WriteLine((22 * vane_ct + 6 * (vane_ct - 1) + 4).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 3).ToString & " " & (12 * vane_ct + 2).ToString & "  constraint lid_outer_edge_in lower_lid_cl __e_on_cl 1")
                    str.WriteLine((22 * vane_ct + 6 * (vane_ct - 1) + 5).ToString & " " & (12 * vane_ct + 6).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 7).ToString & "  constraint lid_outer_edge_in upper_lid_cl no_refine color -1")
                    str.WriteLine((22 * vane_ct + 6 * (vane_ct - 1) + 6).ToString & " " & (12 * vane_ct + 2).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 3).ToString & "  constraint lid_outer_edge_in lower_lid_cl no_refine color -1")

                    ' main lid walls
                    For i As Integer = 1 To vane_ct - 1
                        ' Lid triangulation, twelve edges per gap from 28N+1. Six edges on
                        ' lower_lid join vane i's copied corners 3, 4 and 9 with vane i+1's 1 and
                        ' 2. Six on upper_lid do the same with 7, 8, 10 and 5, 6.
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 1).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 3).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 4).ToString & "  constraint lower_lid no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 2).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 4).ToString & " " & (12 * vane_ct + 10 * i + 2).ToString & "  constraint lower_lid no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 3).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 4).ToString & " " & (12 * vane_ct + 10 * i + 1).ToString & "  constraint lower_lid no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 4).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 4).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 9).ToString & "  constraint lower_lid no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 5).ToString & " " & (12 * vane_ct + 10 * i + 2).ToString & " " & (12 * vane_ct + 10 * i + 1).ToString & "  constraint lower_lid no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 6).ToString & " " & (12 * vane_ct + 10 * i + 1).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 9).ToString & "  constraint lower_lid no_refine color yellow")

                        ' Only two lid edges also carry a wall constraint: this one (7 to 8, along
                        ' vane i's upper face) and edge 11 (vane i+1's 5 to 6, along its lower
                        ' face).
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 7).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 7).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 8).ToString & "  constraint upper_lid wall_" & i.ToString & "_u_cl no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 8).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 8).ToString & " " & (12 * vane_ct + 10 * i + 6).ToString & "  constraint upper_lid no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 9).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 8).ToString & " " & (12 * vane_ct + 10 * i + 5).ToString & "  constraint upper_lid no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 10).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 8).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 10).ToString & "  constraint upper_lid no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 11).ToString & " " & (12 * vane_ct + 10 * i + 5).ToString & " " & (12 * vane_ct + 10 * i + 6).ToString & "  constraint upper_lid wall_" & (i + 1).ToString & "_l_cl no_refine color yellow")
                        str.WriteLine((28 * vane_ct + 12 * (i - 1) + 12).ToString & " " & (12 * vane_ct + 10 * i + 5).ToString & " " & (12 * vane_ct + 10 * (i - 1) + 10).ToString & "  constraint upper_lid no_refine color yellow")
                    Next
                    ' The last gap's lid edges close onto vane 1's copies 12N+1, 12N+2, 12N+5 and
                    ' 12N+6.
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 1).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 3).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 4).ToString & "  constraint lower_lid no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 2).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 4).ToString & " " & (12 * vane_ct + 2).ToString & "  constraint lower_lid no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 3).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 4).ToString & " " & (12 * vane_ct + 1).ToString & "  constraint lower_lid no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 4).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 4).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 9).ToString & "  constraint lower_lid no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 5).ToString & " " & (12 * vane_ct + 2).ToString & " " & (12 * vane_ct + 1).ToString & "  constraint lower_lid no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 6).ToString & " " & (12 * vane_ct + 1).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 9).ToString & "  constraint lower_lid no_refine color yellow")

                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 7).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 7).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 8).ToString & "  constraint upper_lid wall_" & vane_ct.ToString & "_u_cl no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 8).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 8).ToString & " " & (12 * vane_ct + 6).ToString & "  constraint upper_lid no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 9).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 8).ToString & " " & (12 * vane_ct + 5).ToString & "  constraint upper_lid no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 10).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 8).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 10).ToString & "  constraint upper_lid no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 11).ToString & " " & (12 * vane_ct + 5).ToString & " " & (12 * vane_ct + 6).ToString & "  constraint upper_lid wall_1_l_cl no_refine color yellow")
                    str.WriteLine((28 * vane_ct + 12 * (vane_ct - 1) + 12).ToString & " " & (12 * vane_ct + 5).ToString & " " & (12 * vane_ct + 10 * (vane_ct - 1) + 10).ToString & "  constraint upper_lid no_refine color yellow")

                    ' Cylinder edges from 40N+1. They form a loop at vane_l, a loop at the rim
                    ' height and four verticals, all fixed and bare, plus the six-edge mid-height
                    ' ring on central_cylinder_cl and even_distri.
                    If cbCentralCylinder.Checked Then
                        ' main lid walls
                        str.WriteLine((40 * vane_ct + 1).ToString & " " & (22 * vane_ct + 3).ToString & " " & (22 * vane_ct + 4).ToString & "  constraint central_cylinder upper_lid color red fixed bare")
                        str.WriteLine((40 * vane_ct + 2).ToString & " " & (22 * vane_ct + 4).ToString & " " & (22 * vane_ct + 5).ToString & "  constraint central_cylinder upper_lid color red fixed bare")
                        str.WriteLine((40 * vane_ct + 3).ToString & " " & (22 * vane_ct + 5).ToString & " " & (22 * vane_ct + 6).ToString & "  constraint central_cylinder upper_lid color red fixed bare")
                        str.WriteLine((40 * vane_ct + 4).ToString & " " & (22 * vane_ct + 6).ToString & " " & (22 * vane_ct + 3).ToString & "  constraint central_cylinder upper_lid color red fixed bare")

                        str.WriteLine((40 * vane_ct + 5).ToString & " " & (22 * vane_ct + 7).ToString & " " & (22 * vane_ct + 8).ToString & "  constraint central_cylinder cylinder_upper_rim color red fixed bare")
                        str.WriteLine((40 * vane_ct + 6).ToString & " " & (22 * vane_ct + 8).ToString & " " & (22 * vane_ct + 9).ToString & "  constraint central_cylinder cylinder_upper_rim color red fixed bare")
                        str.WriteLine((40 * vane_ct + 7).ToString & " " & (22 * vane_ct + 9).ToString & " " & (22 * vane_ct + 10).ToString & "  constraint central_cylinder cylinder_upper_rim color red fixed bare")
                        str.WriteLine((40 * vane_ct + 8).ToString & " " & (22 * vane_ct + 10).ToString & " " & (22 * vane_ct + 7).ToString & "  constraint central_cylinder cylinder_upper_rim color red fixed bare")

                        str.WriteLine((40 * vane_ct + 9).ToString & " " & (22 * vane_ct + 3).ToString & " " & (22 * vane_ct + 7).ToString & "  color red fixed no_refine bare")
                        str.WriteLine((40 * vane_ct + 10).ToString & " " & (22 * vane_ct + 4).ToString & " " & (22 * vane_ct + 8).ToString & "  color red fixed no_refine bare")
                        str.WriteLine((40 * vane_ct + 11).ToString & " " & (22 * vane_ct + 5).ToString & " " & (22 * vane_ct + 9).ToString & "  color red fixed no_refine bare")
                        str.WriteLine((40 * vane_ct + 12).ToString & " " & (22 * vane_ct + 6).ToString & " " & (22 * vane_ct + 10).ToString & "  color red fixed no_refine bare")

                        str.WriteLine((40 * vane_ct + 13).ToString & " " & (22 * vane_ct + 11).ToString & " " & (22 * vane_ct + 12).ToString & " constraint central_cylinder_cl even_distri")
                        str.WriteLine((40 * vane_ct + 14).ToString & " " & (22 * vane_ct + 12).ToString & " " & (22 * vane_ct + 13).ToString & " constraint central_cylinder_cl even_distri")
                        str.WriteLine((40 * vane_ct + 15).ToString & " " & (22 * vane_ct + 13).ToString & " " & (22 * vane_ct + 14).ToString & " constraint central_cylinder_cl even_distri")
                        str.WriteLine((40 * vane_ct + 16).ToString & " " & (22 * vane_ct + 14).ToString & " " & (22 * vane_ct + 15).ToString & " constraint central_cylinder_cl even_distri")
                        str.WriteLine((40 * vane_ct + 17).ToString & " " & (22 * vane_ct + 15).ToString & " " & (22 * vane_ct + 16).ToString & " constraint central_cylinder_cl even_distri")
                        str.WriteLine((40 * vane_ct + 18).ToString & " " & (22 * vane_ct + 16).ToString & " " & (22 * vane_ct + 11).ToString & " constraint central_cylinder_cl even_distri")
                    End If

                Case eCurvature.CONVEX
                    ' Twelve edges a vane, ids 12N+1 to 24N, after the vane block edges 1 to 12N.
                    For i As Integer = 1 To vane_ct - 1
                        ' Per gap, edges 1 and 3 join the bottom and top centre points to vane i's
                        ' points 1 and 4, and edges 2 and 4 join those to vane i+1's. Edges 5 to
                        ' 10 form two paths on vane i from point 1 to point 4, one through 2, 3
                        ' and one through 5, 6. Edges 11 and 12 join vane i's 5 and 6 to vane
                        ' i+1's 2 and 3.
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 1).ToString & " " & (14 * vane_ct + 1).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 1).ToString & "  ")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 2).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 1).ToString & " " & (8 * vane_ct + 6 * i + 1).ToString & "  ")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 3).ToString & " " & (14 * vane_ct + 2).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 4).ToString & "  ")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 4).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 4).ToString & " " & (8 * vane_ct + 6 * i + 4).ToString & "  ")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 5).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 1).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 2).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 6).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 2).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 3).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 7).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 3).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 4).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 8).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 1).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 5).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 9).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 5).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 6).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 10).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 6).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 4).ToString & "  constraint lid_outer_edge_in z_zone wall_" & i.ToString & "_cl")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 11).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 5).ToString & " " & (8 * vane_ct + 6 * i + 2).ToString & "  ")
                        str.WriteLine((12 * vane_ct + 12 * (i - 1) + 12).ToString & " " & (8 * vane_ct + 6 * (i - 1) + 6).ToString & " " & (8 * vane_ct + 6 * i + 3).ToString & "  ")
                    Next
                    ' The last gap closes onto vane 1's points 8N+1 to 8N+4.
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 1).ToString & " " & (14 * vane_ct + 1).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 1).ToString & "  ")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 2).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 1).ToString & " " & (8 * vane_ct + 1).ToString & "  ")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 3).ToString & " " & (14 * vane_ct + 2).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 4).ToString & "  ")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 4).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 4).ToString & " " & (8 * vane_ct + 4).ToString & "  ")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 5).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 1).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 2).ToString & "  constraint lid_outer_edge_in z_zone wall_" & vane_ct.ToString & "_cl")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 6).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 2).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 3).ToString & "  constraint lid_outer_edge_in z_zone wall_" & vane_ct.ToString & "_cl")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 7).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 3).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 4).ToString & "  constraint lid_outer_edge_in z_zone wall_" & vane_ct.ToString & "_cl")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 8).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 1).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 5).ToString & "  constraint lid_outer_edge_in z_zone wall_" & vane_ct.ToString & "_cl")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 9).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 5).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 6).ToString & "  constraint lid_outer_edge_in z_zone wall_" & vane_ct.ToString & "_cl")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 10).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 6).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 4).ToString & "  constraint lid_outer_edge_in z_zone wall_" & vane_ct.ToString & "_cl")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 11).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 5).ToString & " " & (8 * vane_ct + 2).ToString & "  ")
                    str.WriteLine((12 * vane_ct + 12 * (vane_ct - 1) + 12).ToString & " " & (8 * vane_ct + 6 * (vane_ct - 1) + 6).ToString & " " & (8 * vane_ct + 3).ToString & "  ")

            End Select
            str.WriteLine("")

            str.WriteLine("facet")
            Select Case ComboBox.SelectedIndex
                ' NOTE SPECIAL DEFAULT CASE FIRST IN THE LIST
                Case eCurvature.STAR
                    For i As Integer = 1 To vane_ct - 1

                        ' Lower cap walls, two quads per gap, ids 2(i-1)+1 and +2. The first sits
                        ' under vane i's tip edge, and the second under the outer arc to vane i+1,
                        ' each closed by two verticals and a cap arc. Tension 0 gives them no
                        ' energy, and being fixed they are left out of the body made in the read
                        ' section.
                        str.WriteLine((2 * (i - 1) + 1).ToString & "   " & (12 * (i - 1) + 2).ToString & "   " & (18 * vane_ct + 2 * (i - 1) + 2).ToString & "    -" & (14 * vane_ct + 2 * (i - 1) + 1).ToString & "  -" & (18 * vane_ct + 2 * (i - 1) + 1).ToString & "   color lightgray tension 0 constraint lid_outer_edge fixed")
                        str.WriteLine((2 * (i - 1) + 2).ToString & "   " & (12 * vane_ct + 2 * (i - 1) + 1).ToString & "    " & (18 * vane_ct + 2 * i + 1).ToString & "  -" & (14 * vane_ct + 2 * (i - 1) + 2).ToString & "    -" & (18 * vane_ct + 2 * (i - 1) + 2).ToString & "   color lightgray tension 0 constraint lid_outer_edge fixed")
                    Next
                    str.WriteLine((2 * (vane_ct - 1) + 1).ToString & "   " & (12 * (vane_ct - 1) + 2).ToString & "   " & (18 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & "    -" & (14 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & "  -" & (18 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & "   color lightgray tension 0 constraint lid_outer_edge fixed")
                    str.WriteLine((2 * (vane_ct - 1) + 2).ToString & "   " & (12 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & "    " & (18 * vane_ct + 1).ToString & "  -" & (14 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & "    -" & (18 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & "   color lightgray tension 0 constraint lid_outer_edge fixed")

                    ' cap walls 
                    For i As Integer = 1 To vane_ct - 1
                        ' Upper cap walls, ids 2N+1 to 4N, built like the lower ones from the top
                        ' tip edge 12(i-1)+6, the upward verticals and the upper cap arcs.
                        str.WriteLine((2 * vane_ct + 2 * (i - 1) + 1).ToString & "   " & (12 * (i - 1) + 6).ToString & "    " & (20 * vane_ct + 2 * (i - 1) + 2).ToString & "  -" & (16 * vane_ct + 2 * (i - 1) + 1).ToString & "    -" & (20 * vane_ct + 2 * (i - 1) + 1).ToString & "   color lightgray tension 0 constraint lid_outer_edge fixed")
                        str.WriteLine((2 * vane_ct + 2 * (i - 1) + 2).ToString & "   " & (12 * vane_ct + 2 * (i - 1) + 2).ToString & "    " & (20 * vane_ct + 2 * i + 1).ToString & "  -" & (16 * vane_ct + 2 * (i - 1) + 2).ToString & "    -" & (20 * vane_ct + 2 * (i - 1) + 2).ToString & "   color lightgray tension 0 constraint lid_outer_edge fixed")
                    Next

                    str.WriteLine((2 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & "   " & (12 * (vane_ct - 1) + 6).ToString & "    " & (20 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & "  -" & (16 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & "    -" & (20 * vane_ct + 2 * (vane_ct - 1) + 1).ToString & "   color lightgray tension 0 constraint lid_outer_edge fixed")
                    str.WriteLine((2 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & "   " & (12 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & "    " & (20 * vane_ct + 1).ToString & "  -" & (16 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & "    -" & (20 * vane_ct + 2 * (vane_ct - 1) + 2).ToString & "   color lightgray tension 0 constraint lid_outer_edge fixed")

                    ' main lid walls displacements
                    For i As Integer = 1 To vane_ct - 1
                        ' Gap free surface, id 4N+i, bounded by contact edges 4, -3, -2, -1. In
                        ' order these run across the bottom, up vane i+1's lower face, back across
                        ' the top and down vane i's upper face. It carries gEnergy, is held
                        ' between the lids and inside the gap, and is tagged __f_region_index i
                        ' for the script's region sorting.
                        str.WriteLine((4 * vane_ct + i).ToString & "   " & (22 * vane_ct + 6 * (i - 1) + 4).ToString & "   -" & (22 * vane_ct + 6 * (i - 1) + 3).ToString & "  -" & (22 * vane_ct + 6 * (i - 1) + 2).ToString & "   -" & (22 * vane_ct + 6 * (i - 1) + 1).ToString & "   frontcolor lightblue gEnergy constraint z_zone wall_" & i.ToString & "_u_nn wall_" & (i + 1).ToString & "_l_np __f_region_index " & i.ToString)
                    Next
                    ' The last gap is bounded by wall_1_l_np, vane 1's lower face, and gets region
                    ' index vane_ct.
                    str.WriteLine((5 * vane_ct).ToString & "   " & (22 * vane_ct + 6 * (vane_ct - 1) + 4).ToString & "   -" & (22 * vane_ct + 6 * (vane_ct - 1) + 3).ToString & "  -" & (22 * vane_ct + 6 * (vane_ct - 1) + 2).ToString & "   -" & (22 * vane_ct + 6 * (vane_ct - 1) + 1).ToString & "   frontcolor lightblue gEnergy constraint z_zone wall_" & vane_ct.ToString & "_u_nn wall_1_l_np __f_region_index " & vane_ct.ToString)

                    ' cap walls
                    For i As Integer = 1 To vane_ct
                        ' Bottom lid, three triangles per gap, ids 5N+3(i-1)+1 to +3. They use the
                        ' lower lid edges and the reversed contact edge 6. Tension wall_t gives
                        ' them wetting energy. They are not fixed, so they join the body.
                        str.WriteLine((5 * vane_ct + 3 * (i - 1) + 1).ToString & "   " & (22 * vane_ct + 6 * (i - 1) + 6).ToString & "    " & (28 * vane_ct + 12 * (i - 1) + 1).ToString & "  " & (28 * vane_ct + 12 * (i - 1) + 2).ToString & "   no_refine frontcolor brown gEnergy tension wall_t")
                        str.WriteLine((5 * vane_ct + 3 * (i - 1) + 2).ToString & "  -" & (28 * vane_ct + 12 * (i - 1) + 2).ToString & "   " & (28 * vane_ct + 12 * (i - 1) + 3).ToString & " -" & (28 * vane_ct + 12 * (i - 1) + 5).ToString & "   no_refine frontcolor brown gEnergy tension wall_t")
                        str.WriteLine((5 * vane_ct + 3 * (i - 1) + 3).ToString & "  -" & (28 * vane_ct + 12 * (i - 1) + 3).ToString & "   " & (28 * vane_ct + 12 * (i - 1) + 4).ToString & " -" & (28 * vane_ct + 12 * (i - 1) + 6).ToString & "   no_refine frontcolor brown gEnergy tension wall_t")
                    Next

                    For i As Integer = 1 To vane_ct
                        ' Top lid, ids 8N+1 to 11N. These are the same three triangles on the
                        ' upper lid edges, using the reversed contact edge 5 and the two lid edges
                        ' that lie on the vane faces.
                        str.WriteLine((8 * vane_ct + 3 * (i - 1) + 1).ToString & "   -" & (22 * vane_ct + 6 * (i - 1) + 5).ToString & "   -" & (28 * vane_ct + 12 * (i - 1) + 8).ToString & "  -" & (28 * vane_ct + 12 * (i - 1) + 7).ToString & "   no_refine frontcolor brown gEnergy tension wall_t")
                        str.WriteLine((8 * vane_ct + 3 * (i - 1) + 2).ToString & "    " & (28 * vane_ct + 12 * (i - 1) + 8).ToString & "   -" & (28 * vane_ct + 12 * (i - 1) + 11).ToString & "  -" & (28 * vane_ct + 12 * (i - 1) + 9).ToString & "   no_refine frontcolor brown gEnergy tension wall_t")
                        str.WriteLine((8 * vane_ct + 3 * (i - 1) + 3).ToString & "    " & (28 * vane_ct + 12 * (i - 1) + 9).ToString & "    " & (28 * vane_ct + 12 * (i - 1) + 12).ToString & "  -" & (28 * vane_ct + 12 * (i - 1) + 10).ToString & "   no_refine frontcolor brown gEnergy tension wall_t")
                    Next

                    ' One hexagon facet, id 11N+1, on the six mid-height ring edges. It carries
                    ' gEnergy and is not fixed, so it joins the body.
                    If cbCentralCylinder.Checked Then
                        ' cylinder squares
                        str.WriteLine((11 * vane_ct + 1).ToString & "   " & (40 * vane_ct + 13).ToString & "   " & (40 * vane_ct + 14).ToString & "   " & (40 * vane_ct + 15).ToString & "   " & (40 * vane_ct + 16).ToString & "   " & (40 * vane_ct + 17).ToString & "  " & (40 * vane_ct + 18).ToString & "   frontcolor lightblue gEnergy")
                    End If

                Case eCurvature.CONVEX
                    For i As Integer = 1 To vane_ct - 1
                        ' Five facets per gap, ids 5(i-1)+1 to 5i. Facet 1 is the bottom triangle
                        ' from the centre point 14N+1. Facets 2, 3 and 4 form a band from vane i's
                        ' points to vane i+1's, passing through the tip points. Facet 5 is the top
                        ' triangle to 14N+2.
                        str.WriteLine((5 * (i - 1) + 1).ToString & " " & (12 * vane_ct + 12 * i + 1).ToString & " -" & (12 * vane_ct + 12 * (i - 1) + 2).ToString & "     -" & (12 * vane_ct + 12 * (i - 1) + 1).ToString & "   frontcolor lightblue gEnergy")
                        str.WriteLine((5 * (i - 1) + 2).ToString & " " & (12 * vane_ct + 12 * (i - 1) + 2).ToString & "   " & (12 * vane_ct + 12 * i + 5).ToString & "   -" & (12 * vane_ct + 12 * (i - 1) + 11).ToString & "  -" & (12 * vane_ct + 12 * (i - 1) + 8).ToString & "  frontcolor lightblue gEnergy")
                        str.WriteLine((5 * (i - 1) + 3).ToString & " " & (12 * vane_ct + 12 * (i - 1) + 11).ToString & "   " & (12 * vane_ct + 12 * i + 6).ToString & "   -" & (12 * vane_ct + 12 * (i - 1) + 12).ToString & "  -" & (12 * vane_ct + 12 * (i - 1) + 9).ToString & "  frontcolor lightblue gEnergy")
                        str.WriteLine((5 * (i - 1) + 4).ToString & " -" & (12 * vane_ct + 12 * (i - 1) + 4).ToString & "  -" & (12 * vane_ct + 12 * (i - 1) + 10).ToString & "   " & (12 * vane_ct + 12 * (i - 1) + 12).ToString & "  " & (12 * vane_ct + 12 * i + 7).ToString & "  frontcolor lightblue gEnergy")
                        str.WriteLine((5 * (i - 1) + 5).ToString & " -" & (12 * vane_ct + 12 * i + 3).ToString & "    " & (12 * vane_ct + 12 * (i - 1) + 3).ToString & "        " & (12 * vane_ct + 12 * (i - 1) + 4).ToString & "   frontcolor lightblue gEnergy")
                    Next
                    ' The last gap closes onto vane 1's edges 12N+1, 12N+3, 12N+5, 12N+6 and
                    ' 12N+7.
                    str.WriteLine((5 * (vane_ct - 1) + 1).ToString & " " & (12 * vane_ct + 1).ToString & " -" & (12 * vane_ct + 12 * (vane_ct - 1) + 2).ToString & "     -" & (12 * vane_ct + 12 * (vane_ct - 1) + 1).ToString & "   frontcolor lightblue gEnergy")
                    str.WriteLine((5 * (vane_ct - 1) + 2).ToString & " " & (12 * vane_ct + 12 * (vane_ct - 1) + 2).ToString & "   " & (12 * vane_ct + 5).ToString & "   -" & (12 * vane_ct + 12 * (vane_ct - 1) + 11).ToString & "  -" & (12 * vane_ct + 12 * (vane_ct - 1) + 8).ToString & "  frontcolor lightblue gEnergy")
                    str.WriteLine((5 * (vane_ct - 1) + 3).ToString & " " & (12 * vane_ct + 12 * (vane_ct - 1) + 11).ToString & "   " & (12 * vane_ct + 6).ToString & "   -" & (12 * vane_ct + 12 * (vane_ct - 1) + 12).ToString & "  -" & (12 * vane_ct + 12 * (vane_ct - 1) + 9).ToString & "  frontcolor lightblue gEnergy")
                    str.WriteLine((5 * (vane_ct - 1) + 4).ToString & " -" & (12 * vane_ct + 12 * (vane_ct - 1) + 4).ToString & "  -" & (12 * vane_ct + 12 * (vane_ct - 1) + 10).ToString & "   " & (12 * vane_ct + 12 * (vane_ct - 1) + 12).ToString & "  " & (12 * vane_ct + 7).ToString & "  frontcolor lightblue gEnergy")
                    str.WriteLine((5 * (vane_ct - 1) + 5).ToString & " -" & (12 * vane_ct + 3).ToString & "    " & (12 * vane_ct + 12 * (vane_ct - 1) + 3).ToString & "        " & (12 * vane_ct + 12 * (vane_ct - 1) + 4).ToString & "   frontcolor lightblue gEnergy")

            End Select
            str.WriteLine("")

            ' Commands after read run once, when the evolver loads the datafile, after every
            ' element above exists.
            str.WriteLine("read")
            str.WriteLine("")
            ' 2*(disp + vane_w)*sin(pi/vane_ct) is the chord between adjacent vane tips, so
            ' char_length is twice that. For example, vane_ct = 3 with tip radius 1 gives 4*sin(60
            ' degrees), about 3.46.
            str.WriteLine("char_length := 2*2*(disp+vane_w)*sin(pi/vane_ct)")
            ' Three rounds, each refining the fixed edges on lid_outer_edge (the outer arcs and
            ' the cap arcs), then running u to equiangulate and V three times to average vertices.
            str.WriteLine("{refine edge where fixed and on_constraint lid_outer_edge; u; V 3}3")

            ' After refinement, every edge, facet and vertex on lid_outer_edge is fixed, and those
            ' edges are kept from further refinement, so the outer wall stays where it was refined
            ' to.
            str.WriteLine("set edge where on_constraint lid_outer_edge fixed")
            str.WriteLine("set facet where on_constraint lid_outer_edge fixed")
            str.WriteLine("set edge where on_constraint lid_outer_edge no_refine")
            str.WriteLine("set vertex where on_constraint lid_outer_edge fixed")

            ' The lid arcs, the yellow lid edges and the brown lid facets are set to colour -1,
            ' the same colour the edge list already gave the cap verticals and the reversed
            ' contact edges.
            str.WriteLine("set edge where on_constraint lid_outer_edge color -1")

            str.WriteLine("set edge where color == yellow color -1")
            str.WriteLine("set facet where frontcolor == brown color -1")

            ' The new body takes every non-fixed facet as its front side. In STAR that is the gap
            ' surfaces, the lid triangles and the optional cylinder facet, but not the cap walls.
            ' In CONVEX it is every facet.
            str.WriteLine("body_id := new_body")
            str.WriteLine("foreach facet ff where not fixed do {set ff frontbody body_id}")
            str.WriteLine("body[body_id].target := " & tbVolume.Text)
            ' volconst is a constant added to the body's computed volume, here vane_ct times
            ' area_omit times vane_l.
            str.WriteLine("body[body_id].volconst := vane_ct*area_omit*vane_l")

            ' With the cylinder in STAR mode, volconst is assigned again, so this value replaces
            ' the one above. It also subtracts the cylinder's volume pi*R^2*vane_l.
            If cbCentralCylinder.Checked AndAlso ComboBox.SelectedIndex = eCurvature.STAR Then
                str.WriteLine("body[body_id].volconst := -pi*" & tbCylinderRadius.Text & "^2*vane_l + vane_ct*area_omit*vane_l")
                str.WriteLine("{refine edge where on_constraint central_cylinder}3")
                str.WriteLine("set edge where on_constraint central_cylinder no_refine")
                ' r is redefined to double flute_count and then run the built-in refine, named in
                ' quotes. The six-edge ring needs 3, the twelve-edge ring after one r needs 6, and
                ' so on.
                str.WriteLine("r :::= { flute_count *= 2; 'r'; }")
            End If
            str.WriteLine("v")

        End Using

        ' The script is written to its own file. It reads surface_merging.ses from the lib folder
        ' under fwdpath first, before any per-vane command that calls surface_merging.
        Using str As StreamWriter = File.CreateText(FILE_NAME_SES)


            str.WriteLine("read """ & fwdpath & "lib/surface_merging.ses""")
            str.WriteLine("")

            ' symmetry_limit_check sets script_core_result to 0 and prints a message when any
            ' non-fixed vertex lies farther from the z axis than the parameter x2py2Limit.
            str.WriteLine("symmetry_limit_check :=   {if max(vertex where not fixed, sqrt(x^2+y^2)) > x2py2Limit then ")
            str.WriteLine("                              {printf ""(sqrt(x^2+y^2)) max exceeded\n"";")
            str.WriteLine("                               script_core_result := 0")
            str.WriteLine("                              }")
            str.WriteLine("                          }")
            str.WriteLine("")

            ' Refines every edge that is neither fixed nor no_refine twice, then equiangulates
            ' with u, before any per-vane command is defined or run.
            str.WriteLine("{refine edge where not fixed and not no_refine}2")

            str.WriteLine("u")
            str.WriteLine("")

            ' v_vicinity_convex returns 1 when every edge of v_id that is not on lid_outer_edge_in
            ' leads to a vertex that is also off lid_outer_edge_in and lies outside the tip radius
            ' disp + vane_w. For example, valence 5 with 2 edges on lid_outer_edge_in needs all 3
            ' other neighbours outside. A neighbour still on lid_outer_edge_in is counted as a
            ' neighbour but never as convex.
            str.WriteLine("function real v_vicinity_convex (integer v_id)")
            str.WriteLine("  {v_neighb_ct := 0;")
            str.WriteLine("   v_convex_ct := 0;")
            str.WriteLine("   v_convex := 0;")

            ' The neighbour count is the valence minus the edges on lid_outer_edge_in. The loop
            ' counts only the far vertex of each edge, testing whichever end is not v_id.
            str.WriteLine("   v_neighb_ct := vertex[v_id].valence - count(vertex[v_id].edge where on_constraint lid_outer_edge_in, id);")
            str.WriteLine("   foreach vertex[v_id].edge ee do {")
            str.WriteLine("      if ee.on_constraint lid_outer_edge_in == 0 then")
            str.WriteLine("          {")
            str.WriteLine("           if ee.vertex[1].id == v_id then")
            str.WriteLine("                  {if ee.vertex[2].on_constraint lid_outer_edge_in == 0 then ")
            str.WriteLine("                      {if sqrt(ee.vertex[2].x^2 + ee.vertex[2].y^2)-(disp + vane_w) > 0 then")
            str.WriteLine("                          {v_convex_ct += 1}")
            str.WriteLine("                      };")
            str.WriteLine("                  };")
            str.WriteLine("           if ee.vertex[2].id == v_id then")
            str.WriteLine("                  {if ee.vertex[1].on_constraint lid_outer_edge_in == 0 then ")
            str.WriteLine("                      {if sqrt(ee.vertex[1].x^2 + ee.vertex[1].y^2)-(disp + vane_w) > 0 then")
            str.WriteLine("                          {v_convex_ct += 1}")
            str.WriteLine("                      };")
            str.WriteLine("                  };")
            str.WriteLine("          };")
            str.WriteLine("      };")

            str.WriteLine("   if v_convex_ct == v_neighb_ct then")
            str.WriteLine("      {v_convex := 1};")
            str.WriteLine("   return v_convex;")
            str.WriteLine("  }")
            str.WriteLine("")

            ' Defines the commands for each vane i in turn. Each command's name and every
            ' constraint it touches carry i, so vanes never share state.
            For i As Integer = 1 To vane_ct
                ' Tip vertices on the upper face that hit lid_outer_edge_in and pass
                ' v_vicinity_convex leave the face and the cylinder. They go onto the end-face
                ' constraint i and onto wall_i_m_nn. The loop on lower-face vertices below does
                ' the same with wall_i_m_np.
                str.WriteLine("vane_" & i.ToString & "_vertex_cstr_mod := {foreach vertex vv where on_constraint wall_" & i.ToString & "_u_cl do {")
                str.WriteLine("                                                  if vv hit_constraint lid_outer_edge_in and v_vicinity_convex(vv.id) == 1 then")
                str.WriteLine("                                                      {unset vv constraint wall_" & i.ToString & "_u_cl;")
                str.WriteLine("                                                       unset vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                       set vv constraint " & i.ToString & ";")
                str.WriteLine("                                                       set vv constraint wall_" & i.ToString & "_m_nn")
                str.WriteLine("                                                      };")
                str.WriteLine("                                                  };")
                str.WriteLine("                                              /* foreach vertex vv where on_constraint wall_" & i.ToString & "_m_nn do {")
                str.WriteLine("                                                  if v_vicinity_convex(vv.id) == 0 then")
                str.WriteLine("                                                      {unset vv constraint " & i.ToString & ";")
                str.WriteLine("                                                       unset vv constraint wall_" & i.ToString & "_m_nn;")
                str.WriteLine("                                                       set vv constraint wall_" & i.ToString & "_u_cl;")
                str.WriteLine("                                                       set vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                      };")
                str.WriteLine("                                                  }; */")

                str.WriteLine("                                               foreach vertex vv where on_constraint wall_" & i.ToString & "_l_cl do {")
                str.WriteLine("                                                  if vv hit_constraint lid_outer_edge_in and v_vicinity_convex(vv.id) == 1 then")
                str.WriteLine("                                                      {unset vv constraint wall_" & i.ToString & "_l_cl;")
                str.WriteLine("                                                       unset vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                       set vv constraint " & i.ToString & ";")
                str.WriteLine("                                                       set vv constraint wall_" & i.ToString & "_m_np")
                str.WriteLine("                                                      };")
                str.WriteLine("                                                  };")
                str.WriteLine("                                               /* foreach vertex vv where on_constraint wall_" & i.ToString & "_m_np do {")
                str.WriteLine("                                                  if v_vicinity_convex(vv.id) == 0 then")
                str.WriteLine("                                                      {unset vv constraint " & i.ToString & ";")
                str.WriteLine("                                                       unset vv constraint wall_" & i.ToString & "_m_np;")
                str.WriteLine("                                                       set vv constraint wall_" & i.ToString & "_l_cl;")
                str.WriteLine("                                                       set vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                      };")
                str.WriteLine("                                                  }; */")
                str.WriteLine("                                              }")

                str.WriteLine("")
                ' vane_i_cl_merging_idx is the vane's state. 0 means tip elements are still being
                ' moved, 1 means both sides have reached the midplane, 2 means merged, and 3 means
                ' cleaned up. convergence_special_operation reads and advances it.
                str.WriteLine("vane_" & i.ToString & "_cl_merging_idx := 0")
                str.WriteLine("")

                ' Face edges with an end already on the end-face constraint i move to i and to the
                ' matching midplane constraint. Their other end is taken off lid_outer_edge_in and
                ' put on i. This carries the move from vertices on to edges.
                str.WriteLine("vane_" & i.ToString & "_edge_cstr_mod := {foreach edge ee where on_constraint wall_" & i.ToString & "_u_cl do {")
                str.WriteLine("                                                  if ee.vertex[1] on_constraint " & i.ToString & " or ee.vertex[2] on_constraint " & i.ToString & " then")
                str.WriteLine("                                                      {unset ee constraint wall_" & i.ToString & "_u_cl;")
                str.WriteLine("                                                       unset ee constraint lid_outer_edge_in;")
                str.WriteLine("                                                       set ee constraint " & i.ToString & ";")
                str.WriteLine("                                                       set ee constraint wall_" & i.ToString & "_m_nn;")
                str.WriteLine("                                                       foreach ee.vertex vv do {")
                str.WriteLine("                                                          if vv.on_constraint " & i.ToString & " == 0 then")
                str.WriteLine("                                                              {/* unset vv constraint wall_" & i.ToString & "_u_cl; */")
                str.WriteLine("                                                               unset vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                               set vv constraint " & i.ToString & ";")
                str.WriteLine("                                                               /* set vv constraint wall_" & i.ToString & "_m_nn; */")
                str.WriteLine("                                                              };")
                str.WriteLine("                                                          };")
                str.WriteLine("                                                      };")
                str.WriteLine("                                                  };")
                str.WriteLine("                                           /* foreach edge ee where on_constraint wall_" & i.ToString & "_m_nn do {")
                str.WriteLine("                                                  if ee.vertex[1] on_constraint lid_outer_edge_in or ee.vertex[2] on_constraint lid_outer_edge_in then")
                str.WriteLine("                                                      {unset ee constraint " & i.ToString & ";")
                str.WriteLine("                                                       unset ee constraint wall_" & i.ToString & "_m_nn;")
                str.WriteLine("                                                       set ee constraint wall_" & i.ToString & "_u_cl;")
                str.WriteLine("                                                       set ee constraint lid_outer_edge_in;")
                str.WriteLine("                                                      };")
                str.WriteLine("                                                  }; */")

                str.WriteLine("                                           foreach edge ee where on_constraint wall_" & i.ToString & "_l_cl do {")
                str.WriteLine("                                                  if ee.vertex[1] on_constraint " & i.ToString & " or ee.vertex[2] on_constraint " & i.ToString & " then")
                str.WriteLine("                                                      {unset ee constraint wall_" & i.ToString & "_l_cl;")
                str.WriteLine("                                                       unset ee constraint lid_outer_edge_in;")
                str.WriteLine("                                                       set ee constraint " & i.ToString & ";")
                str.WriteLine("                                                       set ee constraint wall_" & i.ToString & "_m_np;")
                str.WriteLine("                                                       foreach ee.vertex vv do {")
                str.WriteLine("                                                          if vv.on_constraint " & i.ToString & " == 0 then")
                str.WriteLine("                                                              {/* unset vv constraint wall_" & i.ToString & "_l_cl; */")
                str.WriteLine("                                                               unset vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                               set vv constraint " & i.ToString & ";")
                str.WriteLine("                                                               /* set vv constraint wall_" & i.ToString & "_m_np; */")
                str.WriteLine("                                                              };")
                str.WriteLine("                                                          };")
                str.WriteLine("                                                      };")
                str.WriteLine("                                                  };")
                str.WriteLine("                                           /* foreach edge ee where on_constraint wall_" & i.ToString & "_m_np do {")
                str.WriteLine("                                                  if ee.vertex[1] on_constraint lid_outer_edge_in or ee.vertex[2] on_constraint lid_outer_edge_in then")
                str.WriteLine("                                                      {unset ee constraint " & i.ToString & ";")
                str.WriteLine("                                                       unset ee constraint wall_" & i.ToString & "_m_np;")
                str.WriteLine("                                                       set ee constraint wall_" & i.ToString & "_l_cl;")
                str.WriteLine("                                                       set ee constraint lid_outer_edge_in;")
                str.WriteLine("                                                      };")
                str.WriteLine("                                                  }; */")

                str.WriteLine("                                          }")

                str.WriteLine("")
                ' Sets the state to 1 only when at least one vertex hits wall_i_m_np and at least
                ' one hits wall_i_m_nn, so contact lines from both faces have reached the vane's
                ' midplane.
                str.WriteLine("vane_" & i.ToString & "_cl_merging_ctrl := {")
                str.WriteLine("                                              wall_" & i.ToString & "_m_np_hit_ct := count(vertex where hit_constraint wall_" & i.ToString & "_m_np, id);")
                str.WriteLine("                                              wall_" & i.ToString & "_m_nn_hit_ct := count(vertex where hit_constraint wall_" & i.ToString & "_m_nn, id);")
                str.WriteLine("                                              if wall_" & i.ToString & "_m_np_hit_ct > 0 then")
                str.WriteLine("                                                  {if wall_" & i.ToString & "_m_nn_hit_ct > 0 then")
                str.WriteLine("                                                      {vane_" & i.ToString & "_cl_merging_idx := 1")
                str.WriteLine("                                                      }")
                str.WriteLine("                                                  }")
                str.WriteLine("                                              }")
                str.WriteLine("")

                ' Puts the given edge on z_zone and no_refine. Each end already on constraint i
                ' goes back from the midplane to its face's _cl wall. Each other end leaves
                ' lid_outer_edge_in for constraint i.
                str.WriteLine("procedure vane_" & i.ToString & "_edge_cleanup (integer e_id)")
                str.WriteLine("  {set edge[e_id] constraint z_zone; ")
                str.WriteLine("   set edge[e_id] no_refine;")
                str.WriteLine("   foreach edge[e_id].vertex vv do {")
                str.WriteLine("      if vv.on_constraint " & i.ToString & " == 1 then ")
                str.WriteLine("           {if vv.on_constraint wall_" & i.ToString & "_m_nn == 1 then ")
                str.WriteLine("              {unset vv constraint wall_" & i.ToString & "_m_nn;")
                str.WriteLine("               set vv constraint wall_" & i.ToString & "_u_cl;")
                str.WriteLine("              };")
                str.WriteLine("            if vv.on_constraint wall_" & i.ToString & "_m_np == 1 then ")
                str.WriteLine("              {unset vv constraint wall_" & i.ToString & "_m_np;")
                str.WriteLine("               set vv constraint wall_" & i.ToString & "_l_cl;")
                str.WriteLine("              };")
                str.WriteLine("           }")
                str.WriteLine("      else")
                str.WriteLine("           {unset vv constraint lid_outer_edge_in;")
                str.WriteLine("            set vv constraint " & i.ToString & ";")
                str.WriteLine("           };")
                str.WriteLine("     };")
                str.WriteLine("  };")
                str.WriteLine("")

                ' Picks the lowest-z vertex hitting each midplane side. If several share that z,
                ' the last one visited wins. It then passes both to surface_merging with the vane
                ' number.
                str.WriteLine("vane_" & i.ToString & "_cl_merging_op := {")
                str.WriteLine("                                               vane_" & i.ToString & "_m_np_z_min := min(vertex where hit_constraint wall_" & i.ToString & "_m_np, z);")
                str.WriteLine("                                               foreach vertex vv where hit_constraint wall_" & i.ToString & "_m_np do {")
                str.WriteLine("                                                   if vv.z == vane_" & i.ToString & "_m_np_z_min then")
                str.WriteLine("                                                      {vane_" & i.ToString & "_m_np_v_id := vv.id}")
                str.WriteLine("                                                  };")
                str.WriteLine("                                               vane_" & i.ToString & "_m_nn_z_min := min(vertex where hit_constraint wall_" & i.ToString & "_m_nn, z);")
                str.WriteLine("                                               foreach vertex vv where hit_constraint wall_" & i.ToString & "_m_nn do {")
                str.WriteLine("                                                   if vv.z == vane_" & i.ToString & "_m_nn_z_min then")
                str.WriteLine("                                                      {vane_" & i.ToString & "_m_nn_v_id := vv.id}")
                str.WriteLine("                                                  };")
                str.WriteLine("                                               surface_merging(vane_" & i.ToString & "_m_np_v_id, vane_" & i.ToString & "_m_nn_v_id, " & i.ToString & ");")
                ' Applies edge_cleanup to the edges whose ids are in bridge_new_edge_1 and
                ' bridge_new_edge_5 once surface_merging returns, so the merge must set them
                ' first.
                str.WriteLine("                                               vane_" & i.ToString & "_edge_cleanup(bridge_new_edge_1);")
                str.WriteLine("                                               vane_" & i.ToString & "_edge_cleanup(bridge_new_edge_5);")
                str.WriteLine("                                          }")
                str.WriteLine("")

                ' Undoes the midplane moves. Vertices and edges on m_nn return to wall_i_u_cl,
                ' those on m_np return to wall_i_l_cl, and both get lid_outer_edge_in back.
                str.WriteLine("vane_" & i.ToString & "_cl_cleanup := {foreach vertex vv where on_constraint wall_" & i.ToString & "_m_nn do ")
                str.WriteLine("                                                      {unset vv constraint " & i.ToString & ";")
                str.WriteLine("                                                       unset vv constraint wall_" & i.ToString & "_m_nn;")
                str.WriteLine("                                                       set vv constraint wall_" & i.ToString & "_u_cl;")
                str.WriteLine("                                                       set vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                      }; ")

                str.WriteLine("                                         foreach edge ee where on_constraint wall_" & i.ToString & "_m_nn do ")
                str.WriteLine("                                                      {unset ee constraint " & i.ToString & ";")
                str.WriteLine("                                                       unset ee constraint wall_" & i.ToString & "_m_nn;")
                str.WriteLine("                                                       set ee constraint wall_" & i.ToString & "_u_cl;")
                str.WriteLine("                                                       set ee constraint lid_outer_edge_in;")
                str.WriteLine("                                                      }; ")

                str.WriteLine("                                         foreach vertex vv where on_constraint wall_" & i.ToString & "_m_np do ")
                str.WriteLine("                                                      {unset vv constraint " & i.ToString & ";")
                str.WriteLine("                                                       unset vv constraint wall_" & i.ToString & "_m_np;")
                str.WriteLine("                                                       set vv constraint wall_" & i.ToString & "_l_cl;")
                str.WriteLine("                                                       set vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                      };")

                str.WriteLine("                                         foreach edge ee where on_constraint wall_" & i.ToString & "_m_np do ")
                str.WriteLine("                                                      {unset ee constraint " & i.ToString & ";")
                str.WriteLine("                                                       unset ee constraint wall_" & i.ToString & "_m_np;")
                str.WriteLine("                                                       set ee constraint wall_" & i.ToString & "_l_cl;")
                str.WriteLine("                                                       set ee constraint lid_outer_edge_in;")
                str.WriteLine("                                                      }; ")

                ' Any vertex left on constraint i with no edge on i goes back to
                ' lid_outer_edge_in. Edges on i from the merge keep their vertices there.
                str.WriteLine("                                         foreach vertex vv where on_constraint " & i.ToString & " do ")
                str.WriteLine("                                                      {if count(vv.edge where on_constraint " & i.ToString & ", id) == 0 then ")
                str.WriteLine("                                                          {unset vv constraint " & i.ToString & ";")
                str.WriteLine("                                                           set vv constraint lid_outer_edge_in;")
                str.WriteLine("                                                          };")
                str.WriteLine("                                                      };")
                str.WriteLine("                                              }")
                str.WriteLine("")

                ' Copies region i from each facet tagged i to its vertices and edges, skipping
                ' those marked as contact line. Shared elements take whichever region is written
                ' last.
                str.WriteLine("vertex_sorting_region_" & i.ToString & " := {foreach facet ff where __f_region_index == " & i.ToString & " do {")
                str.WriteLine("      if ff.vertex[1].__v_on_cl != 1 then {ff.vertex[1].__v_region_index := " & i.ToString & "};")
                str.WriteLine("      if ff.vertex[2].__v_on_cl != 1 then {ff.vertex[2].__v_region_index := " & i.ToString & "};")
                str.WriteLine("      if ff.vertex[3].__v_on_cl != 1 then {ff.vertex[3].__v_region_index := " & i.ToString & "};")
                str.WriteLine("      if ff.edge[1].__e_on_cl != 1 then {ff.edge[1].__e_region_index := " & i.ToString & "};")
                str.WriteLine("      if ff.edge[2].__e_on_cl != 1 then {ff.edge[2].__e_region_index := " & i.ToString & "};")
                str.WriteLine("      if ff.edge[3].__e_on_cl != 1 then {ff.edge[3].__e_region_index := " & i.ToString & "};")
                str.WriteLine("      };")
                str.WriteLine("  };")
                str.WriteLine("")

                ' Region-i vertices outside the tip radius lose z_zone, wall_i_u_nn and the next
                ' vane's wall_l_np, and their edges lose the same constraints. This lets the
                ' surface move freely beyond the tips.
                str.WriteLine("vertex_cstr_mod_region_" & i.ToString & " := {foreach vertex vv where __v_region_index == " & i.ToString & " do {")
                str.WriteLine("      if sqrt(vv.x^2 + vv.y^2)-(disp + vane_w) > 0 then ")
                str.WriteLine("          {")
                str.WriteLine("          unset vv constraint z_zone;")
                str.WriteLine("          unset vv constraint wall_" & i.ToString & "_u_nn;")
                str.WriteLine("          foreach vv.edge ee do {if ee.on_constraint z_zone == 1 then {unset ee constraint z_zone}};")
                str.WriteLine("          foreach vv.edge ee do {if ee.on_constraint wall_" & i.ToString & "_u_nn == 1 then {unset ee constraint wall_" & i.ToString & "_u_nn}};")
                ' Region vane_ct is bounded by vane 1's lower face, so the next vane wraps to 1.
                If i = vane_ct Then
                    str.WriteLine("          unset vv constraint wall_1_l_np;")
                    str.WriteLine("          foreach vv.edge ee do {if ee.on_constraint wall_1_l_np == 1 then {unset ee constraint wall_1_l_np}};")
                Else
                    str.WriteLine("          unset vv constraint wall_" & (i + 1).ToString & "_l_np;")
                    str.WriteLine("          foreach vv.edge ee do {if ee.on_constraint  wall_" & (i + 1).ToString & "_l_np == 1 then {unset ee constraint wall_" & (i + 1).ToString & "_l_np}};")
                End If
                str.WriteLine("          }")
                str.WriteLine("      };")
                str.WriteLine("  };")
                str.WriteLine("")
            Next

            str.WriteLine("")
            ' convergence_special_operation first marks both ends of every contact edge with
            ' __v_on_cl = 1, so the region sorting that follows skips them.
            str.WriteLine("convergence_special_operation := {")

            str.WriteLine("foreach edge ee where __e_on_cl == 1 do {")
            str.WriteLine("   ee.vertex[1].__v_on_cl := 1;")
            str.WriteLine("   ee.vertex[2].__v_on_cl := 1;")
            str.WriteLine("  };")

            ' The state tests run one after another inside a single call. A vane whose
            ' merging_ctrl sets 1 is therefore merged, cleaned up and raised to 3 in that same
            ' call.
            For i As Integer = 1 To vane_ct
                str.WriteLine("vertex_sorting_region_" & i.ToString & ";")
                str.WriteLine("if vane_" & i.ToString & "_cl_merging_idx == 0 then ")
                str.WriteLine("  {vane_" & i.ToString & "_vertex_cstr_mod;")
                str.WriteLine("   vane_" & i.ToString & "_edge_cstr_mod;")
                str.WriteLine("   vane_" & i.ToString & "_cl_merging_ctrl};")
                str.WriteLine("if vane_" & i.ToString & "_cl_merging_idx == 1 then ")
                str.WriteLine("  {vane_" & i.ToString & "_cl_merging_op; ")
                str.WriteLine("   vane_" & i.ToString & "_cl_merging_idx := 2;")
                str.WriteLine("  };")
                str.WriteLine("if vane_" & i.ToString & "_cl_merging_idx == 2 then ")
                str.WriteLine("  {vane_" & i.ToString & "_cl_cleanup; vane_" & i.ToString & "_cl_merging_idx := 3};")
                ' Region i is relaxed only when vane i and the next vane, wrapping to 1, are both
                ' at 3. For i < vane_ct, vane i+1's state comes from the previous call unless it
                ' was already 3.
                If i = vane_ct Then
                    str.WriteLine("if vane_" & i.ToString & "_cl_merging_idx == 3 and vane_1_cl_merging_idx == 3 then ")
                Else
                    str.WriteLine("if vane_" & i.ToString & "_cl_merging_idx == 3 and vane_" & (i + 1).ToString & "_cl_merging_idx == 3 then ")
                End If
                str.WriteLine("  {vertex_cstr_mod_region_" & i.ToString & "};")
                str.WriteLine("")
            Next
            str.WriteLine("}")
        End Using

        ' Load in the required data.
        gOriginalFilename = FILE_NAME_FE.Replace("/", "\")
        ' The datafile path is stored with forward slashes turned into backslashes, and that form
        ' is what LoadFEDMP receives.
        LoadFEDMP(gOriginalFilename, True)

    End Sub

End Class
