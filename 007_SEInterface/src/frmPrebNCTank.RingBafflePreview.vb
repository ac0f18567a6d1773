' Builds and loads a preview of up to twelve ring-shaped baffles inside a prebuilt cylindrical
' container. A button click checks the baffle count and reloads a saved container state into the
' gSEProcess process. It then writes a script file, FILE_NAME, that declares each baffle's
' position, radii, constraints, quantities and refinement command, and has the process read that
' file. txtbox_getxt takes each baffle's values from a numbered pair of text boxes, with radio
' buttons deciding whether they mean an inner radius or a width, and an axial position or a fill
' fraction. Per-baffle command lists are joined into overall commands written at the end.
Partial Public Class frmPrebNCTank
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The script file is rebuilt from scratch on every click. CreateText truncates it, and each
    ''' later block reopens it for appending, so the order of writes is the order the script runs
    ''' when read.
    ''' </summary>
    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        Dim rad_in As Double
        Dim width As Double
        Dim eta_inp As Double        'eta values
        Dim eta As String
        Dim ZLoc As Double
        Dim Sidx As Integer
        Dim Lidx As Integer

        Dim countVar = 1
        Dim posB As String = "x_ringbaf_"
        Dim posZ As String = "eta4XLoc_"

        Dim rad_in_st As String = "rad_inner_"
        Dim rad_out_st As String = "rad_outer_"
        Dim vtst As String = "ringbaf_v_id_"
        Dim etst As String = "ringbaf_e_id_"
        Dim ftst As String = "ringbaf_f_id_"
        Dim x_ringbaf_ite As String
        ' These strings collect per-baffle commands across loop passes. Each opens with "{" and
        ' gets its closing brace after the loop, so the last baffle's text must be added before
        ' closing.
        Dim zconscon As String = "{"
        Dim zeconscon As String = "{"
        Dim zsscon As String = "{"
        Dim zhideinn As String = "{"

        If tbNumberRingBaf.TextLength = 0 Then
            show_message("Please enter an integer for number of baffles!", "Prebuilt Cylindrical Container")
            Exit Sub
        End If

        ' Zero passes this check and is allowed. Negative counts, text that is not an integer and
        ' counts above 12 are rejected.
        Dim nBaf As Short
        If Not Short.TryParse(tbNumberRingBaf.Text, nBaf) OrElse nBaf < 0 Then
            show_message("Please enter a positive integer for number of baffles!", "Prebuilt Cylindrical Container")
            Exit Sub
        ElseIf nBaf > 12 Then
            show_message("Please enter at most 12 baffles!", "Prebuilt Cylindrical Container")
            Exit Sub
        Else
            Try
            ' The saved tank state is reloaded before anything else, so baffles from an earlier
            ' preview are discarded and the script's names such as rad, len_cyl and vol_total
            ' refer to that state.
            SendCommand("quietload on", gSEProcess)
            SendCommand("load """ & fwdpath & "work/Preb_fueltank_tmp.dmp""", gSEProcess)
            SendCommand("quietload off", gSEProcess)

            ' Quiet mode is turned on only when command echo is off, but "quiet off" is sent at
            ' the end either way.
            If Not (gComEchoed) Then
                SendCommand("quiet on", gSEProcess)
            End If

            Using sw As IO.StreamWriter = IO.File.CreateText(FILE_NAME)
                sw.WriteLine("ring_baf_idx := 1")       'for determine whether to check constraints using volume conservation
                ring_baf_idx = True
                sw.WriteLine("rad_inner_min := rad")
                ' Array sizes come from the raw count text. That text has already parsed as 0 to
                ' 12, so the script sees a plain integer.
                sw.WriteLine("define rad_inner_array real[" & tbNumberRingBaf.Text & "]")
                sw.WriteLine("define x_ringbaf_array real[" & tbNumberRingBaf.Text & "]")
            End Using

            ' A count of 0 skips the loop, but the header, the zero-length arrays and the overall
            ' commands are still written and read. Text that is not an integer is rejected by the
            ' check above.
            Do Until countVar = Convert.ToInt16(tbNumberRingBaf.Text) + 1
                ' Only the call whose index equals countVar assigns anything. The ByRef values are
                ' declared outside the loop, so a value that is not set keeps the previous
                ' baffle's value. Counts above 12, for which no box matches, are rejected above.
                txtbox_getxt(tbInnerRad_1, tbMultipZLoc_1, 1, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_2, tbMultipZLoc_2, 2, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_3, tbMultipZLoc_3, 3, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_4, tbMultipZLoc_4, 4, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_5, tbMultipZLoc_5, 5, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_6, tbMultipZLoc_6, 6, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_7, tbMultipZLoc_7, 7, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_8, tbMultipZLoc_8, 8, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_9, tbMultipZLoc_9, 9, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_10, tbMultipZLoc_10, 10, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_11, tbMultipZLoc_11, 11, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)
                txtbox_getxt(tbInnerRad_12, tbMultipZLoc_12, 12, countVar, rad_in, width, ZLoc, eta_inp, Sidx, Lidx)

                ' Per-baffle names are formed by appending the index, so baffle 3 uses
                ' ringbaf_v_id_3, rad_inner_3, x_ringbaf_3, eta4XLoc_3 and so on.
                Dim vt As String = vtst & countVar.ToString
                Dim et As String = etst & countVar.ToString
                Dim ft As String = ftst & countVar.ToString

                Dim rad_in_x As String = rad_in_st & countVar.ToString
                Dim rad_out_x As String = rad_out_st & countVar.ToString
                x_ringbaf_ite = posB & countVar.ToString
                eta = posZ & countVar.ToString

                Using sw As IO.StreamWriter = IO.File.AppendText(FILE_NAME)
                    sw.WriteLine("define " & vt & " integer[16]")
                    sw.WriteLine("define " & et & " integer[32]")
                    sw.WriteLine("define " & ft & " integer[16]")

                    ' Lidx 1 means the text box held the axial position itself. Lidx 2 means it
                    ' held a fill fraction, which is turned into a position from the tank volume.
                    If Lidx = 1 Then
                        sw.WriteLine(x_ringbaf_ite & ":= " & ZLoc.ToString.Replace(",", "."))
                    ElseIf Lidx = 2 Then
                        sw.WriteLine(eta & ":=" & eta_inp.ToString.Replace(",", "."))
                        ' x less than or equal to (lower_cap_half_z - (-length_cyl))/2
                        If eta_inp * vol_total <= 2 / 3 * Math.PI * (rad ^ 2) * lower_cap_half_z Then
                            ' This solves the cap-volume cubic for height. With eta*vol_total = 0
                            ' it gives -(len_cyl + lower_cap_half_z), the bottom. With half the
                            ' cap volume, acos(-0.5)/3 + 4*pi/3 ≈ 4.887 and its cos ≈ 0.174,
                            ' giving -(len_cyl + 0.347*lower_cap_half_z). With the full cap volume
                            ' it gives -len_cyl.
                            ZLoc = (-(len_cyl + 2 * lower_cap_half_z * Math.Cos((1 / 3) * Math.Acos(-1 + ((3 / 2) * eta_inp * vol_total / Math.PI / lower_cap_half_z / rad ^ 2)) _
                                    + (4 * Math.PI / 3))))
                            ' In this region and the middle one, the script gets the formula in
                            ' terms of eta4XLoc_N, not a number. The VB-side ZLoc is still needed
                            ' below to pick the outer-radius formula.
                            sw.WriteLine("if " & eta & "* vol_total < 2/3*pi*rad^2*lower_cap_half_z then " & x_ringbaf_ite & ":= -(len_cyl+ 2*lower_cap_half_z*Cos(1/3*acos(-1+3/2* " & eta & "*vol_total/pi/lower_cap_half_z/rad^2)+ 4*pi/3))")
                        ElseIf eta_inp * vol_total >= 2 / 3 * Math.PI * (rad ^ 2) * lower_cap_half_z + Math.PI * (rad ^ 2) * 2 * len_cyl Then
                            'x greater than upper_cap_half_z - (length_cyl - (-length_cyl))/2
                            ZLoc = len_cyl + 2 * upper_cap_half_z * Math.Cos((1 / 3) * Math.Acos(1.5 / rad ^ 2 / upper_cap_half_z * (1 - eta_inp) / Math.PI * vol_total - 1) + (4 * Math.PI / 3))
                            ' In the upper cap the script gets the number computed here. The cubic
                            ' is solved on the volume above the baffle, (1 - eta)*vol_total, so a
                            ' value of 0 gives len_cyl + upper_cap_half_z, the top.
                            sw.WriteLine(x_ringbaf_ite & ":= " & ZLoc.ToString.Replace(",", ".").Replace(",", "."))
                            ' in between
                        Else
                            ' In the cylinder the position grows linearly with volume. For
                            ' example, rad = 1, lower_cap_half_z = 1 and len_cyl = 2 with
                            ' eta*vol_total = 2/3*pi + 2*pi gives (2*pi)/pi - 2 = 0, the middle of
                            ' the cylinder.
                            ZLoc = ((eta_inp * vol_total - (2 / 3 * Math.PI * (rad ^ 2) * lower_cap_half_z)) / (Math.PI * rad ^ 2)) - len_cyl
                            sw.WriteLine("if " & eta & "* vol_total > 2/3*pi*rad^2*lower_cap_half_z then " & x_ringbaf_ite & ":= ( " & eta & "*vol_total -2/3*pi*rad^2*lower_cap_half_z)/(pi*rad^2) - len_cyl")
                        End If
                    End If

                    ' Sidx 1 means the inner radius was entered directly. Sidx 2 means a width was
                    ' entered, and the inner radius becomes the wall radius at the baffle's
                    ' position minus that width.
                    If Sidx = 1 Then
                        sw.WriteLine(rad_in_x & ":= " & rad_in.ToString.Replace(",", "."))
                    ElseIf Sidx = 2 Then
                        If Lidx = 1 Then
                            ' These three assignments run in order when the script is read, so a
                            ' later true condition overrides an earlier one. For x > len_cyl, both
                            ' the second and third hold, and the upper-cap ellipse radius wins.
                            sw.WriteLine("if " & x_ringbaf_ite & " < -len_cyl then " & rad_in_x & ":= rad*sqrt(1-(" & x_ringbaf_ite & "+len_cyl)^2/lower_cap_half_z^2)-" & width.ToString.Replace(",", "."))
                            sw.WriteLine("if " & x_ringbaf_ite & " >= -len_cyl then " & rad_in_x & ":= rad-" & width.ToString.Replace(",", "."))
                            sw.WriteLine("if " & x_ringbaf_ite & " > len_cyl then " & rad_in_x & ":= rad* sqrt(1-(" & x_ringbaf_ite & "-len_cyl)^2/upper_cap_half_z^2)-" & width.ToString.Replace(",", "."))
                        Else
                        ' Here the region is judged from the volume instead of the position. The
                        ' thresholds are the lower cap volume and that plus the cylinder volume,
                        ' pi*rad^2*2*len_cyl.
                        sw.WriteLine("if " & eta & "* vol_total < 2/3*pi*rad^2*lower_cap_half_z then " & rad_in_x & ":= rad*sqrt(1-(" & x_ringbaf_ite & "+len_cyl)^2/lower_cap_half_z^2)-" & width.ToString.Replace(",", "."))
                        sw.WriteLine("if " & eta & "* vol_total > 2/3*pi*rad^2*lower_cap_half_z then " & rad_in_x & ":= rad-" & width.ToString.Replace(",", "."))
                        sw.WriteLine("if " & eta & "* vol_total > (2/3*pi*rad^2*lower_cap_half_z" & " + pi*rad^2*2*len_cyl) then " & rad_in_x & ":= rad* sqrt(1-(" & x_ringbaf_ite & "-len_cyl)^2/upper_cap_half_z^2)-" & width.ToString.Replace(",", "."))
                        End If
                    End If

                    ' These minimum and maximum positions of unfixed vertices are recomputed after
                    ' each baffle's definitions, so they reflect the state at the time the script
                    ' is read.
                    sw.WriteLine("x_min_unfix := min(vertex where not fixed,x)")
                    sw.WriteLine("x_max_unfix := max(vertex where not fixed,x)")
                    ' rad_inner_min starts at rad in the header and shrinks to the smallest inner
                    ' radius over all baffles. The overall adjustment command later compares
                    ' against it.
                    sw.WriteLine("rad_inner_min := minimum(rad_inner_min, rad_inner_" & countVar.ToString.Replace(",", ".") & ")")

                    ' These per-baffle flags are read by the command list built in zconscon.
                    ' cons_adj_ringbaf_idx_N = 1 lets that baffle's adjustment run, and it is
                    ' reset to 0 after the topology commands run.
                    sw.WriteLine("cl_v_count_rb" & countVar.ToString & ":=0")
                    sw.WriteLine("cons_adj_ringbaf_idx_" & countVar.ToString & ":=1")
                    sw.WriteLine("do_topo_cl_idx_" & countVar.ToString & ":=0")
                    sw.WriteLine("")
                End Using

                ' The outer radius follows the container wall at the baffle position: rad inside
                ' the cylinder, and the ellipse of the matching end cap beyond either end.
                If ZLoc <= len_cyl And ZLoc >= -len_cyl Then
                    Using sw As IO.StreamWriter = IO.File.AppendText(FILE_NAME)

                        sw.WriteLine(rad_out_x & ":= rad")
                    End Using

                ElseIf ZLoc > len_cyl Then
                    Using sw As IO.StreamWriter = IO.File.AppendText(FILE_NAME)
                        sw.WriteLine(rad_out_x & ":= rad*sqrt(1-(" & x_ringbaf_ite & "-len_cyl)^2/upper_cap_half_z^2)")
                    End Using

                ElseIf ZLoc < -len_cyl Then
                    Using sw As IO.StreamWriter = IO.File.AppendText(FILE_NAME)
                        sw.WriteLine(rad_out_x & ":= rad*sqrt(1-(" & x_ringbaf_ite & "+len_cyl)^2/lower_cap_half_z^2)")
                    End Using

                End If

                Using sw As IO.StreamWriter = IO.File.AppendText(FILE_NAME)
                    ' The outer and inner edge constraints are circles y^2 + z^2 = radius^2 about
                    ' the x axis. The nonpositive and nonnegative forms bound a point to inside or
                    ' outside each circle.
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_oe formula y^2 + z^2 = " & rad_out_x & "^2;}")
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_oe_nonpos nonpositive formula y^2 + z^2 - " & rad_out_x & "^2;}")

                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_ie formula y^2 + z^2 = " & rad_in_x & "^2;}")
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_ie_nonpos nonpositive formula y^2 + z^2 - " & rad_in_x & "^2;}")
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_ie_nonneg nonnegative formula (y)^2 + (z)^2 - (rad_inner_" & countVar.ToString & ")^2;} " & StrDup(12, vbTab))

                    ' The _x and _xm constraints both pin points to the plane x = x_ringbaf_N, and
                    ' the nonpositive and nonnegative forms keep points on one side of it.
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_x formula x=" & x_ringbaf_ite & ";}")
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_xm formula x=" & x_ringbaf_ite & ";}")
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_x_nonpos nonpositive formula x-" & x_ringbaf_ite & ";}")
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_x_nonneg nonnegative formula x-" & x_ringbaf_ite & ";}")

                    ' The two contact-line constraints share the same plane and edge energy,
                    ' T_baf*z as the e2 component. The statement spans several written lines and
                    ' closes with "; }".
                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_cl_u formula x =" & x_ringbaf_ite)
                    sw.WriteLine("energy:" & StrDup(12, vbTab))
                    sw.WriteLine("e1: 0" & StrDup(12, vbTab))
                    sw.WriteLine("e2: T_baf*z ")
                    sw.WriteLine("e3: 0; } " & StrDup(11, vbTab))

                    sw.WriteLine("{define constraint ringbaf_" & countVar.ToString & "_cl_l formula x =" & x_ringbaf_ite)
                    sw.WriteLine("energy:" & StrDup(2, vbTab))
                    sw.WriteLine("e1: 0" & StrDup(3, vbTab))
                    sw.WriteLine("e2: T_baf*z ")
                    sw.WriteLine("e3: 0; }" & StrDup(2, vbTab))
                    sw.WriteLine("")
                    ' Two vertex scalar integrals per baffle use the inner radius in an atan(z/y)
                    ' term. One uses pi/2 + atan, the other pi/2 - atan, with the y*z term
                    ' changing sign between them.
                    sw.WriteLine("{define quantity point_value_1_rb" & countVar.ToString & " energy method vertex_scalar_integral")
                    sw.WriteLine("scalar_integrand: 2*(1/2*T_baf*y*z-1/2*T_baf*" & rad_in_x & "^2*(pi/2+atan(z/y)));}")
                    sw.WriteLine("{define quantity point_value_2_rb" & countVar.ToString & " energy method vertex_scalar_integral")
                    sw.WriteLine("scalar_integrand: 2*(-1/2*T_baf*y*z-1/2*T_baf*" & rad_in_x & "^2*(pi/2-atan(z/y)));}")

                    sw.WriteLine("")
                    ' cl_re_ringbaf_N refines contact-line edges longer than 5*lr/10. With lr left
                    ' at 0 as written here, that threshold is 0.
                    sw.WriteLine("lr :=0")

                    sw.WriteLine("cl_re_ringbaf_" & countVar.ToString & " := {foreach edge ee where on_constraint ringbaf_" & countVar.ToString & "_cl_u do ")
                    sw.WriteLine("                                      {if ee.length > (5*lr/10) then refine ee};")
                    sw.WriteLine("                                  foreach edge ee where on_constraint ringbaf_" & countVar.ToString & "_cl_l do ")
                    sw.WriteLine("                                      {if ee.length > (5*lr/10) then refine ee}")
                    sw.WriteLine("                                  }")
                End Using

                ' preb_ring_baffle is called only after this baffle's variables, radii and
                ' constraints are in the file. It receives the element-id array names and the
                ' total count.
                preb_ring_baffle(vt, et, ft, rad_in_x, x_ringbaf_ite, countVar, Convert.ToInt16(tbNumberRingBaf.Text))

                'Create constraint such that only when constraints are achievable we check the symmetricization
                zconscon = zconscon & "; cons_adj_ringbaf_" & countVar.ToString & "a; " & "if cons_adj_ringbaf_idx_" & countVar.ToString & "==1 then " & " {cons_adj_ringbaf_" & countVar.ToString & "; " & "if do_topo_cl_idx_" & countVar.ToString & " == 1 then " & " {cl_v_check_" & countVar.ToString & "; " & "topo_cl_" & countVar.ToString & "; " & "cons_adj_ringbaf_idx_" & countVar.ToString & ":= 0 }}"
                zeconscon = zeconscon & "; cl_v_check_" & countVar.ToString & "; " & "cl_zone_" & countVar.ToString & ";"
                ' Every baffle adds one facet-colour command for facets that are fixed and lie on
                ' its _x plane, blue to show and clear to hide.
                zsscon = zsscon & "set facet color blue where fixed && on_constraint ringbaf_" & countVar.ToString & "_x;"
                zhideinn = zhideinn & "set facet color clear where fixed && on_constraint ringbaf_" & countVar.ToString & "_x;"

                Using sw As IO.StreamWriter = IO.File.AppendText(FILE_NAME)
                    ' This is rewritten after each baffle, so the script ends with x_ringbaf_max
                    ' equal to the last baffle's position, not a computed maximum.
                    sw.WriteLine("x_ringbaf_max := " & x_ringbaf_ite)
                    sw.WriteLine("")
                End Using
                countVar = countVar + 1
            Loop

            zconscon = zconscon & "}"
            zeconscon = zeconscon & "}"

            Using sw As IO.StreamWriter = IO.File.AppendText(FILE_NAME)
                ' The overall adjustment runs the joined per-baffle steps only when some unfixed
                ' vertex lies farther from the axis than the smallest inner radius.
                sw.WriteLine("cons_adj_ringbaf_overall := {x_min_unfix := min(vertex where not fixed,x);")
                sw.WriteLine("                             if max(vertex where not fixed, y^2+z^2) > rad_inner_min^2 then ")
                sw.WriteLine("                                  {" & zconscon)
                sw.WriteLine("                                  }")
                sw.WriteLine("                            }")
                sw.WriteLine("ringbaf_post_converg := {}")
                sw.WriteLine("show_ringbaf := " & zsscon & "}")
                sw.WriteLine("hide_ringbaf := " & zhideinn & "}")
                sw.WriteLine("V 3; u")
            End Using
            SendCommand("quietload on", gSEProcess)

            ' The file is read only after every block has been written and closed. Backslashes are
            ' turned into forward slashes for the read command's path.
            ProcessCommand("read """ & FILE_NAME.Replace("\", "/") & """")

            SendCommand("cons_adj_ringbaf_idx := 1", gSEProcess)

            SendCommand("quietload off", gSEProcess)

            ProcessCommand("showq")

            SendCommand("quiet off", gSEProcess)
            Catch ex As FormatException
                show_message("Please enter a real number for each baffle's size and location!", "Prebuilt Cylindrical Container")
                SendCommand("quiet off", gSEProcess)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Values come back through ByRef arguments, and only the call whose tb_ind equals counter
    ''' changes them. The other eleven calls in a loop pass leave every argument unchanged.
    ''' </summary>
    Private Sub txtbox_getxt(ByVal txtbox1 As TextBox, ByVal txtbox2 As TextBox, ByVal tb_ind As Integer, ByVal counter As Integer, ByRef rad_inner As Double, ByRef width As Double, ByRef ZLoc As Double, ByRef eta As Double, ByRef Sidx As Integer, ByRef Lidx As Integer)
        If counter = tb_ind Then
            ' The radio buttons apply to all baffles alike. Sidx and Lidx record which meaning was
            ' read, so the caller knows which of the ByRef values is current.
            If rbInnerRad.Checked = True Then
                rad_inner = Convert.ToDouble(txtbox1.Text)
                Sidx = 1
            Else
                width = Convert.ToDouble(txtbox1.Text)
                Sidx = 2
            End If

            If rbZLoc.Checked = True Then
                ZLoc = Convert.ToDouble(txtbox2.Text)
                Lidx = 1
            Else
                eta = Convert.ToDouble(txtbox2.Text)
                Lidx = 2
            End If
        End If
    End Sub

End Class
