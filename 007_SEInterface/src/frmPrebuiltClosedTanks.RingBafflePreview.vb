' Builds a ring-baffle preview for the prebuilt closed tank. btnPrev_Click reloads a base dump
' into the SE process and writes a command script to FILE_NAME giving each baffle's position,
' radii, constraints and quantities. It then has the process read that script and dumps the result
' to a second file. For each baffle index s, the twelve txtbox_getxt calls pick the text-box pair
' numbered s and report through ByRef flags whether the inner edge is a radius or a width and
' whether the position is an x value or a fill fraction. The script is created once and then
' appended in several Using blocks, so the order of writes is the order the process receives
' commands.
Imports System.IO

Partial Public Class frmPrebuiltClosedTanks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Quiet mode is turned on only when commands are not echoed, and it is turned off both at the
    ''' end and on the fill-level parse failure path.
    ''' </summary>
    Private Sub btnPrev_Click(sender As Object, e As System.EventArgs) Handles btnPrev.Click

        Dim Lidx1, Sidx1 As Integer

        ' s is the 1-based baffle index; it is the suffix of every per-baffle name, and the loop
        ' ends when it reaches N+1.
        Dim s As Integer = 1
        Dim ZLoc_text, width_tx, rad_inner_txt, eta_txt As String

        rad_inner_txt = ""
        width_tx = ""
        ZLoc_text = ""
        eta_txt = ""
        Dim ringbaf_v_id, ringbaf_e_id, ringbaf_f_id, eta_tx_array As String
        Dim rad_inner_id, rad_outer_id, x_ringbaf_arr As String
        Dim ringbaf_v_pre, ringbaf_e_pre, ringbaf_f_pre, eta_tx_pre, rad_inner_pre, rad_outer_pre, x_ringbaf_pre As String
        ringbaf_v_pre = "ringbaf_v_id_"
        ringbaf_e_pre = "ringbaf_e_id_"
        ringbaf_f_pre = "ringbaf_f_id_"
        x_ringbaf_pre = "x_ringbaf_"
        eta_tx_pre = "eta4XLoc_"
        rad_inner_pre = "rad_inner_"
        rad_outer_pre = "rad_outer_"
        ' These accumulators start with an opening brace. cons_adj_ringbaf_out, topo_cl and
        ' rtn_post_converg are closed after the loop, while show_ringbaf and hide_ringbaf get
        ' their closing brace when written.
        Dim cons_adj_ringbaf_out As String = "{"
        Dim show_ringbaf As String = "{"
        Dim rtn_post_converg As String = "{"

        Dim topo_cl As String = "{"

        Dim hide_ringbaf As String = "{"

        ' An empty box is rejected before any command is sent, so the process state is left as it
        ' was.
        If tbNumberRingBaf.TextLength = 0 Then
            show_message("Please enter an integer for number of baffles!", "Prebuilt Closed Container")
            Exit Sub
        End If

        ' Convert.ToInt16 throws on non-numeric or out-of-range text. A negative count or one
        ' above 12 is caught here. A count of zero skips the loop and writes just the header and
        ' the closing commands.
        If ((Convert.ToInt16(tbNumberRingBaf.Text)) < 0) Then
            show_message("Please enter a positive integer for number of baffles!", "Prebuilt Closed Container")
            Exit Sub
        ElseIf ((Convert.ToInt16(tbNumberRingBaf.Text)) > 12) Then
            show_message("Please enter at most 12 baffles!", "Prebuilt Closed Container")
            Exit Sub
        End If

        ' The base tank dump is reloaded first, so each preview starts from the same tank state
        ' rather than from an earlier preview.
        SendCommand("quietload on", gSEProcess)
        SendCommand("load """ & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_tmp.dmp""", gSEProcess)
        SendCommand("quietload off", gSEProcess)
        If gComEchoed = False Then SendCommand("quiet on", gSEProcess)

        ' File.CreateText truncates any earlier script. rad_inner_min starts at rad and is lowered
        ' by each baffle, and both arrays are sized by the raw text of the count box.
        Using sw = File.CreateText(FILE_NAME)

            sw.WriteLine("ring_baf_idx := 1")
            ring_baf_idx = True
            sw.WriteLine("rad_inner_min := rad")
            sw.WriteLine("define rad_inner_array real[" & tbNumberRingBaf.Text & "]")
            sw.WriteLine("define x_ringbaf_array real[" & tbNumberRingBaf.Text & "]")
        End Using

        ' The loop runs s = 1..N, and N is at most 12, one text-box pair per baffle.
        Do While s <> (Convert.ToInt16(tbNumberRingBaf.Text) + 1)

            ' All twelve calls run on every pass, but txtbox_getxt acts only when its index equals
            ' s, so just one pair feeds the current baffle. The strings and flags are ByRef and
            ' keep values from earlier passes; only the fields chosen by the radio buttons are
            ' refreshed.
            txtbox_getxt(tbInnerRad_1, tbMultipZLoc_1, 1, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_2, tbMultipZLoc_2, 2, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_3, tbMultipZLoc_3, 3, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_4, tbMultipZLoc_4, 4, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_5, tbMultipZLoc_5, 5, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_6, tbMultipZLoc_6, 6, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_7, tbMultipZLoc_7, 7, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_8, tbMultipZLoc_8, 8, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_9, tbMultipZLoc_9, 9, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_10, tbMultipZLoc_10, 10, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_11, tbMultipZLoc_11, 11, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)
            txtbox_getxt(tbInnerRad_12, tbMultipZLoc_12, 12, s, rad_inner_txt, width_tx, ZLoc_text, eta_txt, Sidx1, Lidx1)

            ' Suffixing s gives names such as ringbaf_v_id_3 and rad_inner_3, so each baffle's
            ' script variables are distinct.
            ringbaf_v_id = ringbaf_v_pre & s.ToString
            ringbaf_e_id = ringbaf_e_pre & s.ToString
            ringbaf_f_id = ringbaf_f_pre & s.ToString

            rad_inner_id = rad_inner_pre & s.ToString
            rad_outer_id = rad_outer_pre & s.ToString
            x_ringbaf_arr = x_ringbaf_pre & s.ToString
            eta_tx_array = eta_tx_pre & s.ToString

            Using sw = File.AppendText(FILE_NAME)

                sw.WriteLine("define " & ringbaf_v_id & " integer[16]")
                sw.WriteLine("define " & ringbaf_e_id & " integer[32]")
                sw.WriteLine("define " & ringbaf_f_id & " integer[16]")

                ' With a direct x position, the outer radius follows the wall: rad within |x| ≤
                ' len_cyl, the long_a ellipse beyond +len_cyl, and the long_b ellipse beyond
                ' -len_cyl. Example: rad=1, len_cyl=2, long_a=1, x=2.6 gives sqrt(1-0.36)=0.8.
                If Lidx1 = 1 Then
                    sw.WriteLine(x_ringbaf_arr & ":= " & ZLoc_text)
                    sw.WriteLine("if " & x_ringbaf_arr & " <= len_cyl and " & x_ringbaf_arr & " >= -len_cyl then " & rad_outer_id & ":= rad")
                    sw.WriteLine("if " & x_ringbaf_arr & " > len_cyl then " & rad_outer_id & ":= rad*sqrt(1 - (" & x_ringbaf_arr & " - len_cyl)^2/long_a^2)")
                    sw.WriteLine("if " & x_ringbaf_arr & " < -len_cyl then " & rad_outer_id & ":= rad*sqrt(1 - (" & x_ringbaf_arr & " + len_cyl)^2/long_b^2)")

                ElseIf Lidx1 = 2 Then

                    ' The raw fill text goes into the script, and the parsed copy below only
                    ' chooses which formula the script receives.
                    sw.WriteLine(eta_tx_array & ":=" & eta_txt)

                    Dim eta_val As Double
                    If Not Double.TryParse(eta_txt, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, eta_val) Then
                        show_message("Please enter a real number for the fill level!", "Prebuilt Closed Container")
                        SendCommand("quiet off", gSEProcess)
                        Exit Sub
                    End If

                    ' The fill volume eta*vol_total is compared with the lower dome volume
                    ' 2/3·π·rad²·long_b, and with that plus the cylinder volume π·rad²·2·len_cyl.
                    ' In the lower dome, x comes from a trigonometric solution of a cubic. In the
                    ' upper dome, the empty volume (1-eta)*vol_total is measured from the top.
                    If (eta_val * vol_total <= (2 / 3 * Math.PI * rad ^ 2 * long_b)) Then
                        sw.WriteLine("if " & eta_tx_array & "* vol_total < 2/3*pi*rad^2*long_b then " & x_ringbaf_arr & ":= -(len_cyl + 2*long_b*Cos(1/3*acos(-1+3/2* " & eta_tx_array & "*vol_total/pi/long_b/rad^2) + 4*pi/3))")
                        sw.WriteLine(rad_outer_id & ":= rad*sqrt(1-(" & x_ringbaf_arr & "+len_cyl)^2/long_b^2)")
                    ElseIf (eta_val * vol_total >= (2 / 3 * Math.PI * rad ^ 2 * long_b + Math.PI * rad ^ 2 * 2 * len_cyl)) Then
                        sw.WriteLine(x_ringbaf_arr & ":= len_cyl + 2*long_a*cos(1/3*acos(3/(2*rad^2)/long_a*(1-" & eta_tx_array & ")/pi*vol_total-1) + 4*pi/3)")
                        sw.WriteLine(rad_outer_id & ":= rad*sqrt(1-(" & x_ringbaf_arr & "-len_cyl)^2/long_a^2)")
                    Else
                        ' In the cylinder, x = (V − lower dome volume)/(π·rad²) − len_cyl.
                        ' Example: rad=1, long_b=1, len_cyl=2 and V = 2/3·π + π gives x = 1 − 2 =
                        ' −1, with outer radius rad.
                        sw.WriteLine("if " & eta_tx_array & "* vol_total > 2/3*pi*rad^2*long_b then " & x_ringbaf_arr & ":= ( " & eta_tx_array & "*vol_total -2/3*pi*rad^2*long_b)/(pi*rad^2) - len_cyl")
                        sw.WriteLine(rad_outer_id & ":= rad")

                    End If
                End If

                ' Sidx 1 takes the inner radius as typed. Sidx 2 subtracts the typed width from
                ' the outer radius.
                If Sidx1 = 1 Then
                    sw.WriteLine(rad_inner_id & ":= " & rad_inner_txt)
                ElseIf Sidx1 = 2 Then
                    If Lidx1 = 1 Then

                        sw.WriteLine(rad_inner_id & ":=" & rad_outer_id & " - " & width_tx)

                    Else
                        ' The script evaluates these three conditional lines in order. Above the
                        ' lower dome plus the cylinder, both the second and third conditions hold,
                        ' so the third must stay last to overwrite the cylinder value.
                        sw.WriteLine("if " & eta_tx_array & "* vol_total < 2/3*pi*rad^2*long_b then " & rad_inner_id & ":= rad*sqrt(1-(" & x_ringbaf_arr & "+len_cyl)^2/long_b^2)-" & width_tx)
                        sw.WriteLine("if " & eta_tx_array & "* vol_total > 2/3*pi*rad^2*long_b then " & rad_inner_id & ":= rad-" & width_tx)
                        sw.WriteLine("if " & eta_tx_array & "* vol_total > (2/3*pi*rad^2*long_b + pi*rad^2*2*len_cyl) then " & rad_inner_id & ":= rad* sqrt(1-(" & x_ringbaf_arr & "-len_cyl)^2/long_a^2)-" & width_tx)
                    End If

                End If

                ' Recomputed after every baffle, so the script always sees the current extent of
                ' unfixed vertices.
                sw.WriteLine("x_min_unfix := min(vertex where not fixed,x)")
                sw.WriteLine("x_max_unfix := max(vertex where not fixed,x)")
                ' This is a running minimum over all baffles. cons_adj_ringbaf_overall later tests
                ' unfixed vertices against it.
                sw.WriteLine("rad_inner_min := minimum(rad_inner_min, rad_inner_" & s.ToString & ")")
                sw.WriteLine("cl_v_count_rb" & s.ToString & ":=0")
                ' The flag starts at 1, so the baffle's adjustment runs inside
                ' cons_adj_ringbaf_overall until the topo_cl snippet sets it back to 0.
                sw.WriteLine("cons_adj_ringbaf_idx_" & s.ToString & ":=1")
                sw.WriteLine("do_topo_cl_idx_" & s.ToString & ":=0")
                sw.WriteLine("")

            End Using

            Using sw2 = File.AppendText(FILE_NAME)

                ' Each baffle gets an outer and inner circle about the x axis in y and z, both as
                ' an equality and as one-sided constraints, plus the plane x = x_ringbaf_s. The
                ' _cl_u and _cl_l constraints carry edge energy T_baf*z in e2.
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_oe formula y^2 + z^2 = " & rad_outer_id & "^2;}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_oe_nonpos nonpositive formula y^2 + z^2 - " & rad_outer_id & "^2;}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_ie formula y^2 + z^2 = " & rad_inner_id & "^2;}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_ie_nonpos nonpositive formula y^2 + z^2 - " & rad_inner_id & "^2;}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_ie_nonneg nonnegative formula (y)^2 + (z)^2 - (rad_inner_" & s.ToString & ")^2;} " & StrDup(12, vbTab))
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_x formula x=" & x_ringbaf_arr & ";}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_xm formula x=" & x_ringbaf_arr & ";}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_x_nonpos nonpositive formula x-" & x_ringbaf_arr & ";}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_x_nonneg nonnegative formula x-" & x_ringbaf_arr & ";}")
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_cl_u formula x =" & x_ringbaf_arr)
                sw2.WriteLine("energy:" & StrDup(12, vbTab))
                sw2.WriteLine("e1: 0" & StrDup(12, vbTab))
                sw2.WriteLine("e2: T_baf*z ")
                sw2.WriteLine("e3: 0; } " & StrDup(11, vbTab))
                sw2.WriteLine("{define constraint ringbaf_" & s.ToString & "_cl_l formula x =" & x_ringbaf_arr)
                sw2.WriteLine("energy:" & StrDup(2, vbTab))
                sw2.WriteLine("e1: 0" & StrDup(3, vbTab))
                sw2.WriteLine("e2: T_baf*z ")
                sw2.WriteLine("e3: 0; }" & StrDup(2, vbTab))
                sw2.WriteLine("")
                ' The two vertex quantities differ only in the sign of the y*z term and of
                ' atan(z/y), both scaled by rad_inner_s squared.
                sw2.WriteLine("{define quantity point_value_1_rb" & s.ToString & " energy method vertex_scalar_integral")
                sw2.WriteLine("scalar_integrand: 2*(1/2*T_baf*y*z-1/2*T_baf*" & rad_inner_id & "^2*(pi/2+atan(z/y)));}")
                sw2.WriteLine("{define quantity point_value_2_rb" & s.ToString & " energy method vertex_scalar_integral")
                sw2.WriteLine("scalar_integrand: 2*(-1/2*T_baf*y*z-1/2*T_baf*" & rad_inner_id & "^2*(pi/2-atan(z/y)));}")
                sw2.WriteLine("")
                ' lr is written as 0 before the refine command. That command refines only edges on
                ' the _cl_u and _cl_l constraints whose length exceeds 5*lr/10, half of lr.
                sw2.WriteLine("lr :=0")

                sw2.WriteLine("cl_re_ringbaf_" & s.ToString & " := {foreach edge ee where on_constraint ringbaf_" & s.ToString & "_cl_u do ")
                sw2.WriteLine("                                      {if ee.length > (5*lr/10) then refine ee};")
                sw2.WriteLine("                                  foreach edge ee where on_constraint ringbaf_" & s.ToString & "_cl_l do ")
                sw2.WriteLine("                                      {if ee.length > (5*lr/10) then refine ee}")
                sw2.WriteLine("                                  }")

            End Using

            ' preb_ring_baffle receives the names just defined, plus s and the total count. It is
            ' called after this baffle's definitions have been appended and the file closed.
            preb_ring_baffle(ringbaf_v_id, ringbaf_e_id, ringbaf_f_id, rad_inner_id, x_ringbaf_arr, s, (Convert.ToInt16(tbNumberRingBaf.Text)))
            ' Each pass adds its own snippet; for s=2, topo_cl gains "cl_v_check_2; topo_cl_2;
            ' cons_adj_ringbaf_idx_2:= 0; ".
            cons_adj_ringbaf_out &= "cons_adj_ringbaf_" & s.ToString & "a; if cons_adj_ringbaf_idx_" & s.ToString & "==1 then  {cons_adj_ringbaf_" & s.ToString & "};"
            topo_cl &= "cl_v_check_" & s.ToString & "; topo_cl_" & s.ToString & "; cons_adj_ringbaf_idx_" & s.ToString & ":= 0; "
            rtn_post_converg &= "; cl_v_check_" & s.ToString & "; cl_zone_" & s.ToString & ";"
            show_ringbaf &= "set facet color blue where fixed && on_constraint ringbaf_" & s.ToString & "_x;"
            hide_ringbaf &= "set facet color clear where fixed && on_constraint ringbaf_" & s.ToString & "_x;"

            Using sw = File.AppendText(FILE_NAME)

                ' Rewritten on every pass, so after the loop it holds the x of baffle N.
                sw.WriteLine("x_ringbaf_max := " & x_ringbaf_arr)
                sw.WriteLine("")

            End Using
            s += 1
        Loop

        cons_adj_ringbaf_out &= "}"
        topo_cl &= "}"
        rtn_post_converg &= "}"

        Using sw = File.AppendText(FILE_NAME)

            ' The per-baffle adjustments run only when some unfixed vertex lies farther from the x
            ' axis than rad_inner_min.
            sw.WriteLine("cons_adj_ringbaf_overall := {x_min_unfix := min(vertex where not fixed,x);")
            sw.WriteLine("                             if max(vertex where not fixed, y^2+z^2) > rad_inner_min^2 then ")
            sw.WriteLine("                                  {" & cons_adj_ringbaf_out)
            sw.WriteLine("                                  }")
            sw.WriteLine("                            }")

            ' topo_cl already carries its own braces and is wrapped once more here.
            sw.WriteLine("cons_adj_ringbaf_cl := {" & topo_cl & "}")
            sw.WriteLine("ringbaf_post_converg := {}")
            sw.WriteLine("show_ringbaf := " & show_ringbaf & "}")
            sw.WriteLine("hide_ringbaf := " & hide_ringbaf & "}")
            sw.WriteLine("V 3; " & "u")

        End Using

        SendCommand("quietload on", gSEProcess) 'QUIET LOAD
        ' The read comes after every Using block has closed, so all writes are on disk.
        ' Backslashes become forward slashes inside the quoted path.
        ProcessCommand("read """ & FILE_NAME.Replace("\", "/") & """")
        SendCommand("quietload off", gSEProcess) 'QUIET LOAD
        ProcessCommand("showq")
        SendCommand("quiet off", gSEProcess)
        ' The result is saved to a separate dump, so the base dump reloaded at the start is left
        ' unchanged.
        SendCommand("dump """ & fwdpath & "prebuilt/cyl_section_ellip_cone_dome/Preb_fueltank_w_baf.dmp""", gSEProcess)

    End Sub

    ''' <summary>
    ''' Acts only when counter equals tb_ind. It then copies the first box into rad_inner or width,
    ''' and the second into ZLoc or eta, according to the radio buttons, setting Sidx and Lidx to 1
    ''' or 2. The field not chosen keeps its previous value.
    ''' </summary>
    Private Sub txtbox_getxt(ByVal txtbox1 As System.Windows.Forms.TextBox, ByVal txtbox2 As System.Windows.Forms.TextBox, ByVal tb_ind As Integer, ByVal counter As Integer, ByRef rad_inner As String, ByRef width As String, ByRef ZLoc As String, ByRef eta As String, ByRef Sidx As Integer, ByRef Lidx As Integer)

        If (counter = tb_ind) Then
            If (rbInnerRad.Checked) Then
                rad_inner = txtbox1.Text
                Sidx = 1
            Else
                width = txtbox1.Text
                Sidx = 2
            End If

            If (rbZLoc.Checked) Then
                ZLoc = txtbox2.Text
                Lidx = 1
            Else
                eta = txtbox2.Text
                Lidx = 2
            End If
        End If

    End Sub

End Class
