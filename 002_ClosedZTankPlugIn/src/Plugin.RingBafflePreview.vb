' Builds a ring-baffle preview of the tank by writing a command script to FILE_NAME and then
' loading it into the host. btnPrev_Click calls Save_Prebuilt_NCTank, loads the temporary tank
' dump and overwrites FILE_NAME with a header. For each baffle it reads that row's inputs through
' txtbox_getxt, appends variable, constraint, quantity and refine definitions, and passes the
' labels to preb_ring_baffle. Per-baffle command names are joined into overall scripts that are
' written after the loop, and only then does the host read the finished file. textbox_stats shows
' or hides one input row based on the baffle count.
Imports System.IO

Imports SEFITPlugInAPI
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows a row's label and both text boxes exactly when baf_num &gt; tb_ind and hides them
    ''' otherwise. For example, with baf_num 3 the row with tb_ind 2 is shown and the row with
    ''' tb_ind 3 is hidden.
    ''' </summary>
    Private Sub textbox_stats(txtlab As Label, txtbox1 As TextBox, txtbox2 As TextBox, baf_num As Integer, tb_ind As Integer)
        If (baf_num > tb_ind) Then
            txtlab.Visible = True
            txtbox1.Visible = True
            txtbox2.Visible = True
        Else
            txtlab.Visible = False
            txtbox1.Visible = False
            txtbox2.Visible = False
        End If
    End Sub
    Private Sub btnPrev_Click(sender As Object, e As EventArgs) Handles btnPrev.Click
        Dim rbcount As Integer = 1
        Dim radInner As Double
        Dim baf_width As Double
        Dim ZLoc As Double
        Dim rad_const_width_eta As Double
        Dim Sindx As Integer
        Dim const_width_eta_idx As Integer
        Dim ringbafLabelStem As String = "ringbaf_v_id_"
        Dim ringbafIDLabel As String
        Dim ringbafEdgeLabelStem As String = "ringbaf_e_id_"
        Dim ringbafEdgeIDLabel As String
        Dim ringbafFaceLabelStem As String = "ringbaf_f_id_"
        Dim ringbafFaceIDLabel As String
        Dim XringbafLabelstem As String = "x_ringbaf_"
        Dim xringbafLabel As String
        Dim etaLabelstem As String = "eta4XLoc_"
        Dim etaLabel As String
        Dim radInnerLabelstem As String = "rad_inner_"
        Dim RadInnerLabel As String
        Dim radOuterLabelstem As String = "rad_outer_"
        Dim RadOuterLabel As String
        Dim Consadjringbaf As String = "{"
        Dim baf_cl_v_check As String = "{"
        Dim Show_ringbaf As String = "{"
        Dim Hide_ringbaf As String = "{"
        Dim baf_count As Short

        ' The suffix is appended before Save_Prebuilt_NCTank is called.
        dmpName = dmpName & "_baffle"
        Save_Prebuilt_NCTank()

        ' Non-numeric text, values outside the Int16 range and more than 12 baffles are rejected. Zero is
        ' accepted: the loop below then does not run, but the header and the overall scripts are
        ' still written.
        If (tbNumberRingBaf.TextLength = 0) Then
            objHost.PlugInShowMessage("Please enter an integer for number of baffles!", "Prebuilt Cylindrical Container")
            Exit Sub
        ElseIf (Not Short.TryParse(tbNumberRingBaf.Text, baf_count) OrElse baf_count < 0) Then
            objHost.PlugInShowMessage("Please enter a positive integer for number of baffles!", "Prebuilt Cylindrical Container")
            Exit Sub
        ElseIf (baf_count > 12) Then
            objHost.PlugInShowMessage("Please enter at most 12 baffles!", "Prebuilt Cylindrical Container")
            Exit Sub
        End If

        ' The dump is loaded with quietload on, so the script appended below is read on top of
        ' this geometry.
        objHost.PlugInSendCommand("quietload on")
        objHost.PlugInSendCommand("load " & Chr(34) & fwdPath & "work/Preb_fueltank_tmp.dmp" & Chr(34))
        objHost.PlugInSendCommand("quietload off")

        ' CreateText truncates any earlier script, so each preview starts from a fresh file. The
        ' Using block closes it before the per-baffle appends reopen it.
        Using writer As StreamWriter = File.CreateText(FILE_NAME)
            writer.WriteLine("ring_baf_idx := 1")
            ring_baf_idx = True
            ' rad_inner_min starts at the tank radius, and each baffle lowers it through the
            ' minimum() line written inside the loop.
            writer.WriteLine("rad_inner_min := rad")
            writer.WriteLine("define rad_inner_array real[" & tbNumberRingBaf.Text & "]")
            writer.WriteLine("define x_ringbaf_array real[" & tbNumberRingBaf.Text & "]")
        End Using

        'Iterate through the baffle number, inner radius, and x location. Get values and create attributes, vertex loop
        Try
        ' The loop runs once for each rbcount from 1 to the count. A count of 0 makes the
        ' condition false at once. The text was already checked with Short.TryParse, so this
        ' conversion does not throw.
        While (rbcount <> Convert.ToInt16(tbNumberRingBaf.Text) + 1)
            ' Only the row whose index equals rbcount writes the ByRef values; counts above 12, for
            ' which no row matches, are rejected above.
            txtbox_getxt(tbInnerRad_1, tbMultipZLoc_1, 1, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_2, tbMultipZLoc_2, 2, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_3, tbMultipZLoc_3, 3, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_4, tbMultipZLoc_4, 4, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_5, tbMultipZLoc_5, 5, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_6, tbMultipZLoc_6, 6, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_7, tbMultipZLoc_7, 7, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_8, tbMultipZLoc_8, 8, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_9, tbMultipZLoc_9, 9, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_10, tbMultipZLoc_10, 10, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_11, tbMultipZLoc_11, 11, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)
            txtbox_getxt(tbInnerRad_12, tbMultipZLoc_12, 12, rbcount, radInner, baf_width, ZLoc, rad_const_width_eta, Sindx, const_width_eta_idx)


            ' Every script name carries the baffle number as a suffix, so the definitions for
            ' different baffles do not collide in the host.
            ringbafIDLabel = ringbafLabelStem & rbcount.ToString
            ringbafEdgeIDLabel = ringbafEdgeLabelStem & rbcount.ToString
            ringbafFaceIDLabel = ringbafFaceLabelStem & rbcount.ToString
            RadInnerLabel = radInnerLabelstem & rbcount.ToString
            RadOuterLabel = radOuterLabelstem & rbcount.ToString

            xringbafLabel = XringbafLabelstem & rbcount.ToString
            etaLabel = etaLabelstem & rbcount.ToString

            Using writer As StreamWriter = File.AppendText(FILE_NAME)
                writer.WriteLine("define " & ringbafIDLabel & " integer[16]")
                writer.WriteLine("define " & ringbafEdgeIDLabel & " integer[32]")
                writer.WriteLine("define " & ringbafFaceIDLabel & " integer[16]")

                ' const_width_eta_idx is 1 when the row gives an explicit location. In that case
                ' ZLoc is written as a literal, with a comma decimal separator from the current
                ' culture changed to a dot for the script.
                If (const_width_eta_idx = 1) Then
                    writer.WriteLine(xringbafLabel & ":= " & ZLoc.ToString.Replace(",", "."))
                ElseIf (const_width_eta_idx = 2) Then

                    ' When a fill fraction eta is given, the branch is chosen by where
                    ' eta*vol_total falls: within the lower cap volume
                    ' 2/3·π·rad²·lower_cap_half_z, past that volume plus the cylinder volume
                    ' π·rad²·2·len_cyl, or in between. ZLoc is also computed here so the
                    ' outer-radius choice below can use it.
                    writer.WriteLine(etaLabel & ":=" & rad_const_width_eta.ToString.Replace(",", "."))
                    If ((rad_const_width_eta * vol_total) <= (2 * Math.PI / 3 * rad ^ 2 * lower_cap_half_z)) Then
                        ' The lower-cap case inverts the cap's volume-versus-height relation with
                        ' the trigonometric cubic solution. It writes the same formula into the
                        ' script as a conditional.
                        ZLoc = -(len_cyl + 2 * lower_cap_half_z * Math.Cos((1 / 3) * Math.Acos(-1 + (3 / 2 * rad_const_width_eta * vol_total) / Math.PI / lower_cap_half_z / (rad ^ 2)) + 4 * Math.PI / 3))
                        writer.WriteLine("if " & etaLabel & "* vol_total < 2/3*pi*rad^2*lower_cap_half_z then " &
                                         xringbafLabel & ":= -(len_cyl+ 2*lower_cap_half_z*Cos(1/3*acos(-1+3/2* " & etaLabel & "*vol_total/pi/lower_cap_half_z/rad^2)+ 4*pi/3))")

                    ElseIf ((rad_const_width_eta * vol_total) >= ((2 * Math.PI / 3 * rad ^ 2 * lower_cap_half_z) + (Math.PI * rad ^ 2 * 2 * len_cyl))) Then

                        ' The upper-cap case uses the volume left above the baffle,
                        ' (1-eta)*vol_total, and is written to the script as a numeric value
                        ' rather than a formula.
                        ZLoc = len_cyl + 2 * upper_cap_half_z * Math.Cos((1 / 3) * Math.Acos(3 / 2 / rad ^ 2 / upper_cap_half_z * (1 - rad_const_width_eta) / Math.PI * vol_total - 1) + 4 * Math.PI / 3)
                        writer.WriteLine(xringbafLabel & ":= " & ZLoc.ToString.Replace(",", ".").Replace(",", "."))

                    Else
                        ' In the cylinder the height is linear in volume. For example, with rad 1,
                        ' lower_cap_half_z 0.5, len_cyl 2, vol_total 14π/3 and eta 0.5, the result
                        ' is (7π/3 − π/3)/π − 2 = 0, the middle of the cylinder.
                        ZLoc = ((vol_total * rad_const_width_eta) - (2 * (Math.PI / 3) * rad ^ 2 * lower_cap_half_z)) / (Math.PI * rad ^ 2) - len_cyl
                        writer.WriteLine("if " & etaLabel & "* vol_total > 2/3*pi*rad^2*lower_cap_half_z then " & xringbafLabel & ":= ( " & etaLabel & "*vol_total -2/3*pi*rad^2*lower_cap_half_z)/(pi*rad^2) - len_cyl")

                    End If

                End If

                ' Sindx 1 writes the given inner radius. Sindx 2 writes script conditionals that
                ' subtract the width from the local wall radius: rad in the cylinder, and the
                ' ellipsoidal cap radius beyond ±len_cyl.
                If (Sindx = 1) Then
                    writer.WriteLine(RadInnerLabel & ":= " & radInner.ToString.Replace(",", "."))

                ElseIf (Sindx = 2) Then
                    writer.WriteLine("if " & xringbafLabel & " < -len_cyl then " & RadInnerLabel & ":= rad*sqrt(1-(" & xringbafLabel & "+len_cyl)^2/lower_cap_half_z^2)-" & baf_width.ToString.Replace(",", "."))
                    writer.WriteLine("if " & xringbafLabel & " >= -len_cyl then " & RadInnerLabel & ":= rad-" & baf_width.ToString.Replace(",", "."))
                    ' This is written after the cylinder line, so when x > len_cyl the cap value
                    ' overwrites the rad-width value that the previous line already assigned.
                    writer.WriteLine("if " & xringbafLabel & " > len_cyl then " & RadInnerLabel & ":= rad* sqrt(1-(" & xringbafLabel & "-len_cyl)^2/upper_cap_half_z^2)-" & baf_width.ToString.Replace(",", "."))

                End If

                writer.WriteLine("x_min_unfix := min(vertex where not fixed,x)")
                writer.WriteLine("x_max_unfix := max(vertex where not fixed,x)")

                ' The running minimum tells cons_adj_ringbaf_overall whether any free vertex has
                ' gone past the innermost baffle edge.
                writer.WriteLine("rad_inner_min := minimum(rad_inner_min, rad_inner_" & rbcount.ToString.Replace(",", ".") & ")")
                ' The counter and the two flags are reset for each baffle. Consadjringbaf tests
                ' cons_adj_ringbaf_idx_N and do_topo_cl_idx_N, and sets the former to 0 after the
                ' topology step has run.
                writer.WriteLine("cl_v_count_rb" & rbcount.ToString & ":=0")
                writer.WriteLine("cons_adj_ringbaf_idx_" & rbcount.ToString & ":=1")
                writer.WriteLine("do_topo_cl_idx_" & rbcount.ToString & ":=0")
                writer.WriteLine("")
            End Using

            ' The outer radius follows the wall at the baffle's location: rad inside the cylinder,
            ' and rad·sqrt(1−(x∓len_cyl)²/h²) in the upper or lower cap. The choice uses ZLoc as
            ' computed in this method.
            If (ZLoc <= len_cyl And ZLoc >= -len_cyl) Then
                Using writer As StreamWriter = File.AppendText(FILE_NAME)
                    writer.WriteLine(RadOuterLabel & ":= rad")
                End Using

            ElseIf (ZLoc > len_cyl) Then
                Using writer As StreamWriter = File.AppendText(FILE_NAME)
                    writer.WriteLine(RadOuterLabel & ":= rad*sqrt(1-(" & xringbafLabel & "-len_cyl)^2/upper_cap_half_z^2)")
                End Using
            ElseIf (ZLoc < -len_cyl) Then
                Using writer As StreamWriter = File.AppendText(FILE_NAME)
                    writer.WriteLine(RadOuterLabel & ":= rad*sqrt(1-(" & xringbafLabel & "+len_cyl)^2/lower_cap_half_z^2)")
                End Using

            End If

            Using writer As StreamWriter = File.AppendText(FILE_NAME)
                ' The constraints come in pairs of equality and one-sided forms for the outer
                ' edge, the inner edge and the baffle plane. The _cl_u and _cl_l constraints add a
                ' T_baf*z edge energy.
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_oe formula y^2 + z^2 = " & RadOuterLabel & "^2;}")
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_oe_nonpos nonpositive formula y^2 + z^2 - " & RadOuterLabel & "^2;}")
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_ie formula y^2 + z^2 = " & RadInnerLabel & "^2;}")
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_ie_nonpos nonpositive formula y^2 + z^2 - " & RadInnerLabel & "^2;}")
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_ie_nonneg nonnegative formula (y)^2 + (z)^2 - (rad_inner_" & rbcount.ToString & ")^2;} " & StrDup(12, vbTab))
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_x formula x=" & xringbafLabel & ";}")
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_xm formula x=" & xringbafLabel & ";}")
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_x_nonpos nonpositive formula x-" & xringbafLabel & ";}")
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_x_nonneg nonnegative formula x-" & xringbafLabel & ";}")
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_cl_u formula x =" & xringbafLabel)
                writer.WriteLine("energy:" & StrDup(12, vbTab))
                writer.WriteLine("e1: 0" & StrDup(12, vbTab))
                writer.WriteLine("e2: T_baf*z ")
                writer.WriteLine("e3: 0; } " & StrDup(11, vbTab))
                writer.WriteLine("{define constraint ringbaf_" & rbcount.ToString & "_cl_l formula x =" & xringbafLabel)
                writer.WriteLine("energy:" & vbTab & vbTab)
                writer.WriteLine("e1: 0" & vbTab & vbTab & vbTab)
                writer.WriteLine("e2: T_baf*z ")
                writer.WriteLine("e3: 0; }" & vbTab & vbTab)
                writer.WriteLine("")
                ' These two vertex integral quantities use this baffle's inner radius and T_baf.
                ' They differ only in the sign of the y*z term and of atan(z/y).
                writer.WriteLine("{define quantity point_value_1_rb" & rbcount.ToString & " energy method vertex_scalar_integral")
                writer.WriteLine("scalar_integrand: 2*(1/2*T_baf*y*z-1/2*T_baf*" & RadInnerLabel & "^2*(pi/2+atan(z/y)));}")
                writer.WriteLine("{define quantity point_value_2_rb" & rbcount.ToString & " energy method vertex_scalar_integral")
                writer.WriteLine("scalar_integrand: 2*(-1/2*T_baf*y*z-1/2*T_baf*" & RadInnerLabel & "^2*(pi/2-atan(z/y)));}")
                writer.WriteLine("")
                ' lr is written as 0, so until something reassigns it, the refine threshold
                ' 5*lr/10 is 0 and any edge with positive length on the _cl_u or _cl_l constraint
                ' is refined.
                writer.WriteLine("lr :=0")

                writer.WriteLine("cl_re_ringbaf_" & rbcount.ToString & " := {foreach edge ee where on_constraint ringbaf_" & rbcount.ToString & "_cl_u do ")
                writer.WriteLine("                                      {if ee.length > (5*lr/10) then refine ee};")
                writer.WriteLine("                                  foreach edge ee where on_constraint ringbaf_" & rbcount.ToString & "_cl_l do ")
                writer.WriteLine("                                      {if ee.length > (5*lr/10) then refine ee}")
                writer.WriteLine("                                  }")

            End Using

            'Assign constraints to the current baffle
            preb_ring_baffle(ringbafIDLabel, ringbafEdgeIDLabel, ringbafFaceIDLabel, RadInnerLabel, xringbafLabel, rbcount, Convert.ToInt16(tbNumberRingBaf.Text))
            ' Each baffle adds a clause in which cons_adj_ringbaf_Na always runs, and the rest
            ' runs only while that baffle's idx flag is 1. The leading "{" plus this "; ..." text
            ' gives a brace block that is closed after the loop.
            Consadjringbaf = Consadjringbaf & "; cons_adj_ringbaf_" & rbcount.ToString & "a; " & _
                "if cons_adj_ringbaf_idx_" & rbcount.ToString & "==1 then " & _
                " {cons_adj_ringbaf_" & rbcount.ToString & "; if do_topo_cl_idx_" & rbcount.ToString & " == 1 then " _
                & " {cl_v_check_" & rbcount.ToString & "; topo_cl_" & rbcount.ToString & "; cons_adj_ringbaf_idx_" & rbcount.ToString & ":= 0 }}"


            baf_cl_v_check = baf_cl_v_check & "; cl_v_check_" & rbcount.ToString & "; cl_zone_" & rbcount.ToString & ";"
            ' The show and hide scripts recolour the fixed facets lying on each baffle's _x plane,
            ' blue or clear.
            Show_ringbaf = Show_ringbaf & "set facet color blue where fixed && on_constraint ringbaf_" & rbcount.ToString & "_x;"
            Hide_ringbaf = Hide_ringbaf & "set facet color clear where fixed && on_constraint ringbaf_" & rbcount.ToString & "_x;"

            Using writer As StreamWriter = File.AppendText(FILE_NAME)
                ' This is rewritten for every baffle, so the script ends with x_ringbaf_max set to
                ' the last baffle's location.
                writer.WriteLine("x_ringbaf_max := " & xringbafLabel)
                writer.WriteLine("")
            End Using

            rbcount = rbcount + 1
        End While
        Catch ex As FormatException
            objHost.PlugInShowMessage("Please enter a real number for each baffle's size and location!", "Prebuilt Cylindrical Container")
            Exit Sub
        End Try

        Consadjringbaf = Consadjringbaf & "}"
        baf_cl_v_check = baf_cl_v_check & "}"

        Using writer As StreamWriter = File.AppendText(FILE_NAME)
            ' The per-baffle adjustments run only when some free vertex lies farther from the axis
            ' than the smallest inner radius.
            writer.WriteLine("cons_adj_ringbaf_overall := {x_min_unfix := min(vertex where not fixed,x);")
            writer.WriteLine("                             if max(vertex where not fixed, y^2+z^2) > rad_inner_min^2 then ")
            writer.WriteLine("                                  {" & Consadjringbaf)
            writer.WriteLine("                                  }")
            writer.WriteLine("                            }")
            writer.WriteLine("ringbaf_post_converg := {}")
            writer.WriteLine("show_ringbaf := " & Show_ringbaf & "}")
            writer.WriteLine("hide_ringbaf := " & Hide_ringbaf & "}")
            writer.WriteLine("V 3; u")

        End Using

        objHost.PlugInSendCommand("quietload on")
        ' The file was closed by the Using block above, and backslashes are turned into forward
        ' slashes for the read command.
        objHost.PlugInSimpleLoad("read " & Chr(34) & FILE_NAME.Replace("\", "/") & Chr(34))
        objHost.PlugInSendCommand("cons_adj_ringbaf_idx := 1")
        objHost.PlugInSendCommand("quietload off")
        objHost.PlugInSendCommand("showq")
        objHost.PlugInSendCommand("quiet off")
    End Sub


    ''' <summary>
    ''' Acts only on the row whose tb_ind equals counter. The rbInnerRad and rbZLoc radio buttons
    ''' decide which ByRef value is written and set Sidx or Lidx to 1 or 2. Values that are not
    ''' written keep whatever the caller last held, for example baf_width from an earlier baffle.
    ''' </summary>
    Private Sub txtbox_getxt(txtbox1 As TextBox, txtbox2 As TextBox, tb_ind As Integer, counter As Integer, ByRef rad_inner As Double, ByRef width As Double, ByRef ZLoc As Double, ByRef eta As Double, ByRef Sidx As Integer, ByRef Lidx As Integer)

        If (counter = tb_ind) Then
            If (rbInnerRad.Checked) Then
                'ring baf is based on inner radius
                rad_inner = Convert.ToDouble(txtbox1.Text)
                Sidx = 1
            Else
                'ring baf is based on thickness
                width = Convert.ToDouble(txtbox1.Text)
                Sidx = 2
            End If

            If (rbZLoc.Checked) Then
                'ring baf is based on Z location
                ZLoc = Convert.ToDouble(txtbox2.Text)
                Lidx = 1
            Else
                eta = Convert.ToDouble(txtbox2.Text)
                Lidx = 2
            End If

        End If
    End Sub
End Class
