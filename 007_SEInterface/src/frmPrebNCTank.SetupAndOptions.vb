' Handles the prebuilt tank setup form: its settings are saved to and restored from a fixed-order
' text file under bwdpath, and OK drives the run that follows. Save_Prebuilt_NCTank writes one
' "name = value" line per control under section headers. Open_Prebuilt_NCTank reads the lines back
' purely by position, so any line added, removed or moved in one method must be matched in the
' other. btnOK_Click saves first, swaps the visible forms and then sends a scripted command
' sequence to gSEProcess that depends on gFreeSrfCfg, ending with a dump. The preset combo
' handlers only fill text boxes; nothing reaches the process until OK.
Imports System.IO

Partial Public Class frmPrebNCTank
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Order matters here: the settings file is written before anything else, the forms are
    ''' switched, and only then are commands queued. Every SendCommand and ProcessCommand call runs
    ''' in sequence, so later commands can rely on variables set by earlier ones.
    ''' </summary>
    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) _
        Handles btnOK.Click

        ' Saving before any command is sent keeps the history file matching what is about to be
        ' run, even if a later step throws.
        Save_Prebuilt_NCTank()

        ' The visible and opened flags are only cleared when the loaded flag says the global
        ' instance exists; otherwise they are left untouched.
        If gfrmPrebNCTankLoaded = True Then
            gfrmPrebNCTank.Visible = False
            gfrmPrebNCTankOpened = False
        End If

        ' The graph and parameters forms are shown, and their opened flags set, whichever
        ' free-surface configuration follows.
        gfrmtegraph.Visible = True
        gfrmtegraphOpened = True
        gfrmParameters.Visible = True
        gfrmParametersOpened = True

        SendCommand("get_dimension_limit", gSEProcess)
        ' Both thresholds take the longest non-fixed edge as measured now, before any convergence
        ' run. The contact-angle path later reads length_threshold back from this value.
        SendCommand("length_threshold := max(edge where not fixed, length)", gSEProcess)
        SendCommand("initial_max_edge_length := max(edge where not fixed, length)", gSEProcess)
        SendCommand("error_exp := -3", gSEProcess)
        SendCommand("set_error", gSEProcess)

        ' Only gFreeSrfCfg values 1 and 2 have a command sequence. Any other value skips straight
        ' to the dump at the end.
        If gFreeSrfCfg = 1 Then
            ' The printf marker followed by v, A and an empty command is sent as one fixed group
            ' of four. The same group is sent again after the initialisations below, so keep the
            ' four together and in this order.
            SendCommand("printf ""levolverparameterupdate\n""", gSEProcess)
            SendCommand("v", gSEProcess)
            SendCommand("A", gSEProcess)
            SendCommand("", gSEProcess)

            SendCommand("hessian_seek_idx := 0", gSEProcess)

            ProcessCommand("fill_fraction_initialize")
            ' The fill fraction is reset only when it has drifted from its initial value, and the
            ' body's target then becomes the empty share of the total volume. For example,
            ' fill_fraction_ini 0.3 with vol_total 10 gives body[1].target = 0.7*10 = 7.
            ProcessCommand("if fill_fraction != fill_fraction_ini then {fill_fraction := fill_fraction_ini; body[1].target := (1-fill_fraction)*vol_total; convergence_scheme}")
            ' Old and new fill fractions both start equal to the current one, so the first
            ' comparison between them sees no change.
            ProcessCommand("fill_fraction_old := fill_fraction")
            ProcessCommand("fill_fraction_new := fill_fraction")

            ProcessCommand("bond_initialize")

            ProcessCommand("weber_initialize")
            ' ring_baf_idx is tested as a Boolean, so any nonzero value enables the ring-baffle
            ' check.
            If ring_baf_idx Then
                ' The two tests are strict, so when the minimum x equals x_ringbaf_max neither
                ' command fires and cons_adj_ringbaf_idx keeps its earlier value.
                SendCommand("if min(vertex where not fixed, x) < x_ringbaf_max then {cons_adj_ringbaf_idx := 1}", gSEProcess)
                SendCommand("if min(vertex where not fixed, x) > x_ringbaf_max then {cons_adj_ringbaf_idx := 0}", gSEProcess)
            End If

            SendCommand("printf ""levolverparameterupdate\n""", gSEProcess)
            SendCommand("v", gSEProcess)
            SendCommand("A", gSEProcess)
            SendCommand("", gSEProcess)

            ' The contact-angle stage is skipped only for an empty box or the exact text "0". Text
            ' such as "0.0" still enters it. VB's And evaluates both comparisons.
            If tbCATankWall.Text <> "" And tbCATankWall.Text <> "0" Then
                SendCommand("resolution_idx := 2", gSEProcess)
                ' length_threshold_max is first set to the full threshold so that _old keeps it,
                ' and only then cut to a quarter. For example, a threshold of 0.2 leaves _old at
                ' 0.2 and the max at 0.05.
                SendCommand("length_threshold_max := length_threshold", gSEProcess)
                SendCommand("length_threshold_max_old := length_threshold_max", gSEProcess)
                SendCommand("length_threshold_max := 0.25*length_threshold", gSEProcess)
                SendCommand("error_exp := -3", gSEProcess)
                SendCommand("set_error", gSEProcess)

                ' A convergence run at the finer setting happens before any contact-angle command
                ' is sent.
                ConvergenceRun()
                If (Convert.ToDouble(tbCATankWall.Text) > 30) Then
                    SendCommand("contact_angle_tank_wall := 30 ", gSEProcess)
                End If
                ' The three contact-angle commands go in setup, cleanup, initialize order, after
                ' the cap has been applied.
                SendCommand("contact_angle_setup", gSEProcess)
                SendCommand("contact_line_cleanup", gSEProcess)
                SendCommand("contact_angle_initialize", gSEProcess)

            End If

        ElseIf gFreeSrfCfg = 2 Then
            ' Configuration 2 skips the fill-fraction and contact-angle setup. It sets the error
            ' level, zeroes the listed index flags with hessian_M_idx set to 1, and converges
            ' once.
            SendCommand("error_exp := -3", gSEProcess)
            SendCommand("set_error", gSEProcess)

            SendCommand("hessian_M_idx := 1", gSEProcess)

            SendCommand("hessian_seek_idx    := 0 ", gSEProcess)
            SendCommand("hessian_idx    := 0", gSEProcess)
            SendCommand("eigenvalue_study_idx    := 0", gSEProcess)
            SendCommand("vert_fix_idx := 0", gSEProcess)
            SendCommand("bond_eigenvalue_print_idx := 0", gSEProcess)
            SendCommand("saving_png_inx := 0", gSEProcess)
            SendCommand("do_dump_inx := 0", gSEProcess)

            ConvergenceRun()
        End If

        ' After either branch, gParNameValAcq is cleared and the current state is dumped to
        ' gDMPFileName1. gOriginalFilename is then built from the session ID, for example session
        ' "42" gives "42_inputFile.dmp".
        gParNameValAcq = False
        SendCommand("dump " & gDMPFileName1, gSEProcess)
        gOriginalFilename = gSessionID + "_inputFile.dmp"

    End Sub

    ''' <summary>
    ''' Two separate tests cover both checked states, so each change sends exactly one assignment, 1
    ''' or 0, for cons_adj_ringbaf_idx.
    ''' </summary>
    Private Sub chbConAdjRingBaf_CheckedChanged(sender As System.Object, e As System.EventArgs)

        If chbConAdjRingBaf.Checked = True Then
            SendCommand("cons_adj_ringbaf_idx := 1", gSEProcess)
        End If

        If chbConAdjRingBaf.Checked = False Then
            SendCommand("cons_adj_ringbaf_idx := 0", gSEProcess)
        End If

    End Sub

    ''' <summary>
    ''' The body energy form's IgnoreEvents is cleared before it is shown modelessly, so its
    ''' handlers respond while both forms stay usable.
    ''' </summary>
    Private Sub btnGetProperty_Click(sender As System.Object, e As System.EventArgs)

        gfrmBodyEnergySetup.IgnoreEvents = False
        gfrmBodyEnergySetup.Show()

    End Sub

    ''' <summary>
    ''' Same preparation as btnGetProperty_Click, but ShowDialog blocks this form until the energy
    ''' setup form closes.
    ''' </summary>
    Private Sub btnGravEnergy_Click(sender As System.Object, e As System.EventArgs) _
        Handles btnGravEnergy.Click

        gfrmBodyEnergySetup.IgnoreEvents = False
        gfrmBodyEnergySetup.ShowDialog()

    End Sub

    ''' <summary>
    ''' Writes every field as one line in a fixed order, with comment-style section headers between
    ''' groups. Open_Prebuilt_NCTank depends on this exact order and on each line's key length. The
    ''' StreamWriter constructor overwrites an existing file, and bwdpath is concatenated directly,
    ''' so it must end with a path separator. A missing history folder makes the constructor throw.
    ''' </summary>
    Public Sub Save_Prebuilt_NCTank()

        Using instrree As StreamWriter = New StreamWriter(bwdpath + "communication\history\Prebuilt_NCTank.txt")
            instrree.WriteLine("//Main")
            ' Radio and check states are written as fixed "key = 1" or "key = 0" strings. IIf
            ' returns Object, hence the CStr.
            instrree.WriteLine(CStr(IIf(rbCentrCyl.Checked = True, "cylinder = 1", "cylinder = 0")))
            instrree.WriteLine("outer_cyl_half_x = " & tbRad_a.Text)
            instrree.WriteLine("outer_cyl_half_y = " & tbRad_b.Text)
            instrree.WriteLine("len_cyl = " & tbLength.Text)
            instrree.WriteLine(CStr(IIf(rbUpperEllipse.Checked = True, "ell_up_dome = 1", "ell_up_dome = 0")))
            instrree.WriteLine("upper_cap_half_z = " & tbSemiMajorUp.Text)
            instrree.WriteLine(CStr(IIf(rbLowerEllipse.Checked = True, "ell_low_dome = 1", "ell_low_dome = 0")))
            instrree.WriteLine("lower_cap_half_z = " & tbSemiMajorLow.Text)
            instrree.WriteLine("ca_cyl_tank_wall = " & tbCATankWall.Text)
            instrree.WriteLine("//Ring Baffle")
            instrree.WriteLine("Number = " & tbNumberRingBaf.Text)
            ' Inner-radius mode is stored as 0 and width mode as 1, the reverse of the
            ' 1-for-checked pattern used for the domes. Open reads it back by comparing with "Size
            ' = 0".
            instrree.WriteLine(CStr(IIf(rbInnerRad.Checked = True, "Size = 0", "Size = 1")))
            instrree.WriteLine(CStr(IIf(rbZLoc.Checked = True, "Location = 0", "Location = 1")))
            ' All twelve ring slots are written whether or not they are used, so the file length
            ' does not depend on the ring count.
            instrree.WriteLine("Ring-01-r = " & tbInnerRad_1.Text)
            instrree.WriteLine("Ring-01-z = " & tbMultipZLoc_1.Text)
            instrree.WriteLine("Ring-02-r = " & tbInnerRad_2.Text)
            instrree.WriteLine("Ring-02-z = " & tbMultipZLoc_2.Text)
            instrree.WriteLine("Ring-03-r = " & tbInnerRad_3.Text)
            instrree.WriteLine("Ring-03-z = " & tbMultipZLoc_3.Text)
            instrree.WriteLine("Ring-04-r = " & tbInnerRad_4.Text)
            instrree.WriteLine("Ring-04-z = " & tbMultipZLoc_4.Text)
            instrree.WriteLine("Ring-05-r = " & tbInnerRad_5.Text)
            instrree.WriteLine("Ring-05-z = " & tbMultipZLoc_5.Text)
            instrree.WriteLine("Ring-06-r = " & tbInnerRad_6.Text)
            instrree.WriteLine("Ring-06-z = " & tbMultipZLoc_6.Text)
            instrree.WriteLine("Ring-07-r = " & tbInnerRad_7.Text)
            instrree.WriteLine("Ring-07-z = " & tbMultipZLoc_7.Text)
            instrree.WriteLine("Ring-08-r = " & tbInnerRad_8.Text)
            instrree.WriteLine("Ring-08-z = " & tbMultipZLoc_8.Text)
            instrree.WriteLine("Ring-09-r = " & tbInnerRad_9.Text)
            instrree.WriteLine("Ring-09-z = " & tbMultipZLoc_9.Text)
            instrree.WriteLine("Ring-10-r = " & tbInnerRad_10.Text)
            instrree.WriteLine("Ring-10-z = " & tbMultipZLoc_10.Text)
            instrree.WriteLine("Ring-11-r = " & tbInnerRad_11.Text)
            instrree.WriteLine("Ring-11-z = " & tbMultipZLoc_11.Text)
            instrree.WriteLine("Ring-12-r = " & tbInnerRad_12.Text)
            instrree.WriteLine("Ring-12-z = " & tbMultipZLoc_12.Text)
            instrree.WriteLine("//Posts")
            instrree.WriteLine(CStr(IIf(cbRectVane.Checked = True, "create_rect_vane = 1", "create_rect_vane = 0")))
            instrree.WriteLine("x_pv_center = " & tbVaneCenterX.Text)
            instrree.WriteLine("y_pv_center = " & tbVaneCenterY.Text)
            instrree.WriteLine("len_1 = " & tbPivVaneHL1.Text)
            instrree.WriteLine("len_2 = " & tbPivVaneHL2.Text)
            instrree.WriteLine("epsilon_1 = " & tbPivVaneHT1.Text)
            instrree.WriteLine("epsilon_2 = " & tbPivVaneHT2.Text)
            instrree.WriteLine("piv_vane_alpha = " & tbPivVaneAngle.Text)
            instrree.WriteLine("ca_piv_vane = " & tbCAVane.Text)
            instrree.WriteLine(CStr(IIf(cbCylinder.Checked = True, "create_cylinder = 1", "create_cylinder = 0")))
            instrree.WriteLine("x_inner_cyl_center = " & tbCircleCenterX.Text)
            instrree.WriteLine("y_inner_cyl_center = " & tbCircleCenterY.Text)
            instrree.WriteLine("z_inner_cyl_center = " & tbCircleCenterZ.Text)
            instrree.WriteLine("half_x_axis = " & tbHalfLongAxis.Text)
            instrree.WriteLine("half_y_axis = " & tbHalfShortAxis.Text)
            instrree.WriteLine("cyl_length = " & tbCylLength.Text)
            instrree.WriteLine("ca_inner_cylinder = " & tbCAInnerCylinder.Text)
            instrree.WriteLine("//Vanes")
            instrree.WriteLine("x_1 = " & tbX1.Text)
            instrree.WriteLine("x_2 = " & tbX2.Text)
            instrree.WriteLine("x_3 = " & tbX3.Text)
            instrree.WriteLine("x_4 = " & tbX4.Text)
            instrree.WriteLine("z_1 = " & tbZ1.Text)
            instrree.WriteLine("z_2 = " & tbZ2.Text)
            instrree.WriteLine("z_3 = " & tbZ3.Text)
            instrree.WriteLine("z_4 = " & tbZ4.Text)
            ' The vane count is taken from the control's Text, in the same way as the text boxes.
            instrree.WriteLine("vane_count = " & nudVaneNumber.Text)
            instrree.WriteLine("vane_angle_01 = " & tbVaneAng_01.Text)
            instrree.WriteLine("vane_angle_02 = " & tbVaneAng_02.Text)
            instrree.WriteLine("vane_angle_03 = " & tbVaneAng_03.Text)
            instrree.WriteLine("vane_angle_04 = " & tbVaneAng_04.Text)
            instrree.WriteLine("vane_angle_05 = " & tbVaneAng_05.Text)
            instrree.WriteLine("vane_angle_06 = " & tbVaneAng_06.Text)
            instrree.WriteLine("vane_angle_07 = " & tbVaneAng_07.Text)
            instrree.WriteLine("vane_angle_08 = " & tbVaneAng_08.Text)
            instrree.WriteLine("vane_angle_09 = " & tbVaneAng_09.Text)
            instrree.WriteLine("vane_angle_10 = " & tbVaneAng_10.Text)
            instrree.WriteLine("vane_angle_11 = " & tbVaneAng_11.Text)
            instrree.WriteLine("vane_angle_12 = " & tbVaneAng_12.Text)
            instrree.WriteLine("vane_angle_13 = " & tbVaneAng_13.Text)
            instrree.WriteLine("vane_angle_14 = " & tbVaneAng_14.Text)
            instrree.WriteLine("vane_angle_15 = " & tbVaneAng_15.Text)
            instrree.WriteLine("vane_angle_16 = " & tbVaneAng_16.Text)
            instrree.WriteLine("//Free Surface")
            ' Bubble mode is written as 1. Anything else is read back as the contact-line
            ' interface.
            instrree.WriteLine(CStr(IIf(rbBubbleInterface.Checked = True, "bubble_interface = 1", "bubble_interface = 0")))
            instrree.WriteLine("interface_center_x = " & tbFSCentX.Text)
            instrree.WriteLine("interface_center_y = " & tbFSCentY.Text)
            instrree.WriteLine("interface_center_z = " & tbFSCentZ.Text)
            instrree.WriteLine("fill_fraction = " & tbFillRatio.Text)
        End Using

    End Sub

    ''' <summary>
    ''' Reads the settings file line by line in the order Save_Prebuilt_NCTank wrote it, ignoring
    ''' the keys themselves. Each value is taken as the text after the first N characters, where N
    ''' is the length of the expected key. sender and e are accepted only to be passed on to the
    ''' ring-count handler at the end.
    ''' </summary>
    Public Sub Open_Prebuilt_NCTank(sender As System.Object, e As System.EventArgs)
        Dim BegString As String

        ' When no settings file exists the form keeps its current values.
        If File.Exists(bwdpath + "communication\history\Prebuilt_NCTank.txt") Then

            Using instrree As StreamReader = New StreamReader(bwdpath + "communication\history\Prebuilt_NCTank.txt")

                ' The first read skips the "//Main" header line.
                BegString = instrree.ReadLine

                ' State lines are compared whole, so any other text, including Nothing from a file
                ' that is too short, counts as unchecked. A value line past the end of the file
                ' makes ReadLine return Nothing, and Substring then throws.
                rbCentrCyl.Checked = instrree.ReadLine = "cylinder = 1"
                ' Setting a radio button's Checked to False does not check its partner, so the
                ' partner is checked explicitly. For rbCentrSph this also runs
                ' rbCentrSph_CheckedChanged and updates the axis labels.
                If rbCentrCyl.Checked = False Then rbCentrSph.Checked = True

                BegString = "outer_cyl_half_x = "
                tbRad_a.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "outer_cyl_half_y = "
                tbRad_b.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "len_cyl = "
                tbLength.Text = instrree.ReadLine.Substring(BegString.Length)
                rbUpperEllipse.Checked = instrree.ReadLine = "ell_up_dome = 1"
                If rbUpperEllipse.Checked = False Then rbUpperCone.Checked = True
                BegString = "upper_cap_half_z = "
                tbSemiMajorUp.Text = instrree.ReadLine.Substring(BegString.Length)

                rbLowerEllipse.Checked = instrree.ReadLine = "ell_low_dome = 1"
                If rbLowerEllipse.Checked = False Then rbLowerCone.Checked = True
                BegString = "lower_cap_half_z = "
                tbSemiMajorLow.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "ca_cyl_tank_wall = "
                tbCATankWall.Text = instrree.ReadLine.Substring(BegString.Length)
                ' Skips the "//Ring Baffle" header.
                BegString = instrree.ReadLine

                BegString = "Number = "
                tbNumberRingBaf.Text = instrree.ReadLine.Substring(BegString.Length)

                ' "Size = 0" means inner-radius mode, matching how Save_Prebuilt_NCTank encodes
                ' it.
                rbInnerRad.Checked = instrree.ReadLine = "Size = 0"
                If rbInnerRad.Checked = False Then rbWidth.Checked = True

                rbZLoc.Checked = instrree.ReadLine = "Location = 0"
                If rbZLoc.Checked = False Then rbFillLevel.Checked = True

                ' One key length serves all 24 ring lines because "Ring-NN-r = " and "Ring-NN-z =
                ' " are both 12 characters. For example, "Ring-07-z = 0.4" yields "0.4". A key of
                ' a different length would shift every value.
                BegString = "Ring-01-r = "

                tbInnerRad_1.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_1.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_2.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_2.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_3.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_3.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_4.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_4.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_5.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_5.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_6.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_6.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_7.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_7.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_8.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_8.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_9.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_9.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_10.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_10.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_11.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_11.Text = instrree.ReadLine.Substring(BegString.Length)
                tbInnerRad_12.Text = instrree.ReadLine.Substring(BegString.Length)
                tbMultipZLoc_12.Text = instrree.ReadLine.Substring(BegString.Length)
                ' Skips the "//Posts" header.
                BegString = instrree.ReadLine

                ' Plain checkboxes have no partner, so only the state itself is restored.
                cbRectVane.Checked = instrree.ReadLine = "create_rect_vane = 1"
                BegString = "x_pv_center = "
                tbVaneCenterX.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "y_pv_center = "
                tbVaneCenterY.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "len_1 = "
                tbPivVaneHL1.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "len_2 = "
                tbPivVaneHL2.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "epsilon_1 = "
                tbPivVaneHT1.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "epsilon_2 = "
                tbPivVaneHT2.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "piv_vane_alpha = "
                tbPivVaneAngle.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "ca_piv_vane = "
                tbCAVane.Text = instrree.ReadLine.Substring(BegString.Length)

                cbCylinder.Checked = instrree.ReadLine = "create_cylinder = 1"
                BegString = "x_inner_cyl_center = "
                tbCircleCenterX.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "y_inner_cyl_center = "
                tbCircleCenterY.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "z_inner_cyl_center = "
                tbCircleCenterZ.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "half_x_axis = "
                tbHalfLongAxis.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "half_y_axis = "
                tbHalfShortAxis.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "cyl_length = "
                tbCylLength.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "ca_inner_cylinder = "
                tbCAInnerCylinder.Text = instrree.ReadLine.Substring(BegString.Length)
                ' Skips the "//Vanes" header.
                BegString = instrree.ReadLine

                ' "x_1 = " is 6 characters, the same as every x_n and z_n key, so one length
                ' covers all eight coordinate lines.
                BegString = "x_1 = "
                tbX1.Text = instrree.ReadLine.Substring(BegString.Length)
                tbX2.Text = instrree.ReadLine.Substring(BegString.Length)
                tbX3.Text = instrree.ReadLine.Substring(BegString.Length)
                tbX4.Text = instrree.ReadLine.Substring(BegString.Length)
                tbZ1.Text = instrree.ReadLine.Substring(BegString.Length)
                tbZ2.Text = instrree.ReadLine.Substring(BegString.Length)
                tbZ3.Text = instrree.ReadLine.Substring(BegString.Length)
                tbZ4.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "vane_count = "
                nudVaneNumber.Text = instrree.ReadLine.Substring(BegString.Length)
                ' Every "vane_angle_NN = " key is 16 characters, so one length covers all sixteen
                ' angle lines.
                BegString = "vane_angle_01 = "
                tbVaneAng_01.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_02.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_03.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_04.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_05.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_06.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_07.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_08.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_09.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_10.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_11.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_12.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_13.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_14.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_15.Text = instrree.ReadLine.Substring(BegString.Length)
                tbVaneAng_16.Text = instrree.ReadLine.Substring(BegString.Length)
                ' Skips the "//Free Surface" header.
                BegString = instrree.ReadLine

                rbBubbleInterface.Checked = instrree.ReadLine = "bubble_interface = 1"
                If rbBubbleInterface.Checked = False Then rbCLInterface.Checked = True
                BegString = "interface_center_x = "
                tbFSCentX.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "interface_center_y = "
                tbFSCentY.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "interface_center_z = "
                tbFSCentZ.Text = instrree.ReadLine.Substring(BegString.Length)
                BegString = "fill_fraction = "
                tbFillRatio.Text = instrree.ReadLine.Substring(BegString.Length)

                ' The explicit Close happens before the handler call; the Using block still
                ' disposes the reader afterwards.
                instrree.Close()

                ' The ring-count handler runs once, after every field has been loaded, so it sees
                ' the restored ring values rather than a half-filled form.
                tbNumberRingBaf_TextChanged(sender, e)

            End Using
        End If

    End Sub

    ''' <summary>
    ''' Rewrites the whole settings file whenever focus leaves any of the listed controls, so the
    ''' history file follows edits without pressing OK. Each exit rewrites all lines, not just the
    ''' changed value.
    ''' </summary>
    Private Sub tbBond_Leave(sender As System.Object, e As System.EventArgs) _
            Handles tbRad_a.Leave, tbLength.Leave, tbSemiMajorUp.Leave, tbSemiMajorLow.Leave, _
                tbInnerRad_1.Leave, tbMultipZLoc_1.Leave, tbZLocation.Leave, tbRBSpacing.Leave, tbNumberRingBaf.Leave, _
                tbInnerRad_5.Leave, tbMultipZLoc_5.Leave, tbInnerRad_4.Leave, tbMultipZLoc_4.Leave, _
                tbInnerRad_3.Leave, tbMultipZLoc_3.Leave, tbInnerRad_2.Leave, tbMultipZLoc_2.Leave, _
                tbInnerRad_8.Leave, tbInnerRad_7.Leave, tbMultipZLoc_8.Leave, tbMultipZLoc_7.Leave, _
                tbInnerRad_6.Leave, tbMultipZLoc_6.Leave, tbInnerRad_12.Leave, tbInnerRad_11.Leave, _
                tbMultipZLoc_12.Leave, tbMultipZLoc_11.Leave, tbInnerRad_10.Leave, tbMultipZLoc_9.Leave, _
                tbMultipZLoc_10.Leave, tbInnerRad_9.Leave, tbFSCentX.Leave, _
                rbFillLevel.Leave, rbZLoc.Leave, rbWidth.Leave, rbInnerRad.Leave

        Save_Prebuilt_NCTank()

    End Sub

    ''' <summary>
    ''' The button caption doubles as the state flag. Its text decides whether the picture form is
    ''' shown or hidden, and it is then swapped to the opposite caption.
    ''' </summary>
    Private Sub btnShowPic_Click(sender As System.Object, e As System.EventArgs) _
        Handles btnShowPic.Click

        If btnShowPic.Text = "Show Picture" Then
            btnShowPic.Text = "Hide Picture"
            gfrmGDirection.Show()
        Else
            btnShowPic.Text = "Show Picture"
            gfrmGDirection.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Runs on both checking and unchecking. A sphere needs only one radius, so the semi-minor
    ''' input is hidden and the remaining label is renamed. Unchecking restores the ellipse labels
    ''' and box.
    ''' </summary>
    Private Sub rbCentrSph_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCentrSph.CheckedChanged

        If rbCentrSph.Checked = True Then
            labSemiMinor.Visible = False
            tbRad_b.Visible = False
            labSemiMajor.Text = "Radius"
        Else
            labSemiMinor.Visible = True
            tbRad_b.Visible = True
            labSemiMajor.Text = "Semimajor axis"
        End If

    End Sub

    ''' <summary>
    ''' Fills fixed values for two known configurations. The two presets share geometry and differ
    ''' only in vane thickness (0.0395 against 0.0985) and vane contact angle (0 against 60). Any
    ''' other index leaves the fields unchanged. Unlike the CFEVG handler, cbCylinder is not cleared
    ''' here.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) _
        Handles cbKnownConfig.SelectedIndexChanged

        Select Case cbKnownConfig.SelectedIndex
            Case 0
                tbRad_a.Text = "1"
                tbRad_b.Text = "0.6665"
                tbLength.Text = "5"
                tbSemiMajorUp.Text = "0"
                tbSemiMajorLow.Text = "0"
                cbRectVane.Checked = True
                tbVaneCenterX.Text = "0"
                tbVaneCenterY.Text = "0"
                tbPivVaneHL1.Text = "0.6335"
                tbPivVaneHL2.Text = "0.6005"
                tbPivVaneHT1.Text = "0.0395"
                tbPivVaneHT2.Text = "0.0395"
                tbPivVaneAngle.Text = "55"
                tbCAVane.Text = "0"
            Case 1
                tbRad_a.Text = "1"
                tbRad_b.Text = "0.6665"
                tbLength.Text = "5"
                tbSemiMajorUp.Text = "0"
                tbSemiMajorLow.Text = "0"
                cbRectVane.Checked = True
                tbVaneCenterX.Text = "0"
                tbVaneCenterY.Text = "0"
                tbPivVaneHL1.Text = "0.6335"
                tbPivVaneHL2.Text = "0.6005"
                tbPivVaneHT1.Text = "0.0985"
                tbPivVaneHT2.Text = "0.0985"
                tbPivVaneAngle.Text = "55"
                tbCAVane.Text = "60"
        End Select


    End Sub

    ''' <summary>
    ''' Selecting any entry, including an index outside the two cases, first switches the post type
    ''' to the inner cylinder and turns the rectangular vane off. Only indices 0 and 1 then fill the
    ''' cylinder geometry; the presets differ in centre z, radius and length, with wall contact
    ''' angle 0 in both.
    ''' </summary>
    Private Sub cbStandPipe_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbStandPipe.SelectedIndexChanged

        cbCylinder.Checked = True
        cbRectVane.Checked = False

        Select Case cbStandPipe.SelectedIndex

            Case 0
                tbCircleCenterX.Text = "0"
                tbCircleCenterY.Text = "0"
                tbCircleCenterZ.Text = "-0.9"
                tbHalfLongAxis.Text = "0.333"
                tbHalfShortAxis.Text = "0.333"
                tbCylLength.Text = "1.052"
                tbCAInnerCylinder.Text = "0"

            Case 1
                tbCircleCenterX.Text = "0"
                tbCircleCenterY.Text = "0"
                tbCircleCenterZ.Text = "-0.8"
                tbHalfLongAxis.Text = "0.1"
                tbHalfShortAxis.Text = "0.1"
                tbCylLength.Text = "1.3"
                tbCAInnerCylinder.Text = "0"


        End Select

    End Sub

    ''' <summary>
    ''' The reverse of the stand-pipe handler: the rectangular vane is enabled and the cylinder
    ''' disabled before the preset values are applied. These presets match the known-configuration
    ''' ones, except that the vane angle is 0 instead of 55.
    ''' </summary>
    Private Sub cbCFEVG_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCFEVG.SelectedIndexChanged

        cbCylinder.Checked = False
        cbRectVane.Checked = True

        Select Case cbCFEVG.SelectedIndex

            Case 0
                tbVaneCenterX.Text = "0"
                tbVaneCenterY.Text = "0"
                tbPivVaneHL1.Text = "0.6335"
                tbPivVaneHL2.Text = "0.6005"
                tbPivVaneHT1.Text = "0.0395"
                tbPivVaneHT2.Text = "0.0395"
                tbPivVaneAngle.Text = "0"
                tbCAVane.Text = "0"

            Case 1
                tbVaneCenterX.Text = "0"
                tbVaneCenterY.Text = "0"
                tbPivVaneHL1.Text = "0.6335"
                tbPivVaneHL2.Text = "0.6005"
                tbPivVaneHT1.Text = "0.0985"
                tbPivVaneHT2.Text = "0.0985"
                tbPivVaneAngle.Text = "0"
                tbCAVane.Text = "60"

        End Select

    End Sub

End Class
