' Prepares an external command-driven process held in gSEProcess and predicts the next value of
' tracked quantities from their recent history. ReadSESOpFiles sends script-read commands that the
' process itself guards, so the files load only in a session where iteration_step is not yet
' defined. LagrangeInterpolation and LagrangeMinMax each pick between a Lagrange polynomial
' through up to four past points and a straight-line step from the last point. The choice goes to
' whichever method's previous prediction came closer to the value later observed. When the slope
' changes sign, each discards its history. LagrangeMinMax also sends the scaled estimate back to
' the process, capped at the parameter's original value. LagrangeUpdate runs Lagrange_minmax_go
' and then sends a convergence command chosen by sm_state.
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports System.Math
Imports System.Diagnostics

Imports SEFITPlugInAPI

Partial Module Module1

    ' state machine state, systematic optimization
    ' reference: sm_state parameters table

    Public Sub ReadSESOpFiles()
        ' The flag is set inside the process, not here: it is 1 only while iteration_step is
        ' undefined, and every guarded read below tests it. Repeated calls in one session
        ' therefore load nothing again.
        SendCommand("if is_defined(""iteration_step"") == 0 then {sefit_op_files_upload_idx := 1} else {sefit_op_files_upload_idx := 0}", gSEProcess)
        SendCommand("printf ""sefit_op_files_upload_idx = %d\n"", sefit_op_files_upload_idx", gSEProcess)

        ' Every read below sits between this command and quietload off, so any added read belongs
        ' before the off command.
        SendCommand("quietload on", gSEProcess)

        get_convRunAdvSetting()

        ' gStringModel picks the 2d parameter list, and the other library files are read in both
        ' cases. Paths are fwdpath followed directly by lib/, so fwdpath must already end with a
        ' separator.
        If gStringModel = False Then
            SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & fwdpath & "lib/sefit_parameter_list.ses""}", gSEProcess)
        Else
            SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & fwdpath & "lib/sefit_parameter_list_2d.ses""}", gSEProcess)
        End If
        SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & fwdpath & "lib/computation_kernel.ses""}", gSEProcess)
        SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & fwdpath & "lib/fill_fraction_inc_run.ses""}", gSEProcess)
        SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & fwdpath & "lib/bond_inc_run.ses""}", gSEProcess)
        SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & fwdpath & "lib/eigenvalue_study.ses""}", gSEProcess)
        SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & fwdpath & "lib/convergence_operation.ses""}", gSEProcess)

        ' User-listed files are read in index order 0 to gReadFileSiz-1, with backslashes turned
        ' into forward slashes because the path is embedded in a quoted command string.
        If gReadFileSiz > 0 Then
            For ReadFileIdx As Int32 = 0 To gReadFileSiz - 1 Step 1
                SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & gReadFile(ReadFileIdx).Replace("\", "/") & """}", gSEProcess)
            Next
        End If

        ' gSpecialScriptFilename is tested only after this call, and an empty name means no
        ' special script is read.
        get_special_scripts_file_name()

        If gSpecialScriptFilename <> "" Then
            SendCommand("if sefit_op_files_upload_idx == 1 then {read """ & gSpecialScriptFilename.Replace("\", "/") & """}", gSEProcess)
        End If

        SendCommand("quietload off", gSEProcess)

        ' The message prints only when the reads above actually ran, because it uses the same
        ' flag.
        SendCommand("if sefit_op_files_upload_idx == 1 then {print ""SE-FIT operation files loaded""}", gSEProcess)

    End Sub

    ''' <summary>
    ''' Shoelace formula over 1-based vertices 1..edgeCount; index 0 is never read, and j starts at
    ''' the last vertex so that the closing edge is included. For the unit square
    ''' (0,0),(1,0),(1,1),(0,1), the terms are 0, 0, -2 and 0, so the result is Abs(-2/2) = 1. Abs
    ''' removes the sign that depends on winding direction, and edgeCount 0 gives 0.
    ''' </summary>
    Public Function PolygonArea(ByRef x As Double(), ByRef y As Double(), ByRef edgeCount As Integer) As Double
        Dim area As Double = 0
        Dim j As Integer = edgeCount
        For i = 1 To edgeCount Step 1
            area += (x(j) + x(i)) * (y(j) - y(i))
            j = i
        Next
        Return Abs(area / 2)
    End Function

    ''' <summary>
    ''' Expects g_PCVS_iterated_variable to hold control values 0..count plus the target at count+1,
    ''' and g_PCVS_stable_guess_variable to hold observed values 0..count. The checks below resize
    ''' both arrays to exactly those lengths, padding with zero.
    ''' </summary>
    Public Function LagrangeInterpolation() As Double
        Dim backend As Double = 1
        Dim frontend As Double = 1
        Dim g_PCVS_stable_variable As Double = 0
        Dim linear As Double = 0

        Try

            'g_PCVS_iterated_variable, g_PCVS_stable_guess_variable
            If g_PCVS_iterated_variable.GetLength(0) <> (gPCVS_lagrange_count + 2) Then
                ReDim Preserve g_PCVS_iterated_variable(gPCVS_lagrange_count + 1)
            End If
            If g_PCVS_stable_guess_variable.GetLength(0) <> (gPCVS_lagrange_count + 1) Then
                ReDim Preserve g_PCVS_stable_guess_variable(gPCVS_lagrange_count)
            End If
            If gPCVS_lagrange_count > 0 Then
                ' The slope of the last two observed points is computed only when their control
                ' values differ, which avoids dividing by zero. Index 0 keeps the previous slope
                ' for the sign test.
                If g_PCVS_iterated_variable(gPCVS_lagrange_count) - g_PCVS_iterated_variable(gPCVS_lagrange_count - 1) <> 0 Then
                    checkInflectionSlope(0) = checkInflectionSlope(1)
                    checkInflectionSlope(1) = (g_PCVS_stable_guess_variable(gPCVS_lagrange_count) - g_PCVS_stable_guess_variable(gPCVS_lagrange_count - 1)) / (g_PCVS_iterated_variable(gPCVS_lagrange_count) - g_PCVS_iterated_variable(gPCVS_lagrange_count - 1))
                End If
            End If
            ' A strict sign flip between consecutive slopes (zero does not count) moves the last
            ' point and the target to indices 0 and 1 and sets the count to 0. The Lagrange step
            ' below then returns just the last observed value.
            If (checkInflectionSlope(0) < 0 And checkInflectionSlope(1) > 0) Or (checkInflectionSlope(0) > 0 And checkInflectionSlope(1) < 0) Then
                g_PCVS_iterated_variable(0) = g_PCVS_iterated_variable(gPCVS_lagrange_count)
                g_PCVS_iterated_variable(1) = g_PCVS_iterated_variable(gPCVS_lagrange_count + 1)
                g_PCVS_stable_guess_variable(0) = g_PCVS_stable_guess_variable(gPCVS_lagrange_count)
                gPCVS_lagrange_count = 0
                ReDim Preserve g_PCVS_iterated_variable(1)
                ReDim Preserve g_PCVS_stable_guess_variable(0)
            End If

            'err_lagrange_estimation, lagrange_estimation, err_linear_estimation, linear_estimation, gPCVS_lagrange_count
            ReDim Preserve err_linear_estimation(gPCVS_lagrange_count)
            ReDim Preserve err_lagrange_estimation(gPCVS_lagrange_count)
            ReDim Preserve linear_estimation(gPCVS_lagrange_count)
            ReDim Preserve lagrange_estimation(gPCVS_lagrange_count)

            If gPCVS_lagrange_count > 0 Then
                ' Line through the last point with the latest slope, evaluated at the target: y_n
                ' + m*(x_target - x_n). With m=2, x_n=3, y_n=5 and target 4, this gives 7.
                linear = checkInflectionSlope(1) * g_PCVS_iterated_variable(gPCVS_lagrange_count + 1) + g_PCVS_stable_guess_variable(gPCVS_lagrange_count) - checkInflectionSlope(1) * g_PCVS_iterated_variable(gPCVS_lagrange_count)
                linear_estimation(gPCVS_lagrange_count) = linear
                err_linear_estimation(gPCVS_lagrange_count) = linear_estimation(gPCVS_lagrange_count - 1) - g_PCVS_stable_guess_variable(gPCVS_lagrange_count)
            End If

            ' With count 0 the single observation is returned. With count 1 or 2, every point is
            ' used (a line or a parabola). Above that, a cubic is fitted through the last four
            ' points.
            If gPCVS_lagrange_count < 3 Then

                If gPCVS_lagrange_count < 1 Then
                    g_PCVS_stable_variable = g_PCVS_stable_guess_variable(gPCVS_lagrange_count)
                Else
                    For i As Int32 = 0 To gPCVS_lagrange_count Step 1
                        For k As Int32 = 0 To gPCVS_lagrange_count Step 1
                            If i <> k Then
                                ' Pairs with equal control values are skipped, which prevents a
                                ' zero denominator but leaves that factor out of the basis.
                                If g_PCVS_iterated_variable(i) - g_PCVS_iterated_variable(k) <> 0 Then
                                    backend *= g_PCVS_iterated_variable(gPCVS_lagrange_count + 1) - g_PCVS_iterated_variable(k)
                                    frontend *= g_PCVS_iterated_variable(i) - g_PCVS_iterated_variable(k)
                                End If
                            End If
                        Next k
                        ' Adds L_i(target)*y_i, where L_i is the product of (t-x_k)/(x_i-x_k). For
                        ' points (0,1),(1,3) and target 2, L0=-1 and L1=2, so the result is
                        ' -1+6=5.
                        g_PCVS_stable_variable += backend / frontend * g_PCVS_stable_guess_variable(i)
                        backend = 1 : frontend = 1
                    Next i
                End If

            Else

                ' Sliding window of indices count-3..count, so only the four most recent points
                ' shape the cubic.
                For i As Integer = gPCVS_lagrange_count - 3 To gPCVS_lagrange_count Step 1
                    For k As Int32 = gPCVS_lagrange_count - 3 To gPCVS_lagrange_count Step 1
                        If i <> k Then
                            If g_PCVS_iterated_variable(i) - g_PCVS_iterated_variable(k) <> 0 Then
                                backend *= g_PCVS_iterated_variable(gPCVS_lagrange_count + 1) - g_PCVS_iterated_variable(k)
                                frontend *= g_PCVS_iterated_variable(i) - g_PCVS_iterated_variable(k)
                            End If
                        End If
                    Next k
                    g_PCVS_stable_variable += backend / frontend * g_PCVS_stable_guess_variable(i)
                    backend = 1 : frontend = 1
                Next i
            End If

            lagrange_estimation(gPCVS_lagrange_count) = g_PCVS_stable_variable

            If gPCVS_lagrange_count > 0 Then
                ' Error of last step's Lagrange prediction against the value just observed; with
                ' no history it is 0.
                err_lagrange_estimation(gPCVS_lagrange_count) = lagrange_estimation(gPCVS_lagrange_count - 1) - g_PCVS_stable_guess_variable(gPCVS_lagrange_count)
            Else
                err_lagrange_estimation(gPCVS_lagrange_count) = 0
            End If

            ' Ties go to Lagrange. At count 0 the Lagrange error is 0 and no absolute value is
            ' below 0, so the last observed value is returned.
            If Abs(err_linear_estimation(gPCVS_lagrange_count)) < Abs(err_lagrange_estimation(gPCVS_lagrange_count)) Then
                Return (linear)
            Else
                Return (g_PCVS_stable_variable)
            End If

        Catch

            ' On any exception the message is shown, the last point and target are kept at indices
            ' 0 and 1, the estimation arrays are cleared to one zero entry, the count is reset,
            ' and the last observed value is returned.
            MessageBox.Show(Err().Description)
            g_PCVS_iterated_variable(0) = g_PCVS_iterated_variable(gPCVS_lagrange_count)
            g_PCVS_iterated_variable(1) = g_PCVS_iterated_variable(gPCVS_lagrange_count + 1)
            g_PCVS_stable_guess_variable(0) = g_PCVS_stable_guess_variable(gPCVS_lagrange_count)

            ReDim err_lagrange_estimation(0) : ReDim err_linear_estimation(0) : ReDim lagrange_estimation(0) : ReDim linear_estimation(0)
            gPCVS_lagrange_count = 0

            Return g_PCVS_stable_guess_variable(0)
        End Try

    End Function

    ''' <summary>
    ''' Same scheme as LagrangeInterpolation, kept separately for each named limit. MinMaxArray
    ''' holds this parameter's observed values 0..MinMaxCount, and the control values come from
    ''' gMinMax_control_variable. Returns a Double estimate, or a string when no estimate is made.
    ''' </summary>
    Public Function LagrangeMinMax(ByRef parameter As String, ByRef MinMaxArray As Double(), ByRef MinMaxCount As Integer, ByVal MinMaxRef As Double)

        Dim backend As Double = 1
        Dim frontend As Double = 1
        Dim xyz_stable_variable As Double = 0
        Dim xyz_linear As Double = 0

        ' This Static array hides the module-level checkInflectionSlope and keeps one slope pair
        ' per parameter row, so the sign test compares slopes of the same parameter.
        Static checkInflectionSlope(11, 1) As Double
        Static linear_estimation_min_max(,) As Double
        Static lagrange_estimation_min_max(,) As Double
        Static err_linear_estimation_min_max(,) As Double
        Static err_lagrange_estimation_minmax(,) As Double
        Dim array_idx As Int32 = 0
        Dim Min_Max_control_variable() As Double

        ' At least two global control steps are needed; with fewer, the fallback at the end sends
        ' the original or reference value instead.
        If gMinMax_control_count >= 2 Then

            ' When the counts match, the global array is used as is. Otherwise the last
            ' MinMaxCount+2 global values are copied right-aligned. For example, with global count
            ' 4 and MinMaxCount 1, local(0..2) receive global(3..5), so the last observation lines
            ' up with the newest control value.
            If MinMaxCount = gMinMax_control_count Then

                Min_Max_control_variable = gMinMax_control_variable

            Else

                ReDim Preserve Min_Max_control_variable(MinMaxCount + 1)

                ' Positions with no matching global control value remain zero.
                For count As Int32 = 0 To MinMaxCount + 1 Step 1
                    If count <= gMinMax_control_count + 1 Then
                        Min_Max_control_variable(MinMaxCount + 1 - count) = gMinMax_control_variable(gMinMax_control_count + 1 - count)
                    End If
                Next
            End If

            Try

                ' A name not listed leaves array_idx at 0, so it shares the x_min row of slopes
                ' and estimates.
                Select Case parameter
                    Case "x_min"
                        array_idx = 0
                    Case "x_max"
                        array_idx = 1
                    Case "y_min"
                        array_idx = 2
                    Case "y_max"
                        array_idx = 3
                    Case "z_min"
                        array_idx = 4
                    Case "z_max"
                        array_idx = 5
                    Case "US_par_max_1"
                        array_idx = 6
                    Case "US_par_max_2"
                        array_idx = 7
                    Case "US_par_max_3"
                        array_idx = 8
                    Case "US_par_min_1"
                        array_idx = 9
                    Case "US_par_min_2"
                        array_idx = 10
                    Case "US_par_min_3"
                        array_idx = 11
                End Select

                ' Only the last dimension may change under ReDim Preserve, so the 12 parameter
                ' rows stay fixed while the columns follow the global step count.
                ReDim Preserve err_linear_estimation_min_max(11, gMinMax_control_count)
                ReDim Preserve err_lagrange_estimation_minmax(11, gMinMax_control_count)
                ReDim Preserve linear_estimation_min_max(11, gMinMax_control_count)
                ReDim Preserve lagrange_estimation_min_max(11, gMinMax_control_count)

                If MinMaxCount > 0 Then
                    If Min_Max_control_variable(MinMaxCount) - Min_Max_control_variable(MinMaxCount - 1) <> 0 Then
                        checkInflectionSlope(array_idx, 0) = checkInflectionSlope(array_idx, 1)
                        checkInflectionSlope(array_idx, 1) = (MinMaxArray(MinMaxCount) - MinMaxArray(MinMaxCount - 1)) / (Min_Max_control_variable(MinMaxCount) - Min_Max_control_variable(MinMaxCount - 1))
                    End If
                End If

                ' On a slope sign flip, the last two observations become points 0 and 1 and
                ' MinMaxCount is set to 1. Because MinMaxCount is passed ByRef, the caller sees
                ' this. The local control array is rebuilt from the last three global values so
                ' that index 2 is the target.
                If ((checkInflectionSlope(array_idx, 0) < 0 And checkInflectionSlope(array_idx, 1) > 0) Or (checkInflectionSlope(array_idx, 0) > 0 And checkInflectionSlope(array_idx, 1) < 0)) And MinMaxCount > 0 Then
                    MinMaxArray(0) = MinMaxArray(MinMaxCount - 1)
                    MinMaxArray(1) = MinMaxArray(MinMaxCount)
                    MinMaxCount = 1

                    ReDim Min_Max_control_variable(2)
                    Min_Max_control_variable(0) = gMinMax_control_variable(gMinMax_control_count - 1)
                    Min_Max_control_variable(1) = gMinMax_control_variable(gMinMax_control_count)
                    Min_Max_control_variable(2) = gMinMax_control_variable(gMinMax_control_count + 1)
                End If

                If gMinMax_control_count > 0 Then
                    ' Uses the global control values at count and count+1 as the last point and
                    ' target, which matches MinMaxArray(MinMaxCount) because of the right
                    ' alignment above.
                    xyz_linear = checkInflectionSlope(array_idx, 1) * gMinMax_control_variable(gMinMax_control_count + 1) + MinMaxArray(MinMaxCount) - checkInflectionSlope(array_idx, 1) * gMinMax_control_variable(gMinMax_control_count)
                    linear_estimation_min_max(array_idx, gMinMax_control_count) = xyz_linear
                    err_linear_estimation_min_max(array_idx, gMinMax_control_count) = linear_estimation_min_max(array_idx, gMinMax_control_count - 1) - MinMaxArray(MinMaxCount)
                End If

                'Lagrange_estimation_minmax, g_PCVS_iterated_variable_min_max, gMinMax_control_variable
                If MinMaxCount < 3 Then

                    If MinMaxCount < 1 Then

                        xyz_stable_variable = MinMaxArray(MinMaxCount)

                    Else

                        ' The target control value sits at local index MinMaxCount+1, one past the
                        ' last observed point.
                        For i As Int32 = 0 To MinMaxCount Step 1

                            For k As Int32 = 0 To MinMaxCount Step 1
                                If i <> k Then
                                    If Min_Max_control_variable(i) - Min_Max_control_variable(k) <> 0 Then
                                        backend *= Min_Max_control_variable(MinMaxCount + 1) - Min_Max_control_variable(k)
                                        frontend *= Min_Max_control_variable(i) - Min_Max_control_variable(k)
                                    End If
                                End If
                            Next k

                            xyz_stable_variable += backend / frontend * MinMaxArray(i)
                            backend = 1 : frontend = 1

                        Next i
                    End If

                Else

                    ' As in LagrangeInterpolation, only the four most recent points form the cubic
                    ' once three or more earlier points exist.
                    For i As Int32 = MinMaxCount - 3 To MinMaxCount Step 1
                        For k As Int32 = MinMaxCount - 3 To MinMaxCount Step 1

                            If i <> k Then
                                If Min_Max_control_variable(i) - Min_Max_control_variable(k) <> 0 Then
                                    backend *= Min_Max_control_variable(MinMaxCount + 1) - Min_Max_control_variable(k)
                                    frontend *= Min_Max_control_variable(i) - Min_Max_control_variable(k)
                                End If
                            End If

                        Next k
                        xyz_stable_variable += backend / frontend * MinMaxArray(i)
                        backend = 1 : frontend = 1
                    Next i
                End If

                ' Stored in column gMinMax_control_count so that the next call can compare it with
                ' the value then observed.
                lagrange_estimation_min_max(array_idx, gMinMax_control_count) = xyz_stable_variable

                If gMinMax_control_count > 0 Then
                    err_lagrange_estimation_minmax(array_idx, gMinMax_control_count) = lagrange_estimation_min_max(array_idx, gMinMax_control_count - 1) - MinMaxArray(MinMaxCount)
                Else
                    err_lagrange_estimation_minmax(array_idx, gMinMax_control_count) = 0
                End If

                ' The chosen estimate is multiplied by gPCVS_XYZ_limit_lagrange_scale and sent as
                ' parameter_p. The process then assigns parameter_p unless it exceeds
                ' parameter_ori, in which case it assigns the original. The scaled value is
                ' appended to the CSV string, while the return value stays unscaled.
                If Abs(err_linear_estimation_min_max(array_idx, gMinMax_control_count)) < Abs(err_lagrange_estimation_minmax(array_idx, gMinMax_control_count)) Then

                    SendCommand(parameter + "_p:= " + CStr(linear_estimation_min_max(array_idx, gMinMax_control_count) * gPCVS_XYZ_limit_lagrange_scale), gSEProcess)
                    SendCommand("if " + parameter + "_p > " + parameter + "_ori then {" + parameter + ":= " + parameter + "_ori} else {" + parameter + ":= " + parameter + "_p}", gSEProcess)
                    SendCommand("print " + parameter, gSEProcess)
                    gPCVS_XYZ_limit_comp_CSV &= "," + (linear_estimation_min_max(array_idx, gMinMax_control_count) * gPCVS_XYZ_limit_lagrange_scale).ToString

                    Return (xyz_linear)
                Else

                    ' The Lagrange branch mirrors the linear one, with the same scaling, cap and
                    ' CSV entry.
                    SendCommand(parameter + "_p:= " + CStr(lagrange_estimation_min_max(array_idx, gMinMax_control_count) * gPCVS_XYZ_limit_lagrange_scale), gSEProcess)
                    SendCommand("if " + parameter + "_p > " + parameter + "_ori then {" + parameter + ":= " + parameter + "_ori} else {" + parameter + ":= " + parameter + "_p}", gSEProcess)
                    SendCommand("print " + parameter, gSEProcess)
                    gPCVS_XYZ_limit_comp_CSV &= "," + (lagrange_estimation_min_max(array_idx, gMinMax_control_count) * gPCVS_XYZ_limit_lagrange_scale).ToString

                    Return (xyz_stable_variable)
                End If

            Catch

                ' After an error, the history is cut back to the last two observations, the
                ' parameter is set to its original value in the process, and the marker string
                ' "err: original" is returned.
                MessageBox.Show(Err().Description)

                If MinMaxCount >= 1 Then
                    MinMaxArray(0) = MinMaxArray(MinMaxCount - 1)
                    MinMaxArray(1) = MinMaxArray(MinMaxCount)
                    MinMaxCount = 1
                End If

                If gMinMax_control_count >= 1 Then
                    ReDim Min_Max_control_variable(2)
                    Min_Max_control_variable(0) = gMinMax_control_variable(gMinMax_control_count - 1)
                    Min_Max_control_variable(1) = gMinMax_control_variable(gMinMax_control_count)
                    Min_Max_control_variable(2) = gMinMax_control_variable(gMinMax_control_count + 1)
                End If

                SendCommand(parameter + ":= " + parameter + "_ori", gSEProcess)
                Return "err: original"

            End Try
        Else

            ' Below sm_state 30 the original value is restored and "original" is logged. From 30
            ' upward, MinMaxRef is scaled, capped at the original and logged. Both paths return
            ' "original".
            If sm_state < 30 Then
                SendCommand(parameter + ":= " + parameter + "_ori", gSEProcess)
                gPCVS_XYZ_limit_comp_CSV &= ",original"
            Else
                SendCommand(parameter + "_ref := " + MinMaxRef.ToString, gSEProcess)
                SendCommand(parameter + "_p:= " + parameter + "_ref*" + gPCVS_XYZ_limit_lagrange_scale.ToString, gSEProcess)
                SendCommand("if " + parameter + "_p > " + parameter + "_ori then {" + parameter + ":= " + parameter + "_ori} else {" + parameter + ":= " + parameter + "_p}", gSEProcess)
                gPCVS_XYZ_limit_comp_CSV &= "," + (MinMaxRef * gPCVS_XYZ_limit_lagrange_scale).ToString
            End If
            SendCommand("print " + parameter, gSEProcess)

            Return "original"
        End If
    End Function

    ''' <summary>
    ''' Lagrange_minmax_go runs first, and then, unless gDoHessian is set, one convergence command
    ''' is sent. The sm_state bands are below 30 for rough, 30 to 39 for medium, and 40 or more for
    ''' fine, matching the 30 threshold used in LagrangeMinMax.
    ''' </summary>
    Public Sub LagrangeUpdate()

        Lagrange_minmax_go()

        If gDoHessian = False Then
            If sm_state < 30 Then
                SendCommand("rough_mesh_convergence", gSEProcess)
            ElseIf sm_state < 40 Then
                SendCommand("medium_mesh_convergence", gSEProcess)
            Else
                SendCommand("fine_mesh_convergence", gSEProcess)
            End If
        End If

    End Sub

End Module
