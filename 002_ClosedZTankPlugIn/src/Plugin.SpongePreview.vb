' Builds a preview of the vanes inside the tank by writing a datafile and a command script, then
' loading both into the host. The vane handler first reloads a saved snapshot. It then writes the
' datafile section by section: parameters, vertices, edges, facets and body. Between sections it
' closes the file so the make_free_* helpers can add their part, and reopens it in append mode.
' After loading the files it records the starting fill fraction and dumps a new snapshot. The
' shared fields vane_base_block and built_block_count decide which snapshot is read and which is
' written.
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin

    Private Sub btnVanePreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVanePreview.Click
        Dim n_vanes As Integer
        Dim theta As String = ""
        ' The vane count comes from the control's text, so text that is not a whole number throws
        ' here. With zero vanes every per-vane loop writes nothing, and n_edge and n_surf both
        ' come out 0.
        n_vanes = Convert.ToInt16(nudVaneNumber.Text)

        ' The host is reloaded from the dump the first vane preview after another step found, so a
        ' second press replaces the vanes instead of adding them again.
        Save_Prebuilt_NCTank()
        ' A negative vane_base_block means no base snapshot has been chosen yet. Once it is set,
        ' it stays fixed. For example, with built_block_count at 3, every press loads _3.dmp and
        ' later dumps _4.dmp.
        If vane_base_block < 0 Then vane_base_block = built_block_count
        objHost.PlugInSimpleLoad("load """ & fwdPath & "work/Preb_fueltank_tmp_" & vane_base_block.ToString & ".dmp""")
        dmpName += "_sponge"

        Dim n_edge As Integer
        Dim n_face As Integer
        Dim n_surf As Integer
        Dim const_edge_no As Integer

        Dim i, j, k As Integer
        ' CreateText truncates any datafile left by an earlier press, so each preview starts from
        ' an empty file.
        Using FILE_NAME As System.IO.StreamWriter = System.IO.File.CreateText(File_Name_Vane)
            'seting parameter for calculating vertex positions of facets
            For k = 0 To n_vanes - 1
                ' The cos and sin parameters are built from theta as it stands after
                ' get_vane_angle(k, theta). They treat it as degrees and convert with pi/180,
                ' which turns the vane's radial plane by that angle about the z axis.
                get_vane_angle(k, theta)
                FILE_NAME.WriteLine("Parameter cosAng_0" & k.ToString() & " = cos(" & theta & "*pi/180)")
                FILE_NAME.WriteLine("Parameter sinAng_0" & k.ToString() & " = sin(" & theta & "*pi/180)")
                FILE_NAME.WriteLine("")

                ' Points 6k+1 to 6k+4 are the four cubic control points of vane k. Each one's
                ' radial distance comes from one X text box and is split into x and y by the vane
                ' angle, while z is copied from the matching Z text box. The "_0" prefix is the
                ' same for every index, so k=1 gives x_07 through x_012 and no name repeats.
                FILE_NAME.WriteLine("Parameter x_0" & (6 * k + 1).ToString() & " = cosAng_0" & k.ToString() & "*" & tbX1.Text)
                FILE_NAME.WriteLine("Parameter y_0" & (6 * k + 1).ToString() & " = sinAng_0" & k.ToString() & "*" & tbX1.Text)
                FILE_NAME.WriteLine("Parameter z_0" & (6 * k + 1).ToString() & " = " & tbZ1.Text)

                FILE_NAME.WriteLine("Parameter x_0" & (6 * k + 2).ToString() & " = cosAng_0" & k.ToString() & "*" & tbX2.Text)
                FILE_NAME.WriteLine("Parameter y_0" & (6 * k + 2).ToString() & " = sinAng_0" & k.ToString() & "*" & tbX2.Text)
                FILE_NAME.WriteLine("Parameter z_0" & (6 * k + 2).ToString() & " = " & tbZ2.Text)

                FILE_NAME.WriteLine("Parameter x_0" & (6 * k + 3).ToString() & " = cosAng_0" & k.ToString() & "*" & tbX3.Text)
                FILE_NAME.WriteLine("Parameter y_0" & (6 * k + 3).ToString() & " = sinAng_0" & k.ToString() & "*" & tbX3.Text)
                FILE_NAME.WriteLine("Parameter z_0" & (6 * k + 3).ToString() & " = " & tbZ3.Text)

                FILE_NAME.WriteLine("Parameter x_0" & (6 * k + 4).ToString() & " = cosAng_0" & k.ToString() & "*" & tbX4.Text)
                FILE_NAME.WriteLine("Parameter y_0" & (6 * k + 4).ToString() & " = sinAng_0" & k.ToString() & "*" & tbX4.Text)
                FILE_NAME.WriteLine("Parameter z_0" & (6 * k + 4).ToString() & " = " & tbZ4.Text)

                ' Point 6k+5 is the cubic curve evaluated at t=0.1. Its weights are 0.729, 0.243,
                ' 0.027 and 0.001, which sum to 1. It sits at the same place as vertex 11k+2,
                ' which is written at p1 0.1.
                FILE_NAME.WriteLine("Parameter x_0" & (6 * k + 5).ToString() & " = (1-0.1)^3*x_0" & (6 * k + 1).ToString() & " + 3*(1-0.1)^2*0.1*x_0" & (6 * k + 2).ToString() & " + 3*(1-0.1)*0.1^2*x_0" & (6 * k + 3).ToString() & " + 0.1^3*x_0" & (6 * k + 4).ToString())
                FILE_NAME.WriteLine("Parameter y_0" & (6 * k + 5).ToString() & " = (1-0.1)^3*y_0" & (6 * k + 1).ToString() & " + 3*(1-0.1)^2*0.1*y_0" & (6 * k + 2).ToString() & " + 3*(1-0.1)*0.1^2*y_0" & (6 * k + 3).ToString() & " + 0.1^3*y_0" & (6 * k + 4).ToString())
                FILE_NAME.WriteLine("Parameter z_0" & (6 * k + 5).ToString() & " = (1-0.1)^3*z_0" & (6 * k + 1).ToString() & " + 3*(1-0.1)^2*0.1*z_0" & (6 * k + 2).ToString() & " + 3*(1-0.1)*0.1^2*z_0" & (6 * k + 3).ToString() & " + 0.1^3*z_0" & (6 * k + 4).ToString())

                ' Point 6k+6 is the same curve at t=0.3, with weights 0.343, 0.441, 0.189 and
                ' 0.027. This matches vertex 11k+4 at p1 0.3.
                FILE_NAME.WriteLine("Parameter x_0" & (6 * k + 6).ToString() & " = (1-0.3)^3*x_0" & (6 * k + 1).ToString() & " + 3*(1-0.3)^2*0.3*x_0" & (6 * k + 2).ToString() & " + 3*(1-0.3)*0.3^2*x_0" & (6 * k + 3).ToString() & " + 0.3^3*x_0" & (6 * k + 4).ToString())
                FILE_NAME.WriteLine("Parameter y_0" & (6 * k + 6).ToString() & " = (1-0.3)^3*y_0" & (6 * k + 1).ToString() & " + 3*(1-0.3)^2*0.3*y_0" & (6 * k + 2).ToString() & " + 3*(1-0.3)*0.3^2*y_0" & (6 * k + 3).ToString() & " + 0.3^3*y_0" & (6 * k + 4).ToString())
                FILE_NAME.WriteLine("Parameter z_0" & (6 * k + 6).ToString() & " = (1-0.3)^3*z_0" & (6 * k + 1).ToString() & " + 3*(1-0.3)^2*0.3*z_0" & (6 * k + 2).ToString() & " + 3*(1-0.3)*0.3^2*z_0" & (6 * k + 3).ToString() & " + 0.3^3*z_0" & (6 * k + 4).ToString())

                FILE_NAME.WriteLine("")
                ' Vane k gets boundary k+1, with the single parameter p1. The formula reaches
                ' control point 6k+1 at p1=0 and control point 6k+4 at p1=1.
                FILE_NAME.WriteLine("boundary " & (k + 1).ToString() & " parameters 1")
                FILE_NAME.WriteLine("x: (1-p1)^3*x_0" & (6 * k + 1).ToString() & " + 3*(1-p1)^2*p1*x_0" & (6 * k + 2).ToString() & " + 3*(1-p1)*p1^2*x_0" & (6 * k + 3).ToString() & " + p1^3*x_0" & (6 * k + 4).ToString())
                FILE_NAME.WriteLine("y: (1-p1)^3*y_0" & (6 * k + 1).ToString() & " + 3*(1-p1)^2*p1*y_0" & (6 * k + 2).ToString() & " + 3*(1-p1)*p1^2*y_0" & (6 * k + 3).ToString() & " + p1^3*y_0" & (6 * k + 4).ToString())
                FILE_NAME.WriteLine("z: (1-p1)^3*z_0" & (6 * k + 1).ToString() & " + 3*(1-p1)^2*p1*z_0" & (6 * k + 2).ToString() & " + 3*(1-p1)*p1^2*z_0" & (6 * k + 3).ToString() & " + p1^3*z_0" & (6 * k + 4).ToString())
                FILE_NAME.WriteLine("")

            Next


            FILE_NAME.WriteLine("vertices")

            'seting the list of vertices on the boundary of the profile of the blade
            For k = 0 To n_vanes - 1
                ' Each vane gets 11 vertices, numbered 11k+1 to 11k+11, at p1 = 0.0, 0.1 up to 1.0
                ' on its own boundary. For k=2 that is vertices 23 to 33. They are fixed, so they
                ' stay on the curve.
                FILE_NAME.WriteLine((11 * k + 1).ToString() & Chr(9) & "    0.0" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 2).ToString() & Chr(9) & "    0.1" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 3).ToString() & Chr(9) & "    0.2" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 4).ToString() & Chr(9) & "    0.3" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 5).ToString() & Chr(9) & "    0.4" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 6).ToString() & Chr(9) & "    0.5" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 7).ToString() & Chr(9) & "    0.6" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 8).ToString() & Chr(9) & "    0.7" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 9).ToString() & Chr(9) & "    0.8" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 10).ToString() & Chr(9) & "    0.9" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine((11 * k + 11).ToString() & Chr(9) & "    1.0" & Chr(9) & Chr(9) & "boundary " & (k + 1).ToString() & "  fixed")
                FILE_NAME.WriteLine("")
            Next
        End Using


        ' n_edge works out to 11*n_vanes, the highest vertex id written above; with 3 vanes it is
        ' 33. The helpers below take it as the offset past the vane vertex ids.
        n_edge = 11 * (n_vanes - 1) + 11

        make_free_vertex(n_edge, 0, False, n_vanes - 1)
        make_free_vertex(n_edge, 1, True, n_vanes)
        make_free_vertex(n_edge, 2, True, 1)
        make_free_vertex(n_edge, 3, True, 2)
        make_free_vertex(n_edge, 4, False, 3)

        ' The first Using block has closed the file by now. Reopening it with AppendText puts the
        ' edge section after whatever the make_free_vertex calls added.
        Using FILE_NAME As System.IO.StreamWriter = System.IO.File.AppendText(File_Name_Vane)
            FILE_NAME.WriteLine("")
            FILE_NAME.WriteLine("edge")

            'seting the list of edges on the boundary of the profile of the blade
            For k = 0 To n_vanes - 1
                ' Edge 10k+m joins vertices 11k+m and 11k+m+1; for example, edge 11 joins vertices
                ' 12 and 13. The red colour is what vane_initialize later selects to refine these
                ' profile edges.
                FILE_NAME.WriteLine((10 * k + 1).ToString() & " " & Chr(9) & (11 * k + 1).ToString() & Chr(9) & (11 * k + 2).ToString() & Chr(9) & "boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 2).ToString() & " " & Chr(9) & (11 * k + 2).ToString() & Chr(9) & (11 * k + 3).ToString() & Chr(9) & "boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 3).ToString() & " " & Chr(9) & (11 * k + 3).ToString() & Chr(9) & (11 * k + 4).ToString() & Chr(9) & "boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 4).ToString() & " " & Chr(9) & (11 * k + 4).ToString() & Chr(9) & (11 * k + 5).ToString() & Chr(9) & "boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 5).ToString() & " " & Chr(9) & (11 * k + 5).ToString() & Chr(9) & (11 * k + 6).ToString() & Chr(9) & "boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 6).ToString() & " " & Chr(9) & (11 * k + 6).ToString() & Chr(9) & (11 * k + 7).ToString() & Chr(9) & "boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 7).ToString() & " " & Chr(9) & (11 * k + 7).ToString() & Chr(9) & (11 * k + 8).ToString() & Chr(9) & "boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 8).ToString() & " " & Chr(9) & (11 * k + 8).ToString() & Chr(9) & (11 * k + 9).ToString() & Chr(9) & "boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 9).ToString() & " " & Chr(9) & (11 * k + 9).ToString() & Chr(9) & (11 * k + 10).ToString() & " boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine((10 * k + 10).ToString() & "  " & (11 * k + 10).ToString() & Chr(9) & (11 * k + 11).ToString() & " boundary " & (k + 1).ToString() & " color red fixed")
                FILE_NAME.WriteLine("")
            Next
        End Using


        ' n_surf works out to 10*n_vanes, the highest vane edge id; with 3 vanes it is 30. It is
        ' the offset for the edges numbered after the vane edges.
        n_surf = 10 * (n_vanes - 1) + 10

        make_free_edge(n_surf, 0 + 0, n_edge, 0 + 0, False, n_vanes - 1)
        make_free_edge(n_surf, 1 + 0, n_edge, 1 + 0, True, n_vanes)
        make_free_edge(n_surf, 2 + 0, n_edge, 2 + 0, True, 1)
        make_free_edge(n_surf, 3 + 0, n_edge, 3 + 0, True, 2)
        make_free_edge(n_surf, 4 + 0, n_edge, 4 + 0, False, 3)

        n_face = 25
        ' const_edge_no lies 25 ids past n_surf; with 3 vanes it is 55.
        const_edge_no = n_surf + n_face

        make_free_edge_1(const_edge_no, 0, n_edge, 3, 1)
        make_free_edge_1(const_edge_no, 1, n_edge, 3, 2)
        make_free_edge_1(const_edge_no, 2, n_edge, 3, 3)
        make_free_edge_1(const_edge_no, 3, n_edge, 3, 4)
        make_free_edge_1(const_edge_no, 4, n_edge, 3, 5)


        ' The facet keyword is written here, before the make_free_facet calls, so that their
        ' output falls inside the facet section.
        Using FILE_NAME As System.IO.StreamWriter = System.IO.File.AppendText(File_Name_Vane)
            FILE_NAME.WriteLine("")
            FILE_NAME.WriteLine("facet")
        End Using

        make_free_facet(0, const_edge_no, 0, n_surf, 5, 4)
        make_free_facet(1, const_edge_no, 4, n_surf, 4, 3)
        make_free_facet(2, const_edge_no, 3, n_surf, 3, 2)
        make_free_facet(3, const_edge_no, 2, n_surf, 2, 1)
        make_free_facet(4, const_edge_no, 1, n_surf, 1, 0)


        Using FILE_NAME As System.IO.StreamWriter = System.IO.File.AppendText(File_Name_Vane)
            ' Facet 21 runs through edges n_surf+1 to n_surf+5. Facet 22 uses edges n_surf+21 to
            ' n_surf+25, negated and in reverse order, which reverses their direction. With
            ' n_surf=30, facet 22 lists -51 -55 -54 -53 -52.
            FILE_NAME.WriteLine((20 + 1).ToString() & "  " & (n_surf + 0 + 1).ToString() & Chr(9) & (n_surf + 0 + 2).ToString() & Chr(9) & (n_surf + 0 + 3).ToString() & Chr(9) & (n_surf + 0 + 4).ToString() & Chr(9) & (n_surf + 0 + 5).ToString() & " frontcolor lightblue")
            FILE_NAME.WriteLine((20 + 2).ToString() & "  " & (0 - (n_surf + 20 + 1)).ToString() & Chr(9) & (0 - (n_surf + 20 + 5)).ToString() & Chr(9) & (0 - (n_surf + 20 + 4)).ToString() & Chr(9) & (0 - (n_surf + 20 + 3)).ToString() & Chr(9) & (0 - (n_surf + 20 + 2)).ToString() & " frontcolor lightblue")
            FILE_NAME.WriteLine("")
        End Using

        Using FILE_NAME As System.IO.StreamWriter = System.IO.File.AppendText(File_Name_Vane)
            Dim body_facet As String = ""
            ' 4*i+j walks through 1 to 20 with no gaps. The body is therefore bounded by facets 1
            ' to 20 plus 21 and 22, and those facet ids must exist in the datafile.
            For i = 0 To 4
                For j = 1 To 4
                    body_facet += (4 * i + j).ToString + " "
                Next
            Next
            body_facet += (20 + 1).ToString + " "
            body_facet += (20 + 2).ToString + " "

            FILE_NAME.WriteLine("body")
            ' The body starts with a volume constraint of 1 and density 0. vane_initialize later
            ' sets its target to the volume measured after loading.
            FILE_NAME.WriteLine("1" & "  " & body_facet & " volume 1 density 0")
            FILE_NAME.WriteLine("")
        End Using

        ' The script is rewritten on every press, so its procedures always match the current vane
        ' count.
        Using FILE_NAME As System.IO.StreamWriter = System.IO.File.CreateText(File_Name_Vane_script)
            FILE_NAME.WriteLine("vane_initialize := {set body[1].target body[1].volume;")
            For i = 1 To n_vanes
                ' For each vane boundary, the red profile edges are refined once. The fixed edges
                ' on that boundary are then marked no_refine, so later refine commands leave the
                ' vane profiles alone.
                FILE_NAME.WriteLine("refine edge where color == red and on_boundary " & (i).ToString & ";")
                FILE_NAME.WriteLine("set edge where fixed and on_boundary " & (i).ToString & " no_refine;")
            Next
            ' After the non-fixed edges are refined, the longest of them sets length_threshold.
            ' refine_special compares against half of that value.
            FILE_NAME.WriteLine("refine edge where not fixed; ")
            FILE_NAME.WriteLine("length_threshold := max(edge where not fixed, length);")
            FILE_NAME.WriteLine("set edge where not fixed color clear;")
            FILE_NAME.WriteLine("set facet where not fixed color clear;")
            FILE_NAME.WriteLine("                  }")

            ' element_on_bdry tags every vertex and edge lying on any vane boundary with the value
            ' 1 in these integer attributes.
            FILE_NAME.WriteLine("define vertex attribute __v_on_boundary integer")
            FILE_NAME.WriteLine("define edge attribute __e_on_boundary integer")
            FILE_NAME.WriteLine("element_on_bdry_idx := 1")
            FILE_NAME.WriteLine("element_on_bdry := {")
            For i = 1 To n_vanes
                ' Every vane boundary is tagged here, and refine_special checks every one.
                FILE_NAME.WriteLine("set vertex __v_on_boundary 1 where on_boundary " & (i).ToString & ";")
                FILE_NAME.WriteLine("set edge __e_on_boundary 1 where on_boundary " & (i).ToString & ";")
            Next
            FILE_NAME.WriteLine("                  }")
            FILE_NAME.WriteLine("")

            ' refine_special splits a non-fixed edge when it lies on a vane boundary and is longer
            ' than half of length_threshold. With a threshold of 0.4, only edges longer than 0.2
            ' are split.
            FILE_NAME.WriteLine("refine_special := {")
            FILE_NAME.WriteLine("                   foreach edge ee where not fixed do ")
            FILE_NAME.WriteLine("                      {")
            For i = 1 To n_vanes
                ' One such test is written for every vane, so an edge is checked against each
                ' boundary number from 1 to n_vanes.
                FILE_NAME.WriteLine("                       if ee.on_boundary " & i.ToString() & " == 1 then ")
                FILE_NAME.WriteLine("                          {if ee.length > length_threshold/2 then")
                FILE_NAME.WriteLine("                              {refine ee")
                FILE_NAME.WriteLine("                              }")
                FILE_NAME.WriteLine("                          };")
            Next

            FILE_NAME.WriteLine("                      }")
            FILE_NAME.WriteLine("                  }")
        End Using
        ' The vane datafile is sent with addload after the snapshot was loaded at the start.
        ' Backslashes are turned into forward slashes for the host's path syntax.
        objHost.PlugInSimpleLoad("addload """ & File_Name_Vane.Replace("\", "/") & """")
        free_surface_load = True
        ' The script must be read before the next command runs, because vane_initialize is defined
        ' only by that script.
        objHost.PlugInSimpleLoad("read """ & File_Name_Vane_script.Replace("\", "/") & """")
        objHost.PlugInSendCommand("vane_initialize")
        ' The fill fraction is the share of vol_total left outside body 1. For example, a body
        ' volume of 2.5 in a vol_total of 10 gives 0.75. vol_total has to exist already in the
        ' host session.
        objHost.PlugInSendCommand("fill_fraction := 1-(body[1].volume)/vol_total")
        objHost.PlugInSendCommand("print fill_fraction")
        ' fill_fraction_old and fill_fraction_ini both start from the value just computed.
        objHost.PlugInSendCommand("fill_fraction_old := fill_fraction")
        objHost.PlugInSendCommand("fill_fraction_ini := 1-(body[1].volume)/vol_total")
        objHost.PlugInSendCommand("free_surface_model_id := 1")
        ' When ring_baf_idx is 0, these three procedures are defined as empty, so running them in
        ' the host does nothing.
        objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}")

        ' The dump goes to the next number, so the file loaded at the start of this method is not
        ' overwritten. Later steps start from this new snapshot.
        built_block_count = vane_base_block + 1
        ' The new snapshot is written under built_block_count, which was just set one above the
        ' base number.
        objHost.PlugInSendCommand("dump """ & fwdPath & "work/Preb_fueltank_tmp_" & built_block_count.ToString & ".dmp""")
        ' The free-surface centre boxes and the interface choices are disabled once the vanes have
        ' been added to the surface.
        tbFSCentX.Enabled = False
        tbFSCentY.Enabled = False
        tbFSCentZ.Enabled = False
        rbClosedSurfCL.Enabled = False
        rbTorusInterface.Enabled = False
        rbHybridInterface.Enabled = False
        rbCLInterface.Enabled = False


    End Sub
End Class
