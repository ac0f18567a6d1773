' Runs a parameter sweep that searches for the critical value of a guessed variable across a range
' of an iterated variable, by sending commands to the process in gSEProcess and mirroring report
' lines into listBoxPSFSummary. parPrint and parStudyReport2 write header and value lines for the
' swept physical parameters, and ParIncMachineNextPrep steps a five-level index counter over those
' parameters' value lists. Each sm_execute call handles one finished run: it reads the shared flag
' stable, chooses the next guess from sm_state and the guess_variable_* bounds, and either starts
' another run or records a found critical value. After recording a point it advances the iterated
' variable and predicts the next starting guess. Every routine here works only through
' module-level state, so the order of calls depends on sm_state, the stored bounds and gPCVS_*
' counters left by the previous call.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Net.Sockets
Imports Microsoft.VisualBasic.FileIO
Imports FastColoredTextBoxNS
Imports System.ServiceProcess
Imports SEFunctions


Partial Module Module1

    '--------------------------------------------------
    'Parameter Sweep Machine

    '...Physical Parameters
    '...Physical Parameters


    '--------------------------------------------------
    Sub parPrint(idx As Integer, s0 As String, s1 As String, s2 As String, s3 As String, s4 As String, s5 As String, s6 As String)
        ' gSwpParCnt (0 to 5) picks which of s0..s5 is written, so the caller passes one variant
        ' per possible count of swept parameters; any other count writes nothing but still
        ' repaints the list.
        Select Case gSwpParCnt
            Case 0
                If idx = 1 Then
                    ' idx 1 uses the print command with s6 appended; idx 2 uses printf without s6,
                    ' and any other idx writes nothing. Backslashes in the output path become
                    ' forward slashes before it goes into the command's quoted file name, and >>
                    ' appends to that file.
                    SendCommand("print """ & s0 & s6 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s0 & s6 & vbCrLf)
                ElseIf idx = 2 Then
                    SendCommand("printf """ & s0 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s0 & vbCrLf)
                End If
            Case 1
                If idx = 1 Then
                    SendCommand("print """ & s1 & s6 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s1 & s6 & vbCrLf)
                ElseIf idx = 2 Then
                    SendCommand("printf """ & s1 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s1 & vbCrLf)
                End If
            Case 2
                If idx = 1 Then
                    SendCommand("print """ & s2 & s6 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s2 & s6 & vbCrLf)
                ElseIf idx = 2 Then
                    SendCommand("printf """ & s2 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s2 & vbCrLf)
                End If
            Case 3
                If idx = 1 Then
                    SendCommand("print """ & s3 & s6 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s3 & s6 & vbCrLf)
                ElseIf idx = 2 Then
                    SendCommand("printf """ & s3 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s3 & vbCrLf)
                End If
            Case 4
                If idx = 1 Then
                    SendCommand("print """ & s4 & s6 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s4 & s6 & vbCrLf)
                ElseIf idx = 2 Then
                    SendCommand("printf """ & s4 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s4 & vbCrLf)
                End If
            Case 5
                If idx = 1 Then
                    SendCommand("print """ & s5 & s6 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s5 & s6 & vbCrLf)
                ElseIf idx = 2 Then
                    SendCommand("printf """ & s5 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                    frmSEInterface.listBoxPSFSummary.Items.Add(s5 & vbCrLf)
                End If
        End Select
        ' Invalidate(True) plus Update forces the list box to repaint at once, so the summary is
        ' visible while the caller goes on sending commands.
        frmSEInterface.listBoxPSFSummary.Invalidate(True)
        frmSEInterface.listBoxPSFSummary.Update()
    End Sub

    ''' <summary>
    ''' Writes one summary line of the current swept-parameter names and values, then the column
    ''' header for the result rows, to both the output file and the list box. Example with
    ''' gSwpParCnt = 2, names a and b, and current values 1 and 2: the file gets "a, b, 1, 2"
    ''' followed by a newline, then the header line.
    ''' </summary>
    Sub parStudyReport2()
        Dim old_line As String
        Dim old_line0 As String
        Dim old_line1 As String
        Dim old_line2 As String
        Dim old_line3 As String
        Dim old_line4 As String

        old_line = ""
        ' Each prefix holds the first k+1 parameter names, each followed by ", ", so that the
        ' value string can be appended directly after it.
        old_line0 = ParIncMachineLine(0) & ", "
        old_line1 = ParIncMachineLine(0) & ", " & ParIncMachineLine(1) & ", "
        old_line2 = ParIncMachineLine(0) & ", " & ParIncMachineLine(1) & ", " & ParIncMachineLine(2) & ", "
        old_line3 = ParIncMachineLine(0) & ", " & ParIncMachineLine(1) & ", " & ParIncMachineLine(2) & ", " & ParIncMachineLine(3) & ", "
        old_line4 = ParIncMachineLine(0) & ", " & ParIncMachineLine(1) & ", " & ParIncMachineLine(2) & ", " & ParIncMachineLine(3) & ", " & ParIncMachineLine(4) & ", "

        Dim new_line As String
        Dim new_line_0 As String
        Dim new_line_1 As String
        Dim new_line_2 As String
        Dim new_line_3 As String
        Dim new_line_4 As String

        new_line = ""
        ' All five value strings are built before the Select, so ParIncMachinevalues must accept
        ' rows 0 to 4 at the current indices even when fewer parameters are swept. Each row is
        ' read at its own current index from ParIncMachineNextPrep.
        new_line_0 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString
        new_line_1 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & ", " & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString
        new_line_2 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & ", " & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString & ", " & ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString
        new_line_3 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & ", " & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString & ", " & ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString & ", " & ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString
        new_line_4 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & ", " & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString & ", " & ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString & ", " & ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString & ", " & ParIncMachinevalues(4, ParIncMachinevalues_index_4).ToString


        ' A count of 0 writes two empty printf strings, so only the bare newline reaches the file.
        Select Case gSwpParCnt
            Case 0
                ' Names go out without a newline and values with "\n", so the two printf calls
                ' build one line in the file.
                SendCommand("printf """ & old_line & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                SendCommand("printf """ & new_line & "\n"" >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)

                frmSEInterface.listBoxPSFSummary.Items.Add(old_line & new_line & vbCrLf)
            Case 1
                SendCommand("printf """ & old_line0 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                SendCommand("printf """ & new_line_0 & "\n"" >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)

                frmSEInterface.listBoxPSFSummary.Items.Add(old_line0 & new_line_0 & vbCrLf)
            Case 2
                SendCommand("printf """ & old_line1 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                SendCommand("printf """ & new_line_1 & "\n"" >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)

                frmSEInterface.listBoxPSFSummary.Items.Add(old_line1 & new_line_1 & vbCrLf)
            Case 3
                SendCommand("printf """ & old_line2 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                SendCommand("printf """ & new_line_2 & "\n"" >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)

                frmSEInterface.listBoxPSFSummary.Items.Add(old_line2 & new_line_2 & vbCrLf)
            Case 4
                SendCommand("printf """ & old_line3 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                SendCommand("printf """ & new_line_3 & "\n"" >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)

                frmSEInterface.listBoxPSFSummary.Items.Add(old_line3 & new_line_3 & vbCrLf)
            Case 5
                SendCommand("printf """ & old_line4 & """ >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
                SendCommand("printf """ & new_line_4 & "\n"" >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)

                frmSEInterface.listBoxPSFSummary.Items.Add(old_line4 & new_line_4 & vbCrLf)
        End Select
        ' The header written after the parameter line names the columns of the result rows: the
        ' iterated variable, its critical guess value and the dump file name.
        SendCommand("printf """ & iterated_variable_name & ", critical " & guess_variable_name & ", dumpfile name\n"" >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)

        frmSEInterface.listBoxPSFSummary.Items.Add(iterated_variable_name & ", critical " & guess_variable_name & ", dumpfile name" & vbCrLf)
        frmSEInterface.listBoxPSFSummary.Invalidate(True)
        frmSEInterface.listBoxPSFSummary.Update()

    End Sub

    ''' <summary>
    ''' Advances the sweep indices like an odometer: index_4 moves fastest, and a level that reaches
    ''' its count resets to 0 and carries into the level above. Levels whose count is 0 always carry
    ''' straight through. Example with counts (2,3,0,0,0): each call moves index_1, the third call
    ''' wraps it and bumps index_0, and the sixth call wraps index_0 and ends the sweep.
    ''' </summary>
    Sub ParIncMachineNextPrep()
        ' The increment comes first, so index_4 = 0 is taken to be the combination already run.
        ParIncMachinevalues_index_4 = ParIncMachinevalues_index_4 + 1

        ' The >= test also catches a count of 0, which is how unused levels pass the carry upward.
        If ParIncMachinevalues_index_4 >= ParIncMachinevalues_count(4) Then
            ParIncMachinevalues_index_4 = 0
            ParIncMachinevalues_index_3 = ParIncMachinevalues_index_3 + 1
            ' gPS_begin is only raised when a level that actually has values wraps; it is never
            ' cleared in this routine.
            If (ParIncMachinevalues_count(4) > 0) Then
                gPS_begin = True
            End If

            If ParIncMachinevalues_index_3 >= ParIncMachinevalues_count(3) Then
                ParIncMachinevalues_index_3 = 0
                ParIncMachinevalues_index_2 = ParIncMachinevalues_index_2 + 1
                If (ParIncMachinevalues_count(3) > 0) Then
                    gPS_begin = True
                End If

                If ParIncMachinevalues_index_2 >= ParIncMachinevalues_count(2) Then
                    ParIncMachinevalues_index_2 = 0
                    ParIncMachinevalues_index_1 = ParIncMachinevalues_index_1 + 1
                    If (ParIncMachinevalues_count(2) > 0) Then
                        gPS_begin = True
                    End If

                    If ParIncMachinevalues_index_1 >= ParIncMachinevalues_count(1) Then
                        ParIncMachinevalues_index_1 = 0
                        ParIncMachinevalues_index_0 = ParIncMachinevalues_index_0 + 1
                        If (ParIncMachinevalues_count(1) > 0) Then
                            gPS_begin = True
                        End If

                        ' Wrapping the outermost index means every combination has been visited,
                        ' so the machine stops instead of starting over.
                        If ParIncMachinevalues_index_0 >= ParIncMachinevalues_count(0) Then
                            ParIncMachinevalues_index_0 = 0

                            ' The running flag is cleared before "D" is sent to the process.
                            gParIncMachineRunning = False
                            SendCommand("D", gSEProcess)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the result of one finished run: the Hessian path is used only when gDoHessian is set
    ''' and acts only in sm_state 10, while every other case goes to sm_execute_no_hessian.
    ''' SaveCVSinfo runs after either path, whatever the state.
    ''' </summary>
    Sub sm_execute()
        'calculated from execcvs.awk
        Dim output As String
        output = ""

        Dim output2 As String
        output2 = ""

        ' The Hessian path uses the lowest eigenvalue to size steps and stops bisecting at a
        ' relative gap of 1.0E-05. The path without it stops at 1.0E-04.
        If (gDoHessian) Then


            ' Any sm_state other than 10 does nothing on this path except the final SaveCVSinfo.
            Select Case (sm_state)
                Case 10
                    ' A stable result raises the lower bound; an unstable one either steps back or
                    ' lowers the upper bound.
                    If (stable) Then

                        'dump out data
                        PCVS_dump(sm_state)

                        ' While no unstable upper end is known, the guess keeps stepping upward by
                        ' an increment chosen from gLowestEigen.
                        If (Not (guess_variable_FC_up_end_found)) Then
                            guess_variable_FC_low_end = guess_variable_value
                            guess_variable_FC_low_end_found = True

                            ' A smaller lowest eigenvalue gives a smaller step. Example:
                            ' gLowestEigen = 0.3 falls in the (0.1, 0.5] band, giving 1.0E-2; a
                            ' value of 0.001 or below marks the critical number as found.
                            If (gLowestEigenValid) Then
                                If (gLowestEigen > 0.8) Then
                                    guess_variable_inc = 1.0E-1
                                ElseIf (gLowestEigen > 0.5) Then
                                    guess_variable_inc = 5.0E-2
                                ElseIf (gLowestEigen > 0.1) Then
                                    guess_variable_inc = 1.0E-2
                                ElseIf (gLowestEigen > 0.01) Then
                                    guess_variable_inc = 1.0E-3
                                ElseIf (gLowestEigen > 0.001) Then
                                    guess_variable_inc = 1.0E-4
                                Else
                                    critical_number_found = True
                                End If
                                ' PCVS_guess_var_inc_new runs even when the critical number was
                                ' just marked found, and the hessian run is still sent below.
                                PCVS_guess_var_inc_new()
                            End If
                            sm_guess_variable_print(do_guess_variable_print)

                            SendCommand("print ""guess_variable_inc = " + guess_variable_inc.ToString + """", gSEProcess)
                            SendCommand("print ""sm_state (10a): " + sm_state.ToString + """", gSEProcess)
                            SendCommand("ps_conv_run_hessian", gSEProcess)
                        ElseIf ((guess_variable_FC_up_end - guess_variable_value) / 10 ^ get_exponent(Math.Abs((guess_variable_value + guess_variable_FC_up_end) / 2)) > 1.0E-05) Then
                            guess_variable_FC_low_end = guess_variable_value
                            guess_variable_FC_low_end_found = True

                            ' Bisection: with a stable 1.2 and unstable 1.25, the next guess is
                            ' digit_cleanup(1.225).
                            guess_variable_value = digit_cleanup((guess_variable_FC_up_end + guess_variable_value) / 2)
                            PCVS_guess_var_update()
                            sm_guess_variable_print(do_guess_variable_print)

                            SendCommand("print ""guess_variable_FC_up_end = " + guess_variable_FC_up_end.ToString + """", gSEProcess)
                            SendCommand("print ""sm_state (10b): " + sm_state.ToString + """", gSEProcess)
                            SendCommand("ps_conv_run_hessian", gSEProcess)
                        Else
                            ' Once the bracket is closed, the upper end is forgotten so the next
                            ' stable result climbs again by an eigenvalue-sized step. This branch
                            ' has no 1.0E-4 tier and does not check gLowestEigenValid.
                            guess_variable_FC_up_end_found = False
                            guess_variable_FC_low_end = guess_variable_value
                            guess_variable_FC_low_end_found = True

                            ' Here a lowest eigenvalue of 0.01 or less ends the search.
                            If (gLowestEigen > 0.8) Then
                                guess_variable_inc = 1.0E-1
                            ElseIf (gLowestEigen > 0.5) Then
                                guess_variable_inc = 5.0E-2
                            ElseIf (gLowestEigen > 0.1) Then
                                guess_variable_inc = 1.0E-2
                            ElseIf (gLowestEigen > 0.01) Then
                                guess_variable_inc = 1.0E-3
                            Else
                                critical_number_found = True
                            End If

                            ' No new run is sent when the critical number is found, so control
                            ' passes straight to the reporting block below.
                            If (Not (critical_number_found)) Then
                                PCVS_guess_var_inc_new()
                                sm_guess_variable_print(do_guess_variable_print)

                                SendCommand("print ""guess_variable_inc = " + guess_variable_inc.ToString + """", gSEProcess)
                                SendCommand("print ""sm_state (10c): " + sm_state.ToString + """", gSEProcess)
                                SendCommand("ps_conv_run_hessian", gSEProcess)
                            End If
                        End If
                    ElseIf (gPCVS_count < 1) Then

                        'load geometry to resume lost hydrogen position
                        sm_geom_reload()

                        ' With no stable dump recorded yet (gPCVS_count < 1), the guess is moved
                        ' back by the last increment and a fine run is started instead of a
                        ' hessian run.
                        guess_variable_inc = -(current_guess_variable_inc)
                        PCVS_guess_var_dec()
                        sm_guess_variable_print(do_guess_variable_print)

                        'rough mesh convergence
                        'load settings for stretch
                        SendCommand("CVS_limit_checking_settings", gSEProcess)

                        SendCommand("print ""sm_state (10d): " + sm_state.ToString + """", gSEProcess)
                        SendCommand("ps_conv_run_fine", gSEProcess)
                    ElseIf ((guess_variable_value - guess_variable_FC_low_end) / 10 ^ get_exponent(Math.Abs((guess_variable_value + guess_variable_FC_low_end) / 2)) > 1.0E-05) Then
                        guess_variable_FC_up_end = guess_variable_value
                        guess_variable_FC_up_end_found = True

                        guess_variable_value = digit_cleanup((guess_variable_FC_low_end + guess_variable_value) / 2)

                        ' The last stable geometry is reloaded so the midpoint run starts from a
                        ' converged state, not from the failed unstable one.
                        quiet_load("load """ + gPCVS_RC_stable_dump_filename(gPCVS_count - 1) + """", True)
                        PCVS_guess_var_update()
                        sm_guess_variable_print(do_guess_variable_print)

                        SendCommand("print ""guess_variable_FC_low_end = " + guess_variable_FC_low_end.ToString + """", gSEProcess)
                        SendCommand("print ""sm_state (10e): " + sm_state.ToString + """", gSEProcess)
                        SendCommand("ps_conv_run_hessian", gSEProcess)
                    Else
                        ' When the bracket is narrower than the tolerance, the unstable state is
                        ' dumped and the last stable value becomes the critical value.
                        unstable_dump(output, output2)

                        guess_variable_value = guess_variable_FC_low_end
                        critical_number_found = True
                    End If

                    ' Records the found critical value, moves the iterated variable one step, and
                    ' either starts the search for the next point or ends the sweep.
                    If (critical_number_found) Then

                        SendCommand("print ""Search starts at : " + gSearchStartTime.ToString + "\n""", gSEProcess)
                        gSearchEndTime = Now()
                        SendCommand("print ""  Search ends at : " + gSearchEndTime.ToString + "\n""", gSEProcess)
                        SendCommand("print ""        Duration : " + (gSearchEndTime - gSearchStartTime).ToString + "\n""", gSEProcess)

                        get_limit_break_msg()
                        ' Commas are replaced by dots so that values formatted with a comma
                        ' decimal separator still appear with dots in the report.
                        sm_report(iterated_variable_value.ToString.Replace(",", ".") + ",    " +
                                  guess_variable_value.ToString.Replace(",", ".") + ",    " +
                                  guess_variable_value_p.ToString.Replace(",", "."))

                        If frmSEInterface.mnuShowCriticalValueSearchPlot.Checked Then
                            tabCVSplot.Show()
                            CVSAdd(iterated_variable_value, guess_variable_value)
                        End If

                        ' The iterated-value array is kept one slot longer than the stable-guess
                        ' array, because it also holds the next iterated value whose guess is
                        ' still unknown.
                        ReDim Preserve g_PCVS_iterated_variable(gPCVS_lagrange_count + 1)
                        ReDim Preserve g_PCVS_stable_guess_variable(gPCVS_lagrange_count)

                        g_PCVS_iterated_variable(gPCVS_lagrange_count) = iterated_variable_value
                        g_PCVS_stable_guess_variable(gPCVS_lagrange_count) = guess_variable_value

                        ' The next iterated value is stored in the extra slot before the range
                        ' test.
                        iterated_variable_value = iterated_variable_value + iterated_variable_inc
                        g_PCVS_iterated_variable(gPCVS_lagrange_count + 1) = iterated_variable_value

                        ' The end point is included with a 1.0E-05 slack in the direction of the
                        ' increment. Example: inc 0.5 and end 2.0 give 2.0 - 0.00001 < 2.0, so
                        ' another point is searched; 2.5 fails the test and ends the sweep.
                        If (iterated_variable_inc > 0 And iterated_variable_value - 0.00001 < iterated_variable_end) Or (iterated_variable_inc < 0 And iterated_variable_value + 0.00001 > iterated_variable_end) Then

                            ' The next start is 0.98 times the value returned by
                            ' LagrangeInterpolation, so the search begins slightly below that
                            ' prediction; guess_variable_value_p keeps this starting guess.
                            guess_variable_value = digit_cleanup(0.98 * LagrangeInterpolation())
                            guess_variable_value_p = guess_variable_value

                            ' From the second found point onward, guess_variable_diff_predict is
                            ' the predicted change. Later steps use half its absolute value.
                            If (gPCVS_critical_number_found_count > 0) Then
                                guess_variable_diff_predict = guess_variable_value - g_PCVS_stable_guess_variable(gPCVS_lagrange_count)
                                ' The predicted change is kept at no less than 2% of the guess.
                                ' Example: guess 1.0 and last stable value 0.99 give 0.01, which
                                ' is raised to 0.02; a guess of exactly 0 uses 0.05.
                                If (guess_variable_value <> 0 AndAlso Math.Abs(guess_variable_diff_predict / guess_variable_value) < 0.02) Then
                                    guess_variable_diff_predict = guess_variable_value * 0.02
                                ElseIf (guess_variable_value = 0) Then
                                    guess_variable_diff_predict = 0.05
                                End If
                            End If

                            ' With gPCVSPositiveInc set, a negative prediction is clamped to 0.
                            If (gPCVSPositiveInc) Then
                                If (guess_variable_value < 0) Then guess_variable_value = 0.0
                            End If

                            gPCVS_critical_number_found_count = gPCVS_critical_number_found_count + 1

                            ' The first step is one decade of the guess's size and later steps are
                            ' a tenth of that. Example: a guess of 0.37 gives 0.1 for the first
                            ' point and 0.01 afterwards.
                            If (gPCVS_lagrange_count < 1) Then
                                guess_variable_inc = 10 ^ Math.Floor(Math.Log10(guess_variable_value))
                                current_guess_variable_inc = guess_variable_inc
                            Else
                                guess_variable_inc = 10 ^ (Math.Floor(Math.Log10(guess_variable_value)) - 1)
                                current_guess_variable_inc = guess_variable_inc
                            End If

                            ' gPCVS_lagrange_count is raised only after the arrays are filled, so
                            ' it always indexes the slot for the next found point.
                            gPCVS_lagrange_count = gPCVS_lagrange_count + 1

                            ' The state machine is reset for the next point; sm_intInitialize is
                            ' expected to set the state and start the first run.
                            sm_intInitialize()
                        Else
                            ' Past the end of the range everything returns to its starting values,
                            ' so a later sweep begins from the initial guess and start value.
                            sm_state = 0
                            gLowestEigenValid = False
                            guess_variable_value = guess_variable_value_initial
                            iterated_variable_value = iterated_variable_start

                            SendCommand("printf ""Parameter Sweep Function Complete\n""", gSEProcess)
                            GeneralOutput()
                        End If

                    End If
            End Select
        Else
            sm_execute_no_hessian()
        End If

        ' SaveCVSinfo runs after every call, including calls whose state matched no case.
        SaveCVSinfo()
    End Sub


    ''' <summary>
    ''' Non-Hessian search for one point. States 10 and 11 find a stable start (11 tries a guess of
    ''' 0), state 21 climbs until a run is unstable, and state 22 bisects between the stable and
    ''' unstable ends. Once the gap is within a 1.0E-04 relative tolerance it hands off to state 30;
    ''' states 30 and 40 are handled by sm_execute_case30 and sm_execute_case40.
    ''' </summary>
    Private Sub sm_execute_no_hessian()
        'calculated from execcvs.awk
        Dim output As String
        output = ""

        Dim output2 As String
        output2 = ""

        Dim output3 As String
        output3 = ""

        Dim check1 As Integer

        ' Each case reads the stable flag from the last run and either changes sm_state or stays
        ' in place to retry.
        Select Case (sm_state)
            Case 10
                ' A stable first run moves to state 21. Later points step by half the predicted
                ' change from guess_variable_value_p; the second point uses a fixed 5.0E-3 step
                ' and the first uses 1.0E-2.
                If (stable) Then
                    'dump out data
                    PCVS_dump(sm_state)

                    ' The stable value becomes the lower end of the later bisection in state 22.
                    guess_variable_RC_low_end = guess_variable_value
                    If (gPCVS_critical_number_found_count > 1) Then
                        guess_variable_value = guess_variable_value_p + Math.Abs(guess_variable_diff_predict) * 0.5
                        If (guess_variable_value <> 0) Then
                            guess_variable_value = digit_cleanup(guess_variable_value)
                        End If
                        PCVS_guess_var_update()
                    ElseIf (gPCVS_critical_number_found_count = 1) Then
                        guess_variable_inc = 5.0E-3
                        PCVS_guess_var_inc()
                    Else
                        guess_variable_inc = 1.0E-2
                        PCVS_guess_var_inc()
                    End If
                    ' In this branch only the state and guess are printed; no convergence command
                    ' is sent.
                    sm_state = 21
                    SendCommand("print ""sm_state: " + sm_state.ToString + """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)
                Else
                    ' An unstable start lowers the guess. For later points, the restart geometry
                    ' comes from the _old dump list; each repeated failure steps
                    ' gPCVS_RC_stable_dump_file_idx one entry back until entry 0 is reached.
                    If (gPCVS_critical_number_found_count > 0) Then
                        ' A guess above the entry at gPCVS_count_end_old reloads that entry; on
                        ' the second point the guess is also reset to that entry's value.
                        If (guess_variable_value > gPCVS_RC_stable_guess_variable_old(gPCVS_count_end_old)) Then
                            quiet_load("load """ + gPCVS_RC_stable_dump_filename_old(gPCVS_count_end_old) + """", True)
                            If (gPCVS_critical_number_found_count = 1) Then
                                guess_variable_value = gPCVS_RC_stable_guess_variable_old(gPCVS_count_end_old)
                            Else
                                guess_variable_value = guess_variable_value - Math.Abs(guess_variable_diff_predict) * 0.5
                                If (guess_variable_value <> 0) Then
                                    guess_variable_value = digit_cleanup(guess_variable_value)
                                End If
                            End If
                        ElseIf (gPCVS_RC_stable_dump_file_idx >= 1) Then
                            ' The index is lowered before loading, so each unstable retry starts
                            ' from an earlier stable dump.
                            gPCVS_RC_stable_dump_file_idx = gPCVS_RC_stable_dump_file_idx - 1
                            quiet_load("load """ + gPCVS_RC_stable_dump_filename_old(gPCVS_RC_stable_dump_file_idx) + """", True)
                            If (gPCVS_critical_number_found_count = 1) Then
                                guess_variable_value = gPCVS_RC_stable_guess_variable_old(gPCVS_RC_stable_dump_file_idx)
                            Else
                                guess_variable_value = guess_variable_value - Math.Abs(guess_variable_diff_predict) * 0.5
                                If (guess_variable_value <> 0) Then
                                    guess_variable_value = digit_cleanup(guess_variable_value)
                                End If
                            End If
                        ElseIf (gPCVS_RC_stable_dump_file_idx = 0) Then
                            ' Setting the index to -1 sends later failures to the final branch,
                            ' which always reloads entry 0.
                            gPCVS_RC_stable_dump_file_idx = -1
                            quiet_load("load """ + gPCVS_RC_stable_dump_filename_old(0) + """", True)
                            If (gPCVS_critical_number_found_count = 1) Then
                                guess_variable_value = gPCVS_RC_stable_guess_variable_old(0)
                            Else
                                guess_variable_value = guess_variable_value - Math.Abs(guess_variable_diff_predict) * 0.5
                                If (guess_variable_value <> 0) Then
                                    guess_variable_value = digit_cleanup(guess_variable_value)
                                End If
                            End If
                        Else
                            ' Once every stored dump has been tried, the second point keeps
                            ' stepping down by 5.0E-3 from entry 0.
                            quiet_load("load """ + gPCVS_RC_stable_dump_filename_old(0) + """", True)
                            If (gPCVS_critical_number_found_count = 1) Then
                                guess_variable_inc = -5.0E-3
                                PCVS_guess_var_inc()
                            Else
                                guess_variable_value = guess_variable_value - Math.Abs(guess_variable_diff_predict) * 0.5
                                If (guess_variable_value <> 0) Then
                                    guess_variable_value = digit_cleanup(guess_variable_value)
                                End If
                            End If
                        End If
                        ' The iterated variable is set again in the process as "name := value"
                        ' with a dot decimal separator, since the reloaded dump may hold a
                        ' different value.
                        SendCommand(iterated_variable_name + " := " + iterated_variable_value.ToString.Replace(",", "."), gSEProcess)
                        SendCommand("print """ + iterated_variable_name + " : " + iterated_variable_value.ToString.Replace(",", ".") + """", gSEProcess)
                        PCVS_guess_var_update()
                    Else
                        'load geometry to resume lost hydrogen position
                        sm_geom_reload()

                        ' For the first point, with no history, the guess steps down by 0.01 after
                        ' the geometry reload.
                        guess_variable_inc = -(0.01)
                        PCVS_guess_var_inc()
                    End If

                    ' A clamped guess of 0 switches to state 11, which treats an unstable result
                    ' at 0 as an error rather than stepping lower.
                    If gPCVSPositiveInc Then
                        If guess_variable_value <= 0 Then
                            guess_variable_value = 0.0
                            sm_state = 11
                        End If
                    End If

                    SendCommand("print ""sm_state: " + sm_state.ToString + """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)

                    'rough mesh convergence
                    'load settings for stretch
                    SendCommand("CVS_limit_checking_settings", gSEProcess)

                    ' The checking settings are loaded and Lagrange_minmax_go runs before the
                    ' rough convergence run is sent, so the retry uses them.
                    Lagrange_minmax_go()
                    SendCommand("rough_mesh_convergence", gSEProcess)
                End If
            ' State 11 is a single test at a guess of 0: a stable result moves on to climbing in
            ' state 21 and an unstable one ends the search.
            Case 11
                If (stable) Then

                    'dump out data
                    PCVS_dump(sm_state)

                    ' The steps here match the stable branch of state 10, except that the second
                    ' and later points share one rule based on gPCVS_critical_number_found_count.
                    guess_variable_RC_low_end = guess_variable_value
                    If (gPCVS_critical_number_found_count > 0) Then
                        If (gPCVS_critical_number_found_count = 1) Then
                            guess_variable_inc = 5.0E-3
                            PCVS_guess_var_inc()
                        Else
                            guess_variable_value = guess_variable_value + Math.Abs(guess_variable_diff_predict) * 0.5
                            If (guess_variable_value <> 0) Then
                                guess_variable_value = digit_cleanup(guess_variable_value)
                            End If
                            PCVS_guess_var_update()
                        End If
                    Else
                        guess_variable_inc = 1.0E-2
                        PCVS_guess_var_inc()
                    End If
                    sm_state = 21
                    SendCommand("print ""sm_state: " + sm_state.ToString + """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)
                Else  'unstable
                    'hdl iniJ =0.0 condition)
                    sm_report("Error: surface of " & guess_variable_name & " = 0.0 was unstable. This is normally unlikely true. Check if x/y/z limits or initial mesh resolution.")
                    ' sm_state 0 stops the search for this point with no further command sent.
                    sm_state = 0
                End If
            ' State 21 keeps climbing while runs are stable; the first unstable run fixes the
            ' upper end and starts the bisection.
            Case 21
                If (stable) Then
                    'dump out data
                    PCVS_dump(sm_state)

                    guess_variable_RC_low_end = guess_variable_value
                    If (gPCVS_critical_number_found_count > 0) Then
                        If (gPCVS_critical_number_found_count = 1) Then
                            guess_variable_inc = 5.0E-3
                            PCVS_guess_var_inc()
                        Else
                            guess_variable_value = guess_variable_value + Math.Abs(guess_variable_diff_predict) * 0.5
                            If (guess_variable_value <> 0) Then
                                guess_variable_value = digit_cleanup(guess_variable_value)
                            End If
                            PCVS_guess_var_update()
                        End If
                    Else
                        guess_variable_inc = 1.0E-2
                        PCVS_guess_var_inc()
                    End If

                    ' The state stays 21, so the next stable result climbs again by the same rule.
                    SendCommand("print ""sm_state: " + sm_state.ToString + """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)
                Else  'unstable
                    'binary search for upper and lower bounds of unstable solution (useful for system where unstable solutions exist below stable solution
                    guess_variable_RC_up_end = guess_variable_value
                    ' The midpoint of the last stable value and the first unstable value is tried
                    ' next. Example: 0.30 stable and 0.31 unstable give digit_cleanup(0.305).
                    guess_variable_value = digit_cleanup((guess_variable_RC_low_end + guess_variable_value) / 2)

                    ' gPCVS_RC_stable_dump_filename(gPCVS_count - 1) is the latest stable dump,
                    ' and the next run restarts from it.
                    quiet_load("load """ + gPCVS_RC_stable_dump_filename(gPCVS_count - 1) + """", True)
                    PCVS_guess_var_update()
                    ' State 22 moves whichever end matches each result.
                    sm_state = 22
                    SendCommand("print ""sm_state: " + sm_state.ToString + """", gSEProcess)
                    sm_guess_variable_print(do_guess_variable_print)

                    'rough mesh convergence
                    Lagrange_minmax_go()
                    SendCommand("rough_mesh_convergence", gSEProcess)
                End If
            ' The bisection continues until the gap, scaled by 10 to get_exponent of the
            ' midpoint's magnitude, is no more than 1.0E-04, then goes to state 30.
            Case 22
                If (stable) Then
                    'dump out data
                    PCVS_dump(sm_state)

                    ' A stable midpoint raises the lower end; only the state and guess are printed
                    ' here, and no convergence command is sent.
                    If (guess_variable_RC_up_end - guess_variable_value) / 10 ^ get_exponent(Math.Abs((guess_variable_value + guess_variable_RC_up_end) / 2)) > 1.0E-04 Then
                        guess_variable_RC_low_end = guess_variable_value
                        guess_variable_value = digit_cleanup((guess_variable_RC_up_end + guess_variable_value) / 2)

                        PCVS_guess_var_update()
                        SendCommand("print ""sm_state (stable): " + sm_state.ToString + """", gSEProcess)
                        sm_guess_variable_print(do_guess_variable_print)
                    Else
                        ' The bracket is closed on a stable value, so that value is passed to
                        ' state 30 as it is.
                        sm_state = 30
                        SendCommand("print ""sm_state (stable): " + sm_state.ToString + """", gSEProcess)
                        sm_guess_variable_print(do_guess_variable_print)
                    End If
                Else  'unstable
                    ' An unstable midpoint lowers the upper end and restarts from the last stable
                    ' dump.
                    If (guess_variable_value - guess_variable_RC_low_end) / 10 ^ get_exponent(Math.Abs((guess_variable_value + guess_variable_RC_low_end) / 2)) > 1.0E-04 Then
                        guess_variable_RC_up_end = guess_variable_value
                        guess_variable_value = digit_cleanup((guess_variable_RC_low_end + guess_variable_value) / 2)

                        'use the previous successful stable convergence to restart. 2014/03/26
                        quiet_load("load """ + gPCVS_RC_stable_dump_filename(gPCVS_count - 1) + """", True)
                        PCVS_guess_var_update()
                        SendCommand("print ""sm_state (unstable): " + sm_state.ToString + """", gSEProcess)
                        sm_guess_variable_print(do_guess_variable_print)

                        'rough mesh convergence
                        Lagrange_minmax_go()
                        SendCommand("rough_mesh_convergence", gSEProcess)
                    Else
                        ' The bracket closed on an unstable value, so the guess falls back to the
                        ' stable lower end and a medium-mesh run checks it before state 30.
                        guess_variable_value = guess_variable_RC_low_end

                        quiet_load("load """ + gPCVS_RC_stable_dump_filename(gPCVS_count - 1) + """", True)
                        PCVS_guess_var_update()
                        sm_state = 30
                        SendCommand("print ""sm_state (unstable): " + sm_state.ToString + """", gSEProcess)
                        sm_guess_variable_print(do_guess_variable_print)

                        'medium mesh convergence
                        Lagrange_minmax_go()
                        SendCommand("medium_mesh_convergence", gSEProcess)
                    End If
                End If
            ' output2, output3 and check1 (still at its default 0) are passed to the state 30 and
            ' 40 handlers.
            Case 30
                sm_execute_case30(output2, output3, check1)
            Case 40
                sm_execute_case40(output2, output3, check1)
        End Select
    End Sub


End Module
