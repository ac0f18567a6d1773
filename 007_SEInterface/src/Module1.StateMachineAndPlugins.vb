' Restores, starts, reports on and cleans up a parameter sweep run as a state machine. The sweep
' state lives in module-level globals and is driven by command strings that SendCommand passes to
' the external process held in gSEProcess. LoadCVSinfo rebuilds the globals from a restart file
' that holds one value per line. sm_intInitialize resets the per-run counters, picks a stored
' stable dump, sets the iterated variable and enters state 10. sm_reinitialize and sm_geom_reload
' replay saved commands and reload settings scripts, while sm_report and GeneralOutput collect
' results and sm_finish tidies the study folder. FindPlugins loads plugin DLLs and builds one
' button for each, and PluginClick dispatches clicks on those buttons.
Imports System.IO
Imports System.Threading
Imports SEFITPlugInAPI

Partial Module Module1

    ''' <summary>
    ''' CVS load dump file information subroutine
    ''' </summary>
    ''' <param name="s"></param> Passing file name to be loaded
    ''' <remarks></remarks>
    Public Sub LoadCVSinfo(ByRef s As String)
        ' Any exception in a read or a conversion ends up in the Catch below. Values assigned
        ' before the failing line keep their new contents and later ones keep their old contents.
        ' A line of malformed text raises a FormatException. Past the end of the file ReadLine
        ' returns Nothing, and Convert turns that into 0 or False, so a short file does not throw.
        Try

            Dim i As Integer
            Dim j As Integer

            ' The reader is created before the Using block, and the Using block disposes it on
            ' every exit, including an exception.
            Dim infile As StreamReader = New StreamReader(s)

            Using infile
                '/////////////////////////////////////////////////////////////////////////////////////////////////////////
                ' Data file format should follow a total number of the order being saved, and the exact same order
                ' Backward compatibility of previous data files may be lost
                '/////////////////////////////////////////////////////////////////////////////////////////////////////////

                ' Initialize PCVS Data
                guess_variable_inc = Convert.ToDouble(infile.ReadLine())
                ' Each ReadLine takes the next line of the file, so the order of these assignments
                ' is the file format itself. Moving, adding or removing one line shifts every
                ' value after it.
                guess_variable_value = Convert.ToDouble(infile.ReadLine())
                guess_variable_value_p = Convert.ToDouble(infile.ReadLine())
                guess_variable_value_initial = Convert.ToDouble(infile.ReadLine())
                guess_variable_name = infile.ReadLine()
                guess_variable_diff_predict = Convert.ToDouble(infile.ReadLine())
                guess_variable_RC_up_end = Convert.ToDouble(infile.ReadLine())
                guess_variable_RC_low_end = Convert.ToDouble(infile.ReadLine())
                guess_variable_up_end = Convert.ToDouble(infile.ReadLine())
                guess_variable_low_end = Convert.ToDouble(infile.ReadLine())
                guess_variable_FC_up_end = Convert.ToDouble(infile.ReadLine())
                guess_variable_FC_up_end_found = Convert.ToBoolean(infile.ReadLine())
                guess_variable_FC_low_end = Convert.ToDouble(infile.ReadLine())
                guess_variable_FC_low_end_found = Convert.ToBoolean(infile.ReadLine())
                guess_variable_lower_boundary = Convert.ToDouble(infile.ReadLine())
                guess_variable_upper_boundary = Convert.ToDouble(infile.ReadLine())
                guess_variable_upper_boundary_found = Convert.ToBoolean(infile.ReadLine())
                iterated_variable_name = infile.ReadLine()
                iterated_variable_value = Convert.ToDouble(infile.ReadLine())
                iterated_variable_start = Convert.ToDouble(infile.ReadLine())
                iterated_variable_end = Convert.ToDouble(infile.ReadLine())
                iterated_variable_inc = Convert.ToDouble(infile.ReadLine())
                gPCVS_critical_number_found_count = Convert.ToInt32(infile.ReadLine())
                gPCVS_count_end = Convert.ToInt32(infile.ReadLine())
                gPCVS_xyz_limit_check_count = Convert.ToInt32(infile.ReadLine())
                gPSFerrorcount = Convert.ToInt32(infile.ReadLine())
                critical_number_found = Convert.ToBoolean(infile.ReadLine())
                gStableOnce = Convert.ToBoolean(infile.ReadLine())
                gPCVS_IC_stable_once = Convert.ToBoolean(infile.ReadLine())
                gPCVS_dmp_load_idx = Convert.ToBoolean(infile.ReadLine())
                gPCVS_count = Convert.ToInt32(infile.ReadLine())
                gPCVS_IC_count = Convert.ToInt32(infile.ReadLine())
                gPCVS_FC_count = Convert.ToInt32(infile.ReadLine())
                do_guess_variable_print = Convert.ToBoolean(infile.ReadLine())
                ' The loop is inclusive and reads 8 lines per pass. For example, a size of 3 gives
                ' 4 passes and 32 lines. The size is not read from the file, so
                ' gPCVS_guess_variable_array_size and the four pairs of arrays must already match
                ' what was written.
                For i = 0 To gPCVS_guess_variable_array_size
                    gPCVS_RC_stable_guess_variable_old(i) = Convert.ToDouble(infile.ReadLine())
                    gPCVS_RC_stable_guess_variable(i) = Convert.ToDouble(infile.ReadLine())
                    gPCVS_IC_stable_guess_variable(i) = Convert.ToDouble(infile.ReadLine())
                    gPCVS_FC_stable_guess_variable(i) = Convert.ToDouble(infile.ReadLine())
                    gPCVS_RC_stable_dump_filename_old(i) = infile.ReadLine()
                    gPCVS_RC_stable_dump_filename(i) = infile.ReadLine()
                    gPCVS_IC_stable_dump_filename(i) = infile.ReadLine()
                    gPCVS_FC_stable_dump_filename(i) = infile.ReadLine()
                Next

                ' Last Dumps Saved
                gScriptdumpfile_sm_21 = infile.ReadLine()
                gScriptdumpfile_sm_22 = infile.ReadLine()
                gScriptdumpfile_sm_23 = infile.ReadLine()
                gScriptdumpfile_sm_24 = infile.ReadLine()

                ' Initialize Timer
                gSearchStartTime = Date.FromOADate(Convert.ToDouble(infile.ReadLine))

                ' Load PSF Error Information
                frmSEInterface.tbPSFdetails.Text = infile.ReadLine
                frmSEInterface.tbPSFerrorInfo.Text = infile.ReadLine

                ' Must Initialize before loading userstudy data
                gPCVS_XYZ_limit_lagrange_scale = Convert.ToDouble(infile.ReadLine)
                gPCVS_XYZ_limit_comp_CSV = infile.ReadLine()

                ' Parameter Limit for parameters
                gPCVS_xmax = Convert.ToDouble(infile.ReadLine)
                gPCVS_ymax = Convert.ToDouble(infile.ReadLine)
                gPCVS_zmax = Convert.ToDouble(infile.ReadLine)
                gPCVS_xmin = Convert.ToDouble(infile.ReadLine)
                gPCVS_ymin = Convert.ToDouble(infile.ReadLine)
                gPCVS_zmin = Convert.ToDouble(infile.ReadLine)
                gPCVS_maxus1 = Convert.ToDouble(infile.ReadLine)
                gPCVS_maxus2 = Convert.ToDouble(infile.ReadLine)
                gPCVS_maxus3 = Convert.ToDouble(infile.ReadLine)
                gPCVS_minus1 = Convert.ToDouble(infile.ReadLine)
                gPCVS_minus2 = Convert.ToDouble(infile.ReadLine)
                gPCVS_minus3 = Convert.ToDouble(infile.ReadLine)

                ' Check boxes for length and user-defined stop conditions
                gPCVS_XMaxCheck = Convert.ToBoolean(infile.ReadLine)
                gPCVS_YMaxCheck = Convert.ToBoolean(infile.ReadLine)
                gPCVS_ZMaxCheck = Convert.ToBoolean(infile.ReadLine)
                gPCVS_XMinCheck = Convert.ToBoolean(infile.ReadLine)
                gPCVS_YMinCheck = Convert.ToBoolean(infile.ReadLine)
                gPCVS_ZMinCheck = Convert.ToBoolean(infile.ReadLine)
                gPCVS_USMaxPar1Check = Convert.ToBoolean(infile.ReadLine)
                gPCVS_USMaxPar2Check = Convert.ToBoolean(infile.ReadLine)
                gPCVS_USMaxPar3Check = Convert.ToBoolean(infile.ReadLine)
                gPCVS_USMinPar1Check = Convert.ToBoolean(infile.ReadLine)
                gPCVS_USMinPar2Check = Convert.ToBoolean(infile.ReadLine)
                gPCVS_USMinPar3Check = Convert.ToBoolean(infile.ReadLine)

                ' User-defined stop condition parameters
                gPCVS_USParMaxName1 = infile.ReadLine
                gPCVS_USParMaxName2 = infile.ReadLine
                gPCVS_USParMaxName3 = infile.ReadLine
                gPCVS_USParMinName1 = infile.ReadLine
                gPCVS_USParMinName2 = infile.ReadLine
                gPCVS_USParMinName3 = infile.ReadLine

                ' Initialize the remaining require parameters
                stable = Convert.ToBoolean(infile.ReadLine)
                gPCVS_RC_stable_dump_file_idx = Convert.ToInt32(infile.ReadLine())
                gPCVS_count_end_old = Convert.ToInt32(infile.ReadLine())
                gPCVS_index_found = Convert.ToBoolean(infile.ReadLine())
                gPCVS_lagrange_count = Convert.ToInt32(infile.ReadLine())
                last_file_layer_string = infile.ReadLine()
                gPCVS_sm_22_idx = Convert.ToInt32(infile.ReadLine())
                gPCVS_sm_23_idx = Convert.ToInt32(infile.ReadLine())
                gPCVS_sm_24_idx = Convert.ToInt32(infile.ReadLine())

                'PCVS feedback parameters
                gPCVS_guess_variable_value_0 = Convert.ToDouble(infile.ReadLine())
                gPCVS_guess_variable_value_1 = Convert.ToDouble(infile.ReadLine())
                gPCVS_guess_variable_value_2 = Convert.ToDouble(infile.ReadLine())
                gPCVS_guess_variable_value_3 = Convert.ToDouble(infile.ReadLine())
                gPCVS_guess_variable_value_4 = Convert.ToDouble(infile.ReadLine())
                gPCVS_guess_variable_value_5 = Convert.ToDouble(infile.ReadLine())

                ' Load energy file conditions
                gPCVS_Min_Max_write = Convert.ToBoolean(infile.ReadLine)

                ' Extra results for master results file
                result_variable_0 = Convert.ToDouble(infile.ReadLine())
                result_variable_1 = Convert.ToDouble(infile.ReadLine())
                result_variable_2 = Convert.ToDouble(infile.ReadLine())

                ' Initialize arrays
                sm_state = Convert.ToInt32(infile.ReadLine())
                ' From here on, each variable-length array is stored as a count line followed by
                ' that many values. ReDim(j) makes j+1 elements, and the loop fills indices 0 to
                ' j-1. For example, a count of 3 gives indices 0–2 from the file and index 3 left
                ' at 0. A count of 0 gives a one-element array and reads no value lines.
                j = Convert.ToInt32(infile.ReadLine())
                ReDim g_PCVS_stable_guess_variable(j)
                For i = 0 To j - 1
                    g_PCVS_stable_guess_variable(i) = Convert.ToDouble(infile.ReadLine())
                Next
                j = Convert.ToInt32(infile.ReadLine())
                ReDim g_PCVS_iterated_variable(j)
                For i = 0 To j - 1
                    g_PCVS_iterated_variable(i) = Convert.ToDouble(infile.ReadLine())
                Next
                ' checkInflectionSlope has a fixed two entries, so no count line comes before
                ' them.
                checkInflectionSlope(0) = Convert.ToDouble(infile.ReadLine())
                checkInflectionSlope(1) = Convert.ToDouble(infile.ReadLine())
                j = Convert.ToInt32(infile.ReadLine())
                ReDim linear_estimation(j)
                For i = 0 To j - 1
                    linear_estimation(i) = Convert.ToDouble(infile.ReadLine())
                Next
                j = Convert.ToInt32(infile.ReadLine())
                ReDim lagrange_estimation(j)
                For i = 0 To j - 1
                    lagrange_estimation(i) = Convert.ToDouble(infile.ReadLine())
                Next
                j = Convert.ToInt32(infile.ReadLine())
                ReDim err_linear_estimation(j)
                For i = 0 To j - 1
                    err_linear_estimation(i) = Convert.ToDouble(infile.ReadLine())
                Next
                j = Convert.ToInt32(infile.ReadLine())
                ReDim err_lagrange_estimation(j)
                For i = 0 To j - 1
                    err_lagrange_estimation(i) = Convert.ToDouble(infile.ReadLine())
                Next
                ' The critical case list is emptied first, so reloading replaces it instead of
                ' appending. Its entries are the strings that isCriticalCase later compares
                ' against file names.
                criticalCases.Clear()
                j = Convert.ToInt32(infile.ReadLine())
                For i = 0 To j - 1
                    criticalCases.Add(infile.ReadLine())
                Next
                ' processing CVS data
                CVSx.Clear()
                j = Convert.ToInt32(infile.ReadLine())
                Dim xL As New List(Of Double)
                For i = 0 To j - 1
                    xL.Add(Convert.ToDouble(infile.ReadLine()))
                Next

                CVSy.Clear()
                Dim xy As New List(Of Double)
                For i = 0 To j - 1
                    xy.Add(Convert.ToDouble(infile.ReadLine()))
                Next

                ' The loaded pairs are replayed through CVSAdd in stored order after CVSx and CVSy
                ' have been emptied, so the plot data is rebuilt from the file alone.
                For i = 0 To xL.Count - 1
                    CVSAdd(xL(i), xy(i))
                Next

                frmSEInterface.tbPSFdetails.Text = ""
                frmSEInterface.tbPSFerrorInfo.Text = ""
                ' The error count read earlier is discarded here. A resumed run starts with zero
                ' PSF errors and empty error boxes.
                gPSFerrorcount = 0
                ' The plot axes take the loaded variable names. For example, a guess variable "p"
                ' and an iterated variable "h" give the tab title "p vs. h".
                CVSxlabel = iterated_variable_name
                CVSylabel = guess_variable_name
                tabCVSplot.Text = CVSylabel + " vs. " + CVSxlabel

                ' Initialize timeouts
                timeouts = 100000
                idle_tick_count = 0
            End Using

        Catch ex As Exception
            ' The message reports the full exception text. Control returns to the caller with the
            ' partly loaded state described above.
            show_message("Restart data could not be written, " & ex.ToString(), "Parameter Sweep Function")
        End Try

    End Sub

    ''' <summary>
    ''' Basic initialization routine 
    ''' </summary>
    ''' 
    Public Sub sm_intInitialize()
        Dim i As Integer

        ' Only the per-run flags and counters are reset here. The variable names, limits and
        ' count_end are kept from the current settings.
        frmSEInterface.tbPSFdetails.Text = ""
        frmSEInterface.tbPSFerrorInfo.Text = ""
        critical_number_found = False
        timeouts = 100000
        idle_tick_count = 0

        guess_variable_upper_boundary_found = False
        guess_variable_upper_boundary = 1.0E+8
        gStableOnce = False
        gPCVS_IC_stable_once = False
        gPCVS_dmp_load_idx = 0
        gPCVS_count = 0
        gPCVS_IC_count = 0
        gPCVS_FC_count = 0

        gPCVS_index_found = False
        Lagrange_Array_clear()
        ' Initialization
        gPCVS_count_end_old = gPCVS_count_end
        ' This loop runs from 0 to count_end inclusive. It moves the current stable guess values
        ' and dump names into the _old arrays and blanks the current ones. The index search below
        ' and the dump load therefore work on the previous run's results, while the new run
        ' refills the current arrays.
        For i = 0 To gPCVS_count_end
            ' Take care of storage of stable guess_variable_value value, not sure if needed or not though. Will decided during testing.
            gPCVS_RC_stable_guess_variable_old(i) = gPCVS_RC_stable_guess_variable(i)
            gPCVS_RC_stable_guess_variable(i) = 0.0
            ' Take care of storage of stable dump filename value, currently this is very important. Not sure if needed or not though. Will decided during testing.
            gPCVS_RC_stable_dump_filename_old(i) = gPCVS_RC_stable_dump_filename(i)
            gPCVS_RC_stable_dump_filename(i) = ""
        Next

        ' With a single stored entry the dump index is 0. Otherwise the loop looks for the bracket
        ' old(i) < value <= old(i+1), which assumes the old values ascend. For example, with old =
        ' {1.0, 2.0, 3.0} and count_end = 2, a value of 0.5 gives 0, a value of 2.5 gives 1 and a
        ' value of 4.0 gives 2.
        If gPCVS_count_end = 0 Then
            gPCVS_RC_stable_dump_file_idx = 0
            gPCVS_index_found = True
        Else
            For i = 0 To gPCVS_count_end
                ' gPCVS_index_found stops the search at the first matching bracket. If nothing
                ' matches, gPCVS_RC_stable_dump_file_idx keeps whatever value it held before.
                If Not gPCVS_index_found Then
                    If (i < gPCVS_count_end) Then
                        If i = 0 And guess_variable_value <= gPCVS_RC_stable_guess_variable_old(0) Then
                            gPCVS_RC_stable_dump_file_idx = i
                            gPCVS_index_found = True

                        ElseIf guess_variable_value > gPCVS_RC_stable_guess_variable_old(i) And guess_variable_value <= gPCVS_RC_stable_guess_variable_old(i + 1) Then
                            gPCVS_RC_stable_dump_file_idx = i
                            gPCVS_index_found = True
                        End If
                    Else
                        If i = gPCVS_count_end And guess_variable_value > gPCVS_RC_stable_guess_variable_old(i) Then
                            gPCVS_RC_stable_dump_file_idx = i
                            gPCVS_index_found = True
                        End If

                    End If
                End If
            Next
        End If

        ' In the Hessian mode the geometry is rebuilt through sm_geom_reload and the limit-check
        ' settings command. Otherwise the stable dump chosen above is loaded, with its path
        ' wrapped in quotes.
        If gDoHessian Then
            sm_geom_reload()
            SendCommand("CVS_limit_checking_settings", gSEProcess)
        Else
            quiet_load("load """ & gPCVS_RC_stable_dump_filename_old(gPCVS_RC_stable_dump_file_idx) & """", True)
        End If

        ' Replace(",", ".") converts a decimal comma from the current culture into a period for
        ' the command text. For example, 1,5 becomes 1.5.
        SendCommand(iterated_variable_name & " := " & iterated_variable_value.ToString().Replace(",", "."), gSEProcess)
        SendCommand("print """ & iterated_variable_name & " : " & iterated_variable_value.ToString().Replace(",", ".") & """", gSEProcess)
        PCVS_guess_var_update()
        ' A fresh run restarts the clock here, whereas LoadCVSinfo restores the saved start time
        ' instead.
        gSearchStartTime = Now
        ' The same "name: value" line is appended to both output files. Backslashes in the paths
        ' become forward slashes inside the printf command.
        SendCommand("printf """ & iterated_variable_name & ": " & iterated_variable_value.ToString().Replace(",", ".") & "\n"" >> """ & Script_automation_eigen_Output.Replace("\", "/") & """", gSEProcess)
        SendCommand("printf """ & iterated_variable_name & ": " & iterated_variable_value.ToString().Replace(",", ".") & "\n"" >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)

        ' State 10 is the entry state of the sweep. It is echoed to the process and to the
        ' control-variable log before anything is saved.
        sm_state = 10
        SendCommand("print ""sm_state: " & sm_state.ToString & """", gSEProcess)
        sm_guess_variable_print(do_guess_variable_print)

        ' SaveCVSinfo runs only after every counter, the dump index and sm_state have been set.
        SaveCVSinfo()
        ' The run is started with a different command in each mode. The Hessian path also marks
        ' the lowest eigenvalue as not valid yet.
        If gDoHessian Then
            SendCommand("ps_conv_run_fine", gSEProcess)
            gLowestEigenValid = False
        Else
            SendCommand("rough_mesh_convergence", gSEProcess)
        End If
    End Sub

    ''' <summary>
    ''' Basic reinitialization routine. This is very important for reset.
    ''' </summary>
    ''' 
    Public Sub sm_reinitialize()

        ' The process is first moved to a fixed directory. The saved command strings below are
        ' then replayed from there, and sm_geom_reload later switches to the study folder.
        gCurrentPath = "/Evolver/fe"
        SendCommand("chdir """ & gCurrentPath & """", gSEProcess)
        SendCommand("printf ""sm_reinitialize\n""", gSEProcess)

        ' Populate Required variables.
        ' Take care of storage of stable dump filename value, currently this is very important during testing. Not sure if needed or not though. Will decided during testing.
        ' Take care of Layer situation here

        If Scriptdumpfile <> vbNullString Then
            SendCommand(Scriptdumpfile, gSEProcess)
        End If
        If gScriptdumpfile_sm_21 <> vbNullString Then
            SendCommand(gScriptdumpfile_sm_21, gSEProcess)
        End If
        If gScriptdumpfile_sm_22 <> vbNullString Then
            SendCommand(gScriptdumpfile_sm_22, gSEProcess)
        End If
        If gScriptdumpfile_sm_23 <> vbNullString Then
            SendCommand(gScriptdumpfile_sm_23, gSEProcess)
        End If
        If gScriptdumpfile_sm_24 <> vbNullString Then
            SendCommand(gScriptdumpfile_sm_24, gSEProcess)
        End If

        sm_geom_reload()

    End Sub


    ''' <summary>
    '''  Subroutine that reloads snapshot and sets parameters
    ''' </summary>
    ''' 
    Public Sub sm_geom_reload()
        Dim i As Integer

        ' Each parameter whose name equals the guess or the iterated variable gets its stored
        ' value replaced by the current value, written with a period as the decimal separator. If
        ' a name matches both, the iterated value is written last and wins. The print places the
        ' name and the value together with no separator, for example "h0.5".
        For i = 0 To gParNameSiz - 1
            If gParName(i) = guess_variable_name Then
                gParVal(i) = guess_variable_value.ToString().Replace(",", ".")
                SendCommand("print """ & gParName(i) & guess_variable_value.ToString().Replace(",", ".") & """", gSEProcess)
            End If
            If gParName(i) = iterated_variable_name Then
                gParVal(i) = iterated_variable_value.ToString().Replace(",", ".")
                SendCommand("print """ & gParName(i) & iterated_variable_value.ToString().Replace(",", ".") & """", gSEProcess)
            End If
        Next

        feDmpFileSaveReload(True)
        ' These two solver-side variables are reset before the settings scripts are read.
        SendCommand("timeout_period_check := 0 ", gSEProcess)
        SendCommand("PSF_idx := 1 ", gSEProcess)
        ' The study-specific limit settings are read first, then the three mesh convergence
        ' scripts from the lib folder. All of these paths are built on fwdpath with forward
        ' slashes.
        SendCommand("read """ & fwdpath & "work/" & gParStudyFolderName & "/PS_limit_settings.ses""", gSEProcess)
        SendCommand("read """ & fwdpath & "lib/CVS_rough_mesh_conv.ses""", gSEProcess)
        SendCommand("read """ & fwdpath & "lib/CVS_medium_mesh_conv.ses""", gSEProcess)
        SendCommand("read """ & fwdpath & "lib/CVS_fine_mesh_conv.ses""", gSEProcess)
        ' The working directory is left at the study folder, built as fwdpath, then gWorkPath with
        ' forward slashes, then the folder name.
        gCurrentPath = fwdpath & gWorkPath.Replace("\", "/") & gParStudyFolderName
        SendCommand("chdir """ & gCurrentPath & """", gSEProcess)
    End Sub


    ''' <summary>
    '''  Subroutine that writes guess_variable_value information for timed print
    ''' </summary>
    ''' 
    Public Sub sm_guess_variable_print(ByVal do_print As Boolean)

        ' A line is written only when printing is requested and the study folder exists. Each call
        ' appends a line of the form "iterated, state, guess", for example "0.5, 10, 1.2". These
        ' values use the default ToString, so they follow the current culture's decimal separator.
        If do_print AndAlso System.IO.Directory.Exists(bwdpath & gWorkPath & gParStudyFolderName) Then
            Using sw As StreamWriter = File.AppendText(gPSF_control_variable_Output)
                sw.WriteLine(iterated_variable_value.ToString & ", " & sm_state.ToString & ", " & guess_variable_value.ToString)
            End Using
        End If

    End Sub

    ''' <summary>
    '''  Subroutine that prints out state machine reports on screen for user.
    ''' </summary>
    ''' 
    Public Sub sm_report(ByVal s As String)
        frmSEInterface.listBoxPSFSummary.Items.Add(s)
        ' Invalidate followed by Update forces an immediate repaint, so the new entry appears even
        ' while the UI thread is still busy with the sweep.
        frmSEInterface.listBoxPSFSummary.Invalidate(True)
        frmSEInterface.listBoxPSFSummary.Update()
        frmSEInterface.txtOutput.AppendText("sm_report: " & s & vbNewLine)
        SendCommand("print ""sm_state: " & sm_state.ToString & """", gSEProcess)
        SendCommand("print ""sm_report: " & s & """", gSEProcess)

        ' The solver appends the message, the current dump path under work and the solver-side
        ' limit_break_msg, filled in through %s. The backslashes are doubled because they sit
        ' inside a printf string.
        SendCommand("printf """ & s & ",        work\\" & gParStudyFolderName & "\\" & FC_current_dump_file_name & ".dmp,%s\n"", limit_break_msg >> """ & Script_automation_Output.Replace("\", "/") & """", gSEProcess)
        ' The same record is added in memory with prefix and affix text for GeneralOutput.
        ' gLimitBreakMsg is then cleared, so a limit message is reported only with the next
        ' report.
        gOutputString = gOutputString + gPrefixString + s + "," + FC_current_dump_file_name + ".dmp," + gLimitBreakMsg + "," + gAffixString + vbNewLine
        gLimitBreakMsg = ""
    End Sub

    ''' <summary>
    '''  Subroutine general output
    ''' </summary>
    ''' 
    Public Sub GeneralOutput()
        ' The whole accumulated gOutputString is appended as one write. Exceptions raised by the
        ' write are shown as message boxes, and the stream is then flushed and closed.
        If gGeneralOutput Then
            Dim sw As StreamWriter = File.AppendText(bwdpath & gWorkPath & gGeneralOutputFilename)
            Try
                sw.WriteLine(gOutputString)
            Catch f As FileNotFoundException
                MsgBox("Fail to find the general output file.")
            Catch f As FileLoadException
                MsgBox("Fail to load the general output file.")
            Catch f As Exception
                MsgBox("An unspecified error occurred.")
            End Try
            sw.Flush()
            sw.Close()
        End If
    End Sub

    ''' <summary>
    '''  Subroutine that finishes and cleans up the state machine.
    ''' </summary>
    ''' 
    Public Sub sm_finish()
        Dim DirectoryStrings() As String
        Dim FileName As String
        Dim allstable As Boolean = True

        ' Folder cleanup and data archiving happen only outside the Hessian mode. The array reset
        ' at the end runs in both modes.
        If Not gDoHessian Then
            Try
                If System.IO.Directory.Exists(bwdpath & gWorkPath & gParStudyFolderName) Then
                    DirectoryStrings = System.IO.Directory.GetFiles(bwdpath & gWorkPath & gParStudyFolderName)
                    For Each FileName In DirectoryStrings
                        ' A file is deleted when its name ends with none of the listed suffixes,
                        ' or when it ends with " sma_40.dmp". Each suffix includes its leading
                        ' space. For example, "a sma_30.dmp" is kept, while "a sma_40.dmp",
                        ' "asma_30.dmp" and "a.txt" are deleted.
                        If Not (FileName.EndsWith(" sm_21_dump.dmp") = False _
                        AndAlso FileName.EndsWith(" sm_22_dump.dmp") = False _
                        AndAlso FileName.EndsWith(" sm_23_dump.dmp") = False _
                        AndAlso FileName.EndsWith(" sm_24_dump.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_10_dmp.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_11_dmp.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_25_dmp.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_20_dmp.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_21_dmp.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_22_dmp.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_23_dmp.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_24_dmp.dmp") = False _
                        AndAlso FileName.EndsWith(" sma_30.dmp") = False) OrElse FileName.EndsWith(" sma_40.dmp") = True Then
                            System.IO.File.Delete(FileName)
                        Else
                            If FileName.EndsWith("_critical.dmp") = True Then
                                allstable = False
                            End If
                        End If
                    Next

                    ' The folder is listed again, so the archiving below only sees the files that
                    ' survived the deletion.
                    DirectoryStrings = System.IO.Directory.GetFiles(bwdpath & gWorkPath & gParStudyFolderName)

                    If 1 = gfrmParIncRun.tcPSFtype.SelectedIndex Then ' only when solving the dual equations
                        ' The data folder is placed beside the listed files and is based on the
                        ' first file's directory. If no file is left, the index raises an
                        ' exception that the Catch reports. CreateDirectory does nothing when the
                        ' folder already exists.
                        Dim dataDir As String = DirectoryStrings(0).Substring(0, DirectoryStrings(0).LastIndexOf("\")) & "\data"
                        System.IO.Directory.CreateDirectory(dataDir)
                        For Each FileName In DirectoryStrings
                            ' Dump files named in criticalCases are copied, so they stay in the
                            ' study folder as well. Every other dump is moved. The Substring keeps
                            ' the leading backslash and the file name, and a name that already
                            ' exists in the data folder raises an exception that stops the loop.
                            If FileName.EndsWith(".dmp") Then
                                If isCriticalCase(FileName) Then
                                    System.IO.File.Copy(FileName, dataDir & FileName.Substring(DirectoryStrings(0).LastIndexOf("\")))
                                Else
                                    System.IO.File.Move(FileName, dataDir & FileName.Substring(DirectoryStrings(0).LastIndexOf("\")))
                                End If
                            End If
                        Next
                    End If
                End If

            Catch ex As Exception
                show_message(ex.ToString(), "sm_finish")
            End Try
        End If

        ' simple solution to initialize the array size after reset plus new returned values
        gPCVS_guess_variable_array_size = 1
        gPCVS_redim()
    End Sub

    Public Function isCriticalCase(ByRef s As String) As Boolean
        Dim i As Integer

        ' Each entry is compared in full and case-sensitively, for example as a whole file path.
        ' An empty list always returns False.
        For i = 0 To criticalCases.Count - 1
            If s = criticalCases(i) Then
                Return True
            End If
        Next

        Return False
    End Function

    Public Sub dump_for_internal_op()
        ' The dump command is sent only when gFinalDmp is set, with the file name's backslashes
        ' turned into forward slashes.
        If gFinalDmp Then
            SendCommand("dump """ + gInternalDMPFileName.Replace("\", "/") + """", gSEProcess)

        End If

    End Sub


    Public Sub PluginClick(sender As Object, e As System.EventArgs)
        ' The button's Tag holds the ActionName that FindPlugins stored. Exit For makes only the
        ' first plugin with a matching name act.
        For Each plugin As IPlugin In PluginList
            Dim arb As Button = sender
            If CStr(arb.Tag) = plugin.ActionName Then
                ' Selecting a plugin resets the constraint tracking and appends the action name to
                ' the history list. Repeated clicks add repeated entries.
                gLastPlugIn = plugin
                gLastPlugInActionName = plugin.ActionName
                gCSCreated = False
                gConstraintCount = 0

                plugin.SetSEFITPath(bwdpath, "communication\history\")
                gActionNameList.Add(plugin.ActionName)

                gfrmPrebGeoms.Hide()
                Exit For
            End If


        Next
    End Sub

    ' Scan for plugins, add their buttons to the form
    Public Sub FindPlugins()

        ' Static keeps one host object across calls, so every scan passes the same clsHost
        ' instance to all plugins.
        Static PI As clsHost = Nothing
        Dim tmpImage As Bitmap = Nothing

        If PI Is Nothing Then
            PI = New clsHost
        End If

        ' Constants that control visual appearance
        Const ButtonWidth As Integer = 150
        Const ButtonHeight As Integer = 150
        Dim MaxColumns As Integer = 5

        Dim ColumnIndex As Integer
        Dim RowIndex As Integer

        ' Find plugin DLLs
        Dim ThisApplication As String = My.Application.Info.DirectoryPath
        ' Only files in the Plugins subfolder whose names end in Plugin.DLL are considered.
        Dim filenames As String() = System.IO.Directory.GetFiles(ThisApplication & "\Plugins", "*Plugin.DLL")

        ' When no plugin DLL is found, the routine shows a message and returns without showing the
        ' form.
        If filenames.Length = 0 Then
            MessageBox.Show("No plugins found.")
            Return
        Else
            Dim PluginCount As Integer = 0

            ' The plugin list is replaced on every scan.
            PluginList = New List(Of IPlugin)

            For Each DLLPath As String In filenames
                Dim PluginAsm As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(DLLPath)
                ' Each DLL must contain a type named "<assembly name>.Plugin". When it is absent,
                ' GetType returns Nothing, IsAssignableFrom(Nothing) is False, and the DLL is
                ' skipped.
                Dim plugintype As Type = PluginAsm.GetType(PluginAsm.GetName.Name + ".Plugin")
                Dim IsPlugin As Boolean = (GetType(IPlugin).IsAssignableFrom(plugintype))

                If IsPlugin Then
                    ' CreateInstance requires a public parameterless constructor on the plugin
                    ' type.
                    Dim CurrentPlugin As IPlugin = DirectCast(System.Activator.CreateInstance(plugintype), IPlugin)
                    PluginList.Add(CurrentPlugin)
                    ' tmpImage is cleared before each Initialize call, so one plugin's image
                    ' cannot carry over to the next. If it is still Nothing afterwards, the button
                    ' shows the action name instead.
                    tmpImage = Nothing

                    CurrentPlugin.Initialize(PI, tmpImage)
                    ' Create a button and add it to the form
                    Dim NewButton As New Button
                    NewButton.Tag = CurrentPlugin.ActionName

                    If tmpImage Is Nothing Then
                        NewButton.Text = CurrentPlugin.ActionName
                    Else
                        NewButton.Image = tmpImage
                    End If


                    ' Button appearance
                    NewButton.Size = New Size(ButtonWidth, ButtonHeight)

                    ' Calculate column and row for button
                    ColumnIndex = PluginCount Mod MaxColumns
                    RowIndex = PluginCount \ MaxColumns

                    ' Set button location
                    NewButton.Location = New Point(ColumnIndex * (ButtonWidth + 6), RowIndex * (ButtonHeight + 6))

                    NewButton.BackColor = Color.White

                    NewButton.BackgroundImageLayout = ImageLayout.Center


                    ' All buttons share the PluginClick handler, which tells them apart by their
                    ' Tag.
                    AddHandler NewButton.Click, AddressOf PluginClick
                    gfrmPrebGeoms.TabPage3.Controls.Add(NewButton)
                    ' Track how many plugins we have
                    PluginCount += 1
                End If
            Next
            If MaxColumns > PluginCount Then
                MaxColumns = PluginCount
            End If

            ' The form is shown only after every DLL has been processed.
            gfrmPrebGeoms.Show()

        End If

    End Sub

    ''' <summary>
    ''' Initialize local variables based on local settings
    ''' </summary>
    Public Sub local_initialize()
        ' The two solver flags are always set to opposite values. Refining with R turns off mesh
        ' initialization, and the other case turns it back on.
        If gRefineWithR Then
            SendCommand("refine_with_r_inx := 1", gSEProcess)
            SendCommand("mesh_initialize_idx := 0", gSEProcess)
        Else
            SendCommand("refine_with_r_inx := 0", gSEProcess)
            SendCommand("mesh_initialize_idx := 1", gSEProcess)
        End If
    End Sub

End Module
