' Builds a vane preview in the SE process from the form's inputs. The click handler reloads a
' saved dump and writes a datafile section with one cubic Bezier boundary per vane, carrying fixed
' vertices and red edges. It then calls the make_free_* helpers and writes the facets and body
' that close the section. Next it writes a separate command script, loads both into SE, runs the
' initialization and sets the fill-fraction variables. The result is dumped under the next block
' number; vane_base_block and built_block_count are shared with the form and decide which dump is
' read and written.
Imports System.IO

Partial Public Class frmPrebNCTank
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The steps run in a fixed order. The dump is loaded first, so SE holds the pre-vane state.
    ''' The datafile and script are written and closed before addload and read send them. The dump
    ''' comes last, so it holds the vanes.
    ''' </summary>
    Private Sub btnVanePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVanePreview.Click
        Dim i As Integer
        Dim tmp_body_n As Integer

        Dim vane_number As Integer

        Dim angle_string As String

        angle_string = ""
        ' Convert.ToInt16 throws on non-numeric text or on a value outside the Int16 range. A
        ' count of 0 makes every loop below write nothing, and both base numbers come out 0.
        vane_number = Convert.ToInt16(nudVaneNumber.Text)

load:
        ' A negative vane_base_block means no base has been chosen yet, so the first click sets it
        ' to built_block_count. Nothing below changes it, so a later click reloads the same
        ' pre-vane dump rather than building on the previous preview.
        If vane_base_block < 0 Then vane_base_block = built_block_count
        quiet_load(("load """ + fwdpath + "work/" + "Preb_fueltank_tmp_" _
                    + (vane_base_block).ToString + ".dmp""" _
                    ), Not gComEchoed)

vanes:
        ' Each click rebuilds the datafile from scratch. Every later block opens it with
        ' AppendText, so the sections follow in the order written here.
        Using sw As StreamWriter = File.CreateText(File_Name_Vane) 'ERASES PREVIOUS FILE
            For i = 0 To vane_number - 1

                'get the vane angle
                get_vane_angle(i, angle_string)


                ' get_vane_angle fills angle_string, which is pasted as text into the emitted
                ' expression and multiplied by pi/180, so it is read as degrees.
                sw.WriteLine("Parameter cosAng_0" + i.ToString + " = cos(" + angle_string + "*pi/180)")

                sw.WriteLine("Parameter sinAng_0" + i.ToString + " = sin(" + angle_string + "*pi/180)")

                sw.WriteLine("")

                ' Each control point takes its radius from a tbX box and its height from a tbZ
                ' box. Multiplying the radius by the vane's cos and sin turns one profile about
                ' the z axis by the vane angle. Names are numbered 6*i+1 to 6*i+6, so vane i = 1
                ' uses x_07 to x_012 and vanes never share a name.
                sw.WriteLine("Parameter x_0" + (6 * i + 1).ToString + " = cosAng_0" + i.ToString + "*" + tbX1.Text)
                sw.WriteLine("Parameter y_0" + (6 * i + 1).ToString + " = sinAng_0" + i.ToString + "*" + tbX1.Text)
                sw.WriteLine("Parameter z_0" + (6 * i + 1).ToString + " = " + tbZ1.Text)

                sw.WriteLine("Parameter x_0" + (6 * i + 2).ToString + " = cosAng_0" + i.ToString + "*" + tbX2.Text)
                sw.WriteLine("Parameter y_0" + (6 * i + 2).ToString + " = sinAng_0" + i.ToString + "*" + tbX2.Text)
                sw.WriteLine("Parameter z_0" + (6 * i + 2).ToString + " = " + tbZ2.Text)

                sw.WriteLine("Parameter x_0" + (6 * i + 3).ToString + " = cosAng_0" + i.ToString + "*" + tbX3.Text)
                sw.WriteLine("Parameter y_0" + (6 * i + 3).ToString + " = sinAng_0" + i.ToString + "*" + tbX3.Text)
                sw.WriteLine("Parameter z_0" + (6 * i + 3).ToString + " = " + tbZ3.Text)

                sw.WriteLine("Parameter x_0" + (6 * i + 4).ToString + " = cosAng_0" + i.ToString + "*" + tbX4.Text)
                sw.WriteLine("Parameter y_0" + (6 * i + 4).ToString + " = sinAng_0" + i.ToString + "*" + tbX4.Text)
                sw.WriteLine("Parameter z_0" + (6 * i + 4).ToString + " = " + tbZ4.Text)


                ' Points 5 and 6 are the boundary's cubic Bezier evaluated at p1 = 0.1 and p1 =
                ' 0.3. The weights are 0.729, 0.243, 0.027 and 0.001 at 0.1, and 0.343, 0.441,
                ' 0.189 and 0.027 at 0.3; each set sums to 1.
                sw.WriteLine("Parameter x_0" + (6 * i + 5).ToString + " = (1-0.1)^3*x_0" + (6 * i + 1).ToString + " + 3*(1-0.1)^2*0.1*x_0" + (6 * i + 2).ToString + " + 3*(1-0.1)*0.1^2*x_0" + (6 * i + 3).ToString + " + 0.1^3*x_0" + (6 * i + 4).ToString)
                sw.WriteLine("Parameter y_0" + (6 * i + 5).ToString + " = (1-0.1)^3*y_0" + (6 * i + 1).ToString + " + 3*(1-0.1)^2*0.1*y_0" + (6 * i + 2).ToString + " + 3*(1-0.1)*0.1^2*y_0" + (6 * i + 3).ToString + " + 0.1^3*y_0" + (6 * i + 4).ToString)
                sw.WriteLine("Parameter z_0" + (6 * i + 5).ToString + " = (1-0.1)^3*z_0" + (6 * i + 1).ToString + " + 3*(1-0.1)^2*0.1*z_0" + (6 * i + 2).ToString + " + 3*(1-0.1)*0.1^2*z_0" + (6 * i + 3).ToString + " + 0.1^3*z_0" + (6 * i + 4).ToString)

                sw.WriteLine("Parameter x_0" + (6 * i + 6).ToString + " = (1-0.3)^3*x_0" + (6 * i + 1).ToString + " + 3*(1-0.3)^2*0.3*x_0" + (6 * i + 2).ToString + " + 3*(1-0.3)*0.3^2*x_0" + (6 * i + 3).ToString + " + 0.3^3*x_0" + (6 * i + 4).ToString)
                sw.WriteLine("Parameter y_0" + (6 * i + 6).ToString + " = (1-0.3)^3*y_0" + (6 * i + 1).ToString + " + 3*(1-0.3)^2*0.3*y_0" + (6 * i + 2).ToString + " + 3*(1-0.3)*0.3^2*y_0" + (6 * i + 3).ToString + " + 0.3^3*y_0" + (6 * i + 4).ToString)
                sw.WriteLine("Parameter z_0" + (6 * i + 6).ToString + " = (1-0.3)^3*z_0" + (6 * i + 1).ToString + " + 3*(1-0.3)^2*0.3*z_0" + (6 * i + 2).ToString + " + 3*(1-0.3)*0.3^2*z_0" + (6 * i + 3).ToString + " + 0.3^3*z_0" + (6 * i + 4).ToString)


                sw.WriteLine("")
                ' Boundary i+1 runs from control point 1 at p1 = 0 to control point 4 at p1 = 1,
                ' shaped by points 2 and 3. The script below uses the same boundary numbers.
                sw.WriteLine("boundary " + (i + 1).ToString + " parameters 1")
                sw.WriteLine("x: (1-p1)^3*x_0" + (6 * i + 1).ToString + " + 3*(1-p1)^2*p1*x_0" + (6 * i + 2).ToString + " + 3*(1-p1)*p1^2*x_0" + (6 * i + 3).ToString + " + p1^3*x_0" + (6 * i + 4).ToString)
                sw.WriteLine("y: (1-p1)^3*y_0" + (6 * i + 1).ToString + " + 3*(1-p1)^2*p1*y_0" + (6 * i + 2).ToString + " + 3*(1-p1)*p1^2*y_0" + (6 * i + 3).ToString + " + p1^3*y_0" + (6 * i + 4).ToString)
                sw.WriteLine("z: (1-p1)^3*z_0" + (6 * i + 1).ToString + " + 3*(1-p1)^2*p1*z_0" + (6 * i + 2).ToString + " + 3*(1-p1)*p1^2*z_0" + (6 * i + 3).ToString + " + p1^3*z_0" + (6 * i + 4).ToString)

                sw.WriteLine("")
            Next i

            'By sewing, only the points are doubled.
            'vertices
            sw.WriteLine("vertices")
            For i = 0 To vane_number - 1
                ' Each vane gets eleven fixed vertices at p1 = 0.0 to 1.0 in steps of 0.1,
                ' numbered 11*i+1 to 11*i+11; vane i = 1 gets 12 to 22.
                sw.WriteLine((11 * i + 1).ToString + "	    0.0		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 2).ToString + "	    0.1		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 3).ToString + "	    0.2		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 4).ToString + "	    0.3		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 5).ToString + "	    0.4		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 6).ToString + "	    0.5		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 7).ToString + "	    0.6		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 8).ToString + "	    0.7		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 9).ToString + "	    0.8		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 10).ToString + "	    0.9		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine((11 * i + 11).ToString + "	    1.0		boundary " + (i + 1).ToString + "  fixed")
                sw.WriteLine("")
            Next i

        End Using

        ' Equals 11 * vane_number, the highest vane vertex number, and is the base passed to the
        ' helpers; with 3 vanes it is 33.
        tmp_body_n = 11 * (vane_number - 1) + 11
        ' The writer above is disposed before these calls, so the vertex list is already flushed,
        ' and the edge block reopens the file in append mode.
        make_free_vertex(tmp_body_n, 0, False, vane_number - 1) 'i, 1st Vertex End
        make_free_vertex(tmp_body_n, 1, True, vane_number) 'i+1, 1st Vertex Start
        make_free_vertex(tmp_body_n, 2, True, 1) '2nd vertex Start
        make_free_vertex(tmp_body_n, 3, True, 2)  '3rd vertex Start
        make_free_vertex(tmp_body_n, 4, False, 3) '3rd vertex End

edges:
        Using sw As StreamWriter = File.AppendText(File_Name_Vane) 'APPENDS TO FILE
            sw.WriteLine("")
            sw.WriteLine("edge")
            For i = 0 To vane_number - 1
                ' Edge 10*i+k joins vertices 11*i+k and 11*i+k+1, so vane i = 1 has edge 11 from
                ' vertex 12 to 13. The red color is what vane_initialize selects for refinement on
                ' each boundary.
                sw.WriteLine((10 * i + 1).ToString + " 	" + (11 * i + 1).ToString + "	" + (11 * i + 2).ToString + "	boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 2).ToString + " 	" + (11 * i + 2).ToString + "	" + (11 * i + 3).ToString + "	boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 3).ToString + " 	" + (11 * i + 3).ToString + "	" + (11 * i + 4).ToString + "	boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 4).ToString + " 	" + (11 * i + 4).ToString + "	" + (11 * i + 5).ToString + "	boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 5).ToString + " 	" + (11 * i + 5).ToString + "	" + (11 * i + 6).ToString + "	boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 6).ToString + " 	" + (11 * i + 6).ToString + "	" + (11 * i + 7).ToString + "	boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 7).ToString + " 	" + (11 * i + 7).ToString + "	" + (11 * i + 8).ToString + "	boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 8).ToString + " 	" + (11 * i + 8).ToString + "	" + (11 * i + 9).ToString + "	boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 9).ToString + " 	" + (11 * i + 9).ToString + "	" + (11 * i + 10).ToString + " boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine((10 * i + 10).ToString + "  " + (11 * i + 10).ToString + "	" + (11 * i + 11).ToString + " boundary " + (i + 1).ToString + " color red fixed")
                sw.WriteLine("")
            Next i
        End Using

        Dim tmp_edge_n As Integer
        ' Equals 10 * vane_number, the last vane edge number; with 3 vanes it is 30.
        tmp_edge_n = 10 * (vane_number - 1) + 10 'I0
        make_free_edge(tmp_edge_n, 0, tmp_body_n, 0, False, vane_number - 1) 'I0, SMALL+LINE(I0)
        make_free_edge(tmp_edge_n, 1, tmp_body_n, 1, True, vane_number) 'I0+1, START+LINE(1ST VERTEX STR)
        make_free_edge(tmp_edge_n, 2, tmp_body_n, 2, True, 1) 'I0+2, START+LINE(2ND VERTEX STR)
        make_free_edge(tmp_edge_n, 3, tmp_body_n, 3, True, 2) 'I0+3, START+LINE(3RD VERTEX STR)
        make_free_edge(tmp_edge_n, 4, tmp_body_n, 4, False, 3) 'I0+4, SMALL+LINE(I2)


        'make free edges for facets
        Dim ii As Integer
        Dim last_i0 As Integer
        last_i0 = 5 + 20 'last edge number "I" on previous blocks (SET IN DATABASE INITIALIZATION FILE)
        ' With 3 vanes, ii is 30 + 25 = 55.
        ii = tmp_edge_n + last_i0
        make_free_edge_1(ii, 0, tmp_body_n, 3, 1)
        make_free_edge_1(ii, 1, tmp_body_n, 3, 2)
        make_free_edge_1(ii, 2, tmp_body_n, 3, 3)
        make_free_edge_1(ii, 3, tmp_body_n, 3, 4)
        make_free_edge_1(ii, 4, tmp_body_n, 3, 5)

        ' The facet header goes in ahead of the make_free_facet calls and of facets 21 and 22
        ' appended below.
        Using sw As StreamWriter = File.AppendText(File_Name_Vane) 'APPENDS TO FILE
            sw.WriteLine("")
            sw.WriteLine("facet")
        End Using

        make_free_facet(0, ii, 0, tmp_edge_n, 5, 4) 'I(I1), C+I0, SMALL+LINE(I2+4),  SMALL+LINE(I2+3),  SMALL+LINE(I2+2),  SMALL+LINE(I2+1),  SMALL+LINE(I2) 



        make_free_facet(1, ii, 4, tmp_edge_n, 4, 3)
        make_free_facet(2, ii, 3, tmp_edge_n, 3, 2)
        make_free_facet(3, ii, 2, tmp_edge_n, 2, 1)
        make_free_facet(4, ii, 1, tmp_edge_n, 1, 0)

        Const last_f_1 As Integer = 21


        Using sw As StreamWriter = File.AppendText(File_Name_Vane) 'APPENDS TO FILE
            ' Facet 21 uses edges tmp_edge_n+1 to tmp_edge_n+5. Facet 22 lists negated edges,
            ' which SE reads as traversed backwards. With 3 vanes its list is -51 -55 -54 -53 -52,
            ' which is edges 51 to 55 in reversed cyclic order.
            sw.WriteLine(last_f_1.ToString + "  " + (tmp_edge_n + 0 + 1).ToString + "	" + (tmp_edge_n + 0 + 2).ToString + "	" + (tmp_edge_n + 0 + 3).ToString + "	" + (tmp_edge_n + 0 + 4).ToString + "	" + (tmp_edge_n + 0 + 5).ToString + " frontcolor lightblue") ' standard
            sw.WriteLine((last_f_1 + 1).ToString + "  " + (-tmp_edge_n - (last_f_1 - 1) - 1).ToString + "	" + (-tmp_edge_n - (last_f_1 - 1) - 5).ToString + "	" + (-tmp_edge_n - (last_f_1 - 1) - 4).ToString + "	" + (-tmp_edge_n - (last_f_1 - 1) - 3).ToString + "	" + (-tmp_edge_n - (last_f_1 - 1) - 2).ToString + " frontcolor lightblue") 'standard
            sw.WriteLine("")
        End Using

        Using sw As StreamWriter = File.AppendText(File_Name_Vane) 'APPENDS TO FILE
            Dim body_string As String
            body_string = ""
            ' 4*x+y for x from 0 to 4 and y from 1 to 4 gives 1 to 20 in order; for example, x =
            ' 4, y = 4 gives 20. Facets 21 and 22 are then appended, so the body lists 22 facets.
            For x = 0 To 4
                For y = 1 To 4
                    body_string = body_string + (4 * x + y).ToString + " "
                Next y
            Next x
            body_string = body_string + (last_f_1).ToString + " "
            body_string = body_string + (last_f_1 + 1).ToString + " "
            sw.WriteLine("body")
            ' The volume 1 written here is replaced as the target when vane_initialize sets body
            ' 1's target to the volume SE computes.
            sw.WriteLine((1).ToString + "  " + body_string + " volume 1 density 0")
            sw.WriteLine("")
        End Using

        'WRITE A SCRIPT TO TELL SE WHERE TO REFINE THE VANES
        Using sw As StreamWriter = File.CreateText(File_Name_Vane_script) 'ERASES PREVIOUS FILE
            ' vane_initialize pins the body target to its current volume. It refines the red edges
            ' on each boundary and marks fixed boundary edges no_refine. It then refines the free
            ' edges once and stores the longest free edge as length_threshold.
            sw.WriteLine("vane_initialize := {set body[1].target body[1].volume;")
            For i = 1 To vane_number
                sw.WriteLine("refine edge where color == red and on_boundary " + (i).ToString + ";")
                sw.WriteLine("set edge where fixed and on_boundary " + (i).ToString + " no_refine;")
            Next i
            sw.WriteLine("refine edge where not fixed; ")
            sw.WriteLine("length_threshold := max(edge where not fixed, length);")
            sw.WriteLine("set edge where not fixed color clear;")
            sw.WriteLine("set facet where not fixed color clear;")
            sw.WriteLine("                  }")

            ' element_on_bdry sets __v_on_boundary and __e_on_boundary to 1 on every vertex and
            ' edge of each vane boundary.
            sw.WriteLine("element_on_bdry_idx := 1")
            sw.WriteLine("element_on_bdry := {")
            For i = 1 To vane_number
                sw.WriteLine("set vertex where on_boundary " + i.ToString + " __v_on_boundary 1;")
                sw.WriteLine("set edge where on_boundary " + i.ToString + " __e_on_boundary 1;")
            Next i
            sw.WriteLine("                  }")

            sw.WriteLine("")
            sw.WriteLine("refine_special := {")
            ' A free edge on a vane boundary is refined only when it is longer than half of
            ' length_threshold, so vane_initialize must have run first.
            sw.WriteLine("                   foreach edge ee where not fixed do ")
            sw.WriteLine("                      {")
            ' Every vane's boundary is tested here, whatever the vane count.
            For i = 1 To vane_number
                sw.WriteLine("                       if ee.on_boundary " + i.ToString + " == 1 then ")
                sw.WriteLine("                          {if ee.length > length_threshold/2 then")
                sw.WriteLine("                              {refine ee")
                sw.WriteLine("                              }")
                sw.WriteLine("                          };")
            Next i
            sw.WriteLine("                      }")
            sw.WriteLine("                  }")
        End Using


        ' Backslashes become forward slashes for SE. The datafile is added on top of the loaded
        ' dump and the script read after it, so vane_initialize runs only once both are in.
        SendCommand("addload """ + File_Name_Vane.Replace("\", "/") + """", gSEProcess)
        free_surface_load = True
        SendCommand("read """ + File_Name_Vane_script.Replace("\", "/") + """", gSEProcess)
        SendCommand("vane_initialize", gSEProcess)

        ' fill_fraction is one minus the body's share of vol_total, so a body of 0.3 * vol_total
        ' gives 0.7. fill_fraction_old and fill_fraction_ini start at the same value.
        SendCommand("fill_fraction := 1-(body[1].volume)/vol_total", gSEProcess)
        SendCommand("print fill_fraction", gSEProcess)
        SendCommand("fill_fraction_old := fill_fraction", gSEProcess)
        SendCommand("fill_fraction_ini := 1-(body[1].volume)/vol_total", gSEProcess)
        SendCommand("free_surface_model_id := 1", gSEProcess)

        'run CUSTOM BAFFLES CODE ################### CUST
        SendCommand("quietload on", gSEProcess)
        ' When ring_baf_idx is 0, the three ring baffle procedures are defined as empty, so later
        ' calls to them do nothing.
        SendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}", gSEProcess)
        SendCommand("quietload off", gSEProcess)


        ' Set one past the loaded dump before dumping, so later steps load this dump. For example,
        ' a count of 2 loads _2 and writes _3.
        built_block_count = vane_base_block + 1
        SendCommand("dump """ + fwdpath + "work/" + "Preb_fueltank_tmp_" _
                + (built_block_count).ToString + ".dmp""" _
                , gSEProcess)


        ' Once the vanes are dumped, the free-surface centre fields and the interface choices are
        ' disabled.
        tbFSCentX.Enabled = False
        tbFSCentY.Enabled = False
        tbFSCentZ.Enabled = False
        rbClosedSurfCL.Enabled = False
        rbTorusInterface.Enabled = False
        rbHybridInterface.Enabled = False
        rbCLInterface.Enabled = False


    End Sub

End Class
