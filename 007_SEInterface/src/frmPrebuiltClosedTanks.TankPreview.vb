' Collects the dimensions of a closed tank, a cylindrical or spherical centre section with an
' elliptic or conical dome at each end, and turns them into commands for the external process held
' in gSEProcess. Load sizes and positions the form beside the main window and calls
' Open_Prebuilt_Closed_Tank. The preview handler checks the four fields, sends the dimensions as
' solver variables, and rebuilds the surface only while load_initial is True. Closing hides the
' form instead of disposing it and sets load_initial back to True. The ring-baffle count box shows
' or hides twelve rows of baffle inputs.
Partial Public Class frmPrebuiltClosedTanks
    Inherits System.Windows.Forms.Form

    Private Sub frmPrebClosedTanks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '---set the initial size---
        SetDesktopLocation(gWin_OGL_width, frmSEInterface.Height - 1)
        ' Width fills what remains of the work area. Height also leaves room for the output pane
        ' (gWin_output_height) at the bottom.
        Me.Width = (gWin_work_area_width - gWin_OGL_width)
        Me.Height = (gWin_work_area_height - frmSEInterface.Height + 1 - gWin_output_height)

        '---enable Tank color button---
        If gfrmSEInterface.tsbTankColor.Enabled = False Then
            gfrmSEInterface.tsbTankColor.Enabled = True
        End If

        '---enable Build Mode---
        If frmSEInterface.tsbBuildMode.Enabled = False Then
            frmSEInterface.tsbBuildMode.Enabled = True
        End If

        '---set initial tank parameters---
        Call Open_Prebuilt_Closed_Tank(sender, e)

        chbConAdjRingBaf.Checked = True

    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding the form keeps its controls and their entered values for the
    ''' next time it is shown. Setting load_initial makes the next preview rebuild the geometry from
    ''' initial.fe.
    ''' </summary>
    Private Sub frmPrebClosedTanks_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gfrmPrebClosedTanksOpened = False 'ie: it is closed now.
        e.Cancel = True
        Me.Hide()
        load_initial = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Me.Close raises the Closing handler above, which cancels the close and only hides the
        ' form, so the lines after it still run.
        Me.Close()
        gfrmPrebClosedTanksOpened = False
        frmSEInterface.tsbTankColor.Enabled = False
        frmSEInterface.tsbTankColor.Visible = False

    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevew.Click

        ' gDMPFileName1 is wrapped in quotes and uses forward slashes so it can be placed inside a
        ' command string. gDMPFileName2 is the same path with native separators and no quotes.
        gDMPFileName1 = """" & bwdpath.Replace("\", "/") & "communication\history\".Replace("\", "/") & gSessionID & "_inputFile.dmp" & """"
        gDMPFileName2 = bwdpath & "communication\history\" & gSessionID & "_inputFile.dmp"

        ring_baf_idx = False
        cyl_tube_idx = False
        gRefineWithR = False

        Dim Operate As String
        Dim message As String
        Dim dimValue As Double

        FILE_NAME = fwdpath & "prebuilt\cyl_section_ellip_cone_dome\preb_ringbaf.ses"

        Operate = "Prebuilt Closed Container"

        ' Empty fields are checked first, then the fields are parsed in the same order, so only
        ' the first failing field is reported. A value of zero passes because only values below
        ' zero are rejected.
        If tbRadius.TextLength = 0 Then
            message = "Please enter a real number for the Radius of the cylindrical section!"
            show_message(message, Operate)
        ElseIf tbLength.TextLength = 0 Then
            message = "Please enter a real number for the Length of the cylindrical section!"
            show_message(message, Operate)
        ElseIf tbSemiMajorUp.TextLength = 0 Then
            message = "Please enter a real number for the Upper Dome Length!"
            show_message(message, Operate)
        ElseIf tbSemiMajorLow.TextLength = 0 Then
            message = "Please enter a real number for the Lower Dome Length!"
            show_message(message, Operate)
        ElseIf Not Double.TryParse(tbRadius.Text, dimValue) OrElse dimValue < 0 Then
            message = "Please enter a positive real number for the Radius of the cylindrical section!"
            show_message(message, Operate)
        ElseIf Not Double.TryParse(tbLength.Text, dimValue) OrElse dimValue < 0 Then
            message = "Please enter a positive real number for the Length of the cylindrical section!"
            show_message(message, Operate)
        ElseIf Not Double.TryParse(tbSemiMajorUp.Text, dimValue) OrElse dimValue < 0 Then
            message = "Please enter a positive real number for the Upper Dome Length!"
            show_message(message, Operate)
        ElseIf Not Double.TryParse(tbSemiMajorLow.Text, dimValue) OrElse dimValue < 0 Then
            message = "Please enter a positive real number for the Lower Dome Length!"
            show_message(message, Operate)
        Else
            If gComEchoed = False Then
                SendCommand("quiet on", gSEProcess)
            End If

            ' These conversions use the same culture as the TryParse checks above, so they cannot
            ' fail here. The entered length is halved because the centre section spans x from
            ' -len_cyl to +len_cyl.
            rad = Convert.ToDouble(tbRadius.Text)
            len_cyl = Convert.ToDouble(tbLength.Text) / 2
            long_a = Convert.ToDouble(tbSemiMajorUp.Text)
            long_b = Convert.ToDouble(tbSemiMajorLow.Text)

            ' A zero-length centre section with equal upper and lower domes sets gIniSurfCL. This
            ' handler never clears it.
            If len_cyl = 0 Then
                If long_a = long_b Then
                    gIniSurfCL = True
                End If
            End If

            ' This local total always treats both ends as half-ellipsoids of radius rad, whichever
            ' radio buttons are checked. For example, rad 1, length 2 (len_cyl 1) and domes of 1
            ' give (2/3)π·2 + 2π ≈ 10.47.
            vol_total = (2 / 3) * Math.PI * (rad ^ 2) * (long_a + long_b) + Math.PI * (rad ^ 2) * 2 * len_cyl

            ' The raw textbox text is sent rather than the parsed number, and the halving is done
            ' inside the solver expression so both sides hold the same len_cyl.
            SendCommand("rad := " & tbRadius.Text, gSEProcess)
            SendCommand("len_cyl := 0.5*" & tbLength.Text, gSEProcess)
            SendCommand("long_a := " & tbSemiMajorUp.Text, gSEProcess)
            SendCommand("long_b := " & tbSemiMajorLow.Text, gSEProcess)

            SendCommand("quietload on", gSEProcess)

            If load_initial Then
                gCurrentPath = fwdpath & "work"
                SendCommand("chdir """ & gCurrentPath & """", gSEProcess)

                ' gUtility_update stays False only while the dump file loads and is restored right
                ' after.
                gUtility_update = False
                '-----read DMP file 
                'load INITIAL.FE which builds the ocf by 4 triangles and 1 point 
                'and one command to refine it in order to built the ocf
                LoadFEDMP((fwdpath & "prebuilt/cyl_section_ellip_cone_dome/initial.fe"), True)

                gUtility_update = True
                Total_Energy_Reset()

                ' These are sent again after LoadFEDMP and before the centre-section constraints
                ' that refer to rad and len_cyl are defined.
                SendCommand("rad := " & tbRadius.Text, gSEProcess)
                SendCommand("len_cyl := 0.5*" & tbLength.Text, gSEProcess)

                ' For a cylinder the constraint is radius rad about the x axis, and the dome
                ' junction radius equals rad.
                If rbCentrCyl.Checked Then
                    SendCommand("vol_total := pi*rad^2*2*len_cyl", gSEProcess)
                    SendCommand("rad_junc := rad", gSEProcess)
                    SendCommand("{define constraint cylinder formula sqrt(y^2 + z^2) = rad;}", gSEProcess)
                    SendCommand("{define constraint cylinder_in nonpositive formula sqrt(y^2 + z^2) = rad;}", gSEProcess)
                Else
                    ' For a spherical section the sphere of radius rad is cut at x = ±len_cyl, so
                    ' rad_junc = sqrt(rad² - len_cyl²) and needs len_cyl ≤ rad. The volume is two
                    ' spherical zones: for rad 5 and len_cyl 3, rad_junc is 4 and vol_total =
                    ' 2·(1/6)·π·3·(75+48+9) = 132π ≈ 414.7.
                    SendCommand("rad_junc := sqrt(rad^2-len_cyl^2)", gSEProcess)
                    SendCommand("vol_total := 2*(1/6)*pi*len_cyl*(3*rad^2 + 3*rad_junc^2 + len_cyl^2)", gSEProcess)
                    SendCommand("{define constraint cylinder formula sqrt(x^2 + y^2 + z^2) = rad;}", gSEProcess)
                    SendCommand("{define constraint cylinder_in nonpositive formula sqrt(x^2 + y^2 + z^2) = rad;}", gSEProcess)
                End If

                ' This file is read only after the centre-section variables and constraints have
                ' been defined.
                ProcessCommand("read """ & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/preb_cyl_yzx.ses""")
                ReadSESOpFiles()

                ProcessCommand("read """ & fwdpath & "lib/fill_fraction_inc_run.ses""")

                SendCommand("long_a := " & tbSemiMajorUp.Text, gSEProcess)
                SendCommand("long_b := " & tbSemiMajorLow.Text, gSEProcess)

                ' In each branch exactly one cap index is 1. An elliptic dome adds a
                ' half-ellipsoid of (2/3)π·rad_junc²·long_a, centred at x = len_cyl with semi-axis
                ' long_a along x. A conical dome adds (1/3)π·rad_junc²·long_a, with its apex at x
                ' = len_cyl + long_a.
                If rbUpperEllipse.Checked Then
                    SendCommand("vol_total := vol_total + 2/3*pi*rad_junc^2*long_a", gSEProcess)
                    SendCommand("ellipse_up_cap_idx := 1", gSEProcess)
                    SendCommand("cone_up_cap_idx := 0", gSEProcess)
                    SendCommand("{define constraint upcap formula y^2/rad_junc^2*long_a^2 + z^2/rad_junc^2*long_a^2 + (x-len_cyl)^2 = long_a^2;}", gSEProcess)
                    SendCommand("{define constraint upcap_in nonpositive formula y^2/rad_junc^2*long_a^2 + z^2/rad_junc^2*long_a^2 + (x-len_cyl)^2 - long_a^2;}", gSEProcess)
                Else
                    SendCommand("vol_total := vol_total + 1/3*pi*rad_junc^2*long_a", gSEProcess)
                    SendCommand("ellipse_up_cap_idx := 0", gSEProcess)
                    SendCommand("cone_up_cap_idx := 1", gSEProcess)
                    SendCommand("{define constraint upcap formula y^2/rad_junc^2*long_a^2 + z^2/rad_junc^2*long_a^2 - (x-len_cyl-long_a)^2 = 0;}", gSEProcess)
                    SendCommand("{define constraint upcap_in nonpositive formula y^2/rad_junc^2*long_a^2 + z^2/rad_junc^2*long_a^2 - (x-len_cyl-long_a)^2 = 0;}", gSEProcess)
                End If
                ' This mirrors the upper cap at x = -len_cyl. A cone's apex lies at x = -len_cyl -
                ' long_b.
                If rbLowerEllipse.Checked Then
                    SendCommand("vol_total := vol_total + 2/3*pi*rad_junc^2*long_b", gSEProcess)
                    SendCommand("ellipse_low_cap_idx := 1", gSEProcess)
                    SendCommand("cone_low_cap_idx := 0", gSEProcess)
                    SendCommand("{define constraint lowcap formula y^2/rad_junc^2*long_b^2 + z^2/rad_junc^2*long_b^2 + (x+len_cyl)^2 = long_b^2;}", gSEProcess)
                    SendCommand("{define constraint lowcap_in nonpositive formula y^2/rad_junc^2*long_b^2 + z^2/rad_junc^2*long_b^2 + (x+len_cyl)^2 - long_b^2;}", gSEProcess)
                Else
                    SendCommand("vol_total := vol_total + 1/3*pi*rad_junc^2*long_b", gSEProcess)
                    SendCommand("ellipse_low_cap_idx := 0", gSEProcess)
                    SendCommand("cone_low_cap_idx := 1", gSEProcess)
                    SendCommand("{define constraint lowcap formula y^2/rad_junc^2*long_b^2 + z^2/rad_junc^2*long_b^2 - (x+len_cyl+long_b)^2 = 0;}", gSEProcess)
                    SendCommand("{define constraint lowcap_in nonpositive formula y^2/rad_junc^2*long_b^2 + z^2/rad_junc^2*long_b^2 - (x+len_cyl+long_b)^2 = 0;}", gSEProcess)
                End If

                ' The cap file is read only after both cap constraints and index flags have been
                ' sent.
                ProcessCommand("read """ & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/upper_lower_cap_yzx.ses""")

                ProcessCommand("ring_baf_idx := 0")

                ' The rebuilt state is dumped to a temporary file under the prebuilt folder.
                SendCommand("dump """ & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp""", gSEProcess)

                load_initial = True
            End If

            ' This turns quietload off again after the quietload on sent earlier. It runs whether
            ' or not the rebuild block executed.
            SendCommand("quietload off", gSEProcess)
        End If
    End Sub

    Private Sub tbNumberRingBaf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNumberRingBaf.TextChanged
        Dim number_ring_baf As Short

        ' If the text does not parse, number_ring_baf stays 0 and all twelve rows are hidden. Any
        ' count of 12 or more shows every row.
        Call Int16.TryParse(tbNumberRingBaf.Text, number_ring_baf)

        Call textbox_stats(labRingBaf_1, tbInnerRad_1, tbMultipZLoc_1, number_ring_baf, 0)

        Call textbox_stats(labRingBaf_2, tbInnerRad_2, tbMultipZLoc_2, number_ring_baf, 1)

        Call textbox_stats(labRingBaf_3, tbInnerRad_3, tbMultipZLoc_3, number_ring_baf, 2)

        Call textbox_stats(labRingBaf_4, tbInnerRad_4, tbMultipZLoc_4, number_ring_baf, 3)

        Call textbox_stats(labRingBaf_5, tbInnerRad_5, tbMultipZLoc_5, number_ring_baf, 4)

        Call textbox_stats(labRingBaf_6, tbInnerRad_6, tbMultipZLoc_6, number_ring_baf, 5)

        Call textbox_stats(labRingBaf_7, tbInnerRad_7, tbMultipZLoc_7, number_ring_baf, 6)

        Call textbox_stats(labRingBaf_8, tbInnerRad_8, tbMultipZLoc_8, number_ring_baf, 7)

        Call textbox_stats(labRingBaf_9, tbInnerRad_9, tbMultipZLoc_9, number_ring_baf, 8)

        Call textbox_stats(labRingBaf_10, tbInnerRad_10, tbMultipZLoc_10, number_ring_baf, 9)

        Call textbox_stats(labRingBaf_11, tbInnerRad_11, tbMultipZLoc_11, number_ring_baf, 10)

        Call textbox_stats(labRingBaf_12, tbInnerRad_12, tbMultipZLoc_12, number_ring_baf, 11)
    End Sub

    ''' <summary>
    ''' tb_ind is zero-based, so a row is visible when its index is below the count. For example, a
    ''' count of 3 shows indices 0–2, which are rows 1–3.
    ''' </summary>
    Private Sub textbox_stats(ByVal txtlab As Label, ByVal txtbox1 As TextBox, ByVal txtbox2 As TextBox, ByVal baf_num As Integer, ByVal tb_ind As Integer)

        If baf_num > tb_ind Then
            txtlab.Visible = True
            txtbox1.Visible = True
            txtbox2.Visible = True
        Else
            txtlab.Visible = False
            txtbox1.Visible = False
            txtbox2.Visible = False
        End If

    End Sub
End Class
