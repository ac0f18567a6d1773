' Runs the medium-mesh (state 30) and fine-mesh (state 40) stages of a critical-value search that
' drives an external process through SendCommand. Each handler reads the global stable flag,
' writes mesh lists and a row of quantities, and then either steps the guess variable or bisects
' between the last stable value and the first unstable one. State 30 walks back through the stored
' stable dumps (gPCVS_RC_stable_*) and hands over to state 40 once a critical value is bracketed.
' State 40 brackets again with its own FC ends, records the result, advances the iterated variable
' and predicts the next guess by Lagrange interpolation, or ends the sweep. Each step helper
' scales guess_variable_inc by the magnitude of the guess, truncates the result and pushes it out
' through PCVS_guess_var_update.
Option Explicit On
Imports System.Math

Partial Module Module1


    ''' <summary>
    ''' Handles one medium-mesh result, with the global stable flag choosing the branch. The
    ''' parameters are ByRef, so the caller's quantIdx is left at gSelectQuantCnt after the quantity
    ''' loop. unstable_dump_file is not read here.
    ''' </summary>
    Private Sub sm_execute_case30(ByRef unstable_dump_file_name As String, ByRef unstable_dump_file As String, ByRef quantIdx As Integer)
        '***********************************************************************************************
        'Medium Mesh dump file case
        '***********************************************************************************************

        If (stable = True) Then
            ' This function only prints out boundary file into *.csv format

            If gListVertex <> "" Then SendCommand(gListVertex & " >>> """ & current_dump_file_name & "_ver.csv""", gSEProcess)
            ' Each list command is optional: an empty gListVertex, gListEdge or gListFacet skips
            ' that file. Output goes to a csv named after the current stable dump.
            If gListEdge <> "" Then SendCommand(gListEdge & " >>> """ & current_dump_file_name & "_edg.csv""", gSEProcess)
            If gListFacet <> "" Then SendCommand(gListFacet & " >>> """ & current_dump_file_name & "_fac.csv""", gSEProcess)
            ' gListUserDef is sent exactly as given, with no redirection added, so any output file
            ' has to be part of that command text.
            If gListUserDef <> "" Then SendCommand(gListUserDef, gSEProcess)

            ' Writes one tab-separated row to the quantity output: the guess variable, each
            ' selected quantity's value, then the max and min x, y and z of the non-fixed
            ' vertices, with the newline sent last. Backslashes in the path become forward
            ' slashes, so the quoted path inside the command carries no backslashes.
            SendCommand("printf ""%12.6f\t""," & guess_variable_name & " >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            ' Runs gSelectQuantCnt times over gQuantName. With zero selected quantities the row
            ' holds only the guess and the extents.
            For quantIdx = 0 To gSelectQuantCnt - 1
                SendCommand("printf "", %12.6f\t""," & gQuantName(quantIdx) & ".value >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            Next

            SendCommand("printf "", %12.6f\t"", max(vertex where not fixed, x) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", min(vertex where not fixed, x) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", max(vertex where not fixed, y) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", min(vertex where not fixed, y) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", max(vertex where not fixed, z) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", min(vertex where not fixed, z) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)

            SendCommand("printf ""\n"" >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)

            ' gPCVS_dmp_load_idx stays False until a stored stable dump has been reloaded after an
            ' unstable run. Until then, each stable run just saves a dump and steps on.
            If gPCVS_dmp_load_idx = False Then
                PCVS_dump(30)
                ' gStableOnce marks that the last run was stable, so the next unstable run closes
                ' the medium-mesh search in the unstable branch.
                gStableOnce = True

                ' With this increment PCVS_guess_var_inc moves by 1e-4 * 10^get_exponent(guess),
                ' for example 0.01 at a guess of 0.5.
                guess_variable_inc = 1.0E-04
                PCVS_guess_var_inc()

                ' The labels a1..a3 and d1..d4 in the printed sm_state show which branch ran.
                SendCommand("print ""sm_state (a1): " & sm_state.ToString & """", gSEProcess)
                SendCommand("autodisplay on", gSEProcess)
                sm_guess_variable_print(do_guess_variable_print)
            Else

                ' This is the bisection stop test. The gap to up_end is divided by 10^get_exponent
                ' of the midpoint, the same scale PCVS_guess_var_inc uses, so halving goes on only
                ' while the gap is larger than one 1e-4 step. Example: up_end 0.40 and value 0.30
                ' give midpoint 0.35 and exponent 2, and 0.10/100 = 0.001 > 0.0001, so the search
                ' halves again.
                If ((guess_variable_up_end - guess_variable_value) / (10.0 ^ get_exponent(Abs((guess_variable_value + guess_variable_up_end) / 2))) > 0.0001) Then
                    PCVS_dump(30)
                    ' Records that bisection produced a stable run. Later, when the bracket
                    ' closes, this flag decides whether low_end is accepted as the critical value.
                    gPCVS_IC_stable_once = True
                    guess_variable_low_end = guess_variable_value
                    ' The stable value became the new low end, and the next guess is the midpoint
                    ' toward up_end, cut to five significant digits by digit_cleanup.
                    guess_variable_value = digit_cleanup((guess_variable_up_end + guess_variable_value) / 2)
                    PCVS_guess_var_update()

                    SendCommand("print ""sm_state (a2): " & sm_state.ToString & """", gSEProcess)
                    SendCommand("autodisplay on", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)
                Else
                    ' The bracket is narrower than one step, so the run is treated like a first
                    ' stable step. The guess advances by 1e-4, and the next unstable run then sets
                    ' critical_number_found.
                    PCVS_dump(30)
                    gStableOnce = True

                    guess_variable_inc = 0.0001
                    PCVS_guess_var_inc()

                    SendCommand("print ""sm_state (a3): " & sm_state.ToString & """", gSEProcess)
                    SendCommand("autodisplay on", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)
                End If
            End If

        Else
            'no resolve, after interploation to find critical stable value. 

            'if there is an unstable point found 
            If gPCVSPositiveInc = True Then
                ' With a positive increment there is nothing below zero to try, so an unstable
                ' result at zero is reported, sm_state returns to 0 and the search stops.
                If guess_variable_value = 0 Then
                    sm_report("Error: medium mesh surface of " & guess_variable_name & " = 0.0 was unstable. This is normally unlikely true. Check x/y/z limits or initial mesh resolution.")
                    sm_state = 0
                    GeneralOutput()
                    Exit Sub
                End If
            End If

            ' A stable run followed directly by this unstable one brackets the critical value
            ' within one step. The mesh lists are saved under the unstable dump name. The negative
            ' increment steps the guess back against the search direction before the block at the
            ' end switches to state 40.
            If gStableOnce = True Then
                critical_number_found = True
                gStableOnce = False

                If gListVertex <> "" Then SendCommand(gListVertex & " >>> """ & unstable_dump_file_name & "_ver.csv""", gSEProcess)
                If gListEdge <> "" Then SendCommand(gListEdge & " >>> """ & unstable_dump_file_name & "_edg.csv""", gSEProcess)
                If gListFacet <> "" Then SendCommand(gListFacet & " >>> """ & unstable_dump_file_name & "_fac.csv""", gSEProcess)
                If gListUserDef <> "" Then SendCommand(gListUserDef, gSEProcess)

                guess_variable_inc = -1.0E-04
                PCVS_guess_var_inc()
            Else

                ' This is a first unstable run with no stable step before it. The most recent
                ' stored stable dump is reloaded and becomes the bracket. gPCVS_count is
                ' decremented before indexing, so it then points at the last stored entry.
                If (gPCVS_dmp_load_idx = False) Then
                    gPCVS_count = gPCVS_count - 1
                    Call quiet_load("load """ & gPCVS_RC_stable_dump_filename(gPCVS_count) & """", True)

                    gPCVS_dmp_load_idx = True
                    guess_variable_value = gPCVS_RC_stable_guess_variable(gPCVS_count)
                    ' up_end is set to the reloaded stable value itself. low_end is set to the
                    ' stored value before it, or, when only one entry is stored, to half the
                    ' predicted difference below it.
                    guess_variable_up_end = guess_variable_value
                    If gPCVS_count >= 1 Then
                        guess_variable_low_end = gPCVS_RC_stable_guess_variable(gPCVS_count - 1)
                    Else
                        ' Example: with value 1.0 and guess_variable_diff_predict -0.2, low_end
                        ' becomes 0.9.
                        guess_variable_low_end = guess_variable_value - Abs(guess_variable_diff_predict) * 0.5
                    End If
                    PCVS_guess_var_update()

                    SendCommand("print ""sm_state (d1): " & sm_state.ToString & """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)
                    'calculate guess_variable_diff
                    Lagrange_minmax_go()


                    ' The convergence command is sent after the dump load and the guess
                    ' assignment, so that run starts from the stable mesh at the new value.
                    SendCommand("medium_mesh_convergence", gSEProcess)
                Else

                    ' Still unstable after a reload. While the gap to low_end exceeds one 1e-4
                    ' step at the midpoint's scale, the unstable value becomes up_end and the
                    ' guess halves toward low_end.
                    If (guess_variable_value - guess_variable_low_end) / (10 ^ get_exponent(Abs((guess_variable_value + guess_variable_low_end) / 2))) > 0.0001 Then
                        ' And then keep searching up. At this point, we do not need to focus very much on exact, critical value, coz iterpolation will be introduced to search the critical value.
                        guess_variable_up_end = guess_variable_value
                        guess_variable_value = digit_cleanup((guess_variable_low_end + guess_variable_value) / 2)
                        ' Reloads the stored dump before the current one, or index 0 when
                        ' gPCVS_count is 1 or less, so the next run starts from a stable mesh.
                        If gPCVS_count > 1 Then
                            Call quiet_load("load """ & gPCVS_RC_stable_dump_filename(gPCVS_count - 1) & """", True)
                        Else
                            Call quiet_load("load """ & gPCVS_RC_stable_dump_filename(0) & """", True)
                        End If
                        gPCVS_dmp_load_idx = True
                        PCVS_guess_var_update()

                        SendCommand("print ""sm_state (d2): " & sm_state.ToString & """", gSEProcess)
                        sm_guess_variable_print(do_guess_variable_print)
                        Lagrange_minmax_go()
                        SendCommand("medium_mesh_convergence", gSEProcess)

                    Else
                        ' The bracket has closed. If bisection ever gave a stable run, low_end
                        ' holds that last stable value and becomes the critical value; otherwise
                        ' the bracket moves further back.
                        If gPCVS_IC_stable_once = True Then
                            guess_variable_value = guess_variable_low_end
                            critical_number_found = True
                        Else

                            ' Moves the bracket back one stored entry: the old low_end becomes
                            ' up_end, and the stored value at the new gPCVS_count-1 becomes
                            ' low_end. Example: a stored 0.2 and an old low end of 0.3 give a
                            ' guess of 0.25.
                            If (gPCVS_count >= 2) Then
                                gPCVS_count = gPCVS_count - 1
                                guess_variable_up_end = guess_variable_low_end
                                guess_variable_low_end = gPCVS_RC_stable_guess_variable(gPCVS_count - 1)
                                guess_variable_value = digit_cleanup((guess_variable_low_end + guess_variable_up_end) / 2)
                                Call quiet_load("load """ & gPCVS_RC_stable_dump_filename(gPCVS_count - 1) & """", True)

                                gPCVS_dmp_load_idx = True
                                PCVS_guess_var_update()

                                SendCommand("print ""sm_state (d3): " & sm_state.ToString & """", gSEProcess)
                                sm_guess_variable_print(do_guess_variable_print)

                                'calculate guess_variable_diff
                                Lagrange_minmax_go()
                                SendCommand("medium_mesh_convergence", gSEProcess)
                            Else
                                ' No older stored value remains, so the bracket extends below the
                                ' first stored dump. It drops by 10% of |low_end| when the
                                ' predicted difference is under 10% of the guess, and by half of
                                ' |guess_variable_diff_predict| otherwise. Example: low_end 0.5,
                                ' guess 0.6 and prediction 0.03 give a ratio of 0.05 < 0.1, so the
                                ' new low end is 0.45.
                                Call quiet_load("load """ & gPCVS_RC_stable_dump_filename(0) & """", True)
                                gPCVS_dmp_load_idx = True
                                guess_variable_up_end = guess_variable_low_end
                                ' A zero guess makes this ratio Infinity or NaN in Double
                                ' arithmetic. Neither compares below 0.1, so that case takes the
                                ' half-difference branch.
                                If Abs(guess_variable_diff_predict / guess_variable_value) < 0.1 Then
                                    guess_variable_low_end = guess_variable_low_end - Abs(guess_variable_low_end) * 0.1
                                Else
                                    guess_variable_low_end = guess_variable_low_end - Abs(guess_variable_diff_predict) * 0.5
                                End If

                                guess_variable_value = guess_variable_low_end
                                ' digit_cleanup of 0 would land in its catch and return 0 anyway;
                                ' the check only skips that call.
                                If guess_variable_value <> 0 Then guess_variable_value = digit_cleanup(guess_variable_value)

                                PCVS_guess_var_update()
                                'when guess variable diff is poistive 
                                If gPCVSPositiveInc = True Then
                                    ' For a positive search, the low end and the guess are clamped
                                    ' at zero; this happens after the update above has been sent.
                                    If guess_variable_value <= 0 Then
                                        guess_variable_low_end = 0
                                        guess_variable_value = 0

                                    End If
                                End If
                                SendCommand("print ""sm_state (d4): " & sm_state.ToString & """", gSEProcess)
                                sm_guess_variable_print(do_guess_variable_print)
                                'calculate guess_variable_diff
                                Lagrange_minmax_go()

                                SendCommand("medium_mesh_convergence", gSEProcess)

                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Hands over to the fine mesh. The current stable dump is loaded and the bracket flags are
        ' cleared. The FC end flags are reset, so state 40 begins by stepping up from its first
        ' stable run.
        If critical_number_found = True Then
            'load the current dump file
            quiet_load("load """ & current_dump_file_name & ".dmp""", True)
            sm_state = 40
            gStableOnce = False
            critical_number_found = False

            guess_variable_FC_up_end_found = False
            guess_variable_FC_low_end_found = False


            SendCommand("print ""sm_state: " & sm_state.ToString & """", gSEProcess)
            sm_guess_variable_print(do_guess_variable_print)

            'calculate guess_variable_diff
            Lagrange_minmax_go()
            SendCommand("fine_mesh_convergence", gSEProcess)
        End If

    End Sub

    ''' <summary>
    ''' Fine-mesh counterpart of case 30. It brackets with guess_variable_FC_low_end and
    ''' guess_variable_FC_up_end instead of stored dumps. Once a critical value is found, it records
    ''' the point and moves the sweep on.
    ''' </summary>
    Sub sm_execute_case40(ByRef unstable_dump_file_name As String, ByRef unstable_dump_file As String, ByRef quantIdx As Integer)
        '***********************************************************************************************
        'Fine Mesh case
        '***********************************************************************************************
        If stable = True Then

            ' Same lists and quantity row as in case 30, named after the fine-mesh dump
            ' FC_current_dump_file_name.
            If gListVertex <> "" Then SendCommand(gListVertex & " >>> """ & FC_current_dump_file_name & "_ver.csv""", gSEProcess)
            If gListEdge <> "" Then SendCommand(gListEdge & " >>> """ & FC_current_dump_file_name & "_edg.csv""", gSEProcess)
            If gListFacet <> "" Then SendCommand(gListFacet & " >>> """ & FC_current_dump_file_name & "_fac.csv""", gSEProcess)
            If gListUserDef <> "" Then SendCommand(gListUserDef, gSEProcess)

            SendCommand("printf ""%12.6f\t""," & guess_variable_name & " >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            For quantIdx = 0 To gSelectQuantCnt - 1
                SendCommand("printf "", %12.6f\t""," & gQuantName(quantIdx) & ".value >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            Next

            SendCommand("printf "", %12.6f\t"", max(vertex where not fixed, x) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", min(vertex where not fixed, x) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", max(vertex where not fixed, y) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", min(vertex where not fixed, y) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", max(vertex where not fixed, z) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)
            SendCommand("printf "", %12.6f\t"", min(vertex where not fixed, z) >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)

            SendCommand("printf ""\n"" >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)

            ' Until an unstable fine run has set the up end, each stable run becomes the low end
            ' and the guess steps by 0.001. That is ten times the 1e-4 step: 0.1 instead of 0.01
            ' at a guess of 0.5.
            If guess_variable_FC_up_end_found = False Then
                PCVS_dump(40)
                guess_variable_FC_low_end = guess_variable_value
                ' try to find the FC up end first
                guess_variable_FC_low_end_found = True
                guess_variable_inc = 0.001
                PCVS_guess_var_inc()

                SendCommand("print ""sm_state: " & sm_state.ToString & """", gSEProcess)
                sm_guess_variable_print(do_guess_variable_print)

            Else
                ' Once an up end is known, this applies the same one-step bisection test as case
                ' 30, against guess_variable_FC_up_end.
                If (guess_variable_FC_up_end - guess_variable_value) / (10 ^ get_exponent(Abs((guess_variable_value + guess_variable_FC_up_end) / 2))) > 0.0001 Then

                    ' load point
                    PCVS_dump(40)
                    'bools
                    gPCVS_FC_stable_once = True
                    guess_variable_FC_low_end = guess_variable_value
                    guess_variable_FC_low_end_found = True


                    'divider
                    guess_variable_value = digit_cleanup((guess_variable_FC_up_end + guess_variable_value) / 2)
                    PCVS_guess_var_update()

                    'print messages
                    SendCommand("print ""sm_state (40a): " & sm_state.ToString & """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)
                Else ' once below minimum increment
                    'bool
                    PCVS_dump(40)
                    ' The gap is below one step, so the guess advances by 1e-4 with gStableOnce
                    ' set, and the next unstable run yields the critical value.
                    gStableOnce = True
                    guess_variable_inc = 0.0001
                    PCVS_guess_var_inc()
                    'print messages
                    SendCommand("print ""sm_state (40b): " & sm_state.ToString & """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)
                End If
            End If
        Else
            'THIS IS not STABLE

            If gPCVSPositiveInc = True Then 'if going up
                ' A positive search that is unstable at zero cannot go lower, so it reports,
                ' resets sm_state and stops.
                If guess_variable_value = 0 Then
                    sm_report("Error: fine mesh surface of " & guess_variable_name & " = 0.0 was unstable. This is normally unlikely true. Check x/y/z limits or initial mesh resolution.")
                    sm_state = 0
                    GeneralOutput()
                    Exit Sub
                End If
            End If

            ' A stable run followed by this one gives the critical value. The unstable mesh is
            ' dumped and listed, and the guess steps back by 1e-4, so the value recorded below is
            ' on the stable side.
            If gStableOnce = True Then
                critical_number_found = True
                gStableOnce = False

                Call unstable_dump(unstable_dump_file_name, unstable_dump_file)

                If gListVertex <> "" Then SendCommand(gListVertex & " >>> """ & unstable_dump_file_name & "_ver.csv""", gSEProcess)
                If gListEdge <> "" Then SendCommand(gListEdge & " >>> """ & unstable_dump_file_name & "_edg.csv""", gSEProcess)
                If gListFacet <> "" Then SendCommand(gListFacet & " >>> """ & unstable_dump_file_name & "_fac.csv""", gSEProcess)
                If gListUserDef <> "" Then SendCommand(gListUserDef, gSEProcess)

                guess_variable_inc = -0.0001
                PCVS_guess_var_inc()
            Else
                ' First unstable fine run. The last medium-mesh stable dump is reloaded, this
                ' value becomes the FC up end, and the guess steps back by 0.001 to look for a
                ' stable low end.
                If guess_variable_FC_low_end_found = False Then

                    'reload last stable dump file
                    Call quiet_load("load """ & current_dump_file_name & ".dmp""", True)

                    guess_variable_FC_up_end = guess_variable_value
                    guess_variable_FC_up_end_found = True
                    guess_variable_inc = (-0.001)
                    PCVS_guess_var_inc()

                    ' A positive search never goes below zero; both the medium low end and the
                    ' guess are clamped there.
                    If gPCVSPositiveInc = True Then 'if postive increment
                        If guess_variable_value <= 0 Then
                            guess_variable_low_end = 0
                            guess_variable_value = 0
                        End If
                    End If

                    SendCommand("print ""sm_state (40c): " & sm_state.ToString & """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)

                    Lagrange_minmax_go()
                    SendCommand("fine_mesh_convergence", gSEProcess)

                Else

                    ' With both FC ends known, the guess is bisected toward FC_low_end while the
                    ' gap exceeds one 1e-4 step at the midpoint's scale.
                    If (guess_variable_value - guess_variable_FC_low_end) / (10 ^ get_exponent(Abs((guess_variable_value + guess_variable_FC_low_end) / 2))) > 0.0001 Then
                        guess_variable_FC_up_end = guess_variable_value
                        guess_variable_FC_up_end_found = True
                        guess_variable_value = digit_cleanup((guess_variable_FC_low_end + guess_variable_value) / 2)

                        ' This reload goes through SendCommand directly rather than quiet_load,
                        ' and it uses the medium-mesh dump name.
                        SendCommand("load """ & current_dump_file_name & ".dmp""", gSEProcess)

                        PCVS_guess_var_update()

                        SendCommand("print ""sm_state (40d): " & sm_state.ToString & """", gSEProcess)
                        sm_guess_variable_print(do_guess_variable_print)

                        'calculate guess_variable_diff
                        Lagrange_minmax_go()

                        SendCommand("fine_mesh_convergence", gSEProcess)

                    Else
                        ' The bracket has closed. The unstable mesh is dumped, and the last stable
                        ' FC low end is taken as the critical value.
                        Call unstable_dump(unstable_dump_file_name, unstable_dump_file)

                        guess_variable_value = guess_variable_FC_low_end
                        critical_number_found = True
                    End If
                End If
            End If
        End If

        ' Records the result: the fine dump path goes into criticalCases and the search timing is
        ' printed. The report gives the iterated value, the critical guess and the earlier
        ' prediction, with commas turned into points so the line stays comma-separated under any
        ' culture.
        If critical_number_found = True Then
            criticalCases.Add(bwdpath & gWorkPath & gParStudyFolderName & "\" & FC_current_dump_file_name & ".dmp")
            SendCommand("print ""Search starts at : " & gSearchStartTime.ToString & "\n""", gSEProcess)
            gSearchEndTime = Now
            SendCommand("print ""  Search ends at : " & gSearchEndTime.ToString & "\n""", gSEProcess)
            SendCommand("print ""        Duration : " & (gSearchEndTime - gSearchStartTime).ToString & "\n""", gSEProcess)
            get_limit_break_msg()
            sm_report(iterated_variable_value.ToString.Replace(",", ".") & ",    " & guess_variable_value.ToString.Replace(",", ".") & ",    " & guess_variable_value_p.ToString.Replace(",", "."))
            If frmSEInterface.mnuShowCriticalValueSearchPlot.Checked = True Then CVSAdd(iterated_variable_value, guess_variable_value)
            ' ReDim Preserve grows both tables and keeps earlier entries. The iterated table gets
            ' one slot more than the stable table, and that extra slot receives the next iterated
            ' value a few lines below.
            ReDim Preserve g_PCVS_iterated_variable(gPCVS_lagrange_count + 1), g_PCVS_stable_guess_variable(gPCVS_lagrange_count)
            g_PCVS_iterated_variable(gPCVS_lagrange_count) = iterated_variable_value
            g_PCVS_stable_guess_variable(gPCVS_lagrange_count) = guess_variable_value

            iterated_variable_value = iterated_variable_value + iterated_variable_inc
            g_PCVS_iterated_variable(gPCVS_lagrange_count + 1) = iterated_variable_value


            ' VB's And binds tighter than Or, so this reads (inc > 0 And next < end) Or (inc < 0
            ' And next > end). The 1e-5 tolerance keeps the end point itself. Example: start 0,
            ' inc 0.5 and end 1 run at 0, 0.5 and 1.0, and the next value 1.5 ends the sweep. An
            ' inc of 0 satisfies neither side.
            If iterated_variable_inc > 0 And iterated_variable_value - 0.00001 < iterated_variable_end Or iterated_variable_inc < 0 And iterated_variable_value + 0.00001 > iterated_variable_end Then

                ' update table
                guess_variable_value = digit_cleanup(LagrangeInterpolation())
                ' guess_variable_value_p keeps this prediction for the report printed with the
                ' next critical value.
                guess_variable_value_p = guess_variable_value

                'calculate new guess variable inc
                If gPCVS_critical_number_found_count > 0 Then
                    ' From the second critical value on, the prediction is the new guess minus the
                    ' last stable critical value. If it is under 2% of the guess, it is replaced
                    ' by 2% of the guess, which carries the guess's sign. Example: a guess of 1.00
                    ' after 0.995 gives 0.005, a ratio below 0.02, so the prediction becomes 0.02.
                    guess_variable_diff_predict = guess_variable_value - g_PCVS_stable_guess_variable(gPCVS_lagrange_count)
                    If guess_variable_value <> 0 Then
                        If Abs(guess_variable_diff_predict / guess_variable_value) < 0.02 Then
                            guess_variable_diff_predict = guess_variable_value * 0.02
                        End If
                    Else
                        ' Reached only with a zero guess, where the ratio cannot be formed; the
                        ' prediction is then fixed at 0.05.
                        If guess_variable_value = 0 Then
                            guess_variable_diff_predict = 0.05
                        End If
                    End If
                End If

                If gPCVSPositiveInc = True Then 'if postive increment
                    If guess_variable_value < 0 Then
                        guess_variable_value = 0
                    End If
                End If

                ' gPCVS_lagrange_count advances, so the next critical value fills the slots
                ' prepared above.
                gPCVS_critical_number_found_count = gPCVS_critical_number_found_count + 1
                gPCVS_lagrange_count = gPCVS_lagrange_count + 1

                sm_intInitialize()

            Else
                ' Past the end of the sweep: state 0, and the guess and iterated variable return
                ' to their start values.
                sm_state = 0
                guess_variable_value = guess_variable_value_initial
                iterated_variable_value = iterated_variable_start
                SendCommand("printf ""Parameter Sweep Function Complete\n""", gSEProcess)
                GeneralOutput()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Steps the guess by guess_variable_inc scaled by fixed magnitude bands, then truncates it to
    ''' the larger of two decimal counts. The decimal count is the number of digits after the point
    ''' in the culture-formatted string; a string with no point counts as 0 decimals.
    ''' </summary>
    Private Sub PCVS_guess_var_dec()
        Dim temp_guess_variable_inc As String = ""
        Dim low_end_res As Integer = 0
        Dim low_end_res_origin As Integer = 0
        Dim org_variable_exp As Integer = get_exponent(Abs(guess_variable_value))

        temp_guess_variable_inc = guess_variable_value
        ' IndexOf > 0 requires a character before the point. Replacing commas lets a comma decimal
        ' separator count as the point.
        If temp_guess_variable_inc.Replace(",", ".").IndexOf(".") > 0 Then
            low_end_res = temp_guess_variable_inc.Length - (temp_guess_variable_inc.Replace(",", ".").IndexOf(".") + 1)
        End If

        ' In the positive direction the step is inc itself below 10, a tenth of it from 10 to 1000
        ' and a hundredth above. temp takes the scaled step in every band except below 1e-3, where
        ' it keeps the guess string.
        If gPCVSPositiveInc = True Then
            If guess_variable_value < 1 / 10 ^ 3 Then
                guess_variable_value = guess_variable_value + guess_variable_inc
            ElseIf guess_variable_value >= 1 / 10 ^ 3 And guess_variable_value < 1 / 10 ^ 2 Then
                guess_variable_value = guess_variable_value + guess_variable_inc
                temp_guess_variable_inc = guess_variable_inc
            ElseIf guess_variable_value >= 1 / 10 ^ 2 And guess_variable_value < 1 / 10 ^ 1 Then
                guess_variable_value = guess_variable_value + guess_variable_inc
                temp_guess_variable_inc = guess_variable_inc
            ElseIf guess_variable_value >= 1 / 10 ^ 1 And guess_variable_value < 10 ^ 1 Then
                guess_variable_value = guess_variable_value + guess_variable_inc
                temp_guess_variable_inc = guess_variable_inc
            ElseIf guess_variable_value >= 10 ^ 1 And guess_variable_value < 10 ^ 3 Then
                guess_variable_value = guess_variable_value + guess_variable_inc * 10 ^ (-1)
                temp_guess_variable_inc = guess_variable_inc * 10 ^ (-1)
            ElseIf guess_variable_value >= 10 ^ 3 Then
                guess_variable_value = guess_variable_value + guess_variable_inc * 10 ^ (-2)
                temp_guess_variable_inc = guess_variable_inc * 10 ^ (-2)
            End If
        Else 'if negative increment
            ' In the negative direction the step is -inc times 1e-4, 1e-2, 1, 10 or 100 as |guess|
            ' grows. temp is not reassigned here, so the truncation uses the guess's own decimal
            ' count.
            If Abs(guess_variable_value) < 1 / 10 ^ 3 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ (-4)
            ElseIf Abs(guess_variable_value) >= 1 / 10 ^ 3 And Abs(guess_variable_value) < 1 / 10 ^ 1 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ (-2)
            ElseIf Abs(guess_variable_value) >= 1 / 10 ^ 1 And Abs(guess_variable_value) < 10 ^ 1 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc)
            ElseIf Abs(guess_variable_value) >= 10 ^ 1 And Abs(guess_variable_value) < 10 ^ 3 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ (1)
            ElseIf Abs(guess_variable_value) >= 10 ^ 3 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ (2)
            End If
        End If

        If temp_guess_variable_inc.Replace(",", ".").IndexOf(".") > 0 Then
            low_end_res_origin = temp_guess_variable_inc.Length - (temp_guess_variable_inc.Replace(",", ".").IndexOf(".") + 1)
        End If

        ' Fix truncates toward zero at the larger count. Example: a guess of 0.05 (2 decimals)
        ' plus a step of 0.001 (3 decimals) is cut to 3 decimals, about 0.051.
        If low_end_res > low_end_res_origin Then
            guess_variable_value = Fix(guess_variable_value * 10 ^ low_end_res) / (10 ^ low_end_res)
        Else
            guess_variable_value = Fix(guess_variable_value * 10 ^ low_end_res_origin) / (10 ^ low_end_res_origin)
        End If

        ' A result of exactly zero is replaced by 0.001.
        If guess_variable_value = 0 Then guess_variable_value = 0.001

        PCVS_guess_var_update()

    End Sub

    ''' <summary>
    ''' Banded step like PCVS_guess_var_dec, but the positive multipliers grow with the guess: 1e-2
    ''' below 1e-3, 1e-1 up to 1e-2, 1 up to 10, 10 up to 1000 and 100 above. The result is cut to
    ''' five significant digits by digit_cleanup.
    ''' </summary>
    Public Sub PCVS_guess_var_inc_new()
        Dim temp_guess_variable_inc As String = ""
        Dim temp_guess_variable As String = ""

        Dim low_end_res As Integer = 0
        Dim low_end_res_origin As Integer = 0

        If gPCVSPositiveInc = True Then
            If guess_variable_value < 1 / 10 ^ 3 Then
                guess_variable_value = guess_variable_value + guess_variable_inc * 10 ^ (-2)
            ElseIf guess_variable_value >= 1 / 10 ^ 3 And guess_variable_value < 1 / 10 ^ 2 Then
                guess_variable_value = guess_variable_value + guess_variable_inc * 10 ^ (-1)
            ElseIf guess_variable_value >= 1 / 10 ^ 2 And guess_variable_value < 1 / 10 ^ 1 Then
                guess_variable_value = guess_variable_value + guess_variable_inc
            ElseIf guess_variable_value >= 1 / 10 ^ 1 And guess_variable_value < 10 ^ 1 Then
                guess_variable_value = guess_variable_value + guess_variable_inc
            ElseIf guess_variable_value >= 10 ^ 1 And guess_variable_value < 10 ^ 3 Then
                guess_variable_value = guess_variable_value + guess_variable_inc * 10 ^ (1)
            ElseIf guess_variable_value >= 10 ^ 3 Then
                guess_variable_value = guess_variable_value + guess_variable_inc * 10 ^ (2)
            End If
        Else 'if negative increment
            If Abs(guess_variable_value) < 1 / 10 ^ 3 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ (-4)
            ElseIf Abs(guess_variable_value) >= 1 / 10 ^ 3 And Abs(guess_variable_value) < 1 / 10 ^ 1 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ (-2)
            ElseIf Abs(guess_variable_value) >= 1 / 10 ^ 1 And Abs(guess_variable_value) < 10 ^ 1 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc)
            ElseIf Abs(guess_variable_value) >= 10 ^ 1 And Abs(guess_variable_value) < 10 ^ 3 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ (1)
            ElseIf Abs(guess_variable_value) >= 10 ^ 3 Then
                guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ (2)
            End If
        End If

        guess_variable_value = digit_cleanup(guess_variable_value)

        PCVS_guess_var_update()

    End Sub

    ''' <summary>
    ''' Main step used by both handlers. It moves the guess by guess_variable_inc *
    ''' 10^get_exponent(|guess|), reversing the sign when gPCVSPositiveInc is False, and then
    ''' truncates to the decimal count of guess_variable_inc's string. Example: inc 1e-4 ("0.0001",
    ''' 4 decimals) steps 0.01 at 0.5, 0.1 at 12 and 1e-4 at 0.
    ''' </summary>
    Public Sub PCVS_guess_var_inc()
        Dim temp_guess_variable_inc As String = guess_variable_inc
        Dim low_end_res As Integer = 0
        ' The exponent comes from the guess before the step, so a step that crosses a power of ten
        ' still uses the old scale.
        Dim org_variable_exp As Integer = get_exponent(Abs(guess_variable_value))

        If temp_guess_variable_inc.Replace(",", ".").IndexOf(".") > 0 Then
            low_end_res = temp_guess_variable_inc.Length - (temp_guess_variable_inc.Replace(",", ".").IndexOf(".") + 1)
        End If

        If gPCVSPositiveInc = True Then
            guess_variable_value = guess_variable_value + guess_variable_inc * 10 ^ org_variable_exp
            ' Fix truncates toward zero, so a negative guess is cut upward.
            guess_variable_value = Fix(guess_variable_value * 10 ^ low_end_res) / (10 ^ low_end_res)
        Else 'if negative increment
            guess_variable_value = guess_variable_value + (-guess_variable_inc) * 10 ^ org_variable_exp
            guess_variable_value = Fix(guess_variable_value * 10 ^ low_end_res) / (10 ^ low_end_res)
        End If

        PCVS_guess_var_update()
    End Sub

    ''' <summary>
    ''' Every new guess goes out through here. Both variables are shown on the form, the guess is
    ''' assigned in the process with := and echoed, and parameterUpdate is called. Values are always
    ''' written with a point, whatever the culture's decimal separator.
    ''' </summary>
    Public Sub PCVS_guess_var_update()
        frmSEInterface.tbPSFdetails.Text = iterated_variable_name & "=" & iterated_variable_value.ToString.Replace(",", ".") & "; " & guess_variable_name & "=" & guess_variable_value.ToString.Replace(",", ".")
        SendCommand(guess_variable_name & " := " & guess_variable_value.ToString.Replace(",", "."), gSEProcess)
        SendCommand("print """ & guess_variable_name & " : " & guess_variable_value.ToString.Replace(",", ".") & """", gSEProcess)
        parameterUpdate()
    End Sub

    ''' <summary>
    ''' Returns Fix(log10|x|) + 2, truncating toward zero: 0.5 gives 2, 12 gives 3 and 0.005 gives 0
    ''' (Fix(-2.3) = -2). For x = 0, Log10 is -Infinity, CInt overflows and the catch returns 0.
    ''' </summary>
    Public Function get_exponent(ByVal x As Double) As Integer
        Try
            get_exponent = CInt(Fix(Log10(Abs(x)))) + 2
        Catch ex As Exception
            get_exponent = 0
        End Try
    End Function

    ''' <summary>
    ''' Keeps five significant digits and rounds down with Int (floor). For example, 0.123456 gives
    ''' y = 5 and 0.12345, 123.456 gives y = 2 and 123.45, and -0.123456 gives -0.12346. For 0 the
    ''' exponent becomes Infinity, which cannot be stored in an Integer, so the catch returns 0.0.
    ''' </summary>
    Public Function digit_cleanup(ByVal x As Double) As Double
        Try
            Dim y As Integer = 4 - Int(Math.Log10(Math.Abs(x)))
            digit_cleanup = Int(x * (10 ^ y)) / 10 ^ y
        Catch ex As Exception
            digit_cleanup = 0.0
        End Try
    End Function

End Module
