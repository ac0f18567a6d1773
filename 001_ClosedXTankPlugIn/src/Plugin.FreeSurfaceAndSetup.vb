' Drives a host modelling program from this form by sending it text commands through objHost: load
' and dump a tank model under fwdPath, set host variables from text boxes, read session scripts,
' then start initialization runs. Form-level flags carry state between the handlers. ring_baf_idx
' picks the baffle or plain snapshot, and cyl_tube_idx is set by the tube preview to pick the tube
' snapshot. gFreeSrfCfg is set by the free-surface preview to pick the initialization path, and
' gIniSurfCL enables the contact-line option. The intended order is tube preview, then
' free-surface preview, then initialize. Save_Prebuilt_Closed_Tank and Open_Prebuilt_Closed_Tank
' write and read one setup file under bwdPath plus gDmpFilePath, matching line by line.
#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

#Region " Imports "

Imports SEFITPlugInAPI
Imports System.Windows.forms
Imports System
Imports System.IO
#End Region

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin


    ''' <summary>
    ''' Reloads the Preb_fueltank_tmp.dmp snapshot, which btnRingBafAdd_Click writes, so the host
    ''' model returns to its last dumped state; quietload is switched on only around the load.
    ''' </summary>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        objHost.PlugInSendCommand("quietload on ")
        objHost.PlugInSendCommand("load " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34))
        objHost.PlugInSendCommand("quietload off ")
    End Sub
    
    ''' <summary>
    ''' Dumps the current host model to the same tmp snapshot that btnRemove_Click and the previews
    ''' load, so whatever is in the host now becomes the base for later previews.
    ''' </summary>
    Private Sub btnRingBafAdd_Click(sender As Object, e As EventArgs) Handles btnRingBafAdd.Click
        objHost.PlugInSendCommand("dump " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34))
    End Sub
    
    ''' <summary>
    ''' Builds the cylindrical-tube preview: loads a base snapshot, sets the four tube variables,
    ''' runs the tube script and dumps the result as Preb_fueltank_w_ct.dmp for the free-surface
    ''' preview to reuse.
    ''' </summary>
    Private Sub btnCylTubePrev_Click(sender As Object, e As EventArgs) Handles btnCylTubePrev.Click
        ' Set before any check, so gIniSurfCL becomes True even if a field is empty and the
        ' handler exits; tabPageFreeSurf_Click reads this flag to enable the contact-line option.
        gIniSurfCL = True
        If tbCTRad.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for the Radius of the cylindrical tube!", "Prebuilt Closed Container")
            Exit Sub
        End If
        If tbCTZLoc.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for the z location of the lower end of the cylindrical tube!", "Prebuilt Closed Container")
            Exit Sub
        End If
        If tbCTLen.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for the length of the cylindrical tube!", "Prebuilt Closed Container")
            Exit Sub
        End If
        If tbCTOffset.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for the offset of the cylindrical tube!", "Prebuilt Closed Container")
            Exit Sub
        End If
        ' The base model depends on the baffle flag: without baffles the plain tmp snapshot is
        ' loaded, with baffles the w_baf snapshot is loaded, so the tube is added on top of the
        ' matching geometry.
        If ring_baf_idx = False Then
            objHost.PlugInSendCommand("quietload on")
            objHost.PlugInSendCommand("load " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34))
            objHost.PlugInSendCommand("quietload off")
        Else
            objHost.PlugInSendCommand("quietload on")
            objHost.PlugInSendCommand("load " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_baf.dmp" & Chr(34))
            objHost.PlugInSendCommand("quietload off")
        End If
        ' The text box contents go into the host assignments unchanged; only emptiness has been
        ' checked, so any text the host cannot read as a number reaches it as is.
        objHost.PlugInSendCommand("ct_rad := " & tbCTRad.Text)
        objHost.PlugInSendCommand("ct_len := " & tbCTLen.Text)
        ' The offset is sent after the same emptiness check as the three fields above.
        objHost.PlugInSendCommand("ct_x_offset := " & tbCTOffset.Text)
        objHost.PlugInSendCommand("ct_z_loc := " & tbCTZLoc.Text)
        ' The tube script is run through PlugInSimpleLoad rather than PlugInSendCommand, after all
        ' four ct_ variables are set, because the script uses them.
        objHost.PlugInSimpleLoad("read " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_cyltube_xyz.ses" + Chr(34))
        ' Marks that the tube snapshot exists; the hybrid and contact-line branches of
        ' btnFreeSurfPrev_Click load Preb_fueltank_w_ct.dmp only when this is True.
        cyl_tube_idx = True
        ' The dump comes last so the snapshot holds the tube built by the script just read.
        objHost.PlugInSendCommand("dump " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_ct.dmp" & Chr(34))
    End Sub
    
    ''' <summary>
    ''' Builds the free-surface preview for the chosen interface type and records that choice in
    ''' gFreeSrfCfg, which is 1 for bubble or hybrid and 2 for contact line, for btnOK_Click to
    ''' branch on. Each radio button is tested in its own If block.
    ''' </summary>
    Private Sub btnFreeSurfPrev_Click(sender As Object, e As EventArgs) Handles btnFreeSurfPrev.Click
        If tbFillRatio.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for Fill Ratio!", "Prebuilt Closed Container")
            Exit Sub
        End If
        If tbFSCent.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for the center of free surface!", "Prebuilt Closed Container")
            Exit Sub
        End If
        ' Bubble interface: the base snapshot follows the baffle flag, not the tube flag, so a
        ' tube built earlier is not part of this model.
        If rbBubbleInterface.Checked = True Then
            gFreeSrfCfg = 1
            objHost.PlugInPassFreeSrfCfg(1)
            objHost.PlugInSendCommand("quietload on")
            If ring_baf_idx = False Then
                objHost.PlugInSendCommand("load " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34))
            Else
                objHost.PlugInSendCommand("load " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_baf.dmp" & Chr(34))
            End If
            objHost.PlugInSendCommand("quietload off")
            ' fill_fraction_ini and fscent are assigned before the free-surface script is read, so
            ' the script sees the user's values.
            objHost.PlugInSendCommand("fill_fraction_ini := " & tbFillRatio.Text)
            objHost.PlugInSendCommand("fscent := " & tbFSCent.Text)
            objHost.PlugInSendCommand("quietload on")
            objHost.PlugInSendCommand("read " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_yzx.ses" & Chr(34))
            ' This command string is run by the host, not by this code, and tests the host's own
            ' ring_baf_idx. When that is 0 it assigns empty bodies to the three ring-baffle names,
            ' so later calls to them, such as the one at the end of btnOK_Click, have nothing to
            ' run.
            objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}")
            objHost.PlugInSendCommand("read " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_fueltank_gcs.ses" + Chr(34))
            objHost.PlugInSendCommand("quietload off")
            objHost.PlugInSendCommand("quiet off")
        End If
        ' Hybrid interface: with a tube the w_ct snapshot is loaded and the fill ratio and contact
        ' angles are sent. Without a tube only the tmp snapshot is loaded, and the hybrid script
        ' runs on the host values already present.
        If rbHybridInterface.Checked = True Then
            gFreeSrfCfg = 1
            objHost.PlugInPassFreeSrfCfg(1)
            ' The same text box value goes to both ca_tank and ca_cyl, so the tank wall and the
            ' tube wall get one contact angle.
            If cyl_tube_idx = True Then
                objHost.PlugInSendCommand("load " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_ct.dmp" & Chr(34))
                objHost.PlugInSendCommand("fill_fraction_ini := " & tbFillRatio.Text)
                objHost.PlugInSendCommand("ca_tank := " & tbFSCent.Text)
                objHost.PlugInSendCommand("ca_cyl := " & tbFSCent.Text)
            Else
                ' In this branch fill_fraction_ini, ca_tank and ca_cyl are not sent, so the host
                ' keeps whatever values the loaded snapshot holds.
                objHost.PlugInSendCommand("load " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34))
            End If
            objHost.PlugInSendCommand("read " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_cl_sph_ct_xyz_hb.ses" & Chr(34))
            objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}")
            objHost.PlugInSendCommand("read " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_fueltank_gcs.ses" & Chr(34))
            objHost.PlugInSendCommand("read " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_cl_sph_ct_xyz_gcs.ses" & Chr(34))
        End If
        ' Contact-line interface: unlike the other two, the cylinder length is parsed first,
        ' because the script choice below depends on whether it is zero or positive.
        If rbCLInterface.Checked = True Then
            Dim dblLength As Double
            ' TryParse uses the current culture; a failed parse stops the handler before
            ' gFreeSrfCfg or any host command changes.
            If Not Double.TryParse(tbLength.Text, dblLength) Then
                objHost.PlugInShowMessage("Please enter a real number for the Length of the cylindrical section!", "Prebuilt Closed Container")
                Exit Sub
            End If
            gFreeSrfCfg = 2
            objHost.PlugInPassFreeSrfCfg(2)
            objHost.PlugInSendCommand("quietload on")
            If cyl_tube_idx = True Then
                objHost.PlugInSendCommand("load " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_ct.dmp" & Chr(34))
            Else
                objHost.PlugInSendCommand("load " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp" & Chr(34))
            End If
            ' These are sent after the snapshot load so the loaded model does not overwrite them.
            objHost.PlugInSendCommand("fill_fraction_ini := " & tbFillRatio.Text)
            objHost.PlugInSendCommand("ca_tank := " & tbFSCent.Text)
            objHost.PlugInSendCommand("ca_cyl := " & tbFSCent.Text)
            ' A script is chosen only for a spherical-looking shape: both semi-axis texts equal
            ' and equal to the radius text. Example: Radius "1", both semi-axes "1", Length "0"
            ' gives the sph_xyz script, or sph_ct_xyz with a tube. The texts are compared as
            ' strings, so "1" and "1.0" do not match, and then no free-surface script is read.
            If dblLength = 0 Then
                If tbSemiMajorUp.Text = tbSemiMajorLow.Text Then
                    If tbRadius.Text = tbSemiMajorUp.Text Then
                        If cyl_tube_idx = True Then
                            objHost.PlugInSendCommand("read " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_cl_sph_ct_xyz.ses" & Chr(34))
                        Else
                            objHost.PlugInSendCommand("read " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_cl_sph_xyz.ses" & Chr(34))
                        End If
                        
                    End If
                End If
            End If
            ' With a positive length and matching shape texts, only the case without a tube reads
            ' a script (sph_yzx). With a tube, or with a negative length, no free-surface script
            ' is read here.
            If dblLength > 0 Then
                If tbSemiMajorUp.Text = tbSemiMajorLow.Text Then
                    If tbRadius.Text = tbSemiMajorUp.Text Then
                        If cyl_tube_idx = True Then
                        Else
                            objHost.PlugInSendCommand("read " & Chr(34) + fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_freesurf_cl_sph_yzx.ses" & Chr(34))
                        End If
                    End If
                End If
            End If
            ' After the free-surface script, the same ring-baffle emptying runs, then the two gcs
            ' scripts, in the same order as the hybrid branch.
            objHost.PlugInSendCommand("if ring_baf_idx == 0 then {cons_adj_ringbaf_overall := {}; ringbaf_post_converg :={}; cons_adj_ringbaf_cl := {}}")
            objHost.PlugInSendCommand("read " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_fueltank_gcs.ses" & Chr(34))
            objHost.PlugInSendCommand("read " & Chr(34) & fwdPath + "prebuilt/cyl_section_ellip_cone_dome/preb_cl_sph_ct_xyz_gcs.ses" & Chr(34))
            ' cons_adj_idx is reset to 0 while quietload is still on, and quietload is switched
            ' off only after every read.
            objHost.PlugInSendCommand("cons_adj_idx := 0")
            objHost.PlugInSendCommand("quietload off")
        End If
    End Sub
    
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

    End Sub
    
    ''' <summary>
    ''' Hide keeps the form instance and all control values, so reopening shows the last entries.
    ''' </summary>
    Private Sub btnCancel_Click_1(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub
    
    ''' <summary>
    ''' Runs the initialization: saves the setup file, sends the physical parameters and rotation
    ''' settings, then follows the gFreeSrfCfg path set by the last free-surface preview. A value
    ''' other than 1 or 2 skips both paths.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnInitialize.Click
        Dim intWeberX As Integer = 0
        Dim intWeberY As Integer = 0
        Dim intWeberZ As Integer = 0
        ' Clearing gIniSurfCL disables the contact-line option on the next tabPageFreeSurf_Click
        ' until another tube preview sets it again.
        gIniSurfCL = False
        'Save Prebuilt_Closed_Tank setup information
        Save_Prebuilt_Closed_Tank()

        ' Bond number and gravity angle are optional: an empty box sends nothing, and the host
        ' keeps its current value.
        If tbBond.TextLength <> 0 Then
            objHost.PlugInSendCommand("bond_ini := " & tbBond.Text)
        End If

        If tbGphi.TextLength <> 0 Then
            objHost.PlugInSendCommand("phi := " & tbGphi.Text)
        End If

        ' For each rotation axis a non-empty Weber box sets its flag to 1 and sends that axis's
        ' two Weber values. Both rotating-centre coordinates are then required. A missing
        ' coordinate exits after the setup file is saved and the earlier commands are sent, so
        ' PlugInRotationEnergy is not called.
        If tbWeberX.TextLength <> 0 Then
            intWeberX = 1
            objHost.PlugInSendCommand("weber_x := " & tbWeberX.Text)
            objHost.PlugInSendCommand("weber_yz := " & tbWeberYZ.Text)
            ' Only the rotating-centre boxes are checked here; an empty companion Weber box such
            ' as tbWeberYZ is still sent as an assignment with no value.
            If tbCRXy.TextLength = 0 Then
                objHost.PlugInShowMessage("Please enter a real number for y coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            If tbCRXz.TextLength = 0 Then
                objHost.PlugInShowMessage("Please enter a real number for z coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            objHost.PlugInSendCommand("CRXy := " & tbCRXy.Text)
            objHost.PlugInSendCommand("CRXz := " & tbCRXz.Text)
        End If

        If tbWeberY.TextLength <> 0 Then
            intWeberY = 1
            objHost.PlugInSendCommand("weber_y := " & tbWeberY.Text)
            objHost.PlugInSendCommand("weber_zx := " & tbWeberZX.Text)
            If tbCRYx.TextLength = 0 Then
                objHost.PlugInShowMessage("Please enter a real number for x coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            If tbCRYz.TextLength = 0 Then
                objHost.PlugInShowMessage("Please enter a real number for z coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            objHost.PlugInSendCommand("CRYx := " & tbCRYx.Text)
            objHost.PlugInSendCommand("CRYz := " & tbCRYz.Text)
        End If

        If tbWeberZ.TextLength <> 0 Then
            intWeberZ = 1
            objHost.PlugInSendCommand("weber_z := " & tbWeberZ.Text)
            objHost.PlugInSendCommand("weber_xy := " & tbWeberXY.Text)
            If tbCRZx.TextLength = 0 Then
                objHost.PlugInShowMessage("Please enter a real number for x coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            If tbCRZy.TextLength = 0 Then
                objHost.PlugInShowMessage("Please enter a real number for y coordinate of the rotating center!", "Prebuilt Closed Container")
                Exit Sub
            End If
            objHost.PlugInSendCommand("CRZx := " & tbCRZx.Text)
            objHost.PlugInSendCommand("CRZy := " & tbCRZy.Text)
        End If
        ' Each argument is 0 or 1 according to which Weber boxes were filled. For example, only
        ' tbWeberY filled gives (0, 1, 0).
        objHost.PlugInRotationEnergy(intWeberX, intWeberY, intWeberZ)

        ' Resends the same value the checkbox handler sends, so the host gets it even when the box
        ' was never toggled and CheckedChanged never fired.
        If chbConAdjRingBaf.Checked = True Then
            objHost.PlugInSendCommand("cons_adj_ringbaf_cl_idx := 1")
        End If
        If chbConAdjRingBaf.Checked = False Then
            objHost.PlugInSendCommand("cons_adj_ringbaf_cl_idx := 0")
        End If
        ' get_dimension_limit runs before length_threshold is set, and the error tolerance is set
        ' to 1e-2; resolution_idx and vertex_number are set only later, on the gFreeSrfCfg = 1
        ' path.
        objHost.PlugInSendCommand("get_dimension_limit")
        objHost.PlugInSendCommand("length_threshold := max(edge where not fixed, length)")
        objHost.PlugInSendCommand("error := 1e-2")

        ' The bond starts at 0.01 when the target is positive and at 0 otherwise. The later test
        ' against bond_ini then moves the host to the target and runs convergence_scheme unless
        ' bond_initialize has already set it there.
        objHost.PlugInSendCommand("if bond_ini > 0 then {bond:=0.01} else {bond:=0.0}")

        ' The printf marker, "v", "A" and an empty command are sent as a fixed group after each
        ' parameter stage; the same group is repeated in both branches below.
        objHost.PlugInSendCommand("printf " & Chr(34) & "levolverparameterupdate\n" & Chr(34))
        objHost.PlugInSendCommand("v")
        objHost.PlugInSendCommand("A")

        objHost.PlugInSendCommand("")
        ' Path 1, used for bubble and hybrid: the fill fraction is brought to its target first,
        ' then the bond number, then the mesh resolution is set and a convergence run starts.
        If gFreeSrfCfg = 1 Then
            objHost.PlugInSendCommand("fill_fraction_initialize")
            ' When the fill fraction differs, body 1 gets the volume share 1 - fill_fraction of
            ' vol_total. For example, fill_fraction_ini 0.3 and vol_total 2 give a target of 1.4.
            ' Then convergence_scheme runs.
            objHost.PlugInSendCommand("if fill_fraction != fill_fraction_ini then {fill_fraction := fill_fraction_ini; body[1].target := (1-fill_fraction)*vol_total; convergence_scheme}")
            ' Old and new fill fraction are both set to the current value, so the host starts with
            ' no pending change between them.
            objHost.PlugInSendCommand("fill_fraction_old := fill_fraction")
            objHost.PlugInSendCommand("fill_fraction_new := fill_fraction")

            objHost.PlugInSendCommand("bond_initialize")
            objHost.PlugInSendCommand("if bond != bond_ini then {bond := bond_ini; convergence_scheme}")
            ' The baffle adjustment flag follows the lowest free vertex x against x_ringbaf_max.
            ' If they are exactly equal, neither test fires and cons_adj_ringbaf_idx keeps its
            ' previous value.
            If ring_baf_idx = True Then
                objHost.PlugInSendCommand("if min(vertex where not fixed, x) < x_ringbaf_max then {cons_adj_ringbaf_idx := 1}")
                objHost.PlugInSendCommand("if min(vertex where not fixed, x) > x_ringbaf_max then {cons_adj_ringbaf_idx := 0}")
            End If

            objHost.PlugInSendCommand("printf " & Chr(34) & "levolverparameterupdate\n" & Chr(34))
            objHost.PlugInSendCommand("v")
            objHost.PlugInSendCommand("A")
            objHost.PlugInSendCommand("")
            ' Resolution index 1, 128 vertices and error 1e-2 are set just before
            ' PlugInConvergenceRun, so the run uses these values.
            objHost.PlugInSendCommand("resolution_idx := 1")
            objHost.PlugInSendCommand("vertex_number := 128")
            objHost.PlugInSendCommand("error := 1e-2")
            objHost.PlugInConvergenceRun() 
        ElseIf gFreeSrfCfg = 2 Then
            objHost.PlugInSendCommand("bond_initialize")
            objHost.PlugInSendCommand("if bond != bond_ini then {bond := bond_ini; convergence_scheme}")
            If ring_baf_idx = True Then
                objHost.PlugInSendCommand("if min(vertex where not fixed, x) < x_ringbaf_max then {cons_adj_ringbaf_idx := 1}")
                objHost.PlugInSendCommand("if min(vertex where not fixed, x) > x_ringbaf_max then {cons_adj_ringbaf_idx := 0}")
            End If
            objHost.PlugInSendCommand("printf " & Chr(34) & "levolverparameterupdate\n" & Chr(34))
            objHost.PlugInSendCommand("v")
            objHost.PlugInSendCommand("A")
            objHost.PlugInSendCommand("")
            objHost.PlugInPrebSurfInitialize()
        End If
        ' Runs on both paths: the host calls cons_adj_ringbaf_cl only when its index is 1, which
        ' is the value last sent from chbConAdjRingBaf.
        objHost.PlugInSendCommand("if cons_adj_ringbaf_cl_idx == 1 then {cons_adj_ringbaf_cl}")
        
        ' The internal dump follows all initialization commands, so it holds the initialized
        ' state.
        objHost.PlugInInternalDump()
        objHost.PlugInSetParNameAcqValue(False)
        
    End Sub
    
    ''' <summary>
    ''' Sends the host index as soon as the box changes, so the host stays in step with the checkbox
    ''' between initializations.
    ''' </summary>
    Private Sub chbConAdjRingBaf_CheckedChanged(sender As Object, e As EventArgs) Handles chbConAdjRingBaf.CheckedChanged
        If chbConAdjRingBaf.Checked = True Then
            objHost.PlugInSendCommand("cons_adj_ringbaf_cl_idx := 1")
        End If
        If chbConAdjRingBaf.Checked = False Then
            objHost.PlugInSendCommand("cons_adj_ringbaf_cl_idx := 0")
        End If
    End Sub
    
    Private Sub btnGetProperty_Click(sender As Object, e As EventArgs) Handles btnGetProperty.Click
        objHost.PlugInShowBodyEnergySetup()
    End Sub
    
    ''' <summary>
    ''' The button caption serves as the toggle state: "Show Picture" means the picture is hidden,
    ''' and each click flips both the caption and the PlugInShowGDirection argument.
    ''' </summary>
    Private Sub btnShowPic_Click(sender As Object, e As EventArgs) Handles btnShowPic.Click
        If btnShowPic.Text = "Show Picture" Then
            btnShowPic.Text = "Hide Picture"
            objHost.PlugInShowGDirection(True)
        Else
            btnShowPic.Text = "Show Picture"
            objHost.PlugInShowGDirection(False)
        End If
    End Sub
    '============================================================================
    '                       Save_Prebuilt_Closed_Tank procedure 
    '============================================================================
    Sub Save_Prebuilt_Closed_Tank()

        ' Writes a fixed sequence of lines, section header comments and "name = value" pairs.
        ' Open_Prebuilt_Closed_Tank reads them back purely by position, so adding, removing or
        ' reordering a line here needs the same change there.
        Using writer As New StreamWriter(bwdPath + gDmpFilePath + "Prebuilt_Closed_Tank.txt")
            writer.WriteLine("//Main")
            ' Radio choices are stored as 0 or 1. Note that cylinder uses 1 for the checked option
            ' while UpShape, LowShape, Size and Location use 0 for theirs.
            If rbCentrCyl.Checked = True Then
                writer.WriteLine("cylinder = 1")
            Else
                writer.WriteLine("cylinder = 0")
            End If
            writer.WriteLine("Radius = " + tbRadius.Text)
            writer.WriteLine("Length = " + tbLength.Text)
            If rbUpperEllipse.Checked = True Then
                writer.WriteLine("UpShape = 0")
            Else
                writer.WriteLine("UpShape = 1")
            End If
            writer.WriteLine("Semi-M-Axis-Upper = " + tbSemiMajorUp.Text)
            If rbLowerEllipse.Checked = True Then
                writer.WriteLine("LowShape = 0")
            Else
                writer.WriteLine("LowShape = 1")
            End If
            writer.WriteLine("Semi-M-Axis-Lower = " + tbSemiMajorLow.Text)
            writer.WriteLine("//Ring Baffle")
            writer.WriteLine("Number = " + tbNumberRingBaf.Text)
            If rbInnerRad.Checked = True Then
                writer.WriteLine("Size = 0")
            Else
                writer.WriteLine("Size = 1")
            End If
            If rbZLoc.Checked = True Then
                writer.WriteLine("Location = 0")
            Else
                writer.WriteLine("Location = 1")
            End If
            ' Twelve ring slots are always written, filled or not, so the file length does not
            ' depend on the number of baffles.
            writer.WriteLine("Ring-01-r = " + tbInnerRad_1.Text)
            writer.WriteLine("Ring-01-z = " + tbMultipZLoc_1.Text)
            writer.WriteLine("Ring-02-r = " + tbInnerRad_2.Text)
            writer.WriteLine("Ring-02-z = " + tbMultipZLoc_2.Text)
            writer.WriteLine("Ring-03-r = " + tbInnerRad_3.Text)
            writer.WriteLine("Ring-03-z = " + tbMultipZLoc_3.Text)
            writer.WriteLine("Ring-04-r = " + tbInnerRad_4.Text)
            writer.WriteLine("Ring-04-z = " + tbMultipZLoc_4.Text)
            writer.WriteLine("Ring-05-r = " + tbInnerRad_5.Text)
            writer.WriteLine("Ring-05-z = " + tbMultipZLoc_5.Text)
            writer.WriteLine("Ring-06-r = " + tbInnerRad_6.Text)
            writer.WriteLine("Ring-06-z = " + tbMultipZLoc_6.Text)
            writer.WriteLine("Ring-07-r = " + tbInnerRad_7.Text)
            writer.WriteLine("Ring-07-z = " + tbMultipZLoc_7.Text)
            writer.WriteLine("Ring-08-r = " + tbInnerRad_8.Text)
            writer.WriteLine("Ring-08-z = " + tbMultipZLoc_8.Text)
            writer.WriteLine("Ring-09-r = " + tbInnerRad_9.Text)
            writer.WriteLine("Ring-09-z = " + tbMultipZLoc_9.Text)
            writer.WriteLine("Ring-10-r = " + tbInnerRad_10.Text)
            writer.WriteLine("Ring-10-z = " + tbMultipZLoc_10.Text)
            writer.WriteLine("Ring-11-r = " + tbInnerRad_11.Text)
            writer.WriteLine("Ring-11-z = " + tbMultipZLoc_11.Text)
            writer.WriteLine("Ring-12-r = " + tbInnerRad_12.Text)
            writer.WriteLine("Ring-12-z = " + tbMultipZLoc_12.Text)
            writer.WriteLine("//Cylindrical tube")
            writer.WriteLine("CT_radius = " + tbCTRad.Text)
            writer.WriteLine("CT_z_loc = " + tbCTZLoc.Text)
            writer.WriteLine("CT_length = " + tbCTLen.Text)
            writer.WriteLine("//Free Surface")
            writer.WriteLine("Fill-Ratio = " + tbFillRatio.Text)
            writer.WriteLine("Center-of-Closed-Interface = " + tbFSCent.Text)
            writer.WriteLine("//Parameters")
            writer.WriteLine("Bond = " + tbBond.Text)
            writer.WriteLine("G-direction = " + tbGphi.Text)
            writer.WriteLine("Weber_x = " + tbWeberX.Text)
            writer.WriteLine("Weber_yz = " + tbWeberYZ.Text)
            writer.WriteLine("Weber_y = " + tbWeberY.Text)
            writer.WriteLine("Weber_zx = " + tbWeberZX.Text)
            writer.WriteLine("Weber_z = " + tbWeberZ.Text)
            writer.WriteLine("Weber_xy = " + tbWeberXY.Text)
            writer.WriteLine("CRXy = " + tbCRXy.Text)
            writer.WriteLine("CRXz = " + tbCRXz.Text)
            writer.WriteLine("CRYx = " + tbCRYx.Text)
            writer.WriteLine("CRYz = " + tbCRYz.Text)
            writer.WriteLine("CRZx = " + tbCRZx.Text)
            writer.WriteLine("CRZy = " + tbCRZy.Text)
            ' This is the last line of the file; the reader decides the checkbox from the line at
            ' this position.
            If chbConAdjRingBaf.Checked = True Then
                writer.WriteLine("Constraint-Adjustment = 1")
            Else
                writer.WriteLine("Constraint-Adjustment = 0")
            End If
        End Using
    End Sub
    '==========================================================================================================================================================
    '        Open_Prebuilt_Closed_Tank procedure to import values from existing "Prebuilt_Closed_Tank.txt" file
    '==========================================================================================================================================================
    Sub Open_Prebuilt_Closed_Tank(sender As Object, e As EventArgs)
        'Check if the file exists before opening it
        If File.Exists(bwdPath + gDmpFilePath + "Prebuilt_Closed_Tank.txt") Then
            ' Does nothing when the file is absent. A file shorter than expected makes ReadLine
            ' return Nothing, and the following Substring call throws.
            Dim line As String
            Using reader As New StreamReader(bwdPath + gDmpFilePath + "Prebuilt_Closed_Tank.txt")

                'Read  one line in file which is one entry
                line = reader.ReadLine()

                ' The first ReadLine above discards the "//Main" header; this one reads the
                ' cylinder line.
                line = reader.ReadLine()
                ' Not applies to the whole comparison, so cylinder is chosen unless String.Compare
                ' returns -1. "cylinder = 1" compares equal and gives 0, which selects the
                ' cylinder; "cylinder = 0" sorts before it and selects the sphere.
                If Not String.Compare(line, "cylinder = 1") = -1 Then
                    rbCentrCyl.Checked = True
                    rbCentrSph.Checked = False
                Else
                    rbCentrCyl.Checked = False
                    rbCentrSph.Checked = True
                End If

                ' Here line only holds the expected prefix; its length is how many characters are
                ' cut from the next file line, so "Radius = " removes 9 characters and leaves the
                ' value.
                line = "Radius = "
                tbRadius.Text = reader.ReadLine.Substring(line.Length)

                line = "Length = "
                tbLength.Text = reader.ReadLine.Substring(line.Length)

                line = reader.ReadLine
                If String.Compare(line, "UpShape = 0") = 0 Then
                    rbUpperEllipse.Checked = True
                    rbUpperCone.Checked = False
                Else
                    rbUpperEllipse.Checked = False
                    rbUpperCone.Checked = True
                End If

                line = "Semi-M-Axis-Upper = "
                tbSemiMajorUp.Text = reader.ReadLine.Substring(line.Length)

                line = reader.ReadLine
                If String.Compare(line, "LowShape = 0") = 0 Then
                    rbLowerEllipse.Checked = True
                    rbLowerCone.Checked = False
                Else
                    rbLowerEllipse.Checked = False
                    rbLowerCone.Checked = True
                End If

                line = "Semi-M-Axis-Lower = "
                tbSemiMajorLow.Text = reader.ReadLine.Substring(line.Length)

                ' Discards the "//Ring Baffle" header line before the baffle count is read.
                line = reader.ReadLine
                line = "Number = "
                tbNumberRingBaf.Text = reader.ReadLine.Substring(line.Length)

                line = reader.ReadLine
                If String.Compare(line, "Size = 0") = 0 Then
                    rbInnerRad.Checked = True
                Else
                    rbInnerRad.Checked = False
                End If
                line = reader.ReadLine
                If String.Compare(line, "Location = 0") = 0 Then
                    rbZLoc.Checked = True
                Else
                    rbZLoc.Checked = False
                End If
                ' Every ring prefix, r or z, has 12 characters, so this one length strips the
                ' prefixes of all 24 ring lines.
                line = "Ring-01-r = "
                tbInnerRad_1.Text = reader.ReadLine.Substring(line.Length)

                ' The z lines are cut with the length of "Ring-01-r = " as well, which matches
                ' because "Ring-01-z = " has the same 12 characters.
                tbMultipZLoc_1.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_2.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_2.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_3.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_3.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_4.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_4.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_5.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_5.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_6.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_6.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_7.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_7.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_8.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_8.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_9.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_9.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_10.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_10.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_11.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_11.Text = reader.ReadLine.Substring(line.Length)

                tbInnerRad_12.Text = reader.ReadLine.Substring(line.Length)

                tbMultipZLoc_12.Text = reader.ReadLine.Substring(line.Length)

                ' Discards the "//Cylindrical tube" header; likewise the "//Free Surface" and
                ' "//Parameters" headers are skipped further down.
                line = reader.ReadLine
                line = "CT_radius = "
                tbCTRad.Text = reader.ReadLine.Substring(line.Length)

                line = "CT_z_loc = "
                tbCTZLoc.Text = reader.ReadLine.Substring(line.Length)

                line = "CT_length = "
                tbCTLen.Text = reader.ReadLine.Substring(line.Length)

                line = reader.ReadLine
                line = "Fill-Ratio = "
                tbFillRatio.Text = reader.ReadLine.Substring(line.Length)

                line = "Center-of-Closed-Interface = "
                tbFSCent.Text = reader.ReadLine.Substring(line.Length)

                line = reader.ReadLine
                line = "Bond = "
                tbBond.Text = reader.ReadLine.Substring(line.Length)

                line = "G-direction = "
                tbGphi.Text = reader.ReadLine.Substring(line.Length)

                line = "Weber_x = "
                tbWeberX.Text = reader.ReadLine.Substring(line.Length)

                line = "Weber_yz = "
                tbWeberYZ.Text = reader.ReadLine.Substring(line.Length)

                line = "Weber_y = "
                tbWeberY.Text = reader.ReadLine.Substring(line.Length)

                line = "Weber_zx = "
                tbWeberZX.Text = reader.ReadLine.Substring(line.Length)

                line = "Weber_z = "
                tbWeberZ.Text = reader.ReadLine.Substring(line.Length)

                line = "Weber_xy = "
                tbWeberXY.Text = reader.ReadLine.Substring(line.Length)

                line = "CRXy = "
                tbCRXy.Text = reader.ReadLine.Substring(line.Length)

                line = "CRXz = "
                tbCRXz.Text = reader.ReadLine.Substring(line.Length)

                line = "CRYx = "
                tbCRYx.Text = reader.ReadLine.Substring(line.Length)

                line = "CRYz = "
                tbCRYz.Text = reader.ReadLine.Substring(line.Length)

                line = "CRZx = "
                tbCRZx.Text = reader.ReadLine.Substring(line.Length)

                line = "CRZy = "
                tbCRZy.Text = reader.ReadLine.Substring(line.Length)

                ' The checkbox is set only by an exact match with "Constraint-Adjustment = 1"; any
                ' other text, including Nothing at end of file, unchecks it.
                line = reader.ReadLine
                If String.Compare(line, "Constraint-Adjustment = 1") = 0 Then
                    chbConAdjRingBaf.Checked = True
                Else
                    chbConAdjRingBaf.Checked = False
                End If
                reader.Close()
                ' Called once every field is filled, passing on this method's own sender and e.
                tbNumberRingBaf_TextChanged(sender, e)
            End Using
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the label for the shared tbFSCent box: it is read as a wall contact angle for the
    ''' contact-line interface and as the closed-interface centre otherwise, matching how
    ''' btnFreeSurfPrev_Click sends it.
    ''' </summary>
    Private Sub rbCLInterface_CheckedChanged(sender As Object, e As EventArgs) Handles rbCLInterface.CheckedChanged
        If rbCLInterface.Checked Then
            labPosition.Text = "Contact angle on the walls"
        End If
        If Not rbCLInterface.Checked Then
            labPosition.Text = "Center of closed interface"
        End If
    End Sub
    
    Private Sub rbHybridInterface_CheckedChanged(sender As Object, e As EventArgs) Handles rbHybridInterface.CheckedChanged
        If rbHybridInterface.Checked Then
            labPosition.Text = "Contact angle on the walls"
        End If
        If Not rbHybridInterface.Checked Then
            labPosition.Text = "Center of closed interface"
        End If
    End Sub
    
    ''' <summary>
    ''' Fills the three tube boxes with fixed values; the offset and the other boxes are left
    ''' unchanged.
    ''' </summary>
    Private Sub btnMA07_Click(sender As Object, e As EventArgs) Handles btnMA07.Click
        tbCTRad.Text = "0.333"
        tbCTLen.Text = "1.052"
        tbCTZLoc.Text = "-0.9"
    End Sub
    
    ''' <summary>
    ''' Runs on a mouse click in the z-location box and fills it from the tank radius, tube radius
    ''' and offset. CType throws if any of the three texts is not a number in the current culture.
    ''' </summary>
    Private Sub tbCTZLoc_TextChanged(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tbCTZLoc.MouseClick
        Dim val As String
        Dim k As Double
        ' k is the tank radius squared minus the squared sum of tube radius and offset. For
        ' example, radius 1, tube radius 0.333 and offset 0 give k = 1 - 0.110889 = 0.889111.
        k = ((CType(tbRadius.Text, Double)) ^ 2) - ((CType(tbCTRad.Text, Double) + CType(tbCTOffset.Text, Double)) ^ 2)
        ' Only a positive k gives a position. Zero or negative, when tube radius plus offset
        ' reaches the tank radius, shows a message and leaves the box unchanged.
        If k > 0 Then
            val = ((-100 * Math.Sqrt(k))).ToString(Globalization.CultureInfo.InvariantCulture)
            ' The value is -100·√k, always negative here. Cutting at the decimal point truncates
            ' toward zero, the "-" is kept, the digits are padded to three and a point is put
            ' before the last two. Example: √0.889111 ≈ 0.94293 gives "-94.293…", then "-94", then
            ' "-094", then "-0.94". So the result is -√k truncated to two decimals.
            If val.LastIndexOf(".") > 0 Then
                val = val.Substring(0, val.LastIndexOf("."))
                val = "-" & val.Substring(1).PadLeft(3, "0"c)
                tbCTZLoc.Text = val.Insert(val.Length - 2, ".")
            Else
                val = "-" & val.Substring(1).PadLeft(3, "0"c)
                tbCTZLoc.Text = val.Insert(val.Length - 2, ".")
            End If
        Else
            MsgBox("The value of offset is beyond the geometric possibility!")
        End If
    End Sub
    
    ''' <summary>
    ''' Enables the contact-line option only while gIniSurfCL is True, which the tube preview sets
    ''' and initialization clears.
    ''' </summary>
    Private Sub tabPageFreeSurf_Click(sender As Object, e As EventArgs) Handles tabPageFreeSurf.Click
        If gIniSurfCL = True Then
            rbCLInterface.Enabled = True
        Else
            rbCLInterface.Enabled = False
        End If
    End Sub
End Class
