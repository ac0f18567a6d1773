Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' The parsing side of the engine output reader (frmSEInterface's timer hands it each line, on the
''' UI thread) and the engine queries whose answers it picks up. The lib scripts print
''' "sefit_value <n> ", "sefit_value_end <n>", "sefit_stability: ".
''' </summary>
Partial Module Module1

    Public Const gValueMarker As String = "sefit_value "
    Public Const gValueEndMarker As String = "sefit_value_end"
    Public Const gStabilityMarker As String = "sefit_stability: "
    ''' <summary>
    ''' Follow-up actions the reader found (they send commands); frmSEInterface runs them on the UI
    ''' thread, never while a query waits for its answer.
    ''' </summary>
    Public gReaderActions As New Queue(Of Action)
    Public gQueryWaiting As Boolean = False
    Public gQueryTimeout As Integer = 60
    Public gQueryId As Integer = 0
    Private ReadOnly EnergyLine As New Regex("^\s*\d+\.\s+\w+:\s*\S+\s+energy:\s*(\S+)")

    ''' <summary>
    ''' Takes one line of engine output. Returns False for a line that is not to be shown (graphing
    ''' variable lines while their text is suppressed).
    ''' </summary>
    Public Function ReadOutputLine(ByVal line As String) As Boolean
        Dim isEcho As Boolean = line.StartsWith("Enter command: ")
        Dim cmd As String = If(isEcho, line.Substring(15).Trim, "")
        Dim text As String = line.Trim
        Dim m As Match

        ' undo history: the dump the engine has just taken gets its energy file
        If queue_dump.Count > 0 AndAlso line.TrimEnd = queue_dump.Peek.TrimEnd Then
            queue_dump.Dequeue()
            Save_Total_Energy(queue_fname.Dequeue())
        End If

        ' parameters window: v, A and the empty answer sent by parameterUpdate
        If A_Collection_Flag Then
            If isEcho And cmd = "v" And Not Get_Target_Next_Flag Then
                gfrmParameters.plist.Items.Clear()
                Get_Target_Next_Flag = True
                Return True
            ElseIf Get_Target_Next_Flag Then
                If isEcho And cmd = "A" Then
                    Get_Target_Next_Flag = False
                    Target_To_Parameter_Flag = True
                ElseIf text <> "" Then
                    gfrmParameters.plist.Items.Add(line)
                End If
                Return True
            ElseIf Target_To_Parameter_Flag And text.StartsWith("Variables:") Then
                Target_To_Parameter_Flag = False
                Get_Parameter_Next_Flag = True
                gfrmParameters.plist.Items.Add(line)
                Return True
            ElseIf Get_Parameter_Next_Flag Then
                If isEcho Or text.StartsWith("Number and new value") Then
                    Get_Parameter_Next_Flag = False
                    A_Collection_Flag = False
                ElseIf text <> "" Then
                    gfrmParameters.plist.Items.Add(line)
                End If
            End If
        End If

        ' histograms sent by histogramUpdate
        If hiRequestFlag And isEcho Then
            If cmd = histogram_string1 Then
                gfrmParameters.ListBox1.Items.Clear()
                hiBeginCapturingFlag = True
            ElseIf cmd = histogram_string2 And hiBeginCapturingFlag Then
                hi2Flag = True
            ElseIf hiBeginCapturingFlag Then
                hiRequestFlag = False
                hiBeginCapturingFlag = False
                hi2Flag = False
            End If
            If hiBeginCapturingFlag Then gfrmParameters.ListBox1.Items.Add(cmd)
        ElseIf hiBeginCapturingFlag And text <> "" Then
            gfrmParameters.ListBox1.Items.Add(line)
        End If

        If isEcho Then Return True

        ' energies of g, hessian and saddle steps
        m = EnergyLine.Match(line)
        If m.Success Then
            Dim v As Double
            If Double.TryParse(m.Groups(1).Value, NumberStyles.Float, CultureInfo.InvariantCulture, v) Then
                old_total_energy = total_energy
                total_energy = v
                number_iteration += 1
                update_total_energy_graph(total_energy)
            End If
        End If

        ' statistics block of frmParameters
        If text = "levolver_begin_get_stats" Then
            gfrmParameters.lboxStats.Items.Clear()
            Get_Stats_Flag = True
        ElseIf text = "levolver_end_get_stats" Then
            Get_Stats_Flag = False
        ElseIf Get_Stats_Flag Then
            gfrmParameters.lboxStats.Items.Add(line)
        End If

        ' answers of the engine queries, tagged with the query's number (a late answer of a query
        ' that timed out is not taken for the current one)
        If text = gValueEndMarker & " " & gQueryId.ToString Then
            ClearQueryFlags()
        ElseIf line.StartsWith(gValueMarker & gQueryId.ToString & " ") Then
            SetQueryValue(line.Substring(gValueMarker.Length + gQueryId.ToString.Length + 1).Trim)
        End If

        ' wall count after frmPreProcessing's marker
        If text = "levolver_get_wall_number" Then
            Get_Constraint_Number_Flag = True
        ElseIf Get_Constraint_Number_Flag And text <> "" Then
            gConstraintNumber = text
            Get_Constraint_Number_Flag = False
        End If

        Select Case text
            Case loadFEDMPStart_string
                loadFEDMPFlag = True
                loadFEDMPError = ""
            Case loadFEDMPComplete_string
                loadFEDMPFlag = False
            Case lagrangeFileUpdated
                gLagrangeFileUpdated = True
                gReaderActions.Enqueue(AddressOf LagrangeUpdate)
            Case ParIncMachineSimulationComplete_string
                If gParIncMachineRunning Then gReaderActions.Enqueue(AddressOf ParIncMachineNext)
            Case "autodisplay_on"
                waiting_for_autodisplay_on = False
            Case "__image_patching_start__"
                image_patching_progress_bar_flag = True
                gImgPatchCt = 0
                gfrmPBar.Show()
            Case "__image_patching_in_progress__"
                gImgPatchCt += 1
                If gImgPatchTotalCt > 0 Then gfrmPBar.ProgressBar1.Value = Math.Min(100, 100 * gImgPatchCt \ gImgPatchTotalCt)
            Case "__image_patching_end__"
                image_patching_progress_bar_flag = False
                gfrmPBar.Hide()
        End Select
        If loadFEDMPFlag And text.Contains("ERROR") Then loadFEDMPError &= text & vbNewLine

        ' result line of the convergence scripts: sefit_stability: stable|unstable <eigenvalue>|none
        If line.StartsWith(gStabilityMarker) Then
            Dim w As String() = line.Substring(gStabilityMarker.Length).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            stable = (w(0) = "stable")
            gLowestEigenValid = w.Length > 1 AndAlso Double.TryParse(w(1), NumberStyles.Float, CultureInfo.InvariantCulture, gLowestEigen)
            If gParIncMachineRunning And gParStudyID = 2 Then gReaderActions.Enqueue(AddressOf sm_execute)
        End If

        ' errors during a sweep
        If gParIncMachineRunning And text.StartsWith("ERROR") Then
            gPSFerrorcount += 1
            gHasOutPutError = True
            frmSEInterface.tbPSFerrorInfo.AppendText(frmSEInterface.tbPSFdetails.Text & ": " & text & vbNewLine)
        End If

        ' graphing variables: sefit_graphing_variable <window> <value>, sefit_2D_graphing_variable <window> <x>,<y>
        If line.StartsWith("sefit_graphing_variable ") Or line.StartsWith("sefit_2D_graphing_variable ") Then
            Dim w As String() = text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim v As Double
            If w(0) = "sefit_graphing_variable" AndAlso w.Length > 2 AndAlso Double.TryParse(w(2), NumberStyles.Float, CultureInfo.InvariantCulture, v) Then
                update_graphing_variables(CInt(w(1)), v)
                Return Not gSuppress_sefit_graphing_variable_text
            ElseIf w(0) = "sefit_2D_graphing_variable" AndAlso w.Length > 2 Then
                update_2D_graphing_variables(CInt(w(1)), w(2))
                Return Not gSuppress_sefit_2D_graphing_variable_text
            End If
        End If
        Return True
    End Function

    ''' <summary>A sweep point is done: go to the next one while the sweep runs.</summary>
    Private Sub ParIncMachineNext()
        ParIncMachineNextPrep()
        If gParIncMachineRunning Then ParIncMachineSimulate()
    End Sub

    Private Sub SetQueryValue(ByVal s As String)
        Dim v As Double
        Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, v)
        If Get_NonFixed_Vertex_Number_Flag Then gVertNumber = s
        If Get_NonFixed_Edge_Max_Length_Flag Then gMaxEdgeLen = s
        If Get_Computation_Tolerance_Flag And v > 0 Then gCompTol = CInt(Math.Round(Math.Log10(v))).ToString
        If get_computation_tolerance_rc_flag Then gErrorRC = s
        If get_computation_tolerance_fc_flag Then gErrorFC = s
        If Get_Edge_Length_Factor_Flag Then gEdgeLengthFactor = s
        If Get_Char_Edge_Length_Flag Then gCharEdgeLength = s
        If Get_Symmetry_Idx_Flag Then gSymmetryIdx = s
        If Get_Limit_Break_Msg_Flag Then gLimitBreakMsg = s
        If Get_NonFixed_Vertex_Max_Z_Flag Then gMaxVerZ = s
    End Sub

    Private Sub ClearQueryFlags()
        Get_NonFixed_Vertex_Number_Flag = False
        Get_NonFixed_Edge_Max_Length_Flag = False
        Get_Computation_Tolerance_Flag = False
        get_computation_tolerance_rc_flag = False
        get_computation_tolerance_fc_flag = False
        Get_Edge_Length_Factor_Flag = False
        Get_Char_Edge_Length_Flag = False
        Get_Symmetry_Idx_Flag = False
        Get_Limit_Break_Msg_Flag = False
        Get_NonFixed_Vertex_Max_Z_Flag = False
    End Sub

    ''' <summary>
    ''' Sends one query and returns when the reader has seen its end marker (the flag is then False),
    ''' pumping the UI meanwhile. An expression on a script variable is asked only when the engine
    ''' defines it; the global then keeps its value.
    ''' </summary>
    Private Sub EngineQuery(ByRef flag As Boolean, ByVal expr As String, ByVal format As String, ByVal scriptVariable As Boolean)
        flag = True
        gQueryId += 1
        Dim marker As String = gValueMarker & gQueryId.ToString & " "
        If scriptVariable Then
            SendCommand("if is_defined(""" & expr & """) then exec ""printf \""" & marker & format & "\\n\"", " & expr & """", gSEProcess)
        Else
            SendCommand("printf """ & marker & format & "\n"", " & expr, gSEProcess)
        End If
        SendCommand("printf """ & gValueEndMarker & " " & gQueryId.ToString & "\n""", gSEProcess)
        WaitFor(flag)
    End Sub

    Private Sub WaitFor(ByRef flag As Boolean)
        Dim t As DateTime = Now.AddSeconds(gQueryTimeout)
        Dim old As Boolean = gQueryWaiting
        gQueryWaiting = True
        Try
            While flag AndAlso Now < t AndAlso Not gSEProcess.HasExited
                Application.DoEvents()
                ' Mono fires no timer tick while one runs, and the reader's own actions query too.
                frmSEInterface.tmrOutput_Tick(Nothing, EventArgs.Empty)
                Threading.Thread.Sleep(5)
            End While
        Finally
            gQueryWaiting = old
        End Try
        flag = False
    End Sub

    Public Sub get_nonfixed_vertex_number()
        EngineQuery(Get_NonFixed_Vertex_Number_Flag, "count(vertex where not fixed, id)", "%g", False)
    End Sub

    Public Sub get_nonfixed_edge_max_length()
        EngineQuery(Get_NonFixed_Edge_Max_Length_Flag, "max(edge where not fixed, length)", "%g", False)
    End Sub

    ''' <summary>gCompTol is the base-10 exponent of the engine's error, e.g. -3 for 0.001.</summary>
    Public Sub get_computation_tolerance()
        EngineQuery(Get_Computation_Tolerance_Flag, "error", "%g", True)
    End Sub

    Public Sub get_computation_tolerance_rc()
        EngineQuery(get_computation_tolerance_rc_flag, "error_rc", "%g", True)
    End Sub

    Public Sub get_computation_tolerance_fc()
        EngineQuery(get_computation_tolerance_fc_flag, "error_fc", "%g", True)
    End Sub

    Public Sub get_edge_length_stuff()
        EngineQuery(Get_Edge_Length_Factor_Flag, "edge_length_factor", "%g", True)
    End Sub

    Public Sub get_char_edge_length()
        EngineQuery(Get_Char_Edge_Length_Flag, "char_edge_length", "%g", True)
    End Sub

    Public Sub get_symmetry_idx()
        EngineQuery(Get_Symmetry_Idx_Flag, "symmetry_idx", "%g", True)
    End Sub

    Public Sub get_limit_break_msg()
        EngineQuery(Get_Limit_Break_Msg_Flag, "limit_break_msg", "%s", True)
    End Sub

    ''' <summary>Refills the parameters window: body targets (v) and variables (A).</summary>
    Public Sub parameterUpdate()
        A_Collection_Flag = True
        Get_Target_Next_Flag = False
        Target_To_Parameter_Flag = False
        Get_Parameter_Next_Flag = False
        SendCommand("v", gSEProcess)
        SendCommand("A", gSEProcess)
        SendCommand("", gSEProcess)
    End Sub

    ''' <summary>Refills the histogram list of the parameters window.</summary>
    Public Sub histogramUpdate()
        hiRequestFlag = True
        SendCommand(histogram_string1, gSEProcess)
        SendCommand(histogram_string2, gSEProcess)
    End Sub

    ''' <summary>Set when the engine has appended a row to the XYZ limits file (PCVS_dump's marker).</summary>
    Public gLagrangeFileUpdated As Boolean = False

    Public Sub Lagrange_Array_clear()
        gMinMax_control_variable = Nothing
        gMinx_array = Nothing : gMaxx_array = Nothing
        gMiny_array = Nothing : gMaxy_array = Nothing
        gMinz_array = Nothing : gMaxz_array = Nothing
        gMaxUS1_array = Nothing : gMaxUS2_array = Nothing : gMaxUS3_array = Nothing
        gMinUS1_array = Nothing : gMinUS2_array = Nothing : gMinUS3_array = Nothing
        gMinMax_control_count = 0
        gMinx_count = 0 : gMaxx_count = 0 : gMiny_count = 0 : gMaxy_count = 0 : gMinz_count = 0 : gMaxz_count = 0
        gMaxUS1_count = 0 : gMaxUS2_count = 0 : gMaxUS3_count = 0
        gMinUS1_count = 0 : gMinUS2_count = 0 : gMinUS3_count = 0
    End Sub

    Private Sub Lagrange_sample_add(ByRef arr As Double(), ByRef cnt As Integer, ByVal v As Double)
        If arr Is Nothing Then
            ReDim arr(1)
            cnt = 0
        Else
            cnt += 1
            ReDim Preserve arr(cnt + 1)
        End If
        arr(cnt) = v
    End Sub

    ''' <summary>
    ''' After a PCVS_dump (gPCVS_Min_Max_write), waits for the engine's row of the XYZ limits file
    ''' (guess value, XMax, YMax, ZMax, XMin, YMin, ZMin, then the checked user-defined limits),
    ''' adds it to the limit histories and sets each checked limit for the next guess value through
    ''' LagrangeMinMax; the comparison row goes to the limits_comp file.
    ''' </summary>
    Public Sub Lagrange_minmax_go()
        If Not gPCVS_Min_Max_write Then Exit Sub
        gPCVS_Min_Max_write = False
        Dim waitUpdate As Boolean = Not gLagrangeFileUpdated
        If waitUpdate Then
            Dim t As DateTime = Now.AddSeconds(gQueryTimeout)
            gQueryWaiting = True
            While Not gLagrangeFileUpdated AndAlso Now < t AndAlso Not gSEProcess.HasExited
                Application.DoEvents()
                Threading.Thread.Sleep(5)
            End While
            gQueryWaiting = False
        End If
        gLagrangeFileUpdated = False
        Dim c As String()
        Try
            Dim rows As String() = File.ReadAllLines(gPSF_XYZ_limits_Output)
            c = rows(rows.Length - 1).Split(","c)
        Catch ex As Exception
            Exit Sub
        End Try
        Dim v(c.Length - 1) As Double
        For i As Integer = 0 To c.Length - 1
            Double.TryParse(c(i).Trim, NumberStyles.Float, CultureInfo.InvariantCulture, v(i))
        Next
        If v.Length < 7 Then Exit Sub
        Lagrange_sample_add(gMinMax_control_variable, gMinMax_control_count, v(0))
        gMinMax_control_variable(gMinMax_control_count + 1) = guess_variable_value
        gPCVS_XYZ_limit_comp_CSV = guess_variable_value.ToString(CultureInfo.InvariantCulture)
        Dim k As Integer = 7
        If gPCVS_XMaxCheck Then Lagrange_limit("x_max", gMaxx_array, gMaxx_count, v(1))
        If gPCVS_YMaxCheck Then Lagrange_limit("y_max", gMaxy_array, gMaxy_count, v(2))
        If gPCVS_ZMaxCheck Then Lagrange_limit("z_max", gMaxz_array, gMaxz_count, v(3))
        If gPCVS_XMinCheck Then Lagrange_limit("x_min", gMinx_array, gMinx_count, v(4))
        If gPCVS_YMinCheck Then Lagrange_limit("y_min", gMiny_array, gMiny_count, v(5))
        If gPCVS_ZMinCheck Then Lagrange_limit("z_min", gMinz_array, gMinz_count, v(6))
        If gPCVS_USMaxPar1Check And k < v.Length Then Lagrange_limit("US_par_max_1", gMaxUS1_array, gMaxUS1_count, v(k)) : k += 1
        If gPCVS_USMaxPar2Check And k < v.Length Then Lagrange_limit("US_par_max_2", gMaxUS2_array, gMaxUS2_count, v(k)) : k += 1
        If gPCVS_USMaxPar3Check And k < v.Length Then Lagrange_limit("US_par_max_3", gMaxUS3_array, gMaxUS3_count, v(k)) : k += 1
        If gPCVS_USMinPar1Check And k < v.Length Then Lagrange_limit("US_par_min_1", gMinUS1_array, gMinUS1_count, v(k)) : k += 1
        If gPCVS_USMinPar2Check And k < v.Length Then Lagrange_limit("US_par_min_2", gMinUS2_array, gMinUS2_count, v(k)) : k += 1
        If gPCVS_USMinPar3Check And k < v.Length Then Lagrange_limit("US_par_min_3", gMinUS3_array, gMinUS3_count, v(k)) : k += 1
        Try
            File.AppendAllText(gPSF_limits_comp, gPCVS_XYZ_limit_comp_CSV & vbNewLine)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Lagrange_limit(ByVal name As String, ByRef arr As Double(), ByRef cnt As Integer, ByVal value As Double)
        Lagrange_sample_add(arr, cnt, value)
        LagrangeMinMax(name, arr, cnt, value)
    End Sub

End Module
