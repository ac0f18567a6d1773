' Drives a dialog that builds a closed tank model for the host: a cylindrical or spherical middle
' section between elliptic or conical end caps. The host first calls Initialize to hand over its
' IHost object, then SetSEFITPath, which opens a fresh instance of the form, points it at the
' prebuilt tank directory and fixes the script file paths. Pressing Preview checks the dimensions
' and writes a parameter and macro file and a tank preamble script from the inputs. When
' load_initial is set, it also merges and loads these files through the host and dumps the result.
' Closing only hides the form, so the instance and its fields persist between uses.
Imports System.IO
Imports SEFITPlugInAPI
Imports System.ComponentModel
Imports SEFITPlugInAPI.UTILITY
Imports SEFITPluginAPI.PARSERASSIST
Imports System.Windows.Forms
Partial Public Class Plugin
    Inherits Form
    Implements IPlugin

    ''' <summary>
    ''' The action name is whatever caption the form carries at the time of the call.
    ''' </summary>
    ReadOnly Property ActionName() As String Implements IPlugin.ActionName
        Get
            Return Me.Text
        End Get
    End Property

    '---------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------
    Sub SetSEFITPath(ByVal path1 As String, ByVal path2 As String) Implements SEFITPlugInAPI.IPlugin.SetSEFITPath
        ' A second instance of this form is opened rather than Me being shown; it keeps a
        ' reference back to this instance in plugIn, and every path below is set on that new
        ' instance, not on Me.
        Dim dlg As Plugin = New Plugin()
        dlg.plugIn = Me
        dlg.bwdPath = path1
        dlg.gDmpFilePath = path2
        dlg.Show()

        ' path1 must end with a separator, because the subdirectory is appended to it directly;
        ' the chdir command is then sent with forward slashes only.
        dlg.fwdPath = dlg.bwdPath.Replace("\", "/")
        dlg.currentPath = dlg.fwdPath & "prebuilt/cyl_section_ellip_dome_xyz/"
        objHost.PlugInSendCommand("chdir """ & dlg.currentPath.Replace("\", "/") & """")
        objHost.PlugInPassCurrentPath(dlg.currentPath)
        ' These paths append a backslash subpath to the forward-slash base, so they mix
        ' separators; Preview converts file_name_tank back to forward slashes before the host
        ' reads it.
        dlg.file_name_initial = dlg.fwdPath & "prebuilt\cyl_section_ellip_dome_xyz\initial_def.fe"
        dlg.file_name_macro_tank = dlg.fwdPath & "prebuilt\cyl_section_ellip_dome_xyz\macro_tank.fe"
        dlg.file_name_tank = dlg.fwdPath & "prebuilt\cyl_section_ellip_dome_xyz\tank_preamble.ses"
        dlg.FILE_NAME = dlg.fwdPath & "prebuilt\cyl_section_ellip_dome_xyz\preb_ringbaf.ses"
        dlg.File_Name_Vane = dlg.fwdPath & "prebuilt\cyl_section_ellip_dome_xyz\preb_vanes.ses"
        dlg.File_Name_Free_Surface = dlg.fwdPath & "prebuilt\cyl_section_ellip_dome_xyz\preb_free_surface.ses"
        dlg.file_name_ini_surf_adjust = dlg.fwdPath & "prebuilt\cyl_section_ellip_dome_xyz\ini_surf_adjust.ses"
        dlg.File_Name_Vane_script = dlg.fwdPath & "prebuilt\cyl_section_ellip_dome_xyz\preb_vanes_sript.ses"
    End Sub
    '----------------------------------------------------------------------
    Public Sub Initialize(ByRef obj As IHost, ByRef PlugInimg As Bitmap) Implements SEFITPlugInAPI.IPlugin.Initialize
        objHost = obj
        ' PlugInimg is ByRef, so the caller receives a new Bitmap built from img rather than img
        ' itself.
        PlugInimg = New Bitmap(img)
    End Sub
    '---------------------------------------------------------------------------------------------
    Sub loadFEDMP(ByRef F As String, FRead As Boolean)
        objHost.PlugInLoadFEDMP(F, FRead)
        ' BringToFront keeps this dialog visible once the host has finished loading the file.
        Me.BringToFront()
    End Sub
    '---------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------
    Private Sub frmPrebClosedTanks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' btnGravEnergy starts disabled every time the form loads, before the prebuilt tank
        ' settings are opened.
        btnGravEnergy.Enabled = False
        Open_Prebuilt_NCTank(sender, e)
    End Sub

    '---------------------------------------------------------------------------------------------
    Private Sub frmPrebClosedTanks_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        ' Cancelling the close keeps the form, its fields and its control values alive, and
        ' setting load_initial makes the next Preview reload the model.
        e.Cancel = True
        Me.Hide()
        load_initial = True
    End Sub
    '---------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        ' The host's control panel is reactivated before hiding, so the host is usable again while
        ' this instance stays in memory.
        objHost.PlugInActivateControlPanel(True)
        Me.Hide()
    End Sub
    '---------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        objHost.PlugInClosedZTankShowHelp(sender, e)
    End Sub

    '----------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------

    Public Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevew.Click
        ' Host state is reset and Save_Prebuilt_NCTank runs before any input is checked, so both
        ' happen even when the checks below reject the input.
        objHost.PlugInControlPanelCleanUp()
        objHost.PlugInParNameSizReset()
        dmpName = "container"
        Save_Prebuilt_NCTank()
        ' These flags and counters restart on every preview; built_block_count being 0 is what
        ' names the dump file Preb_fueltank_tmp_0.dmp further down.
        cyl_tube_idx = False
        ' The interface options are all enabled here, but a run that gets past the checks disables
        ' Torus, Hybrid, ClosedSurfCL and CL again near the end; an early Exit Sub leaves them
        ' enabled.
        rbBubbleInterface.Enabled = True
        tbFSCentX.Enabled = True
        tbFSCentY.Enabled = True
        tbFSCentZ.Enabled = True
        rbCLInterface.Enabled = True
        rbClosedSurfCL.Enabled = True
        rbTorusInterface.Enabled = True
        rbHybridInterface.Enabled = True
        rect_vane_loaded = False
        inner_cylinder_loaded = False
        sponge_2_loaded = False
        built_block_count = 0
        vane_base_block = -1

        ' Each empty field gets its own message before the combined numeric check, so the user
        ' learns which box is blank.
        If tbRad_a.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for Radius!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        If tbRad_b.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for Radius!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        If tbLength.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for Length!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        If tbSemiMajorUp.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for Semimajor Axis (upper)!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        If tbSemiMajorLow.TextLength = 0 Then
            objHost.PlugInShowMessage("Please enter a real number for Semimajor Axis (lower)!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        ' Parsed as Convert.ToDouble below parses, so "1-" or "(1)" is refused here, not thrown there.
        Dim dimValue As Double
        If Not Double.TryParse(tbRad_a.Text, dimValue) Or Not Double.TryParse(tbRad_b.Text, dimValue) Or Not Double.TryParse(tbLength.Text, dimValue) Or Not Double.TryParse(tbSemiMajorUp.Text, dimValue) Or Not Double.TryParse(tbSemiMajorLow.Text, dimValue) Then
            objHost.PlugInShowMessage("Please enter real numbers for Radius, Length and Semimajor Axes!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        ' The radii must be positive. The cap half heights get no sign check because a negative
        ' value means a concave dome.
        If (Convert.ToDouble(tbRad_a.Text) <= 0) Then
            objHost.PlugInShowMessage("Please enter a positive real number for Semimajor axis!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        If (Convert.ToDouble(tbRad_b.Text) <= 0) Then
            objHost.PlugInShowMessage("Please enter a positive real number for Semiminor axis!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        ' Zero is accepted, which gives a tank made of the two caps alone.
        If (Convert.ToDouble(tbLength.Text) < 0) Then
            objHost.PlugInShowMessage("Please enter a positive real number or zero for Length!", "Cylindrical/Spherical container")
            Exit Sub
        End If
        ' rad mirrors rad_a; the sphere check and vol_total use rad, so rad_b plays no part in
        ' them.
        rad_a = Convert.ToDouble(tbRad_a.Text)
        rad = rad_a
        rad_b = Convert.ToDouble(tbRad_b.Text)
        len_cyl = Convert.ToDouble(tbLength.Text)
        upper_cap_half_z = Convert.ToDouble(tbSemiMajorUp.Text)
        lower_cap_half_z = Convert.ToDouble(tbSemiMajorLow.Text)
        ' With a spherical middle, the planes z = ±len_cyl/2 must still cut the sphere; for rad 2,
        ' lengths up to 4 pass.
        If rbCentrSph.Checked AndAlso len_cyl > 2 * rad Then
            objHost.PlugInShowMessage("The Length is greater than twice the Radius of the spherical section, input a valid value please!", "Cylindrical/Spherical container")
            Exit Sub
        End If

        ' A negative cap half height is a dome pushed inward, and it may not reach past the
        ' opposite end. Example: upper -3, lower 1, len_cyl 1 gives 3 > 2, so the input is
        ' refused. When both caps are nonpositive, their depths together must fit within len_cyl.
        If upper_cap_half_z < 0 Then
            If lower_cap_half_z > 0 Then
                If Math.Abs(upper_cap_half_z) > lower_cap_half_z + len_cyl Then
                    objHost.PlugInShowMessage("The length of the concave dome is greater than the apparent length of the container, input a valid value please!", "Cylindrical/Spherical container")
                    Exit Sub
                End If
            Else
                If Math.Abs(upper_cap_half_z) + Math.Abs(lower_cap_half_z) > len_cyl Then
                    objHost.PlugInShowMessage("The length of the concave domes is greater than the apparent length of the container, input a valid value please!", "Cylindrical/Spherical container")
                    Exit Sub
                End If
            End If
        Else
            If lower_cap_half_z < 0 Then
                If Math.Abs(lower_cap_half_z) > upper_cap_half_z + len_cyl Then
                    objHost.PlugInShowMessage("The length of the concave dome is greater than the apparent length of the container, input a valid value please!", "Cylindrical/Spherical container")
                    Exit Sub
                End If
            End If
        End If

        ' This counts two half ellipsoids of volume 2/3*pi*rad^2*h and a cylinder, all on rad_a.
        ' Example: rad 1, both caps 1, len_cyl 2 gives 4/3*pi + 2*pi ≈ 10.47. This value is
        ' computed separately from the vol_total the script writes below.
        vol_total = (2 * (1 / 3) * Math.PI * rad ^ 2 * (upper_cap_half_z + lower_cap_half_z)) + _
                    (Math.PI * rad ^ 2 * len_cyl)

        objHost.PlugInSendCommand("quietload on")
        ' Values go in as the raw textbox text, not as the parsed doubles, so the script sees
        ' exactly what was typed.
        Using w_file As StreamWriter _
        = File.CreateText(file_name_macro_tank)
            If rbCentrCyl.Checked = True Then
                w_file.WriteLine("parameter outer_cyl_half_x = " & tbRad_a.Text)
                w_file.WriteLine("parameter outer_cyl_half_y = " & tbRad_b.Text)
            Else
                ' With a spherical middle, both half axes take rad_a and rad is also defined for
                ' the sphere formulas in the preamble.
                w_file.WriteLine("parameter outer_cyl_half_x = " & tbRad_a.Text)
                w_file.WriteLine("parameter outer_cyl_half_y = " & tbRad_a.Text)
                w_file.WriteLine("parameter rad = " & tbRad_a.Text)
            End If
            w_file.WriteLine("parameter len_cyl = " & tbLength.Text)
            w_file.WriteLine("parameter upper_cap_half_z = " & tbSemiMajorUp.Text)
            w_file.WriteLine("parameter lower_cap_half_z = " & tbSemiMajorLow.Text)
            ' These six parameters start at 1 as placeholders. The preamble reassigns rja and rjb
            ' in both branches, but reassigns ucc, lcc, uczc and lczc only in the cylindrical
            ' branch.
            w_file.WriteLine("parameter rja = 1 // junction half x")
            w_file.WriteLine("parameter rjb = 1 // junction half y")
            w_file.WriteLine("parameter ucc = 1" & vbTab & "// upper cap half z")
            w_file.WriteLine("parameter lcc = 1" & vbTab & "// lower cap half z")
            w_file.WriteLine("parameter uczc = 1 // upper cap z_center")
            w_file.WriteLine("parameter lczc = 1 // lower cap z_center")
            w_file.WriteLine("//")
            ' com_1 is the normalised cap height over the junction ellipse: 1 on the axis and 0 on
            ' the rim. low_cap_z uses it to give the lower cap surface height below its centre
            ' lczc.
            w_file.WriteLine("#define com_1 (sqrt(1 - x^2/rja^2 - y^2/rjb^2))")
            w_file.WriteLine("#define com_2 (1 - y^2/rjb^2)")
            w_file.WriteLine("#define low_cap_z (lczc - lcc*com_1)")
            ' Only a positive or zero lower cap gets these content and energy integrands. A
            ' negative one writes none, and only the lowcap_cl constraints in the positive and
            ' flat branches of the preamble refer to them.
            If lower_cap_half_z > 0 Then

                w_file.WriteLine("#define low_cap_cont -(lczc*x - 1/2*lcc*(x*com_1 + rja*com_2*atan(x/rja/com_1)))")
                w_file.WriteLine("#define low_cap_ew_1 (rja*sqrt(-rja^2*rjb^4*x^2 + rjb^4*lcc^2*x^2 + rja^4*(rjb^4 - rjb^2*y^2 + lcc^2*y^2)))")
                w_file.WriteLine("#define low_cap_ew_2 (rjb*sqrt((-rja^2*rjb^6*x^2 + rjb^6*lcc^2*x^2 + rja^4*(rjb^6-rjb^4*y^2 + rjb^2*lcc^2*y^2))/(rjb^4 - rjb^2*y^2 + lcc^2*y^2)))")
                w_file.WriteLine("#define low_cap_ew_3 (incompleteEllipticE(asin(rjb*x/rja/sqrt(rjb^2 - y^2)),rjb^2*(rja^2 - lcc^2)*(rjb^2 - y^2)/(rja^2*(rjb^4 - rjb^2*y^2 + lcc^2*y^2))))")
                w_file.WriteLine("#define low_cap_ew (low_cap_ew_1/low_cap_ew_2*low_cap_ew_3)")

                w_file.WriteLine("#define low_cap_egx (1/2*lczc*x^2 + 1/3*rja^2*lcc*com_2*com_1 - 1/3*lcc*x^2*com_1 - 1/2*rja^2*lczc*com_2)")
                w_file.WriteLine("#define low_cap_egy (lczc*x*y - 1/2*lcc*x*y*com_1 - 1/2*rja*lcc*y*com_2*Atan(x/rja/com_1))")
                w_file.WriteLine("#define low_cap_egz (lcc^2*com_2*x - lcc^2*x^3/3/rja^2 - lcc*x*sqrt(rja^2*com_2-x^2)*lczc/rja + x*lczc^2 - rja*lcc*com_2*lczc*atan(x/rja/com_1))")
                w_file.WriteLine("#define low_cap_eg (bond_com_x*low_cap_egx + bond_com_y*low_cap_egy + 1/2*bond_com_z*low_cap_egz)")
            ElseIf lower_cap_half_z = 0 Then
                ' For content, egy and egz, the flat-bottom forms equal the convex forms with lcc
                ' set to 0.
                w_file.WriteLine("#define low_cap_cont -(lczc*x)")
                w_file.WriteLine("#define low_cap_ew (x)")
                w_file.WriteLine("#define low_cap_egx (1/2*lczc*x^2)")
                w_file.WriteLine("#define low_cap_egy (lczc*x*y)")
                w_file.WriteLine("#define low_cap_egz (x*lczc^2)")
                w_file.WriteLine("#define low_cap_eg (bond_com_x*low_cap_egx + bond_com_y*low_cap_egy + 1/2*bond_com_z*low_cap_egz)")

            End If
            ' Wall integrands for the middle section. The factors y/abs(y) and x/abs(x) pick the
            ' side of the wall. cyl_ew_x grows without bound as |x| nears rja, and cyl_ew_y does
            ' the same as |y| nears rjb.
            w_file.WriteLine("#define cyl_ew_x (-y/abs(y)*(z+len_cyl/2)*sqrt((rja^2-(1-rjb^2/rja^2)*x^2)/(rja^2-x^2)))")
            w_file.WriteLine("#define cyl_ew_y (x/abs(x)*(z+len_cyl/2)*sqrt((rjb^2-(1-rja^2/rjb^2)*y^2)/(rjb^2-y^2)))")
            w_file.WriteLine("//")
        End Using


        ' The preamble assigns to the parameters from the macro file, so that file must be loaded
        ' before this one is read.
        Using w_file As StreamWriter = File.CreateText(file_name_tank)
            w_file.WriteLine("")
            If rbCentrCyl.Checked = True Then
                ' In the cylindrical case the junction equals the cylinder section, and the cap
                ' centres sit on the planes z = ±len_cyl/2.
                w_file.WriteLine("mid_sect_shape_idx := 1")
                w_file.WriteLine("rad_junc_a := outer_cyl_half_x")
                w_file.WriteLine("rad_junc_b := outer_cyl_half_y")
                w_file.WriteLine("rja := outer_cyl_half_x")
                w_file.WriteLine("rjb := outer_cyl_half_y")
                w_file.WriteLine("ucc := upper_cap_half_z")
                w_file.WriteLine("lcc := lower_cap_half_z")
                w_file.WriteLine("uczc := len_cyl/2")
                w_file.WriteLine("lczc := -len_cyl/2")
                ' vol_total starts as the cylinder volume only; each cap branch below adds its
                ' part.
                w_file.WriteLine("vol_total := pi*outer_cyl_half_x*outer_cyl_half_y*len_cyl")

                ' The host receives the same names and expressions the script assigns, so a change
                ' to one list must be mirrored in the other.
                objHost.PlugInMacroNameAdd("rad_junc_a", "outer_cyl_half_x")
                objHost.PlugInMacroNameAdd("rad_junc_b", "outer_cyl_half_y")
                objHost.PlugInMacroNameAdd("rja", "outer_cyl_half_x")
                objHost.PlugInMacroNameAdd("rjb", "outer_cyl_half_y")
                objHost.PlugInMacroNameAdd("ucc", "upper_cap_half_z")
                objHost.PlugInMacroNameAdd("lcc", "lower_cap_half_z")
                objHost.PlugInMacroNameAdd("uczc", "len_cyl/2")
                objHost.PlugInMacroNameAdd("lczc", "-len_cyl/2")
                objHost.PlugInMacroNameAdd("vol_total", "pi*outer_cyl_half_x*outer_cyl_half_y*len_cyl")
                w_file.WriteLine("")
                ' Only cylinder_f and cylinder are also registered with the host as geoConstraint
                ' objects; cylinder_in is only written to the script.
                w_file.WriteLine("{define constraint cylinder_f formula sqrt(x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2) = 1;}")
                Dim cons As New geoConstraint
                cons.name = "cylinder_f"
                cons.formula = "sqrt(x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2) = 1"
                objHost.PlugInConstraintAdd(cons)
                w_file.WriteLine("{define constraint cylinder formula sqrt(x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2) = 1;}")
                Dim cons1 As New geoConstraint
                cons1.name = "cylinder"
                cons1.formula = "sqrt(x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2) = 1"
                objHost.PlugInConstraintAdd(cons1)

                w_file.WriteLine("{define constraint cylinder_in nonpositive formula sqrt(x^2/outer_cyl_half_x^2 + y^2/outer_cyl_half_y^2) = 1;}")
            Else
                ' The junction radius is where the planes z = ±len_cyl/2 cut the sphere. Example:
                ' rad 2, len_cyl 2 gives sqrt(4 - 1) ≈ 1.732. A len_cyl above 2*rad makes the root
                ' argument negative. The volume is two zones of height len_cyl/2 from the equator
                ' to a junction, pi*h/6*(3*a^2 + 3*b^2 + h^2) each: rad 1, len_cyl 1 give about 2.880.
                w_file.WriteLine("mid_sect_shape_idx := 2")
                w_file.WriteLine("rad_junc_a := sqrt(rad^2-(len_cyl/2)^2);")
                w_file.WriteLine("rad_junc_b := sqrt(rad^2-(len_cyl/2)^2);")
                w_file.WriteLine("rja := sqrt(rad^2-(len_cyl/2)^2);")
                w_file.WriteLine("rjb := sqrt(rad^2-(len_cyl/2)^2);")
                w_file.WriteLine("vol_total := 2*(1/6)*pi*(len_cyl/2)*(3*rad*rad + 3*rad_junc_a*rad_junc_b + (len_cyl/2)^2);")
                objHost.PlugInMacroNameAdd("rad_junc_a", "sqrt(rad^2-(len_cyl/2)^2)")
                objHost.PlugInMacroNameAdd("rad_junc_b", "sqrt(rad^2-(len_cyl/2)^2)")
                objHost.PlugInMacroNameAdd("rja", "sqrt(rad^2-(len_cyl/2)^2)")
                objHost.PlugInMacroNameAdd("rjb", "sqrt(rad^2-(len_cyl/2)^2)")
                objHost.PlugInMacroNameAdd("vol_total", "2*(1/6)*pi*(len_cyl/2)*(3*rad*rad + 3*rad_junc_a*rad_junc_b + (len_cyl/2)^2)")
                w_file.WriteLine("")
                ' This branch registers no constraints with the host; all three are spheres of
                ' radius rad about the origin.
                w_file.WriteLine("{define constraint cylinder_f formula sqrt(x^2 + y^2 + z^2) = rad;};")
                w_file.WriteLine("{define constraint cylinder formula sqrt(x^2 + y^2 + z^2) = rad;};")
                w_file.WriteLine("{define constraint cylinder_in nonpositive formula sqrt(x^2 + y^2 + z^2) = rad;};")
            End If
            w_file.WriteLine("")
            ' The upper cap index pair says which cap shape the later scripts should build.
            If rbUpperEllipse.Checked = True Then
                w_file.WriteLine("ellipse_up_cap_idx := 1")
                w_file.WriteLine("cone_up_cap_idx := 0")
                ' This adds a half ellipsoid over the junction: rad_junc 1 and 1 with height 2 add
                ' 2/3*pi*2 ≈ 4.19. A negative height subtracts the inward dome.
                w_file.WriteLine("vol_total := vol_total + 2/3*pi*rad_junc_a*rad_junc_b*upper_cap_half_z")
                If upper_cap_half_z > 0 Then
                    ' A convex cap is an ellipsoid centred on the top junction plane and scaled so
                    ' that its axis reaches upper_cap_half_z.
                    w_file.WriteLine("{define constraint upcap_f formula sqrt(x^2/rad_junc_a^2*upper_cap_half_z^2 + y^2/rad_junc_b^2*upper_cap_half_z^2 + (z-len_cyl/2)^2) = upper_cap_half_z;}")
                    w_file.WriteLine("{define constraint upcap formula sqrt(x^2/rad_junc_a^2*upper_cap_half_z^2 + y^2/rad_junc_b^2*upper_cap_half_z^2 + (z-len_cyl/2)^2) = upper_cap_half_z;}")
                    w_file.WriteLine("{define constraint upcap_in nonpositive formula sqrt(x^2/rad_junc_a^2*upper_cap_half_z^2 + y^2/rad_junc_b^2*upper_cap_half_z^2 + (z-len_cyl/2)^2) - upper_cap_half_z;}")
                Else
                    ' A concave cap is written as an explicit height. upcap_in tests the junction
                    ' footprint first, so the square root never gets a negative argument.
                    w_file.WriteLine("{define constraint upcap_f formula z = len_cyl/2 + upper_cap_half_z*sqrt(1 - x^2/rad_junc_a^2 - y^2/rad_junc_b^2);}")
                    w_file.WriteLine("{define constraint upcap formula z = len_cyl/2 + upper_cap_half_z*sqrt(1 - x^2/rad_junc_a^2 - y^2/rad_junc_b^2);}")
                    w_file.WriteLine("{define constraint upcap_in nonpositive formula (1-x^2/rja^2-y^2/rjb^2) > 0 ? (z- (len_cyl/2 + upper_cap_half_z*sqrt(1-x^2/rja^2-y^2/rjb^2))) : -(1-x^2/rja^2-y^2/rjb^2);}")
                End If
            Else
                w_file.WriteLine("ellipse_up_cap_idx := 0")
                w_file.WriteLine("cone_up_cap_idx := 1")
                ' A cone holds a third of its base ellipse area times its height, half of what the
                ' elliptic cap adds.
                w_file.WriteLine("vol_total := vol_total + 1/3*pi*rad_junc_a*rad_junc_b*upper_cap_half_z;")
                w_file.WriteLine("{define constraint upcap_f formula z = len_cyl/2 + upper_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));}")
                w_file.WriteLine("{define constraint upcap formula z = len_cyl/2 + upper_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));}")
                w_file.WriteLine("{define constraint upcap_in nonpositive formula z - len_cyl/2 - upper_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));}")
            End If

            w_file.WriteLine("")
            ' The lower cap mirrors the upper one about z = -len_cyl/2.
            If rbLowerEllipse.Checked = True Then
                w_file.WriteLine("ellipse_low_cap_idx := 1")
                w_file.WriteLine("cone_low_cap_idx := 0")
                w_file.WriteLine("vol_total := vol_total + 2/3*pi*rad_junc_a*rad_junc_b*lower_cap_half_z")
                If lower_cap_half_z > 0 Then
                    w_file.WriteLine("{define constraint lowcap_f formula sqrt(x^2/rad_junc_a^2*lower_cap_half_z^2 + y^2/rad_junc_b^2*lower_cap_half_z^2 + (z+len_cyl/2)^2) = lower_cap_half_z;}")
                    w_file.WriteLine("{define constraint lowcap formula sqrt(x^2/rad_junc_a^2*lower_cap_half_z^2 + y^2/rad_junc_b^2*lower_cap_half_z^2 + (z+len_cyl/2)^2) = lower_cap_half_z;}")
                    w_file.WriteLine("{define constraint lowcap_in nonpositive formula sqrt(x^2/rad_junc_a^2*lower_cap_half_z^2 + y^2/rad_junc_b^2*lower_cap_half_z^2 + (z+len_cyl/2)^2) - lower_cap_half_z;}")
                    ' lowcap_cl is written only for an elliptic lower cap that is convex or flat.
                    ' Below the junction plane it follows the cap ellipsoid, and above it the
                    ' cylinder wall.
                    w_file.WriteLine("{define constraint lowcap_cl convex formula z < -len_cyl/2 ? (sqrt(x^2/rja^2*lcc^2 + y^2/rjb^2*lcc^2 + (z+len_cyl/2)^2) - lcc) : (sqrt(x^2/rja^2 + y^2/rjb^2) - 1)")
                    w_file.WriteLine("energy:")
                    ' Splitting at |x| = 0.5*rja keeps both wall forms finite. There rja^2 - x^2
                    ' is at least 0.75*rja^2, and beyond it the wall has y^2/rjb^2 < 0.75, so
                    ' rjb^2 - y^2 stays above 0.25*rjb^2.
                    w_file.WriteLine("e1: z < -len_cyl/2 ? 0 : (abs(x) <= 0.5*rja ? ((-T_cyl_tank_wall)*cyl_ew_x) : 0)")
                    w_file.WriteLine("e2: z < -len_cyl/2 ? (-T_tank*low_cap_ew + low_cap_eg)  : (abs(x) <= 0.5*rja ? (-T_tank*low_cap_ew + low_cap_eg) : (-T_tank*low_cap_ew + low_cap_eg + (-T_cyl_tank_wall)*cyl_ew_y))")
                    w_file.WriteLine("e3: 0")
                    w_file.WriteLine("content:")
                    w_file.WriteLine("c1: 0")
                    w_file.WriteLine("c2: low_cap_cont")
                    w_file.WriteLine("c3: 0 ;}")
                ElseIf lower_cap_half_z = 0 Then
                    ' A flat bottom is the plane z = -len_cyl/2; lowcap_in uses nonnegative here,
                    ' where the convex branch uses nonpositive.
                    w_file.WriteLine("{define constraint lowcap_f formula z = -len_cyl/2;}")
                    w_file.WriteLine("{define constraint lowcap formula z = -len_cyl/2;}")
                    w_file.WriteLine("{define constraint lowcap_in nonnegative formula z = -len_cyl/2;}")
                    ' The flat-bottom lowcap_cl compares the wall measure with the height above
                    ' the bottom and takes the plane value when the wall measure is smaller.
                    w_file.WriteLine("{define constraint lowcap_cl formula sqrt(x^2/rja^2 + y^2/rjb^2) - 1 < -(z + len_cyl/2) ? (z + len_cyl/2) : (sqrt(x^2/rja^2 + y^2/rjb^2) - 1)")
                    w_file.WriteLine("energy:")
                    w_file.WriteLine("e1: sqrt(x^2/rja^2 + y^2/rjb^2) - 1 < -(z + len_cyl/2) ? 0 : (abs(x) <= 0.5*rja ? ((-T_cyl_tank_wall)*cyl_ew_x) : 0)")
                    w_file.WriteLine("e2: sqrt(x^2/rja^2 + y^2/rjb^2) - 1 < -(z + len_cyl/2) ? (-T_tank*low_cap_ew + low_cap_eg)  : (abs(x) <= 0.5*rja ? (-T_tank*low_cap_ew + low_cap_eg) : (-T_tank*low_cap_ew + low_cap_eg + (-T_cyl_tank_wall)*cyl_ew_y))")
                    w_file.WriteLine("e3: 0")
                    w_file.WriteLine("content:")
                    w_file.WriteLine("c1: 0")
                    w_file.WriteLine("c2: low_cap_cont")
                    w_file.WriteLine("c3: 0 ;}")

                Else
                    ' A concave lower dome gets no lowcap_cl. Like the upper one, lowcap_in tests
                    ' the footprint first.
                    w_file.WriteLine("{define constraint lowcap_f formula z = -len_cyl/2-lower_cap_half_z*sqrt(1 - x^2/rad_junc_a^2 - y^2/rad_junc_b^2);}")
                    w_file.WriteLine("{define constraint lowcap formula z = -len_cyl/2-lower_cap_half_z*sqrt(1 - x^2/rad_junc_a^2 - y^2/rad_junc_b^2);}")
                    w_file.WriteLine("{define constraint lowcap_in nonnegative formula (1-x^2/rja^2-y^2/rjb^2) >= 0 ? (z + len_cyl/2 + lower_cap_half_z*sqrt(1-x^2/rja^2-y^2/rjb^2)) : (1-x^2/rja^2-y^2/rjb^2);}")
                End If
            Else
                w_file.WriteLine("ellipse_low_cap_idx := 0")
                w_file.WriteLine("cone_low_cap_idx := 1")
                w_file.WriteLine("vol_total := vol_total + 1/3*pi*rad_junc_a*rad_junc_b*lower_cap_half_z;")
                w_file.WriteLine("{define constraint lowcap_f formula z = -len_cyl/2-lower_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));};")
                w_file.WriteLine("{define constraint lowcap formula z = -len_cyl/2-lower_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));};")
                w_file.WriteLine("{define constraint lowcap_in nonnegative formula z + len_cyl/2 + lower_cap_half_z*(1 - sqrt(x^2/rad_junc_a^2 + y^2/rad_junc_b^2));}")
            End If
            w_file.WriteLine("")

            ' The contact angle goes in as raw text and is never validated here; the initial and
            ' current angle start equal.
            w_file.WriteLine("contact_angle_tank_wall_ini := " & tbCATankWall.Text)
            w_file.WriteLine("contact_angle_tank_wall := " & tbCATankWall.Text)
            w_file.WriteLine("")
            ' These two scripts are named without a path, so they are found relative to the host's
            ' working directory.
            w_file.WriteLine("read ""preb_central_section_xyz.ses""")
            w_file.WriteLine("read ""upper_lower_cap_xyz.ses""")
        End Using

        ' When load_initial is False the files are still written above, but nothing is loaded or
        ' dumped.
        If load_initial = True Then
            objHost.PlugInPassOriginalFileName(currentPath & "initial.fe")
            Dim mf_name1 As String = currentPath & "initial_a.fe"
            ' The macro definitions are merged with initial.fe into initial_a.fe, so the model and
            ' its parameters load as one file.
            file_merger((currentPath & "initial.fe"), file_name_macro_tank, mf_name1)
            objHost.PlugInSimpleLoad("load """ & mf_name1 & """")

            ' Backslashes become forward slashes here because the stored path mixes separators.
            objHost.PlugInSimpleLoad("read """ & file_name_tank.Replace("\", "/") & """")
            objHost.PlugInSendCommand("ring_baf_idx := 0")
            objHost.PlugInSendCommand("cons_adj_ringbaf_idx := 0")

            objHost.PlugInReadSESOpFiles()

            objHost.PlugInSendCommand("get_equilibrium_idx := 0")
            ' By default the free surface size is half the smaller cylinder half axis.
            objHost.PlugInSendCommand("free_surf_dim := (minimum(outer_cyl_half_x,outer_cyl_half_y))/2")
            objHost.PlugInSendCommand("print free_surf_dim")
            objHost.PlugInSendCommand("cons_adj_inner_cyl := {}")
            ' With an inward dome, the free surface is recentred inside the space that remains
            ' between the caps.
            If upper_cap_half_z < 0 Or lower_cap_half_z < 0 Then
                tbFSCentX.Text = "0"
                tbFSCentY.Text = "0"
                tbFSCentZ.Text = "0"
                ' Example: len_cyl 2 with caps -1 and -1 leaves no height on the axis, so the
                ' centre moves out to x = rad_a/2.
                If len_cyl + upper_cap_half_z + lower_cap_half_z = 0 Then
                    tbFSCentZ.Text = "0"
                    tbFSCentX.Text = (rad_a / 2).ToString
                Else
                    ' Example: len_cyl 2, upper 1, lower -2. The top is at z 2 and the lower dome
                    ' rises to z 1, so the centre is (1+2)/2 = 1.5 and free_surf_dim is capped at
                    ' 0.5.
                    tbFSCentZ.Text = ((upper_cap_half_z - lower_cap_half_z) / 2).ToString
                    objHost.PlugInSendCommand("free_surf_dim := minimum((minimum(outer_cyl_half_x,outer_cyl_half_y))/2, (len_cyl + upper_cap_half_z + lower_cap_half_z) / 2)")
                    objHost.PlugInSendCommand("print free_surf_dim")
                End If
            End If

            ' The dump name comes from built_block_count, which this method has just reset to 0.
            objHost.PlugInSendCommand("dump """ & fwdPath & "work/Preb_fueltank_tmp_" & built_block_count.ToString & ".dmp""")

            load_initial = True

        End If
        free_surface_load = False
        rbCLInterface.Enabled = False
        rbClosedSurfCL.Enabled = False
        rbTorusInterface.Enabled = False
        rbHybridInterface.Enabled = False
        ' The CL interface needs equal caps, and with len_cyl 0 both caps must also be elliptic.
        ' Example: caps 1 and 1 with len_cyl 0 and a conical upper cap leaves it disabled.
        If len_cyl > 0 Then
            If upper_cap_half_z = lower_cap_half_z Then
                rbCLInterface.Enabled = True
            End If
        Else
            If upper_cap_half_z = lower_cap_half_z Then
                If rbUpperEllipse.Checked And rbLowerEllipse.Checked Then
                    rbCLInterface.Enabled = True
                End If
            End If
        End If
        ' A disabled option is also unchecked, so an earlier choice cannot stay selected.
        If rbCLInterface.Enabled = False Then
            rbCLInterface.Checked = False
        End If
        objHost.PlugInSetParNameAcqValue(False)
    End Sub
    '---------------------------------------------------------------------------------------------
    '---------------------------------------------------------------------------------------------
    Private Sub tbNumberRingBaf_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbNumberRingBaf.TextChanged
        ' Empty or non-integer text, or a value beyond the Short range, leaves the rows as they
        ' are. The handler runs on every edit.
        Dim n_baf As Short
        If Not Short.TryParse(tbNumberRingBaf.Text, n_baf) Then Exit Sub
        ' Each row gets the count and its zero-based index, 0 through 11; the handler has no
        ' thirteenth row to pass.
        textbox_stats(labRingBaf_1, tbInnerRad_1, tbMultipZLoc_1, n_baf, 0)
        textbox_stats(labRingBaf_2, tbInnerRad_2, tbMultipZLoc_2, n_baf, 1)
        textbox_stats(labRingBaf_3, tbInnerRad_3, tbMultipZLoc_3, n_baf, 2)
        textbox_stats(labRingBaf_4, tbInnerRad_4, tbMultipZLoc_4, n_baf, 3)
        textbox_stats(labRingBaf_5, tbInnerRad_5, tbMultipZLoc_5, n_baf, 4)
        textbox_stats(labRingBaf_6, tbInnerRad_6, tbMultipZLoc_6, n_baf, 5)
        textbox_stats(labRingBaf_7, tbInnerRad_7, tbMultipZLoc_7, n_baf, 6)
        textbox_stats(labRingBaf_8, tbInnerRad_8, tbMultipZLoc_8, n_baf, 7)
        textbox_stats(labRingBaf_9, tbInnerRad_9, tbMultipZLoc_9, n_baf, 8)
        textbox_stats(labRingBaf_10, tbInnerRad_10, tbMultipZLoc_10, n_baf, 9)
        textbox_stats(labRingBaf_11, tbInnerRad_11, tbMultipZLoc_11, n_baf, 10)
        textbox_stats(labRingBaf_12, tbInnerRad_12, tbMultipZLoc_12, n_baf, 11)
    End Sub
End Class
