' Turns the liquid-drop panel's count and X/Y boxes into a command script, which is appended step
' by step to FILE_NAME_1 and then loaded by the host on top of the solid-drop dump. The Add
' handler writes the declarations first. For each drop it hands names and coordinates to
' preb_liquid_drop, which writes the mesh, and it emits one landing command for each solid/liquid
' drop pair. It then builds a single merging command over the drop pairs. Each liquid drop's
' vertices and edges are tagged with its 1-based index, and the landing and merging commands find
' a drop through that tag. The count's TextChanged handler shows exactly the rows the Add handler
' will read.
Imports System.IO

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes and loads the liquid-drop script. The flags landing_drop_sd_S_ld_L_idx start at 1 and
    ''' are set to 0 by the generated commands once drop L lands on solid drop S. The merging
    ''' command reads and spreads those same flags, so both sections must build the flag names with
    ''' the same pattern.
    ''' </summary>
    Private Sub btnLDAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLDAdd.Click
        Dim ofs As Integer = 1
        Dim LD_X_loc As Double
        Dim LD_Y_loc As Double
        Dim SD_index, LD_index, LD_merge_index_s, LD_merge_index_c As Integer
        SD_index = 1
        LD_index = 1
        LD_merge_index_s = 1
        LD_merge_index_c = 1

        Dim LD_v_id, LD_e_id, LD_f_id, LD_b_id As String
        Dim LD_v_pre = "LD_v_id_"
        Dim LD_e_pre = "LD_e_id_"
        Dim LD_f_pre = "LD_f_id_"
        Dim LD_b_pre = "LD_b_id_"
        Dim LD_X_pre = "LD_X_loc_"
        Dim LD_X_locs As String
        Dim LD_Y_pre = "LD_Y_loc_"
        Dim tempstr = "{"
        Dim LD_Y_locs As String

        ' Zero passes this check. With NumUpDownLD at 0, the drop loop never runs, the landing
        ' block becomes "{}" and the merging block stays empty, but the file is still written and
        ' read. Convert.ToInt16 expects text that parses as an integer.
        If Convert.ToInt16(NumUpDownLD.Text) < 0 Then
            objHost.PlugInShowMessage("Please enter a positive integer for number of liquid drops!", "Prebuilt Surface Drops")
            Exit Sub
        End If

        ' CreateText truncates any earlier script, so every later write appends to a fresh file.
        ' The forward declarations let drop_merging_op, written further down, call routines whose
        ' bodies come from library files read after this script.
        Using sw_new As StreamWriter = File.CreateText(FILE_NAME_1)
            sw_new.WriteLine("function real drop_dist (integer drop_id_1, integer drop_id_2);")
            sw_new.WriteLine("procedure drop_merging (integer drop_id_1, integer drop_id_2);")
            sw_new.WriteLine("function real drop_dist_hetero (integer drop_id_1, integer drop_id_2, integer constraint_id_1, integer constraint_id_2);")
            sw_new.WriteLine("procedure drop_merging_hetero (integer drop_id_1, integer drop_id_2, integer constraint_id_1, integer constraint_id_2);")
            sw_new.WriteLine()
            sw_new.WriteLine("define vertex attribute __v_liquid_drop_index integer")
            sw_new.WriteLine("define edge attribute __e_liquid_drop_index integer")
            sw_new.WriteLine("define facet attribute __f_liquid_drop_index integer")
        End Using

        ' Runs for LD_index = 1 to N. The <> test needs N to be non-negative, which the check
        ' above ensures.
        While LD_index <> Convert.ToInt16(NumUpDownLD.Text) + 1
            ' All twelve calls run on each pass, but only the one whose row number equals LD_index
            ' writes to LD_X_loc and LD_Y_loc. For LD_index = 3, only row 3's boxes are parsed.
            LDtxtbox_getxt(tbLDropXLoc_1, tbLDropYLoc_1, 1, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_2, tbLDropYLoc_2, 2, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_3, tbLDropYLoc_3, 3, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_4, tbLDropYLoc_4, 4, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_5, tbLDropYLoc_5, 5, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_6, tbLDropYLoc_6, 6, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_7, tbLDropYLoc_7, 7, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_8, tbLDropYLoc_8, 8, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_9, tbLDropYLoc_9, 9, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_10, tbLDropYLoc_10, 10, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_11, tbLDropYLoc_11, 11, LD_index, LD_X_loc, LD_Y_loc)
            LDtxtbox_getxt(tbLDropXLoc_12, tbLDropYLoc_12, 12, LD_index, LD_X_loc, LD_Y_loc)

            ' These are per-drop script variable names; for example, drop 2 gives LD_v_id_2 and
            ' LD_X_loc_2. preb_liquid_drop writes these names, not the numbers, into its commands.
            LD_v_id = LD_v_pre + LD_index.ToString
            LD_e_id = LD_e_pre + LD_index.ToString
            LD_f_id = LD_f_pre + LD_index.ToString
            LD_b_id = LD_b_pre + LD_index.ToString
            LD_X_locs = LD_X_pre + LD_index.ToString
            LD_Y_locs = LD_Y_pre + LD_index.ToString

            Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
                sw_new.WriteLine()
                sw_new.WriteLine("define " & LD_v_id & " integer[6]")
                sw_new.WriteLine("define " & LD_e_id & " integer[12]")
                sw_new.WriteLine("define " & LD_f_id & " integer[8]")
                sw_new.WriteLine("define " & LD_b_id & " integer[1]")
                sw_new.WriteLine()
                ' InvariantCulture forces a '.' decimal separator whatever the machine's locale,
                ' so 2.5 is never written into the script as 2,5.
                sw_new.WriteLine(LD_X_locs & ":= " & (LD_X_loc).ToString(System.Globalization.CultureInfo.InvariantCulture))
                sw_new.WriteLine(LD_Y_locs & ":= " & (LD_Y_loc).ToString(System.Globalization.CultureInfo.InvariantCulture))
            End Using

            preb_liquid_drop(LD_v_id, LD_e_id, LD_f_id, LD_b_id, LD_X_locs, LD_Y_locs, LD_index)

            ' For every solid drop S, this emits a flag and a one-shot command. While the flag is
            ' 1 and at least one vertex tagged with drop L hits constraint solid_drop_S_out, the
            ' command calls landing_drop_S on such vertices and clears the flag, so later runs do
            ' nothing.
            While SD_index <> Convert.ToInt16(NumUpDownSD.Text) + 1
                Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
                    sw_new.WriteLine("landing_drop_sd_" & SD_index.ToString & "_ld_" & LD_index.ToString & "_idx := 1")
                    sw_new.WriteLine("landing_drop_sd_" & SD_index.ToString & "_ld_" & LD_index.ToString & "_ctrl := {if landing_drop_sd_" & SD_index.ToString & "_ld_" & LD_index.ToString & "_idx == 1 then")
                    sw_new.WriteLine("                                              { if count(vertex where __v_liquid_drop_index == " & LD_index.ToString & " && hit_constraint solid_drop_" & SD_index.ToString & "_out, id) >= 1 then")
                    sw_new.WriteLine("                                                  {foreach vertex vv where vv.__v_liquid_drop_index == " & LD_index.ToString & " && hit_constraint solid_drop_" & SD_index.ToString & "_out do vid_1 := vv.id;                                          ")
                    sw_new.WriteLine("                                                   landing_drop_" & SD_index.ToString & "(vid_1);                          ")
                    sw_new.WriteLine("                                                   landing_drop_sd_" & SD_index.ToString & "_ld_" & LD_index.ToString & "_idx := 0    ")
                    sw_new.WriteLine("                                                  }                                                                               ")
                    sw_new.WriteLine("                                              }                                                                                   ")
                    sw_new.WriteLine("                                          }                                                                                   ")
                End Using
                ' Example with two liquid drops and one solid drop: after the closing brace is
                ' added below, tempstr reads "{landing_drop_sd_1_ld_1_ctrl;
                ' landing_drop_sd_1_ld_2_ctrl; }", so landing_drop_overall runs every pair's
                ' command in one call.
                tempstr = tempstr & "landing_drop_sd_" & SD_index.ToString & "_ld_" & LD_index.ToString & "_ctrl; "
                SD_index = SD_index + 1
            End While

            ' Reset so the next liquid drop again loops over all solid drops.
            SD_index = 1
            LD_index = LD_index + 1
        End While

        tempstr = tempstr & "}"

        Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
            sw_new.WriteLine("landing_drop_overall := " + tempstr)
            sw_new.WriteLine("show")
            sw_new.WriteLine("R")
            sw_new.WriteLine("15r8d")
            sw_new.WriteLine("q")
        End Using

        ' Opens the brace of drop_merging_op. Its body is generated by the loops below and closed
        ' after them.
        Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
            sw_new.WriteLine("drop_merging_op := {")
        End Using

        ofs = 1
        LD_merge_index_s = 1
        SD_index = 1
        LD_merge_index_c = 1
        ' ofs walks the solid drops, while LD_merge_index_s and LD_merge_index_c walk the liquid
        ' drops. Because c starts at s and equal indices are skipped, each unordered pair is
        ' emitted once per solid drop; with three liquid drops that gives (1,2), (1,3) and (2,3).
        While ofs <> Convert.ToInt16(NumUpDownSD.Text) + 1

            While LD_merge_index_s <> Convert.ToInt16(NumUpDownLD.Text) + 1

                LD_merge_index_c = LD_merge_index_s
                While LD_merge_index_c <> Convert.ToInt16(NumUpDownLD.Text) + 1
                    If LD_merge_index_s < LD_merge_index_c Then
                        Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
                            ' The generated test needs both drops to have landed on solid drop
                            ' ofs, and each to have more than two tagged vertices, before it
                            ' measures their distance. The last argument is 5*(ofs-1)+8, which is
                            ' 13 for ofs = 2. The distance variable joins both indices, so s=1,
                            ' c=2 gives dist_12_min.
                            sw_new.WriteLine("                  if landing_drop_sd_" & ofs.ToString & "_ld_" & LD_merge_index_s.ToString & "_idx == 0 then")
                            sw_new.WriteLine("                      {if landing_drop_sd_" & ofs.ToString & "_ld_" & LD_merge_index_c.ToString & "_idx == 0 then")
                            sw_new.WriteLine("                          {if count(vertex where __v_liquid_drop_index == " & LD_merge_index_s.ToString & ", id) > 2 then")
                            sw_new.WriteLine("                              {if count(vertex where __v_liquid_drop_index == " & LD_merge_index_c.ToString & ", id) > 2 then")
                            sw_new.WriteLine("                                  {dist_" & LD_merge_index_s.ToString & LD_merge_index_c.ToString & "_min := drop_dist_hetero(" & LD_merge_index_s.ToString & "," & LD_merge_index_c.ToString & ", 6, 5*(" & ofs.ToString & "-1)+8);")
                            ' A merge happens only when the distance is below a third of the
                            ' shortest edge tagged with drop s.
                            sw_new.WriteLine("                                  if dist_" & LD_merge_index_s.ToString & LD_merge_index_c.ToString & "_min < min(edge where __e_liquid_drop_index == " & LD_merge_index_s.ToString & ", length)/3 then")
                            sw_new.WriteLine("                                      {drop_merging_hetero(" & LD_merge_index_s.ToString & "," & LD_merge_index_c.ToString & ", 6, 5*(" & ofs.ToString & "-1)+8);")
                        End Using
                        ' After a merge, drop s takes over drop c's landed state. For every solid
                        ' drop where c's flag is 0, s's flag is set to 0 too, so s is not landed
                        ' there again.
                        While SD_index <> Convert.ToInt16(NumUpDownSD.Text) + 1
                            Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
                                sw_new.WriteLine("                                   if landing_drop_sd_" & SD_index.ToString & "_ld_" & LD_merge_index_c.ToString & "_idx == 0 then")
                                sw_new.WriteLine("                                      {landing_drop_sd_" & SD_index.ToString & "_ld_" & LD_merge_index_s.ToString & "_idx := 0")
                                sw_new.WriteLine("                                      };")
                            End Using
                            SD_index = SD_index + 1
                        End While
                        ' Reset so the next pair again covers every solid drop's flags.
                        SD_index = 1
                        Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
                            ' Closes, in reverse order, the five braces opened by the pair test
                            ' above.
                            sw_new.WriteLine("                                      };")
                            sw_new.WriteLine("                                  }")
                            sw_new.WriteLine("                              }")
                            sw_new.WriteLine("                          }")
                            sw_new.WriteLine("                      };")
                        End Using
                    End If
                    LD_merge_index_c = LD_merge_index_c + 1
                End While
                LD_merge_index_s = LD_merge_index_s + 1
            End While
            ' Restart the pairs for the next solid drop.
            LD_merge_index_s = 1
            ofs = ofs + 1
        End While

        SD_index = 1
        LD_index = 1

        Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
            ' Closes the brace opened after drop_merging_op := .
            sw_new.WriteLine("                  }")
        End Using

        ' Order matters here. The load comes first so the reads below add the drops to the surface
        ' held in solid_drops.dmp. The generated file is read before the libraries, relying on the
        ' forward declarations at its top.
        objHost.PlugInSimpleLoad("load """ & fwdPath & "work/solid_drops.dmp""")
        ' Backslashes become forward slashes, matching the separators used by fwdPath inside the
        ' quoted read commands.
        objHost.PlugInSimpleLoad("read """ & FILE_NAME_1.Replace("\", "/") & """")
        objHost.PlugInReadSESOpFiles()
        objHost.PlugInSimpleLoad("read """ & fwdPath & "lib/drop_merging.ses""")
        objHost.PlugInSimpleLoad("read """ & fwdPath & "lib/drop_merging_hetero.ses""")
        objHost.PlugInSimpleLoad("read """ & fwdPath & "prebuilt/solid_liquid_drops/solid_liquid_drops.ses""")
        ' The dump is taken only after all reads, so it holds the solid drops together with the
        ' new liquid drops; the host makes it the session's input file.
        objHost.PlugInInternalDump()
        objHost.PlugInSendCommand("conservativeMeshGroomingIdx := 1")
        objHost.PlugInSetParNameAcqValue(False)
    End Sub

    Private Sub LDtxtbox_getxt(ByVal tbLDropXLoc As TextBox, ByVal tbLDropYLoc As TextBox, ByVal tb_ind As Integer, ByVal counter As Integer, ByRef xloc As Double, ByRef yloc As Double)
        If counter = tb_ind Then
            xloc = Convert.ToDouble(tbLDropXLoc.Text)
            yloc = Convert.ToDouble(tbLDropYLoc.Text)
        End If
    End Sub

    ''' <summary>
    ''' Appends the commands that build drop counter as a four-sided pyramid. Four base vertices sit
    ''' on a circle of radius SD_radius_1 around (X, Y) at height 0, with an apex above the centre.
    ''' The coordinates are passed as script variable names, so the script evaluates them, not this
    ''' code.
    ''' </summary>
    Private Sub preb_liquid_drop(ByVal LD_v_id As String, ByVal LD_e_id As String, ByVal LD_f_id As String, ByVal LD_b_id As String, ByVal LD_X_locs As String, ByVal LD_Y_locs As String, ByVal counter As Integer)

        Using sw_new As StreamWriter = File.AppendText(FILE_NAME_1)
            sw_new.WriteLine(LD_v_id & "[1] := new_vertex(" & LD_X_locs & " + SD_radius_1," & LD_Y_locs & ", " & "0)")
            sw_new.WriteLine(LD_v_id & "[2] := new_vertex(" & LD_X_locs & "," & LD_Y_locs & " + SD_radius_1, " & "0)")
            sw_new.WriteLine(LD_v_id & "[3] := new_vertex(" & LD_X_locs & " - SD_radius_1," & LD_Y_locs & ", " & "0)")
            sw_new.WriteLine(LD_v_id & "[4] := new_vertex(" & LD_X_locs & "," & LD_Y_locs & " - SD_radius_1, " & "0)")
            ' The apex height is 1.5*(SD_Z_center_1 + SD_radiuss/sin(SD_cas*pi/180)). SD_radiuss
            ' and SD_cas are inserted as text, and the angle is converted from degrees to radians.
            sw_new.WriteLine(LD_v_id & "[5] := new_vertex(" & LD_X_locs & "," & LD_Y_locs & ", " & "1.5*(SD_Z_center_1 + " & SD_radiuss & "/sin(" & SD_cas & "* pi / 180.0)))")
            ' id_ind < 5 covers only the four base vertices, so the apex stays free of
            ' substrate_cl and carries no drop index.
            sw_new.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set vertex[" & LD_v_id & "[id_ind]] constraint substrate_cl;")
            sw_new.WriteLine("                                          set vertex[" & LD_v_id & "[id_ind]] __v_liquid_drop_index " & counter.ToString & "}")
            sw_new.WriteLine()
            ' Edges 1–4 form the base ring 1→2→3→4→1, and edges 5–8 run from each base vertex to
            ' the apex.
            sw_new.WriteLine(LD_e_id & "[1] := new_edge(" & LD_v_id & "[1]," & LD_v_id & "[2])")
            sw_new.WriteLine(LD_e_id & "[2] := new_edge(" & LD_v_id & "[2]," & LD_v_id & "[3])")
            sw_new.WriteLine(LD_e_id & "[3] := new_edge(" & LD_v_id & "[3]," & LD_v_id & "[4])")
            sw_new.WriteLine(LD_e_id & "[4] := new_edge(" & LD_v_id & "[4]," & LD_v_id & "[1])")
            sw_new.WriteLine(LD_e_id & "[5] := new_edge(" & LD_v_id & "[1]," & LD_v_id & "[5])")
            sw_new.WriteLine(LD_e_id & "[6] := new_edge(" & LD_v_id & "[2]," & LD_v_id & "[5])")
            sw_new.WriteLine(LD_e_id & "[7] := new_edge(" & LD_v_id & "[3]," & LD_v_id & "[5])")
            sw_new.WriteLine(LD_e_id & "[8] := new_edge(" & LD_v_id & "[4]," & LD_v_id & "[5])")
            sw_new.WriteLine()
            ' Only the base edges are held on substrate_cl. All eight edges carry the drop index,
            ' which the merging test uses to find the shortest edge.
            sw_new.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set edge[" & LD_e_id & "[id_ind]] constraint substrate_cl}")
            sw_new.WriteLine("for (id_ind := 1; id_ind < 9; id_ind+=1) {set edge[" & LD_e_id & "[id_ind]] __e_liquid_drop_index " & counter.ToString & "}")
            sw_new.WriteLine()
            sw_new.WriteLine(LD_b_id & "[1] := new_body")
            ' Each facet is a closed triangle. Facet 1, for example, runs v1→v2 along edge 1,
            ' v2→v5 along edge 6, then v5→v1 along edge 5 reversed; reordering the edges or
            ' flipping a sign would leave the loop open.
            sw_new.WriteLine(LD_f_id & "[1] := new_facet(" & LD_e_id & "[1]," & LD_e_id & "[6],-" & LD_e_id & "[5])")
            sw_new.WriteLine(LD_f_id & "[2] := new_facet(" & LD_e_id & "[2]," & LD_e_id & "[7],-" & LD_e_id & "[6])")
            sw_new.WriteLine(LD_f_id & "[3] := new_facet(" & LD_e_id & "[3]," & LD_e_id & "[8],-" & LD_e_id & "[7])")
            sw_new.WriteLine(LD_f_id & "[4] := new_facet(" & LD_e_id & "[4]," & LD_e_id & "[5],-" & LD_e_id & "[8])")
            sw_new.WriteLine()
            ' No base facet is made, so the four side facets are all that bound the new body.
            sw_new.WriteLine("for (id_ind := 1; id_ind < 5; id_ind+=1) {set facet[" & LD_f_id & "[id_ind]] frontbody " & LD_b_id & "[1];")
            sw_new.WriteLine("                                          set facet[" & LD_f_id & "[id_ind]] constraint substrate_up;")
            sw_new.WriteLine("                                          set facet[" & LD_f_id & "[id_ind]] quantity app_vol;")
            sw_new.WriteLine("                                          set facet[" & LD_f_id & "[id_ind]] tension 1;")
            sw_new.WriteLine("                                          set facet[" & LD_f_id & "[id_ind]] color lightblue}")
            sw_new.WriteLine()
            ' The target volume is tbVolRatio's text, inserted unparsed, times SD_vol_1; for
            ' example, 0.5 gives target 0.5*SD_vol_1.
            sw_new.WriteLine("set body[" & LD_b_id & "[1]] target " & tbVolRatio.Text & "*SD_vol_1")
            sw_new.WriteLine("set body[" & LD_b_id & "[1]] density 0")
        End Using

    End Sub

    ''' <summary>
    ''' Row k (1-based) is shown when the count is greater than k-1. A count of 3 shows rows 1–3 and
    ''' hides rows 4–12, matching the rows the Add handler reads.
    ''' </summary>
    Private Sub tbNumberLiquidDrop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDownLD.TextChanged

        Dim LDnum As Integer = Convert.ToInt16(NumUpDownLD.Text)
        LDtextbox_stats(labLiquidDrop_1, tbLDropXLoc_1, tbLDropYLoc_1, LDnum, 0)
        LDtextbox_stats(labLiquidDrop_2, tbLDropXLoc_2, tbLDropYLoc_2, LDnum, 1)
        LDtextbox_stats(labLiquidDrop_3, tbLDropXLoc_3, tbLDropYLoc_3, LDnum, 2)
        LDtextbox_stats(labLiquidDrop_4, tbLDropXLoc_4, tbLDropYLoc_4, LDnum, 3)
        LDtextbox_stats(labLiquidDrop_5, tbLDropXLoc_5, tbLDropYLoc_5, LDnum, 4)
        LDtextbox_stats(labLiquidDrop_6, tbLDropXLoc_6, tbLDropYLoc_6, LDnum, 5)
        LDtextbox_stats(labLiquidDrop_7, tbLDropXLoc_7, tbLDropYLoc_7, LDnum, 6)
        LDtextbox_stats(labLiquidDrop_8, tbLDropXLoc_8, tbLDropYLoc_8, LDnum, 7)
        LDtextbox_stats(labLiquidDrop_9, tbLDropXLoc_9, tbLDropYLoc_9, LDnum, 8)
        LDtextbox_stats(labLiquidDrop_10, tbLDropXLoc_10, tbLDropYLoc_10, LDnum, 9)
        LDtextbox_stats(labLiquidDrop_11, tbLDropXLoc_11, tbLDropYLoc_11, LDnum, 10)
        LDtextbox_stats(labLiquidDrop_12, tbLDropXLoc_12, tbLDropYLoc_12, LDnum, 11)

    End Sub

    Private Sub LDtextbox_stats(ByVal txtlab As Label, ByVal txtbox1 As TextBox, ByVal txtbox2 As TextBox, ByVal num As Integer, ByVal tb_ind As Integer)
        If num > tb_ind Then
            txtlab.Visible = True
            txtbox1.Visible = True
            txtbox2.Visible = True
        Else
            txtlab.Visible = False
            txtbox1.Visible = False
            txtbox2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Both help buttons go to the same host call, which receives the sender and event arguments
    ''' unchanged.
    ''' </summary>
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click, btnHelp1.Click
        objHost.PlugInSurfDropShowHelp(sender, e)
    End Sub

End Class
