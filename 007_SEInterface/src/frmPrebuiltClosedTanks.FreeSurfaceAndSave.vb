' Sets up a prebuilt closed tank in the external process gSEProcess by sending it text commands
' built from the form's text boxes. The previews build the model step by step through dump files
' under fwdpath. The ring baffle button saves Preb_fueltank_tmp.dmp. The cylindrical tube preview
' loads either that file or the baffle dump, then saves Preb_fueltank_w_ct.dmp. The free surface
' preview loads whichever dump the fields ring_baf_idx and cyl_tube_idx select, and it sets
' gFreeSrfCfg, which the Initialize handler reads together with gRefineWithR to choose its
' convergence path before it saves the result to gDMPFileName1.
Option Strict Off
Option Explicit On
Partial Public Class frmPrebuiltClosedTanks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the current model in the process with the snapshot that btnRingBafAdd wrote to
    ''' Preb_fueltank_tmp.dmp; quietload is switched on only for the load and turned off right after
    ''' it.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRemove.Click
        SendCommand("quietload on ", gSEProcess)
        ' Chr(34) puts double quotes around the path, so a path with spaces reaches the process as
        ' one argument. fwdpath is joined to the rest without a separator, so it must end with a
        ' forward slash.
        SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34), gSEProcess)
        SendCommand("quietload off ", gSEProcess)
    End Sub

    Private Sub btnRingBafAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRingBafAdd.Click
        ' Saves the current model as Preb_fueltank_tmp.dmp. btnRemove loads this file, and so do
        ' the previews whenever ring_baf_idx or cyl_tube_idx is False.
        SendCommand("dump " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34), gSEProcess)
    End Sub

    ''' <summary>
    ''' Rebuilds the tube preview from a base dump, sets the tube variables in the process, and
    ''' saves the result as a new dump that the later free surface previews can load.
    ''' </summary>
    Private Sub btnCylTubePrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCylTubePrev.Click
        ' This flag is set before the checks below, so it stays True even when a check exits
        ' early; btnOK sets it back to False.
        gIniSurfCL = True

        ' The checks only reject empty boxes. Any other text, such as "abc", is copied unchanged
        ' into the assignments sent further down.
        If tbCTRad.TextLength = 0 Then
            Call show_message("Please enter a real number for the Radius of the cylindrical tube!", "Prebuilt Closed Container")
            Exit Sub
        End If
        If tbCTZLoc.TextLength = 0 Then
            Call show_message("Please enter a real number for the z location of the lower end of the cylindrical tube!", "Prebuilt Closed Container")
            Exit Sub
        End If
        If tbCTLen.TextLength = 0 Then
            Call show_message("Please enter a real number for the length of the cylindrical tube!", "Prebuilt Closed Container")
            Exit Sub
        End If
        If tbCTOffset.TextLength = 0 Then
            Call show_message("Please enter a real number for the offset of the cylindrical tube!", "Prebuilt Closed Container")
            Exit Sub
        End If

        ' The base model depends on the baffle flag: without baffles the tmp dump is loaded, with
        ' baffles the w_baf dump.
        If ring_baf_idx = False Then
            SendCommand("quietload on", gSEProcess)
            SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34), gSEProcess)
            SendCommand("quietload off", gSEProcess)
        Else
            SendCommand("quietload on", gSEProcess)
            SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_baf.dmp" & Chr(34), gSEProcess)
            SendCommand("quietload off", gSEProcess)
        End If

        ' These assignments are sent after the load, so they apply to the model that was just
        ' loaded.
        SendCommand("ct_rad := " & tbCTRad.Text, gSEProcess)
        SendCommand("ct_len := " & tbCTLen.Text, gSEProcess)
        SendCommand("ct_x_offset := " & tbCTOffset.Text, gSEProcess)
        SendCommand("ct_z_loc := " & tbCTZLoc.Text, gSEProcess)

        ProcessCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_cyltube_xyz.ses" & Chr(34))

        ' Once this is True, the hybrid and closed free surface previews load
        ' Preb_fueltank_w_ct.dmp, written on the next line, instead of the tmp dump.
        cyl_tube_idx = True
        SendCommand("dump " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_ct.dmp" & Chr(34), gSEProcess)

        ' With this True, btnOK's closed-interface path sets length_threshold_max to the longest
        ' free edge instead of the midpoint of the longest and shortest.
        gRefineWithR = True

    End Sub

    ''' <summary>
    ''' Loads a base dump, sets the fill and free surface values, and runs the session files for the
    ''' chosen interface type. It records that type in gFreeSrfCfg, where 1 means bubble or hybrid
    ''' and 2 means closed, for btnOK to use.
    ''' </summary>
    Private Sub btnFreeSurfPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnFreeSurfPrev.Click
        Dim tankLength As Double
        If tbFillRatio.TextLength = 0 Then
            Call show_message("Please enter a real number for Fill Ratio!", "Prebuilt Closed Container")
            Exit Sub
        End If
        If tbFSCent.TextLength = 0 Then
            Call show_message("Please enter a real number for the center of free surface!", "Prebuilt Closed Container")
            Exit Sub
        End If
        ' The tank length is parsed only for the closed interface. In the other modes tankLength
        ' stays 0 and is not used. An input such as "12.5" parses to 12.5; text that does not
        ' parse stops the preview here.
        If rbCLInterface.Checked AndAlso Not Double.TryParse(tbLength.Text, tankLength) Then
            Call show_message("Please enter a real number for the Length of the cylindrical section!", "Prebuilt Closed Container")
            Exit Sub
        End If
        ' Output is silenced only when command echo is off. It is turned back on at the end of
        ' the preview.
        If gComEchoed = False Then SendCommand("quiet on", gSEProcess)

        ' Bubble branch: the base dump here follows ring_baf_idx, and the free surface center is
        ' sent as fscent.
        If rbBubbleInterface.Checked Then  ' Bubble interface
            gFreeSrfCfg = 1
            SendCommand("quietload on", gSEProcess)
            If ring_baf_idx = False Then
                SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34), gSEProcess)
            Else
                SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_baf.dmp" & Chr(34), gSEProcess)
            End If
            SendCommand("quietload off", gSEProcess)

            SendCommand("fill_fraction_ini := " & tbFillRatio.Text, gSEProcess)
            SendCommand("fscent := " & tbFSCent.Text, gSEProcess)

            SendCommand("quietload on", gSEProcess)

            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_yzx.ses" & Chr(34), gSEProcess)

            ' This is the process's own ring_baf_idx, not the form field with the same name. When
            ' it is 0, the three ring baffle commands are redefined as empty before the gcs
            ' session file is read.
            SendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}", gSEProcess)
            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_fueltank_gcs.ses" & Chr(34), gSEProcess)
            SendCommand("quietload off", gSEProcess)

            ' This branch turns quiet off by itself, whatever gComEchoed is. The check after the
            ' branches may send quiet off a second time.
            SendCommand("quiet off", gSEProcess)
        End If  ' Bubble interface configuration

        ' Hybrid branch: it uses the same gFreeSrfCfg value as the bubble branch, so btnOK runs
        ' both the same way. With no tube, only the tmp dump is loaded, and the fill ratio and
        ' center are not sent.
        If rbHybridInterface.Checked Then  ' Hybrid interface
            gFreeSrfCfg = 1
            If cyl_tube_idx = True Then
                SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_ct.dmp" & Chr(34), gSEProcess)
                SendCommand("fill_fraction_ini := " & tbFillRatio.Text, gSEProcess)
                ' The single center box supplies both ca_tank and ca_cyl.
                SendCommand("ca_tank := " & tbFSCent.Text, gSEProcess)
                SendCommand("ca_cyl := " & tbFSCent.Text, gSEProcess)
            Else
                SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34), gSEProcess)
            End If


            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_cl_sph_ct_xyz_hb.ses" & Chr(34), gSEProcess)
            SendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}", gSEProcess)
            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_fueltank_gcs.ses" & Chr(34), gSEProcess)
            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_cl_sph_ct_xyz_gcs.ses" & Chr(34), gSEProcess)

        End If  ' Hybrid interface configuration

        ' Closed branch: the base dump follows cyl_tube_idx. The variables are sent before a
        ' session file is picked.
        If rbCLInterface.Checked Then  ' Closed interface
            gFreeSrfCfg = 2
            SendCommand("quietload on", gSEProcess)
            If cyl_tube_idx = True Then
                SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_ct.dmp" & Chr(34), gSEProcess)
            Else
                SendCommand("load " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34), gSEProcess)
            End If

            SendCommand("fill_fraction_ini := " & tbFillRatio.Text, gSEProcess)
            SendCommand("ca_tank := " & tbFSCent.Text, gSEProcess)
            SendCommand("ca_cyl := " & tbFSCent.Text, gSEProcess)
            ' A session file is picked only when all three boxes hold exactly the same text,
            ' compared as strings, so "2" and "2.0" count as different. For example, with Radius
            ' "2", both semi-major axes "2", Length "0" and no tube, preb_freesurf_cl_sph_xyz.ses
            ' is read.
            If tankLength = 0 Then
                If tbSemiMajorUp.Text = tbSemiMajorLow.Text Then
                    If tbRadius.Text = tbSemiMajorUp.Text Then
                        If cyl_tube_idx = True Then
                            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_cl_sph_ct_xyz.ses" & Chr(34), gSEProcess)
                        Else
                            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_cl_sph_xyz.ses" & Chr(34), gSEProcess)
                        End If
                    End If
                End If
            End If
            ' With a positive length, only the case without a tube reads a session file, for
            ' example Length "3" reads preb_freesurf_cl_sph_yzx.ses. A tube with a positive
            ' length, or a negative length, reads no free surface session file at all.
            If tankLength > 0 Then
                If tbSemiMajorUp.Text = tbSemiMajorLow.Text Then
                    If tbRadius.Text = tbSemiMajorUp.Text Then
                        If cyl_tube_idx = True Then

                        Else
                            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_cl_sph_yzx.ses" & Chr(34), gSEProcess)
                        End If
                    End If
                End If
            End If
            SendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}", gSEProcess)
            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_fueltank_gcs.ses" & Chr(34), gSEProcess)
            SendCommand("read " & Chr(34) & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_cl_sph_ct_xyz_gcs.ses" & Chr(34), gSEProcess)
            ' cons_adj_idx is reset to 0 after both gcs session files have been read.
            SendCommand("cons_adj_idx := 0", gSEProcess)

            SendCommand("quietload off", gSEProcess)
        End If  '  Closed interface configuration
        If gComEchoed = False Then SendCommand("quiet off", gSEProcess)

    End Sub

    Private Sub btnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.Click

    End Sub

    ''' <summary>
    ''' The form is hidden, not closed, so the values typed into it remain. The graph window is
    ''' shown again and the parameters window is hidden.
    ''' </summary>
    Private Sub btnCancel_Click_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Hide()
        gfrmPrebClosedTanksOpened = False
        gfrmtegraph.Visible = True
        gfrmtegraphOpened = True

        gfrmParameters.Visible = False
        gfrmParametersOpened = False
    End Sub

    ''' <summary>
    ''' Although named btnOK, this handler runs for btnInitialize. It sends the physical parameters,
    ''' prepares the mesh, runs convergence according to gFreeSrfCfg, and saves the model as a dump.
    ''' </summary>
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInitialize.Click

        Dim x_rot_idx As Integer = 0
        Dim y_rot_idx As Integer = 0
        Dim z_rot_idx As Integer = 0

        gIniSurfCL = False
        ' The history file is written before any check, so it records the form even when a check
        ' below exits.
        Save_Prebuilt_Closed_Tank()
        ' Bond and phi are sent only when their boxes are filled; otherwise the process keeps its
        ' current values.
        If tbBond.TextLength <> 0 Then SendCommand("bond_ini := " & tbBond.Text, gSEProcess)
        If tbGphi.TextLength <> 0 Then SendCommand("phi := " & tbGphi.Text, gSEProcess)
        ' The companion Weber value is sent without a check, so an empty box sends "weber_yz := ".
        ' The rotating center is checked only after the Weber values have been sent. Exiting here
        ' leaves those values set and skips RotationEnergy, the form switch and the run.
        If tbWeberX.TextLength <> 0 Then
            x_rot_idx = 1
            SendCommand("weber_x := " & tbWeberX.Text, gSEProcess)
            SendCommand("weber_yz := " & tbWeberYZ.Text, gSEProcess)
            If tbCRXy.TextLength = 0 Then
                Call show_message("Please enter a real number for y coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            If tbCRXz.TextLength = 0 Then
                Call show_message("Please enter a real number for z coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If

            SendCommand("CRXy := " & tbCRXy.Text, gSEProcess)
            SendCommand("CRXz := " & tbCRXz.Text, gSEProcess)
        End If
        ' The y axis follows the same order as the x axis: the Weber values are sent first, then
        ' the center coordinates are checked.
        If tbWeberY.TextLength <> 0 Then
            y_rot_idx = 1
            SendCommand("weber_y := " & tbWeberY.Text, gSEProcess)
            SendCommand("weber_zx := " & tbWeberZX.Text, gSEProcess)
            If tbCRYx.TextLength = 0 Then
                Call show_message("Please enter a real number for x coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            If tbCRYz.TextLength = 0 Then
                Call show_message("Please enter a real number for z coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            SendCommand("CRYx := " & tbCRYx.Text, gSEProcess)
            SendCommand("CRYz := " & tbCRYz.Text, gSEProcess)
        End If
        ' The z axis follows the same order; a missing coordinate exits after weber_z and weber_xy
        ' have already been sent.
        If tbWeberZ.TextLength <> 0 Then
            z_rot_idx = 1
            SendCommand("weber_z := " & tbWeberZ.Text, gSEProcess)
            SendCommand("weber_xy := " & tbWeberXY.Text, gSEProcess)
            If tbCRZx.TextLength = 0 Then
                Call show_message("Please enter a real number for x coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            If tbCRZy.TextLength = 0 Then
                Call show_message("Please enter a real number for y coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            SendCommand("CRZx := " & tbCRZx.Text, gSEProcess)
            SendCommand("CRZy := " & tbCRZy.Text, gSEProcess)
        End If

        ' Each index is 1 only when that axis's Weber box was filled. For example, filling only
        ' tbWeberY passes (0, 1, 0).
        RotationEnergy(x_rot_idx, y_rot_idx, z_rot_idx)
        ' The process variable is set again from the checkbox right before the run. The
        ' CheckedChanged handler also sets it whenever the box is toggled.
        If chbConAdjRingBaf.Checked Then
            SendCommand("cons_adj_ringbaf_cl_idx := 1", gSEProcess)
        End If
        If chbConAdjRingBaf.Checked = False Then
            SendCommand("cons_adj_ringbaf_cl_idx := 0", gSEProcess)
        End If

        ' The form is hidden through the global gfrmPrebClosedTanks reference, and only when
        ' gfrmPrebClosedTanksLoaded says it exists.
        If gfrmPrebClosedTanksLoaded = True Then
            gfrmPrebClosedTanks.Visible = False
            gfrmPrebClosedTanksOpened = False
        End If
        gfrmtegraph.Visible = True
        gfrmtegraphOpened = True

        SendCommand("get_dimension_limit", gSEProcess)
        ' length_threshold starts as the length of the longest edge that is not fixed.
        SendCommand("length_threshold := max(edge where not fixed, length)", gSEProcess)
        SendCommand("error_exp := -2", gSEProcess)
        SendCommand("set_error", gSEProcess)
        ' Bond starts at 0.01 when bond_ini is positive and at 0 otherwise. The full bond_ini
        ' value is applied later by the "if bond != bond_ini" step.
        SendCommand("if bond_ini > 0 then {bond:=0.01} else {bond:=0.0}", gSEProcess)
        SendCommand("printf " & Chr(34) & "levolverparameterupdate\n" & Chr(34), gSEProcess) 'Sending the current values of levolver paramters to levolver in graphic interface of SE-FIT
        SendCommand("v", gSEProcess)
        SendCommand("A", gSEProcess)
        SendCommand("", gSEProcess)


        ' gFreeSrfCfg keeps whatever value the last free surface preview set. Any value other than
        ' 1 or 2 skips both convergence paths, but the dump at the end still runs.
        If gFreeSrfCfg = 1 Then
            SendCommand("fill_fraction_initialize", gSEProcess)
            ' The target of body 1 is the part of the total volume that is not filled. For
            ' example, fill_fraction_ini 0.25 with vol_total 8 gives a target of (1-0.25)*8 = 6.
            SendCommand("if fill_fraction != fill_fraction_ini then {fill_fraction := fill_fraction_ini; body[1].target := (1-fill_fraction)*vol_total; convergence_scheme}", gSEProcess)
            ' The old and new fill fractions both start equal to the fraction just set.
            SendCommand("fill_fraction_old := fill_fraction", gSEProcess)
            SendCommand("fill_fraction_new := fill_fraction", gSEProcess)
            SendCommand("bond_initialize", gSEProcess)
            SendCommand("if bond != bond_ini then {bond := bond_ini; convergence_scheme}", gSEProcess)
            If ring_baf_idx = True Then
                ' The adjustment index is set to 1 or 0 by comparing the smallest x of the free
                ' vertices with x_ringbaf_max. If the two are exactly equal, neither command fires
                ' and the index keeps its old value.
                SendCommand("if min(vertex where not fixed, x) < x_ringbaf_max then {cons_adj_ringbaf_idx := 1}", gSEProcess)
                SendCommand("if min(vertex where not fixed, x) > x_ringbaf_max then {cons_adj_ringbaf_idx := 0}", gSEProcess)
            End If
            SendCommand("printf " & Chr(34) & "levolverparameterupdate\n" & Chr(34), gSEProcess) 'Sending the current values of levolver paramters to levolver in graphic interface of SE-FIT
            SendCommand("v", gSEProcess)
            SendCommand("A", gSEProcess)
            SendCommand("", gSEProcess)

            ' The bubble and hybrid path runs at resolution 1 with vertex_number 128 and no
            ' refinement before ConvergenceRun.
            SendCommand("resolution_idx := 1", gSEProcess)
            SendCommand("vertex_number := 128", gSEProcess)
            SendCommand("error_exp := -2", gSEProcess)
            SendCommand("set_error", gSEProcess)
            Call ConvergenceRun()
        ElseIf gFreeSrfCfg = 2 Then
            SendCommand("bond_initialize", gSEProcess)
            SendCommand("if bond != bond_ini then {bond := bond_ini; convergence_scheme}", gSEProcess)
            If ring_baf_idx = True Then
                SendCommand("if min(vertex where not fixed, x) < x_ringbaf_max then {cons_adj_ringbaf_idx := 1}", gSEProcess)
                SendCommand("if min(vertex where not fixed, x) > x_ringbaf_max then {cons_adj_ringbaf_idx := 0}", gSEProcess)
            End If
            SendCommand("printf " & Chr(34) & "levolverparameterupdate\n" & Chr(34), gSEProcess) 'Sending the current values of levolver paramters to levolver in graphic interface of SE-FIT
            SendCommand("v", gSEProcess)
            SendCommand("A", gSEProcess)
            SendCommand("", gSEProcess)
            ' gRefineWithR is set to True only by the tube preview. After refining,
            ' length_threshold_max becomes the longest free edge; otherwise it becomes the
            ' midpoint of the longest and shortest free edges.
            If gRefineWithR = True Then
                SendCommand("error_exp := -2", gSEProcess)
                SendCommand("set_error", gSEProcess)
                SendCommand("resolution_idx := 2", gSEProcess)
                SendCommand("r", gSEProcess)
                SendCommand("length_threshold := max(edge where not fixed, length)", gSEProcess)
                SendCommand("length_threshold_max := max(edge where not fixed, length)", gSEProcess)
                Call ConvergenceRun()
            Else
                SendCommand("error_exp := -2", gSEProcess)
                SendCommand("set_error", gSEProcess)
                SendCommand("resolution_idx := 2", gSEProcess)
                SendCommand("r", gSEProcess)
                SendCommand("length_threshold := max(edge where not fixed, length)", gSEProcess)
                ' For example, a longest free edge of 0.4 and a shortest of 0.1 give
                ' length_threshold_max = (0.4+0.1)/2 = 0.25.
                SendCommand("length_threshold_max := (max(edge where not fixed, length)+min(edge where not fixed, length))/2", gSEProcess)
                Call ConvergenceRun()
            End If
        End If
        ' The constraint command runs once more after convergence, but only when the checkbox
        ' index is 1.
        SendCommand("if cons_adj_ringbaf_cl_idx == 1 then {cons_adj_ringbaf_cl}", gSEProcess)
        ' gDMPFileName1 is sent without quotes, unlike the paths built from fwdpath.
        SendCommand("dump " & gDMPFileName1, gSEProcess)
        gParNameValAcq = False
        ' gOriginalFilename is derived from gSessionID with the suffix _inputFile.dmp.
        gOriginalFilename = gSessionID & "_inputFile.dmp"
    End Sub

    ''' <summary>
    ''' Keeps the process variable cons_adj_ringbaf_cl_idx in step with the checkbox each time the
    ''' box is toggled.
    ''' </summary>
    Private Sub chbConAdjRingBaf_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chbConAdjRingBaf.CheckedChanged
        If chbConAdjRingBaf.Checked Then
            SendCommand("cons_adj_ringbaf_cl_idx := 1", gSEProcess)
        End If
        If chbConAdjRingBaf.Checked = False Then
            SendCommand("cons_adj_ringbaf_cl_idx := 0", gSEProcess)
        End If

    End Sub

    ''' <summary>
    ''' Opens the body energy dialog as a modal window with its Add button disabled, so this handler
    ''' does not return until that dialog is closed.
    ''' </summary>
    Private Sub btnGetProperty_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnGetProperty.Click
        gfrmBodyEnergySetup1.IgnoreEvents = False
        gfrmBodyEnergySetup1.btnAdd.Enabled = False
        gfrmBodyEnergySetup1.ShowDialog()
    End Sub

    Private Sub btnShowPic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnShowPic.Click
        ' The show or hide state is kept only in the button caption, so changing the caption text
        ' would break the toggle.
        If btnShowPic.Text = "Show Picture" Then
            btnShowPic.Text = "Hide Picture"
            gfrmGDirection.Show()
        Else
            btnShowPic.Text = "Show Picture"
            gfrmGDirection.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Writes the form's values as "Key = value" lines grouped under "//" section headers. The text
    ''' of each box is written unchanged, so an empty box gives a line such as "Radius = ".
    ''' </summary>
    Public Sub Save_Prebuilt_Closed_Tank()
        ' This StreamWriter overwrites any earlier file. The Using block closes the file even if a
        ' write throws. bwdpath is joined without a separator, so it must end with a backslash.
        Using swCurSetup As New System.IO.StreamWriter(bwdpath & "communication\history\Prebuilt_Closed_Tank.txt")
            swCurSetup.WriteLine("//Main")
            If rbCentrCyl.Checked Then
                swCurSetup.WriteLine("cylinder = 1")
            Else
                swCurSetup.WriteLine("cylinder = 0")
            End If
            swCurSetup.WriteLine("Radius = " & tbRadius.Text)
            swCurSetup.WriteLine("Length = " & tbLength.Text)
            ' The shape flag is 0 when the ellipse option is checked and 1 otherwise; the lower
            ' end is written the same way.
            If rbUpperEllipse.Checked Then
                swCurSetup.WriteLine("UpShape = 0")
            Else
                swCurSetup.WriteLine("UpShape = 1")
            End If
            swCurSetup.WriteLine("Semi-M-Axis-Upper = " & tbSemiMajorUp.Text)
            If rbLowerEllipse.Checked Then
                swCurSetup.WriteLine("LowShape = 0")
            Else
                swCurSetup.WriteLine("LowShape = 1")
            End If
            swCurSetup.WriteLine("Semi-M-Axis-Lower = " & tbSemiMajorLow.Text)
            swCurSetup.WriteLine("//Ring Baffle")
            ' All twelve ring rows are written whatever Number says, so rings beyond that count
            ' still get lines, with their current or empty text.
            swCurSetup.WriteLine("Number = " & tbNumberRingBaf.Text)
            If rbInnerRad.Checked Then
                swCurSetup.WriteLine("Size = 0")
            Else
                swCurSetup.WriteLine("Size = 1")
            End If

            If rbZLoc.Checked Then
                swCurSetup.WriteLine("Location = 0")
            Else
                swCurSetup.WriteLine("Location = 1")
            End If
            swCurSetup.WriteLine("Ring-01-r = " & tbInnerRad_1.Text)
            swCurSetup.WriteLine("Ring-01-z = " & tbMultipZLoc_1.Text)
            swCurSetup.WriteLine("Ring-02-r = " & tbInnerRad_2.Text)
            swCurSetup.WriteLine("Ring-02-z = " & tbMultipZLoc_2.Text)
            swCurSetup.WriteLine("Ring-03-r = " & tbInnerRad_3.Text)
            swCurSetup.WriteLine("Ring-03-z = " & tbMultipZLoc_3.Text)
            swCurSetup.WriteLine("Ring-04-r = " & tbInnerRad_4.Text)
            swCurSetup.WriteLine("Ring-04-z = " & tbMultipZLoc_4.Text)
            swCurSetup.WriteLine("Ring-05-r = " & tbInnerRad_5.Text)
            swCurSetup.WriteLine("Ring-05-z = " & tbMultipZLoc_5.Text)
            swCurSetup.WriteLine("Ring-06-r = " & tbInnerRad_6.Text)
            swCurSetup.WriteLine("Ring-06-z = " & tbMultipZLoc_6.Text)
            swCurSetup.WriteLine("Ring-07-r = " & tbInnerRad_7.Text)
            swCurSetup.WriteLine("Ring-07-z = " & tbMultipZLoc_7.Text)
            swCurSetup.WriteLine("Ring-08-r = " & tbInnerRad_8.Text)
            swCurSetup.WriteLine("Ring-08-z = " & tbMultipZLoc_8.Text)
            swCurSetup.WriteLine("Ring-09-r = " & tbInnerRad_9.Text)
            swCurSetup.WriteLine("Ring-09-z = " & tbMultipZLoc_9.Text)
            swCurSetup.WriteLine("Ring-10-r = " & tbInnerRad_10.Text)
            swCurSetup.WriteLine("Ring-10-z = " & tbMultipZLoc_10.Text)
            swCurSetup.WriteLine("Ring-11-r = " & tbInnerRad_11.Text)
            swCurSetup.WriteLine("Ring-11-z = " & tbMultipZLoc_11.Text)
            swCurSetup.WriteLine("Ring-12-r = " & tbInnerRad_12.Text)
            swCurSetup.WriteLine("Ring-12-z = " & tbMultipZLoc_12.Text)
            swCurSetup.WriteLine("//Cylindrical tube")
            swCurSetup.WriteLine("CT_radius = " & tbCTRad.Text)
            swCurSetup.WriteLine("CT_z_loc = " & tbCTZLoc.Text)
            swCurSetup.WriteLine("CT_length = " & tbCTLen.Text)
            swCurSetup.WriteLine("//Free Surface")
            swCurSetup.WriteLine("Fill-Ratio = " & tbFillRatio.Text)
            swCurSetup.WriteLine("Center-of-Closed-Interface = " & tbFSCent.Text)
            swCurSetup.WriteLine("//Parameters")
            swCurSetup.WriteLine("Bond = " & tbBond.Text)
            swCurSetup.WriteLine("G-direction = " & tbGphi.Text)
            swCurSetup.WriteLine("Weber_x = " & tbWeberX.Text)
            swCurSetup.WriteLine("Weber_yz = " & tbWeberYZ.Text)
            swCurSetup.WriteLine("Weber_y = " & tbWeberY.Text)
            swCurSetup.WriteLine("Weber_zx = " & tbWeberZX.Text)
            swCurSetup.WriteLine("Weber_z = " & tbWeberZ.Text)
            swCurSetup.WriteLine("Weber_xy = " & tbWeberXY.Text)
            swCurSetup.WriteLine("CRXy = " & tbCRXy.Text)
            swCurSetup.WriteLine("CRXz = " & tbCRXz.Text)
            swCurSetup.WriteLine("CRYx = " & tbCRYx.Text)
            swCurSetup.WriteLine("CRYz = " & tbCRYz.Text)
            swCurSetup.WriteLine("CRZx = " & tbCRZx.Text)
            swCurSetup.WriteLine("CRZy = " & tbCRZy.Text)
            ' The checkbox is stored as 1 or 0, the same values that btnOK sends as
            ' cons_adj_ringbaf_cl_idx.
            If chbConAdjRingBaf.Checked Then
                swCurSetup.WriteLine("Constraint-Adjustment = 1")
            Else
                swCurSetup.WriteLine("Constraint-Adjustment = 0")
            End If


        End Using
    End Sub
End Class
