' Builds and initializes the free-surface (liquid interface) stage of a tank model by sending
' commands and script reads to the host through objHost, and records the form's inputs in a text
' file. The preview handler reloads the last built tank dump, checks the fill ratio, then runs the
' command block for each checked interface option. Each block sets gFreeSrfCfg to 1 or 2, and the
' handler passes that value to the host, sets mesh parameters and writes a timestamped dump. The
' initialize handler relies on gFreeSrfCfg already being set, so preview must run before it. Both
' handlers call Save_Prebuilt_NCTank first, so the text file always holds the inputs from the most
' recent click.
Option Explicit On
Imports SEFITPlugInAPI
Imports System.IO

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin


    ''' <summary>
    ''' Starts from the saved dump of the current built block, so repeated previews do not build on
    ''' each other. Each interface option is tested in its own If block, and any checked block runs
    ''' in source order. Each block either sets gFreeSrfCfg and issues its commands, or exits when
    ''' its option is disabled.
    ''' </summary>
    Private Sub btnFreeSurfPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreeSurfPrev.Click

        ' Re-enables the gravity/energy setup button, which btnGravEnergy_Click disables after one
        ' use.
        btnGravEnergy.Enabled = True
        ' With built_block_count = 3 this loads fwdPath & "work/Preb_fueltank_tmp_3.dmp". The load
        ' happens before any validation, so a rejected fill ratio still leaves the tank reloaded.
        objHost.PlugInSimpleLoad("load """ & fwdPath & "work/Preb_fueltank_tmp_" & built_block_count.ToString & ".dmp""")
        ' Runs before the fill ratio is validated, so the text file records even values that are
        ' then rejected.
        Call Save_Prebuilt_NCTank()

        ' OrElse stops at the empty-text test, so IsNumeric is only asked about non-empty text.
        If tbFillRatio.TextLength = 0 OrElse Not IsNumeric(tbFillRatio.Text) Then
            objHost.PlugInShowMessage("Please enter a real number for Fill Ratio!", "Cylindrical/Spherical container")
            Exit Sub
        ElseIf CDbl(tbFillRatio.Text) < 0 Then
            objHost.PlugInShowMessage("Please enter a positive real number for Fill Ratio!", "Cylindrical/Spherical container")
            Exit Sub
        Else
            ' Registers the parameter with the text as typed, not with the converted number.
            objHost.PlugInParNameAdd("fill_fraction", tbFillRatio.Text)
        End If

        'display pv interface
        '-----------------------------------------
        If rbBubbleInterface.Checked = True Then
            If rbBubbleInterface.Enabled Then
                ' Config 1 is the value that btnOK_Click later uses to pick the fill-fraction
                ' interpolation path.
                gFreeSrfCfg = 1

                '-----------------------------------------
                If tbFSCentX.TextLength = 0 OrElse tbFSCentY.TextLength = 0 OrElse tbFSCentZ.TextLength = 0 Then
                    objHost.PlugInShowMessage("Please enter a real number for the Center of Free Surface!", "Cylindrical/Spherical container")
                    Exit Sub
                Else
                    ' Sets fill_fraction_ini rather than fill_fraction. fill_fraction_initialize
                    ' and the comparison in btnOK_Click both work from this initial value.
                    objHost.PlugInSendCommand("fill_fraction_ini := " & tbFillRatio.Text)
                    objHost.PlugInSendCommand("fscent_x := " & tbFSCentX.Text)
                    objHost.PlugInSendCommand("fscent_y := " & tbFSCentY.Text)
                    objHost.PlugInSendCommand("fscent_z := " & tbFSCentZ.Text)
                End If
                '----------------------------------------

                If Not free_surface_load Then
                    ' The first time, the free-surface script is read. Otherwise the existing
                    ' unfixed edges and facets that are still clear are recoloured black and white
                    ' so the surface shows.
                    objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_xyz.ses""")
                Else
                    objHost.PlugInSendCommand("set edge where not fixed and color == clear color black")
                    objHost.PlugInSendCommand("set facet where not fixed and color == clear color white")
                End If
                If inner_cylinder_loaded Then
                    ' Puts every unfixed vertex, then edge, then facet on inner_cylinder_nn, so
                    ' the surface follows the inner cylinder.
                    objHost.PlugInSendCommand("set vertex where not fixed constraint inner_cylinder_nn")
                    objHost.PlugInSendCommand("set edge  where not fixed constraint inner_cylinder_nn")
                    objHost.PlugInSendCommand("set facet where not fixed constraint inner_cylinder_nn")
                End If
                ' When the host has no ring baffle (ring_baf_idx == 0), the three ring-baffle
                ' commands are defined as empty blocks, so the later scripts can call them without
                ' effect.
                objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}")
                ' Read order matters: the gcs script comes first, then the fill-fraction library,
                ' then the cso script.
                objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_fueltank_gcs_xyz.ses""")
                objHost.PlugInSimpleLoad("read """ & fwdPath & "lib/fill_fraction_initialize.ses""")
                objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_fueltank_gcs_xyz_cso.ses""")

            Else
                objHost.PlugInShowMessage("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        ' The contact-line option sets fill_fraction directly instead of fill_fraction_ini.
        If rbCLInterface.Checked = True Then
            If rbCLInterface.Enabled Then
                'load free surface
                objHost.PlugInSendCommand("fill_fraction := " & tbFillRatio.Text)
                ' A positive len_cyl means there is a cylindrical section, so the result is always
                ' config 2. A circular cross-section (rad_a = rad_b) reads its constraint from a
                ' file, and an elliptical one defines it inline.
                If len_cyl > 0 Then
                    gFreeSrfCfg = 1
                    If rad_a = rad_b Then
                        gFreeSrfCfg = 2
                        objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/constraint_cylinder_cl.ses""")
                    Else
                        gFreeSrfCfg = 2
                        ' The definition opens with "{" here and closes with ";}" three commands
                        ' later, so these lines must be sent together and in this order. The
                        ' formula is the elliptic wall x²/a²+y²/b²=1; with a=2 and b=1, the point
                        ' (2,0) lies on it.
                        objHost.PlugInSendCommand("{define constraint cylinder_cl convex formula x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2 = 1")
                        objHost.PlugInSendCommand("energy: /* to avoid scanning in SE-FIT */")
                        ' The energy integrand is split on |x| <= 0.5*outer_cyl_half_x: e1 carries
                        ' the term near the middle and e2 carries it towards the sides. y/abs(y)
                        ' and x/abs(x) give the sign.
                        objHost.PlugInSendCommand("e1: abs(x) <= 0.5*outer_cyl_half_x ? (-y/abs(y)*(-T_cyl_tank_wall)*z*sqrt((outer_cyl_half_x^2-(1-outer_cyl_half_y^2/outer_cyl_half_x^2)*x^2)/(outer_cyl_half_x^2-x^2))) : 0")
                        objHost.PlugInSendCommand("e2: abs(x) <= 0.5*outer_cyl_half_x ? 0 : (x/abs(x)*(-T_cyl_tank_wall)*z*sqrt((outer_cyl_half_y^2-(1-outer_cyl_half_x^2/outer_cyl_half_y^2)*y^2)/(outer_cyl_half_y^2-y^2)))")
                        objHost.PlugInSendCommand("e3: 0;}")

                        ' A plane at half the cylinder length, so len_cyl = 4 gives z = 2.
                        objHost.PlugInSendCommand("{define constraint upjunc_cl formula z = len_cyl/2")
                        objHost.PlugInSendCommand("energy: /* to avoid scanning in SE-FIT */")
                        objHost.PlugInSendCommand("e1: 0")
                        objHost.PlugInSendCommand("e2: (-T_cyl_tank_wall)*x")
                        objHost.PlugInSendCommand("e3: 0;}")
                        objHost.PlugInSendCommand("")
                    End If

                ElseIf len_cyl = 0 Then

                    gFreeSrfCfg = 1
                    ' A sphere only when all four radii match, for example rad_a = rad_b = upper =
                    ' lower = 1. Otherwise nothing is defined here and the config stays 1.
                    If rad_a = rad_b And upper_cap_half_z = lower_cap_half_z And rad_a = upper_cap_half_z Then

                        ' The sphere radius is taken from the upper-cap text box.
                        objHost.PlugInSendCommand("rad := " & tbSemiMajorUp.Text)
                        ' Besides the energy terms, the content integrals c1 and c2 feed the
                        ' constraint's contribution into the body volume.
                        objHost.PlugInSendCommand("{define constraint sphere_cl convex formula sqrt(x^2 + y^2 + z^2) = rad")
                        objHost.PlugInSendCommand("energy: /* to avoid scanning in SE-FIT */")
                        objHost.PlugInSendCommand("e1: -y*(-T_tank)*z*rad^2/(x^2+y^2)/sqrt(x^2+y^2+z^2) - gstuffz*y")
                        objHost.PlugInSendCommand("e2: x*(-T_tank)*z*rad^2/(x^2+y^2)/sqrt(x^2+y^2+z^2) + gstuffz*x")
                        objHost.PlugInSendCommand("e3: 0")
                        objHost.PlugInSendCommand("content:")
                        objHost.PlugInSendCommand("c1: -vstuff*y/3")
                        objHost.PlugInSendCommand("c2: vstuff*x/3")
                        objHost.PlugInSendCommand("c3: 0;}")

                        objHost.PlugInSendCommand("{define constraint sphere formula sqrt(x^2+y^2+z^2)-rad;}")
                        ' sphere_in is nonpositive, so points are held at or inside radius rad
                        ' rather than on the sphere.
                        objHost.PlugInSendCommand("{define constraint sphere_in nonpositive formula sqrt(x^2+y^2+z^2)-rad;}")
                    End If

                End If

                ' Vane geometry forces config 2. Without an inner cylinder, the vane surface and
                ' gcs script are read and then the mesh is refined (r), vertex-averaged three
                ' times (V 3) and equiangulated (u), with the group repeated twice.
                If rect_vane_loaded Then
                    gFreeSrfCfg = 2
                    If inner_cylinder_loaded Then
                        objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_pv_cyl_freesurf_xyz_1.ses""")
                        objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}}")
                    Else
                        objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_pv_freesurf_xyz_1.ses""")
                        objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}}")
                        objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_fueltank_cl_gcs_2.ses""")
                        objHost.PlugInSendCommand("{r; V 3; u}2")
                    End If

                Else
                    If inner_cylinder_loaded Then
                        gFreeSrfCfg = 2
                        ' For a cylindrical section no free-surface script is read in this branch;
                        ' only the shared script below is. With len_cyl = 0 and unequal caps,
                        ' nothing is read here either.
                        If len_cyl > 0 Then
                        ElseIf len_cyl = 0 And upper_cap_half_z = lower_cap_half_z Then
                            objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_cl_sph_ct_xyz.ses""")
                        End If
                        objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_cl_sph_ct_xyz_gcs.ses""")
                    ElseIf sponge_2_loaded Then
                        gFreeSrfCfg = 2
                        ' Backslashes become forward slashes for the host's read command, so
                        ' C:\a\b.ses is sent as C:/a/b.ses.
                        objHost.PlugInSimpleLoad("read """ & file_name_ini_surf_adjust.Replace("\", "/") & """")
                        objHost.PlugInSimpleLoad("read """ & File_Name_Vane_script.Replace("\", "/") & """")
                    Else
                        ' When neither case matches (len_cyl = 0 with unequal caps), nothing is
                        ' read and gFreeSrfCfg keeps the value set above.
                        If len_cyl > 0 Then
                            objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_simple_freesurf_cl_xyz.ses""")
                            objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}}")
                            gFreeSrfCfg = 2
                            objHost.PlugInSendCommand("{r; V; u}3")
                        ElseIf len_cyl = 0 And upper_cap_half_z = lower_cap_half_z Then
                            objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_cl_sph_xyz.ses""")
                            gFreeSrfCfg = 2
                            objHost.PlugInSendCommand("{r; V; u}3")
                        End If

                    End If

                End If
                ' Runs after every branch and also empties cons_adj_ringbaf_cl, which the
                ' branch-specific resets above leave alone.
                objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}")
                objHost.PlugInSendCommand("cons_adj_idx := 0")

            Else
                objHost.PlugInShowMessage("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        ' The closed-surface and torus options both use config 1. Each sets fill_fraction_ini
        ' before reading its surface script and the fill-fraction library.
        If rbClosedSurfCL.Checked = True Then
            If rbClosedSurfCL.Enabled Then
                gFreeSrfCfg = 1
                objHost.PlugInSendCommand("fill_fraction_ini := " & tbFillRatio.Text)
                objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_cl_xyz.ses""")
                objHost.PlugInSimpleLoad("read """ & fwdPath & "lib/fill_fraction_initialize.ses""")
            Else
                objHost.PlugInShowMessage("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        If rbTorusInterface.Checked = True Then
            If rbTorusInterface.Enabled Then
                gFreeSrfCfg = 1
                objHost.PlugInSendCommand("fill_fraction_ini := " & tbFillRatio.Text)
                objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_torus_freesurf_xyz_1.ses""")
                objHost.PlugInSimpleLoad("read """ & fwdPath & "lib/fill_fraction_initialize.ses""")
            Else
                objHost.PlugInShowMessage("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        ' The hybrid option uses config 2. The wall-display library must be read before
        ' tank_half_open_wall is called, and the gcs script is read after it.
        If rbHybridInterface.Checked = True Then
            If rbHybridInterface.Enabled Then
                gFreeSrfCfg = 2
                objHost.PlugInSendCommand("fill_fraction_ini := " & tbFillRatio.Text)
                objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_freesurf_cl_sph_ct_xyz_hb.ses""")
                objHost.PlugInSimpleLoad("read """ & fwdPath & "lib/tank_wall_display.ses""")
                objHost.PlugInSendCommand("tank_half_open_wall")
                objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/preb_cl_sph_ct_xyz_hb_gcs.ses""")
            Else
                objHost.PlugInShowMessage("The option selected is disabled, please select one that is enabled!", "Cylindrical/Spherical container")
                Exit Sub
            End If
        End If

        ' If no option was checked, the host receives whatever value gFreeSrfCfg already held.
        objHost.PlugInPassFreeSrfCfg(gFreeSrfCfg)
        objHost.PlugInSetParNameAcqValue(False)
        ' Both initializers are emptied here; btnOK_Click calls them later.
        objHost.PlugInSendCommand("bond_initialize := {}")
        objHost.PlugInSendCommand("weber_initialize := {}")
        ' Computed again after meshing, so the final value reflects the mesh left by mesh_setting.
        objHost.PlugInSendCommand("initial_max_edge_length  := max(edge where not fixed, length)")

        objHost.PlugInSendCommand("find_lt")
        objHost.PlugInSendCommand("lt_update")

        objHost.PlugInSendCommand("mesh_setting")
        objHost.PlugInSendCommand("get_dimension_limit")
        ' length_threshold starts at the longest unfixed edge. btnOK_Click later derives
        ' length_threshold_max from it.
        objHost.PlugInSendCommand("length_threshold := max(edge where not fixed, length)")
        objHost.PlugInSendCommand("initial_max_edge_length := max(edge where not fixed, length)")

        objHost.PlugInSendCommand("error := 1e-4")
        objHost.PlugInSendCommand("conservativeMeshGroomingIdx := 0")
        ' The dump name is the local time to the second plus an underscore and dmpName, so two
        ' dumps within the same second get the same name.
        objHost.PlugInInternalDump()
        objHost.PlugInSetOutPutFileName(Now.ToString("yyyyMMdd_HHmmss_") & dmpName)
        objHost.PlugInSendCommand("dump dumpname")
        objHost.PlugInRealTimeUpdate()
    End Sub

    Private Sub btnCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Hides the form rather than closing it, so its controls and fields keep their values for
        ' the next time it is shown.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Chooses the initialization sequence from the gFreeSrfCfg that preview set. Any other value
    ''' skips both branches, leaving only the final dump.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInitialize.Click

        objHost.PlugInActivateControlPanel(True)
        Call Save_Prebuilt_NCTank()
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized

        ' The increment flags are set before bond_initialize and weber_initialize run in either
        ' branch.
        If cbInitializePE.Checked Then
            objHost.PlugInSendCommand("bond_initialize_do_inc := 1")
            objHost.PlugInSendCommand("weber_initialize_do_inc := 1")
        End If

        If gFreeSrfCfg = 1 Then
            ' The marker line is printed first so the output of v and A follows it. The empty
            ' command ends the group.
            objHost.PlugInSendCommand("printf ""levolverparameterupdate\n""")
            objHost.PlugInSendCommand("v")
            objHost.PlugInSendCommand("A")
            objHost.PlugInSendCommand("")

            objHost.PlugInSendCommand("hessian_seek_idx := 0")
            'command for fill fraction interpolation
            objHost.PlugInSendCommand("fill_fraction_initialize")
            ' Moves to the requested fill only when it differs. With fill_fraction_ini = 0.3 and
            ' vol_total = 10, body 1's target becomes 7, which is the unfilled 70%, and
            ' convergence_scheme is run.
            objHost.PlugInSendCommand("if fill_fraction != fill_fraction_ini then {fill_fraction := fill_fraction_ini; body[1].target := (1-fill_fraction)*vol_total; convergence_scheme}")
            ' Old and new are set to the same value so later fill-fraction steps start with no
            ' pending change.
            objHost.PlugInSendCommand("fill_fraction_old := fill_fraction")
            objHost.PlugInSendCommand("fill_fraction_new := fill_fraction")
            objHost.PlugInSendCommand("bond_initialize")
            objHost.PlugInSendCommand("weber_initialize")

            'ring baffle
            '---------------------------------------------------------
            If ring_baf_idx = True Then
                ' In the host, cons_adj_ringbaf_idx becomes 1 when the lowest unfixed vertex is
                ' below x_ringbaf_max and 0 when it is above. A value exactly at the limit leaves
                ' it unchanged.
                objHost.PlugInSendCommand("if min(vertex where not fixed, x) < x_ringbaf_max then {cons_adj_ringbaf_idx := 1}")
                objHost.PlugInSendCommand("if min(vertex where not fixed, x) > x_ringbaf_max then {cons_adj_ringbaf_idx := 0}")
            End If
            '----------------------------------------------------------

            objHost.PlugInSendCommand("printf ""levolverparameterupdate\n""")
            objHost.PlugInSendCommand("v")
            objHost.PlugInSendCommand("A")
            objHost.PlugInSendCommand("")

            ' The test is on the text: "0" and empty skip this block, while text such as "0.0"
            ' enters it.
            If tbCATankWall.Text <> "" And tbCATankWall.Text <> "0" Then
                ' The current threshold is saved in length_threshold_max_old, then the maximum is
                ' cut to a quarter before the convergence run. For example, 0.8 is saved and 0.2
                ' is used.
                objHost.PlugInSendCommand("resolution_idx := 2")
                objHost.PlugInSendCommand("length_threshold_max := length_threshold")
                objHost.PlugInSendCommand("length_threshold_max_old := length_threshold_max")
                objHost.PlugInSendCommand("length_threshold_max := 0.25*length_threshold")
                objHost.PlugInSendCommand("error := 1e-4")
                objHost.PlugInConvergenceRun()

                'Update the boundary to proper size
                If IsNumeric(tbCATankWall.Text) AndAlso CDbl(tbCATankWall.Text) > 30 Then
                    objHost.PlugInSendCommand("contact_angle_tank_wall := 30 ")
                End If
                ' The contact-angle steps run in this order: setup, cleanup, then initialize.
                objHost.PlugInSendCommand("contact_angle_setup")
                objHost.PlugInSendCommand("contact_line_cleanup")
                objHost.PlugInSendCommand("contact_angle_initialize")
            End If
        ElseIf gFreeSrfCfg = 2 Then
            ' Config 2 clears the Hessian, eigenvalue, vertex-fixing, PNG and dump indices and
            ' sets hessian_M_idx to 1 before the initializers run.
            objHost.PlugInSendCommand("error := 1e-4")
            objHost.PlugInSendCommand("hessian_M_idx := 1")
            objHost.PlugInSendCommand("hessian_seek_idx    := 0 ")
            objHost.PlugInSendCommand("hessian_idx    := 0")
            objHost.PlugInSendCommand("eigenvalue_study_idx    := 0")
            objHost.PlugInSendCommand("vert_fix_idx := 0")
            objHost.PlugInSendCommand("bond_eigenvalue_print_idx := 0")
            objHost.PlugInSendCommand("saving_png_inx := 0")
            objHost.PlugInSendCommand("do_dump_inx := 0")
            objHost.PlugInSendCommand("bond_initialize")
            objHost.PlugInSendCommand("weber_initialize")
        End If

        ' The same dump sequence as the end of preview, so each stage leaves its own timestamped
        ' dump.
        objHost.PlugInSetParNameAcqValue(False)
        objHost.PlugInInternalDump()
        objHost.PlugInSetOutPutFileName(Now.ToString("yyyyMMdd_HHmmss_") & dmpName)
        objHost.PlugInSendCommand("dump dumpname")

    End Sub

    ''' <summary>
    ''' Sends 1 when the box is checked and 0 when it is not. Exactly one of the two tests matches.
    ''' </summary>
    Private Sub chbConAdjRingBaf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If chbConAdjRingBaf.Checked = True Then
            objHost.PlugInSendCommand("cons_adj_ringbaf_idx := 1")
        End If
        If chbConAdjRingBaf.Checked = False Then
            objHost.PlugInSendCommand("cons_adj_ringbaf_idx := 0")
        End If

    End Sub

    ''' <summary>
    ''' Minimizes the form and disables this button until the next preview re-enables it, then opens
    ''' the host's body-energy setup.
    ''' </summary>
    Private Sub btnGravEnergy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGravEnergy.Click
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        btnGravEnergy.Enabled = False
        objHost.PlugInShowBodyEnergySetup()

    End Sub

    ''' <summary>
    ''' Writes each input as a "key = value" line under "//" section headers. Checked options become
    ''' 1 or 0, and text boxes are written as typed, so an empty box gives "key = ". StreamWriter
    ''' replaces any existing file, and Using closes it even if a write fails.
    ''' </summary>
    Sub Save_Prebuilt_NCTank()
        'Write a text file to store the inputs.
        Using writer As StreamWriter = New StreamWriter(bwdPath + gDmpFilePath + "Prebuilt_NCTank.txt")
            'Write out everything (even defaults), so the user can see values in a generic text editor.
            'Main
            writer.WriteLine("//Main")
            ' IIf returns Object, so CStr turns the chosen text into a String for WriteLine.
            writer.WriteLine(CStr(IIf(rbCentrCyl.Checked = True, "cylinder = 1", "cylinder = 0")))
            writer.WriteLine("outer_cyl_half_x = " & tbRad_a.Text)
            writer.WriteLine("outer_cyl_half_y = " & tbRad_b.Text)
            writer.WriteLine("len_cyl = " & tbLength.Text)
            writer.WriteLine(CStr(IIf(rbUpperEllipse.Checked = True, "ell_up_dome = 1", "ell_up_dome = 0")))
            writer.WriteLine("upper_cap_half_z = " & tbSemiMajorUp.Text)
            writer.WriteLine(CStr(IIf(rbLowerEllipse.Checked = True, "ell_low_dome = 1", "ell_low_dome = 0")))
            writer.WriteLine("lower_cap_half_z = " & tbSemiMajorLow.Text)
            writer.WriteLine("ca_cyl_tank_wall = " & tbCATankWall.Text)
            'Ring Baffle
            writer.WriteLine("//Ring Baffle")
            writer.WriteLine("Number = " & tbNumberRingBaf.Text)
            ' The mapping is reversed here: the checked radio button writes 0 and the other choice
            ' writes 1.
            writer.WriteLine(CStr(IIf(rbInnerRad.Checked = True, "Size = 0", "Size = 1")))
            writer.WriteLine(CStr(IIf(rbZLoc.Checked = True, "Location = 0", "Location = 1")))
            ' All twelve rings are written whatever Number says, so rows past the count hold
            ' whatever their boxes contain.
            writer.WriteLine("Ring-01-r = " & tbInnerRad_1.Text)
            writer.WriteLine("Ring-01-z = " & tbMultipZLoc_1.Text)
            writer.WriteLine("Ring-02-r = " & tbInnerRad_2.Text)
            writer.WriteLine("Ring-02-z = " & tbMultipZLoc_2.Text)
            writer.WriteLine("Ring-03-r = " & tbInnerRad_3.Text)
            writer.WriteLine("Ring-03-z = " & tbMultipZLoc_3.Text)
            writer.WriteLine("Ring-04-r = " & tbInnerRad_4.Text)
            writer.WriteLine("Ring-04-z = " & tbMultipZLoc_4.Text)
            writer.WriteLine("Ring-05-r = " & tbInnerRad_5.Text)
            writer.WriteLine("Ring-05-z = " & tbMultipZLoc_5.Text)
            writer.WriteLine("Ring-06-r = " & tbInnerRad_6.Text)
            writer.WriteLine("Ring-06-z = " & tbMultipZLoc_6.Text)
            writer.WriteLine("Ring-07-r = " & tbInnerRad_7.Text)
            writer.WriteLine("Ring-07-z = " & tbMultipZLoc_7.Text)
            writer.WriteLine("Ring-08-r = " & tbInnerRad_8.Text)
            writer.WriteLine("Ring-08-z = " & tbMultipZLoc_8.Text)
            writer.WriteLine("Ring-09-r = " & tbInnerRad_9.Text)
            writer.WriteLine("Ring-09-z = " & tbMultipZLoc_9.Text)
            writer.WriteLine("Ring-10-r = " & tbInnerRad_10.Text)
            writer.WriteLine("Ring-10-z = " & tbMultipZLoc_10.Text)
            writer.WriteLine("Ring-11-r = " & tbInnerRad_11.Text)
            writer.WriteLine("Ring-11-z = " & tbMultipZLoc_11.Text)
            writer.WriteLine("Ring-12-r = " & tbInnerRad_12.Text)
            writer.WriteLine("Ring-12-z = " & tbMultipZLoc_12.Text)
            'Posts
            writer.WriteLine("//Posts")
            writer.WriteLine(CStr(IIf(cbRectVane.Checked = True, "create_rect_vane = 1", "create_rect_vane = 0")))
            writer.WriteLine("x_pv_center = " & tbVaneCenterX.Text)
            writer.WriteLine("y_pv_center = " & tbVaneCenterY.Text)
            writer.WriteLine("len_1 = " & tbPivVaneHL1.Text)
            writer.WriteLine("len_2 = " & tbPivVaneHL2.Text)
            writer.WriteLine("epsilon_1 = " & tbPivVaneHT1.Text)
            writer.WriteLine("epsilon_2 = " & tbPivVaneHT2.Text)
            writer.WriteLine("piv_vane_alpha = " & tbPivVaneAngle.Text)
            writer.WriteLine("ca_piv_vane = " & tbCAVane.Text)
            writer.WriteLine(CStr(IIf(cbCylinder.Checked = True, "create_cylinder = 1", "create_cylinder = 0")))
            writer.WriteLine("x_inner_cyl_center = " & tbCircleCenterX.Text)
            writer.WriteLine("y_inner_cyl_center = " & tbCircleCenterY.Text)
            writer.WriteLine("z_inner_cyl_center = " & tbCircleCenterZ.Text)
            writer.WriteLine("half_x_axis = " & tbHalfLongAxis.Text)
            writer.WriteLine("half_y_axis = " & tbHalfShortAxis.Text)
            writer.WriteLine("cyl_length = " & tbCylLength.Text)
            writer.WriteLine("ca_inner_cylinder = " & tbCAInnerCylinder.Text)
            'Sponge1
            writer.WriteLine("//Sponge1")
            writer.WriteLine("x_1 = " & tbX1.Text)
            writer.WriteLine("x_2 = " & tbX2.Text)
            writer.WriteLine("x_3 = " & tbX3.Text)
            writer.WriteLine("x_4 = " & tbX4.Text)
            writer.WriteLine("z_1 = " & tbZ1.Text)
            writer.WriteLine("z_2 = " & tbZ2.Text)
            writer.WriteLine("z_3 = " & tbZ3.Text)
            writer.WriteLine("z_4 = " & tbZ4.Text)
            ' The count comes from the up-down control's text, and all sixteen angle rows are
            ' written regardless of the count.
            writer.WriteLine("vane_count = " & nudVaneNumber.Text)
            writer.WriteLine("vane_angle_01 = " & tbVaneAng_01.Text)
            writer.WriteLine("vane_angle_02 = " & tbVaneAng_02.Text)
            writer.WriteLine("vane_angle_03 = " & tbVaneAng_03.Text)
            writer.WriteLine("vane_angle_04 = " & tbVaneAng_04.Text)
            writer.WriteLine("vane_angle_05 = " & tbVaneAng_05.Text)
            writer.WriteLine("vane_angle_06 = " & tbVaneAng_06.Text)
            writer.WriteLine("vane_angle_07 = " & tbVaneAng_07.Text)
            writer.WriteLine("vane_angle_08 = " & tbVaneAng_08.Text)
            writer.WriteLine("vane_angle_09 = " & tbVaneAng_09.Text)
            writer.WriteLine("vane_angle_10 = " & tbVaneAng_10.Text)
            writer.WriteLine("vane_angle_11 = " & tbVaneAng_11.Text)
            writer.WriteLine("vane_angle_12 = " & tbVaneAng_12.Text)
            writer.WriteLine("vane_angle_13 = " & tbVaneAng_13.Text)
            writer.WriteLine("vane_angle_14 = " & tbVaneAng_14.Text)
            writer.WriteLine("vane_angle_15 = " & tbVaneAng_15.Text)
            writer.WriteLine("vane_angle_16 = " & tbVaneAng_16.Text)
            'Sponge 2
            writer.WriteLine("//Sponge2")
            ' The vane_count key also appears under //Sponge1, so a reader of this file must use
            ' the section header to tell the two apart.
            writer.WriteLine("vane_count = " & tbVaneCount.Text)
            writer.WriteLine("vane_length = " & tbVaneLength.Text)
            writer.WriteLine("vane_width = " & tbVaneWidth.Text)
            writer.WriteLine("vane_thickness = " & tbVaneThickness.Text)
            writer.WriteLine("vane_displacement = " & tbDisplacement.Text)
            writer.WriteLine("vane_CA = " & tbCAVaneWall.Text)
            'Free Surface
            writer.WriteLine("//Free Surface")
            ' Only the bubble option is recorded; any other interface choice writes 0 here.
            writer.WriteLine(CStr(IIf(rbBubbleInterface.Checked = True, "bubble_interface = 1", "bubble_interface = 0")))
            writer.WriteLine("interface_center_x = " & tbFSCentX.Text)
            writer.WriteLine("interface_center_y = " & tbFSCentY.Text)
            writer.WriteLine("interface_center_z = " & tbFSCentZ.Text)
            writer.WriteLine("fill_fraction = " & tbFillRatio.Text)
        End Using
    End Sub

End Class
