' Fills the tank setup form from a saved text file of "key = value" lines, and reacts to form
' controls: it shows or hides a picture through the host, adjusts the tank-wall fields for a
' spherical or cylindrical tank, and fills fields with preset values from three combo boxes.
' Loading reads lines strictly in a fixed order and takes each value by skipping a known prefix
' length, so the file layout must match the reader line for line. The preset handlers write to
' shared text boxes and to the cbCylinder and cbRectVane checkboxes, so whichever handler fires
' last decides their state.
Imports SEFITPlugInAPI
Imports System.IO

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements IPlugin

    ''' <summary>
    ''' Loads "Prebuilt_NCTank.txt" from the folder formed by bwdPath plus gDmpFilePath. It has an
    ''' event-handler signature and passes sender and e on to the ring-baffle handler at the end.
    ''' </summary>
    Public Sub Open_Prebuilt_NCTank(sender As Object, e As EventArgs)

        Dim tempstr As String
        ' When the file is absent, nothing on the form changes and no message is shown.
        If File.Exists(bwdPath + gDmpFilePath + "Prebuilt_NCTank.txt") Then
            Using reader As New StreamReader(bwdPath + gDmpFilePath + "Prebuilt_NCTank.txt")
            With reader
                ' The first line is a section header and is read only to move past it. Each
                ' ReadLine consumes exactly one line. A missing line makes ReadLine return
                ' Nothing, so the following Substring throws. A line shorter than its prefix
                ' throws ArgumentOutOfRangeException.
                tempstr = .ReadLine() '# Tank Wall
                ' Only the exact text "cylinder = 1" selects the cylinder. Any other line,
                ' including different spacing, falls through to the sphere, so one of the pair is
                ' always checked after loading.
                rbCentrCyl.Checked = (.ReadLine() = "cylinder = 1")
                If Not rbCentrCyl.Checked Then
                    rbCentrSph.Checked = True
                End If
                tempstr = "outer_cyl_half_x = "
                ' The key text is never compared, only its length is skipped. For example,
                ' "outer_cyl_half_x = 1.5" has a 19-character prefix, so Substring(19) yields
                ' "1.5".
                tbRad_a.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "outer_cyl_half_y = "
                tbRad_b.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "len_cyl = "
                tbLength.Text = .ReadLine().Substring(tempstr.Length)
                rbUpperEllipse.Checked = (.ReadLine() = "ell_up_dome = 1")
                If Not rbUpperEllipse.Checked Then
                    rbUpperCone.Checked = True
                End If
                tempstr = "upper_cap_half_z = "
                tbSemiMajorUp.Text = .ReadLine().Substring(tempstr.Length)
                rbLowerEllipse.Checked = (.ReadLine() = "ell_low_dome = 1")
                If Not rbLowerEllipse.Checked Then
                    rbLowerCone.Checked = True
                End If
                tempstr = "lower_cap_half_z = "
                tbSemiMajorLow.Text = .ReadLine().Substring(tempstr.Length)

                tempstr = "ca_cyl_tank_wall = "
                tbCATankWall.Text = .ReadLine().Substring(tempstr.Length)
                ' This header line between the wall and ring-baffle sections is discarded.
                tempstr = .ReadLine
                tempstr = "Number = "
                tbNumberRingBaf.Text = .ReadLine().Substring(tempstr.Length)
                rbInnerRad.Checked = (.ReadLine() = "Size = 0")
                If Not rbInnerRad.Checked Then
                    rbWidth.Checked = True
                End If
                rbZLoc.Checked = (.ReadLine() = "Location = 0")
                If Not rbZLoc.Checked Then
                    rbFillLevel.Checked = True
                End If
                ' One 12-character prefix length is reused for all 24 ring lines. Lines alternate
                ' between inner radius and z-location values for rings 1 to 12, and each line
                ' needs a prefix of exactly that length, or the value is cut at the wrong place.
                tempstr = "Ring-01-r = "
                tbInnerRad_1.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_1.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_2.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_2.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_3.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_3.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_4.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_4.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_5.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_5.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_6.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_6.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_7.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_7.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_8.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_8.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_9.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_9.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_10.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_10.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_11.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_11.Text = .ReadLine().Substring(tempstr.Length)
                tbInnerRad_12.Text = .ReadLine().Substring(tempstr.Length)
                tbMultipZLoc_12.Text = .ReadLine().Substring(tempstr.Length)

                ' Section header discarded; the rectangular-vane flag follows and is true only on
                ' an exact match.
                tempstr = .ReadLine
                cbRectVane.Checked = .ReadLine() = "create_rect_vane = 1"
                tempstr = "x_pv_center = "
                tbVaneCenterX.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "y_pv_center = "
                tbVaneCenterY.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "len_1 = "
                tbPivVaneHL1.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "len_2 = "
                tbPivVaneHL2.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "epsilon_1 = "
                tbPivVaneHT1.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "epsilon_2 = "
                tbPivVaneHT2.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "piv_vane_alpha = "
                tbPivVaneAngle.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "ca_piv_vane = "
                tbCAVane.Text = .ReadLine().Substring(tempstr.Length)
                '# Central outlet
                cbCylinder.Checked = .ReadLine() = "create_cylinder = 1"
                ' The central-outlet cylinder fields follow in the order center x, y, z, the two
                ' half axes, length and contact angle.
                tempstr = "x_inner_cyl_center = "
                tbCircleCenterX.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "y_inner_cyl_center = "
                tbCircleCenterY.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "z_inner_cyl_center = "
                tbCircleCenterZ.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "half_x_axis = "
                tbHalfLongAxis.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "half_y_axis = "
                tbHalfShortAxis.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "cyl_length = "
                tbCylLength.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "ca_inner_cylinder = "
                tbCAInnerCylinder.Text = .ReadLine().Substring(tempstr.Length)
                '# Vanes (masked as Rectangle in SEFIT3):
                tempstr = .ReadLine
                ' The 6-character prefix length of "x_1 = " is applied to all eight lines for the
                ' four x and four z values, so each of those keys must also be 6 characters
                ' including " = ".
                tempstr = "x_1 = "
                tbX1.Text = .ReadLine().Substring(tempstr.Length)
                tbX2.Text = .ReadLine().Substring(tempstr.Length)
                tbX3.Text = .ReadLine().Substring(tempstr.Length)
                tbX4.Text = .ReadLine().Substring(tempstr.Length)
                tbZ1.Text = .ReadLine().Substring(tempstr.Length)
                tbZ2.Text = .ReadLine().Substring(tempstr.Length)
                tbZ3.Text = .ReadLine().Substring(tempstr.Length)
                tbZ4.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "vane_count = "
                ' The vane count is written through Text like the other fields rather than through
                ' a numeric Value.
                nudVaneNumber.Text = .ReadLine().Substring(tempstr.Length)
                ' Sixteen angle lines follow, and each is cut with the 16-character length of
                ' "vane_angle_01 = ". The file must hold all sixteen even when fewer vanes are
                ' used, or the sections after them shift.
                tempstr = "vane_angle_01 = "
                tbVaneAng_01.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_02.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_03.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_04.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_05.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_06.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_07.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_08.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_09.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_10.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_11.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_12.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_13.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_14.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_15.Text = .ReadLine().Substring(tempstr.Length)
                tbVaneAng_16.Text = .ReadLine().Substring(tempstr.Length)
                '# Rect Vane:
                tempstr = .ReadLine
                ' The prefix text repeats the earlier "vane_count = " but belongs to the
                ' rectangular-vane section and fills tbVaneCount, not the numeric selector.
                tempstr = "vane_count = "
                tbVaneCount.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "vane_length = "
                tbVaneLength.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "vane_width = "
                tbVaneWidth.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "vane_thickness = "
                tbVaneThickness.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "vane_displacement = "
                tbDisplacement.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "vane_CA = "
                tbCAVaneWall.Text = .ReadLine().Substring(tempstr.Length)
                '# Free surface location
                tempstr = .ReadLine
                ' "bubble_interface = 1" selects a bubble interface; any other text selects the
                ' contact-line interface.
                rbBubbleInterface.Checked = (.ReadLine() = "bubble_interface = 1")
                If Not rbBubbleInterface.Checked Then
                    rbCLInterface.Checked = True
                End If
                tempstr = "interface_center_x = "
                tbFSCentX.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "interface_center_y = "
                tbFSCentY.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "interface_center_z = "
                tbFSCentZ.Text = .ReadLine().Substring(tempstr.Length)
                tempstr = "fill_fraction = "
                ' The fill fraction is the last line read; any lines after it are ignored.
                tbFillRatio.Text = .ReadLine().Substring(tempstr.Length)
                .Close()
                ' This is invoked explicitly after every field is loaded, so it sees the complete
                ' ring data rather than the partial state present when tbNumberRingBaf.Text was
                ' set.
                tbNumberRingBaf_TextChanged(sender, e)
            End With
            End Using
        End If

    End Sub

    ''' <summary>
    ''' The button caption doubles as the toggle state. "Show Picture" asks the host to display the
    ''' gravity-direction picture and relabels the button; any other caption hides it.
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

    ''' <summary>
    ''' A sphere needs one radius, so the second axis field and its label are hidden and the first
    ''' is relabeled. The text in tbRad_b is kept and shows again on switching back.
    ''' </summary>
    Private Sub rbCentrSph_CheckedChanged(sender As Object, e As EventArgs) Handles rbCentrSph.CheckedChanged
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
    ''' Presets 0 and 1 share the wall geometry and vane lengths but differ in vane thickness
    ''' (0.0395 versus 0.0985) and contact angle (0 versus 60). Any other index, including -1,
    ''' changes nothing. The cylinder checkbox is left as it was.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbKnownConfig.SelectedIndexChanged
        If cbKnownConfig.SelectedIndex = 0 Then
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
        ElseIf cbKnownConfig.SelectedIndex = 1 Then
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
        End If
    End Sub

    ''' <summary>
    ''' The cylinder is enabled and the rectangular vane disabled before the index is checked, so
    ''' even an index other than 0 or 1 changes both checkboxes while leaving the fields untouched.
    ''' </summary>
    Private Sub cbStandPipe_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbStandPipe.SelectedIndexChanged
        cbCylinder.Checked = True
        cbRectVane.Checked = False
        ' Preset 0 gives a wide, short pipe (half axes 0.333, length 1.052, center z -0.9). Preset
        ' 1 gives a narrow, longer one (0.1, 1.3, -0.8).
        If cbStandPipe.SelectedIndex = 0 Then
            tbCircleCenterX.Text = "0"
            tbCircleCenterY.Text = "0"
            tbCircleCenterZ.Text = "-0.9"
            tbHalfLongAxis.Text = "0.333"
            tbHalfShortAxis.Text = "0.333"
            tbCylLength.Text = "1.052"
            tbCAInnerCylinder.Text = "0"
        ElseIf cbStandPipe.SelectedIndex = 1 Then
            tbCircleCenterX.Text = "0"
            tbCircleCenterY.Text = "0"
            tbCircleCenterZ.Text = "-0.8"
            tbHalfLongAxis.Text = "0.1"
            tbHalfShortAxis.Text = "0.1"
            tbCylLength.Text = "1.3"
            tbCAInnerCylinder.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the stand-pipe handler: the rectangular vane is enabled and the cylinder
    ''' disabled first, whatever the index.
    ''' </summary>
    Private Sub cbCFEVG_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCFEVG.SelectedIndexChanged
        cbCylinder.Checked = False
        cbRectVane.Checked = True
        ' These values match the known-configuration presets except that the vane angle is 0
        ' instead of 55, and the tank-wall fields are not touched.
        If cbCFEVG.SelectedIndex = 0 Then
            tbVaneCenterX.Text = "0"
            tbVaneCenterY.Text = "0"
            tbPivVaneHL1.Text = "0.6335"
            tbPivVaneHL2.Text = "0.6005"
            tbPivVaneHT1.Text = "0.0395"
            tbPivVaneHT2.Text = "0.0395"
            tbPivVaneAngle.Text = "0"
            tbCAVane.Text = "0"
        ElseIf cbCFEVG.SelectedIndex = 1 Then
            tbVaneCenterX.Text = "0"
            tbVaneCenterY.Text = "0"
            tbPivVaneHL1.Text = "0.6335"
            tbPivVaneHL2.Text = "0.6005"
            tbPivVaneHT1.Text = "0.0985"
            tbPivVaneHT2.Text = "0.0985"
            tbPivVaneAngle.Text = "0"
            tbCAVane.Text = "60"
        End If
    End Sub

End Class
