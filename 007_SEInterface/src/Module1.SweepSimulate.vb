' Runs one point of a parameter sweep by setting up the solver process behind gSEProcess, then
' records results and restart data for that point. ParIncMachineSimulate builds a timestamped
' output name from the fixed constants and up to five swept slots. On the first pass it saves the
' whole sweep state to restart.par, and on every call it saves the current grid indices to
' restart.psf. It then runs one of two branches chosen by gParStudyID: 1 (PSF) converges the
' model, reports and exports, and 2 (PCVS) reloads the input and resets counters. parStudyReport1
' appends one comma-separated row per point to Script_automation_Output by sending printf commands
' whose output the process redirects to that file.
Imports SEFITPlugInAPI
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Security.Policy

Imports FastColoredTextBoxNS
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime

Imports SE_Interface.forms
Imports SE_Interface.Classes


Partial Module Module1

    ''' <summary>
    ''' Each slot k in 0..4 is active only when ParIncMachineLine(k) is non-empty, and its current
    ''' value is ParIncMachinevalues(k, ParIncMachinevalues_index_k). The five index variables, set
    ''' outside this routine, select the current point of the sweep grid.
    ''' </summary>
    Sub ParIncMachineSimulate() 'Parameter Sweep Simulator
        'Takes input from parameter sweep info and automatically sets up the right parameters for the run

        Dim i, j, k, count As Integer

        ' Both accumulators are cleared first because every step below appends to them; without
        ' this, names from earlier points would pile up.
        gOutputFileName = ""
        frmSEInterface.tbPSFdetails.Text = ""
        ' ParIncMachineLine[] is used to specify the line, ParIncMachinevalues[,] stores the values of each parameter
        ' ParIncMachinevalues_count[] stores the number of values


        'update output file name
        For i = 0 To gSelectParCnt - 1
            ' Each fixed constant adds "name value " to the file name and "name=value " to the
            ' details box. For example, one constant a=2 gives "a 2 " and "a=2 ".
            gOutputFileName = gOutputFileName & gConstName(i) & " " & gConstValue(i) & " "
            frmSEInterface.tbPSFdetails.Text &= gConstName(i) & "=" & gConstValue(i) & " "
        Next

        ' Every active slot sends its value to the model and appends " name value" to the file
        ' name. With a=2 above and slot 0 p=0.5, the name becomes "a 2  p 0.5", with a double
        ' space, and the box shows "a=2  p=0.5".
        If ParIncMachineLine(0) <> "" Then 'set value 1
            parameterValueChange(ParIncMachineLine(0), ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString) 'and disable search of variable.(STR,INT,REAL)
            gOutputFileName = gOutputFileName & " " & ParIncMachineLine(0) & " " & ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString
            frmSEInterface.tbPSFdetails.Text &= " " & ParIncMachineLine(0) & "=" & ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString
        End If

        ' Same as slot 0, but it reads its own index variable ParIncMachinevalues_index_1; slots
        ' are unrolled because the indices are separate variables, not an array.
        If ParIncMachineLine(1) <> "" Then 'set value 2
            parameterValueChange(ParIncMachineLine(1), ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString) 'and disable search of variable.(STR,INT,REAL)
            gOutputFileName = gOutputFileName & " " & ParIncMachineLine(1) & " " & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString
            frmSEInterface.tbPSFdetails.Text &= " " & ParIncMachineLine(1) & "=" & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString
        End If

        If ParIncMachineLine(2) <> "" Then 'set value 3
            parameterValueChange(ParIncMachineLine(2), ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString) 'and disable search of variable.(STR,INT,REAL)
            gOutputFileName = gOutputFileName & " " & ParIncMachineLine(2) & " " & ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString
            frmSEInterface.tbPSFdetails.Text &= " " & ParIncMachineLine(2) & "=" & ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString
        End If

        If ParIncMachineLine(3) <> "" Then 'set value 4
            parameterValueChange(ParIncMachineLine(3), ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString) 'and disable search of variable.(STR,INT,REAL)
            gOutputFileName = gOutputFileName & " " & ParIncMachineLine(3) & " " & ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString
            frmSEInterface.tbPSFdetails.Text &= " " & ParIncMachineLine(3) & "=" & ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString
        End If

        If ParIncMachineLine(4) <> "" Then 'set value 5
            parameterValueChange(ParIncMachineLine(4), ParIncMachinevalues(4, ParIncMachinevalues_index_4).ToString) 'and disable search of variable.(STR,INT,REAL)
            gOutputFileName = gOutputFileName & " " & ParIncMachineLine(4) & " " & ParIncMachinevalues(4, ParIncMachinevalues_index_4).ToString
            frmSEInterface.tbPSFdetails.Text &= " " & ParIncMachineLine(4) & "=" & ParIncMachinevalues(4, ParIncMachinevalues_index_4).ToString
        End If

        ' The local time stamp is prefixed to the name, so the example becomes "yyyyMMdd_HHmmss a
        ' 2  p 0.5". Two points started within the same second get the same name.
        gOutputFileName = Now.ToString("yyyyMMdd_HHmmss") & " " & gOutputFileName

        Try
            ' The flag is cleared before the write, so restart.par is written at most once per
            ' sweep even if the write throws.
            If ParIncMachineFirstPass = True Then '1st pass
                ParIncMachineFirstPass = False
                ' StreamWriter(path) creates or overwrites the file. Any reader must consume the
                ' lines in exactly this order, because the file has no keys, only position.
                Using outputFilePSF As StreamWriter = New StreamWriter(bwdpath & gWorkPath & gParStudyFolderName & "\restart.par")
                    outputFilePSF.WriteLine(gParStudyFolderName)
                    outputFilePSF.WriteLine(timeStamp)


                    outputFilePSF.WriteLine(gPS_rough_dmp)
                    outputFilePSF.WriteLine(Script_automation_Output)
                    outputFilePSF.WriteLine(gPSF_control_variable_Output)
                    outputFilePSF.WriteLine(gPSF_XYZ_limits_Output)
                    outputFilePSF.WriteLine(gPSF_xyz_lagrange)
                    outputFilePSF.WriteLine(gPSF_limits_comp)
                    outputFilePSF.WriteLine(gPSF_USPar_limits_Output)
                    outputFilePSF.WriteLine(Script_automation_Output_htm)
                    outputFilePSF.WriteLine(Script_automation_eigen_Output)
                    outputFilePSF.WriteLine(Script_automation_quant_Output)
                    outputFilePSF.WriteLine(gAffixString)
                    outputFilePSF.WriteLine(gSelectParCnt.ToString)
                    outputFilePSF.WriteLine(gFixedParCnt.ToString)

                    ' Fifteen entries are written regardless of gSelectParCnt: 15 × 3 = 45 lines
                    ' of constant name, value and quantity name.
                    For i = 0 To 14
                        outputFilePSF.WriteLine(gConstName(i))
                        outputFilePSF.WriteLine(gConstValue(i))
                        outputFilePSF.WriteLine(gQuantName(i))
                    Next

                    outputFilePSF.WriteLine(gSelectQuantCnt.ToString)

                    outputFilePSF.WriteLine(gSwpParCnt.ToString)
                    For i = 0 To 4
                        outputFilePSF.WriteLine(ParIncMachineLine(i))
                    Next
                    outputFilePSF.WriteLine(ParIncMachines)
                    outputFilePSF.WriteLine(ParIncMachinei.ToString)
                    outputFilePSF.WriteLine(ParIncMachinej.ToString)
                    ' The full value table is dumped: 5 slots × 10000 entries = 50000 lines,
                    ' whatever ParIncMachinevalues_count holds.
                    For i = 0 To 4
                        For count = 0 To 9999
                            outputFilePSF.WriteLine(ParIncMachinevalues(i, count).ToString)
                        Next
                    Next
                    For i = 0 To 4
                        outputFilePSF.WriteLine(ParIncMachinevalues_count(i).ToString)
                    Next
                    ' 301 script lines (indices 0..300) are written, with the used length
                    ' following separately.
                    For i = 0 To 300
                        outputFilePSF.WriteLine(ParIncMachineEvolverScript(i))
                    Next
                    outputFilePSF.WriteLine(ParIncMachineEvolverScriptLength.ToString)
                    outputFilePSF.WriteLine(ParIncMachineFilename)
                    outputFilePSF.WriteLine(ParIncMachineRunningTimeouts.ToString)
                    outputFilePSF.WriteLine(Scriptdumpfile)
                    outputFilePSF.WriteLine(gOutputFileName)
                    outputFilePSF.WriteLine(gAutoload_SEFIT_op_files.ToString())
                    outputFilePSF.WriteLine(gSpecialScriptFilename)
                    outputFilePSF.WriteLine(gInputFileName)
                    outputFilePSF.WriteLine(gParNameSiz.ToString)
                    outputFilePSF.WriteLine(gBodyCount.ToString)
                    For i = 0 To gParNameSiz - 1
                        outputFilePSF.WriteLine(gParName(i))
                        outputFilePSF.WriteLine(gParVal(i))
                        outputFilePSF.WriteLine(gParNote(i))
                    Next
                    outputFilePSF.WriteLine(gSTLFlag.ToString)  'output_options checkboxes
                    outputFilePSF.WriteLine(gDMPFlag.ToString)
                    outputFilePSF.WriteLine(gListVertex)
                    outputFilePSF.WriteLine(gListEdge)
                    outputFilePSF.WriteLine(gListFacet)
                    outputFilePSF.WriteLine(gListUserDef)
                    outputFilePSF.WriteLine(gFileType.ToString)
                    outputFilePSF.WriteLine(gPS_begin.ToString)
                    outputFilePSF.WriteLine(gfrmParIncRun.txbUserInfo.Text)
                    outputFilePSF.WriteLine(gInternalDMPFileName)
                    outputFilePSF.WriteLine(gConstantVolumeIdx.ToString)
                    outputFilePSF.WriteLine(gConstantPressureIdx.ToString)
                    outputFilePSF.WriteLine(gSessionID)
                    outputFilePSF.WriteLine(gRegContentSiz)
                    ' The same size-then-items layout applies: gRegContentSiz precedes its lines.
                    For i = 0 To gRegContentSiz - 1
                        outputFilePSF.WriteLine(gRegContent(i))
                    Next
                    outputFilePSF.WriteLine(gTotalEnergyPrint.ToString)
                    outputFilePSF.WriteLine(gPressurePrint.ToString)
                    outputFilePSF.WriteLine(gVolconstPrint.ToString)
                    outputFilePSF.WriteLine(gWallAreaPrint.ToString)
                    outputFilePSF.WriteLine(gFreeSurfaceAreaPrint.ToString)
                    outputFilePSF.WriteLine(gMaxXPrint.ToString)
                    outputFilePSF.WriteLine(gMaxYPrint.ToString)
                    outputFilePSF.WriteLine(gMaxZPrint.ToString)
                    outputFilePSF.WriteLine(gMinXPrint.ToString)
                    outputFilePSF.WriteLine(gMinYPrint.ToString)
                    outputFilePSF.WriteLine(gMinZPrint.ToString)
                    outputFilePSF.WriteLine(gDimXPrint.ToString)
                    outputFilePSF.WriteLine(gDimYPrint.ToString)
                    outputFilePSF.WriteLine(gDimZPrint.ToString)
                    outputFilePSF.WriteLine(gPCVSDumpAll.ToString)
                    outputFilePSF.WriteLine(gSTLFlag.ToString)
                    outputFilePSF.WriteLine(gGeneralOutput.ToString)
                    outputFilePSF.WriteLine(gPNGSavingDuringPSF.ToString)
                    outputFilePSF.WriteLine(gPCVSPositiveInc.ToString)
                    outputFilePSF.WriteLine(gStringModel.ToString)
                    outputFilePSF.WriteLine(gReadSession.ToString)

                    outputFilePSF.WriteLine(gParStudyFolderNameStart)
                    outputFilePSF.WriteLine(gParStudyFolderNameEnd)

                End Using
            End If
        Catch ex As Exception
            ' A failure is only reported; the sweep point still runs, but a later restart would
            ' lack this file.
            show_message("Restart data could not be written, " & ex.ToString(), "Parameter Sweep Function")
        End Try


        'save the current sweep indices
        Try
            ' restart.psf is rewritten on every call with just the five grid indices, so a restart
            ' can resume at the point being run now without rewriting the large restart.par.
            Using outputFilePSF As StreamWriter = New StreamWriter(bwdpath & gWorkPath & gParStudyFolderName & "\restart.psf")
                outputFilePSF.WriteLine(ParIncMachinevalues_index_0.ToString)
                outputFilePSF.WriteLine(ParIncMachinevalues_index_1.ToString)
                outputFilePSF.WriteLine(ParIncMachinevalues_index_2.ToString)
                outputFilePSF.WriteLine(ParIncMachinevalues_index_3.ToString)
                outputFilePSF.WriteLine(ParIncMachinevalues_index_4.ToString)
            End Using
        Catch ex As Exception
            show_message("Restart data could not be written, " & ex.ToString(), "Parameter Sweep Function")
        End Try

        If gParStudyID = 1 Then 'PSF
            If gPS_begin = True Then 'start running model from beginning and set up

                ' On a requested restart, gX is saved to gXOld and replaced by the delay box
                ' value. If the process is still alive, GeneralOutput runs before TerminateSE so
                ' its output is taken before the process is stopped.
                If gfrmParIncRun.restart = True Then          'restart run if requested
                    gfrmParIncRun.restart = False
                    gXOld = gX
                    gX_changed_by_PSF = True
                    gX = gfrmParIncRun.nudInterruptDelay.Value.ToString
                    If gSEProcess.HasExited = False Then
                        Call GeneralOutput()
                        Call TerminateSE()
                        frmSEInterface.RestartSE()
                    Else
                        frmSEInterface.RestartSE()
                    End If
                End If

                Call feDmpFileSaveReload(True)

                'load dmp file and update fill fraction & bond
                If String.Compare(ParIncMachineLine(0), "body[1].target") = 0 Then
                    ' Only slot 0 is checked, by exact case-sensitive match, and the value is sent
                    ' as a direct assignment to body 1's target.
                    Call SendCommand("body[1].target := " & ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString, gSEProcess)
                End If

                'update fill fraction 
                For i = 0 To 4
                    ' Unlike the target check, this match is case-insensitive via ToUpper and
                    ' applies to every slot. The Select maps slot i to its own index variable.
                    If String.Compare(ParIncMachineLine(i).ToUpper, "FILL_FRACTION") = 0 Then
                        Select Case i
                            Case 0
                                fill_fraction_inc_run(ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString)
                            Case 1
                                fill_fraction_inc_run(ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString)
                            Case 2
                                fill_fraction_inc_run(ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString)
                            Case 3
                                fill_fraction_inc_run(ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString)
                            Case 4
                                fill_fraction_inc_run(ParIncMachinevalues(4, ParIncMachinevalues_index_4).ToString)
                        End Select
                    End If
                Next

                'set up initial convergence conditions
                '-------------------------------------------------------------------------------------------------------------------------'
                'Loads PS_limit_settings.ses to be used for all solver usage
                '-------------------------------------------------------------------------------------------------------------------------'
                Call SendCommand("read " & Chr(34) & fwdpath & "work/" & gParStudyFolderName & "/PS_limit_settings.ses" & Chr(34), gSEProcess)
                ' The settings file read just above defines this command; it is run and then
                ' printed to the process console.
                Call SendCommand("CVS_limit_checking_settings", gSEProcess)
                Call SendCommand("print CVS_limit_checking_settings", gSEProcess)


                ' The process takes forward-slash paths, so backslashes are replaced; Chr(34)
                ' wraps the path in double quotes so spaces survive.
                Call SendCommand("eigfname := " & Chr(34) & Script_automation_eigen_Output.Replace("\", "/") & Chr(34), gSEProcess)
                ' Energy logging in the process follows the GUI flag, sent as 1 or 0.
                If gTotalEnergyLog = True Then
                    Call SendCommand("goEnergyLogIdx := 1", gSEProcess) 'resume E logging if E logging is checked
                Else
                    Call SendCommand("goEnergyLogIdx := 0", gSEProcess) 'not resuming E logging if E logging is unchecked
                End If
                frmSEInterface.TabControlLeft.SelectedIndex = frmSEInterface.TabControlLeft.TabPages.IndexOfKey("PSF")

            Else 'confirm conv & redump dmp file

                Call quiet_load("load " + Chr(34) & gPS_rough_dmp & Chr(34), True) 'restore initial dump file
                Call psParUpdate()

                If gPSF_roughen_mesh_between_runs = True Then
                    Call SendCommand("psf_roughen_mesh_between_runs", gSEProcess)
                End If

            End If

            ' chdir into the study folder makes the relative names used for STL, DMP and CSV
            ' output below land in that folder.
            gCurrentPath = fwdpath + gWorkPath.Replace("\", "/") + gParStudyFolderName
            Call SendCommand("chdir " & Chr(34) & gCurrentPath & Chr(34), gSEProcess)

            'file name change
            Dim gOutputFileNameFullName As String = bwdpath & gWorkPath & gParStudyFolderName & "\" & gOutputFileName
            ' Unlike the exports, output_file_name receives the full path, converted to forward
            ' slashes and quoted.
            Call SendCommand("output_file_name := " & Chr(34) & gOutputFileNameFullName.Replace("\", "/") & Chr(34) & ";", gSEProcess)


            'add filename to Text header GUI
            frmSEInterface.Text = "SE-FIT PSF Parameter Sweep [" & bwdpath + gWorkPath + gParStudyFolderName & "\" + gOutputFileName & ".dmp]"
            ' The restart count is shown only after at least one timeout restart.
            If ParIncMachineRunningTimeouts >= 1 Then
                frmSEInterface.Text &= ", Restarts = " & ParIncMachineRunningTimeouts.ToString
            End If

            ' Either the built-in convergence sequence runs or the user script replaces it; both
            ' end by dumping to gPS_rough_dmp.
            If Not gPSFUserDefScript Then
                'convergence strategy----------------------------------------------------------------------------------------------------
                If gPS_begin = True Then 'initial conv
                    gPS_begin = False
                    'load initial ful-M for P-scheme 
                    If gBondIncRunInitial = True Then 'reserved for b-scheme
                        ' bond_inc_run runs at most once, using the value at gBondIdx, because its
                        ' flag is cleared right after.
                        Call bond_inc_run(gParVal(gBondIdx))
                        gBondIncRunInitial = False
                    End If
                    
                    ' The convergence scheme is sent only for the first point; later points rely
                    ' on the reloaded rough dump.
                    Call SendCommand("convergence_scheme", gSEProcess)
                Else 'post
                End If

                
                ' The rough run comes before the dump and the optional fine run comes after it, so
                ' the saved state the next point reloads is the rough one.
                Call SendCommand("ps_conv_run_rough", gSEProcess)
                Call SendCommand("dump " & Chr(34) & gPS_rough_dmp & Chr(34), gSEProcess)
                ' Mode 1 stops after the rough run and mode 2 adds the fine run; any other value
                ' adds nothing.
                Select Case gPSMeshSetting 'GUI option to specify rough user defined conv or rough+fine conv 
                    Case 1 'rough mode
                        
                    Case 2 'rough & fine mode
                        Call SendCommand("ps_conv_run_fine", gSEProcess)
                End Select

            Else 'selection of script file: 1.user defined script 
                Call SendCommand("user_def_script", gSEProcess)

                Call SendCommand("dump " & Chr(34) & gPS_rough_dmp & Chr(34), gSEProcess) 'save after

            End If

            'inserted after the list update in function parameterUpdate
            If gIniFileUpdate = True Then
                ' After this internal dump gFileType is set to 2; that value is also written to
                ' restart.par.
                dump_for_internal_op()
                gFileType = 2
            End If

            Call parameterUpdate()

            '---- Quantities: reporting
            Call parStudyReport1()


            If gSTLFlag = True Then 'output STL
                Call SendCommand("read " & Chr(34) & fwdpath & "lib/brakke/format_stl.cmd" & Chr(34), gSEProcess)
                Call SendCommand("stl >>> " & Chr(34) & gOutputFileName & ".stl" & Chr(34), gSEProcess)
            End If

            If gDMPFlag = True Then 'output DMP 
                Call SendCommand("dump " & Chr(34) & gOutputFileName & ".dmp" & Chr(34), gSEProcess)
            End If

            If gListVertex <> "" Then 'output vertex
                Call SendCommand(gListVertex & " >>> " & Chr(34) & gOutputFileName & "_ver.csv" & Chr(34), gSEProcess)
            End If

            If gListEdge <> "" Then 'output edge
                Call SendCommand(gListEdge & " >>> " & Chr(34) & gOutputFileName & "_edg.csv" & Chr(34), gSEProcess)
            End If

            If gListFacet <> "" Then 'output facet
                Call SendCommand(gListFacet & " >>> " & Chr(34) & gOutputFileName & "_fac.csv" & Chr(34), gSEProcess)

            End If

            If gListUserDef <> "" Then 'output userdef
                Call SendCommand(gListUserDef, gSEProcess)
            End If

            ' This printf marks completion of the point in the process output.
            Call SendCommand("printf " & Chr(34) & "Parameter Sweep Function Complete\n" & Chr(34), gSEProcess)


        ElseIf gParStudyID = 2 Then 'PCVS
            ' PCVS needs at least one x/y/z limit check; the sub exits here, after both restart
            ' files were already written.
            If gPCVS_xyz_limit_check_count = 0 Then
                show_message("Error: no x/y/z limits specified, abort!", "Parameter Sweep Function")
                Exit Sub
            End If

            ' Here the save/reload call takes False and comes before the restart handling, the
            ' reverse of the PSF order.
            Call feDmpFileSaveReload(False)

            If gfrmParIncRun.restart = True Then          'restart run if requested
                gfrmParIncRun.restart = False
                gXOld = gX
                gX_changed_by_PSF = True
                gX = gfrmParIncRun.nudInterruptDelay.Value.ToString
                If gSEProcess.HasExited = False Then
                    Call GeneralOutput()
                    Call TerminateSE()
                    frmSEInterface.RestartSE()
                Else
                    frmSEInterface.RestartSE()
                End If
            End If

            ' Each PCVS point reloads the original input file rather than a previous dump.
            Call LoadFEDMP(gInputFileName, False)

            If ParIncMachineRunningTimeouts >= 1 Then
                frmSEInterface.Text &= ", Restarts = " & ParIncMachineRunningTimeouts.ToString
            End If

            '-------------------------------------------------------------------------------------------------------------------------'
            '--------------------------------- Quantity updates CVS -------------------------------------------------'
            Call parStudyReport2()

            ' The counters are zeroed after the report so the next pass starts fresh.
            gPCVS_critical_number_found_count = 0 ' reset after first pass
            gPCVS_count_end = 0


            ' The plot background is reset to white for the new pass.
            tabCVSplot.BackColor = Color.White


            sm_initialize()

        End If

    End Sub


    ''' <summary>
    ''' Writes one result row per sweep point. Each printf is appended with "&gt;&gt;" by the
    ''' process to Script_automation_Output, so the column order is the call order; adding or
    ''' removing a column shifts every later one.
    ''' </summary>
    Sub parStudyReport1()

        Dim i, j, k As Integer

        Dim printstring As String = ""
        Dim valstring1, valstring2, valstring3, valstring4, valstring5, IC_valstring As String
        Dim unionstring As String 'string for buildup of constants


        ' valstringN holds the first N slot values, each followed by a comma. With slot values 0.5
        ' and 2, valstring1 = "0.5," and valstring2 = "0.5,2,". Unused slots still read whatever
        ' is stored at their index.
        valstring1 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & ","
        valstring2 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & "," & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString & ","
        valstring3 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & "," & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString & "," & ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString & ","
        valstring4 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & "," & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString & "," & ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString & "," & ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString & ","
        valstring5 = ParIncMachinevalues(0, ParIncMachinevalues_index_0).ToString & "," & ParIncMachinevalues(1, ParIncMachinevalues_index_1).ToString & "," & ParIncMachinevalues(2, ParIncMachinevalues_index_2).ToString & "," & ParIncMachinevalues(3, ParIncMachinevalues_index_3).ToString & "," & ParIncMachinevalues(4, ParIncMachinevalues_index_4).ToString & ","
        IC_valstring = ""
        unionstring = ""
        ' Each constant value is put into the printf format text itself, so it is printed as
        ' written followed by ", ". The names go only to the summary list box, once per call.
        For i = 0 To gSelectParCnt - 1
            Call SendCommand("printf " & Chr(34) & gConstValue(i) & ", " & Chr(34) & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            unionstring &= gConstName(i) & ", "

        Next
        frmSEInterface.listBoxPSFSummary.Items.Add(unionstring)

        ' The swept values and the prepared strings are handed to parPrint with mode 2, between
        ' the constants and the measured quantities.
        Call parPrint(2, printstring, valstring1, valstring2, valstring3, valstring4, valstring5, IC_valstring)

        If gTotalEnergyPrint = True Then
            ' Each measured value uses "%f," so every column ends with a comma.
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", total_energy" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If


        If gPressurePrint = True Then
            ' Bodies are numbered from 1, so gBodyCount = 3 gives three pressure columns, and a
            ' count of 0 gives none.
            For i = 1 To gBodyCount
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", body[" & i.ToString & "].pressure" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If


        If gVolconstPrint = True Then
            For i = 1 To gBodyCount
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", body[" & i.ToString & "].volconst" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If


        ' Wall area is the area of unfixed facets whose color is -1.
        If gWallAreaPrint = True Then
            'wall area
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", sum(facet where not fixed and color == -1, area)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        If gFreeSurfaceAreaPrint = True Then
            ' Free surface area is the total unfixed facet area minus the wall part from above, so
            ' the two columns add up to the unfixed total.
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", sum(facet where not fixed, area) - sum(facet where not fixed and color == -1, area)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        ' Extents use only unfixed vertices, so fixed geometry never sets a max or min.
        If gMaxXPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed, x)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'Max X on contraint[i]
        If gMaxXOnConstraintPrint = True Then
            ' There is one column per constraint listed; an empty array adds no columns, and the
            ' constraint text is inserted as given.
            For i = 0 To gPSFXMaxOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed and on_constraint " + gPSFXMaxOnConstraintList(i) + ", x)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If

        If gMinXPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", min(vertex where not fixed, x)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'Min X on contraint[i]
        If gMinXOnConstraintPrint = True Then
            For i = 0 To gPSFXMinOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", min(vertex where not fixed and on_constraint " + gPSFXMinOnConstraintList(i) + ", x)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If


        If gMaxYPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed, y)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'Max Y on constraint[i]
        If gMaxYOnConstraintPrint = True Then
            For i = 0 To gPSFYMaxOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed and on_constraint " + gPSFYMaxOnConstraintList(i) + ", y)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If

        If gMinYPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", min(vertex where not fixed, y)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'Min Y on constraint[i]
        If gMinYOnConstraintPrint = True Then
            For i = 0 To gPSFYMinOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", min(vertex where not fixed and on_constraint " + gPSFYMinOnConstraintList(i) + ", y)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If

        'Max Z
        If gMaxZPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed, z)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'Max Z on contraint[i]
        If gMaxZOnConstraintPrint = True Then
            For i = 0 To gPSFZMaxOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed and on_constraint " + gPSFZMaxOnConstraintList(i) + ", z)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If

        If gMinZPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", min(vertex where not fixed, z)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'Min Z on constraint[i]
        If gMinZOnConstraintPrint = True Then
            For i = 0 To gPSFZMinOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", min(vertex where not fixed and on_constraint " + gPSFZMinOnConstraintList(i) + ", z)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If

        ' Each dimension is max minus min over unfixed vertices; with x from -1 to 3 it prints 4.
        If gDimXPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed, x)-min(vertex where not fixed, x)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'DimX on constraint[i]
        If gDimXOnConstraintPrint = True Then
            ' Per-constraint dimensions apply the same max minus min, restricted to vertices on
            ' each listed constraint.
            For i = 0 To gPSFDXOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed and on_constraint " + gPSFDXOnConstraintList(i) + ", x)-min(vertex where not fixed and on_constraint " + gPSFDXOnConstraintList(i) + ", x)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If

        If gDimYPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed, y)-min(vertex where not fixed, y)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'DimY on constraint[i]
        If gDimYOnConstraintPrint = True Then
            For i = 0 To gPSFDYOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed and on_constraint " + gPSFDYOnConstraintList(i) + ", y)-min(vertex where not fixed and on_constraint " + gPSFDYOnConstraintList(i) + ", y)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If

        If gDimZPrint = True Then
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed, z)-min(vertex where not fixed, z)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        End If

        'DimZ on constraint[i]
        If gDimZOnConstraintPrint = True Then
            For i = 0 To gPSFDZOnConstraintList.Length - 1
                Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", max(vertex where not fixed and on_constraint " + gPSFDZOnConstraintList(i) + ", z)-min(vertex where not fixed and on_constraint " + gPSFDZOnConstraintList(i) + ", z)" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
            Next
        End If

        ' Only the first gSelectQuantCnt names are reported, each through its .value.
        For i = 0 To gSelectQuantCnt - 1
            Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & "," & gQuantName(i) & ".value >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        Next

        ' The error is printed with %e so very small values stay readable; the other values use
        ' %f.
        Call SendCommand("printf " & Chr(34) & "%e," & Chr(34) & ", error" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", total_e_diff" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        Call SendCommand("printf " & Chr(34) & "%f," & Chr(34) & ", length_threshold" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        ' Unlike the other columns, the two epsilons are written with their labels inside the cell
        ' text.
        Call SendCommand("printf " & Chr(34) & "epsilon_e = %f, epsilon_em = %f," & Chr(34) & ", epsilon_e, epsilon_em" & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)
        ' "<BR>\n" ends the row, so the next point starts a new line.
        Call SendCommand("printf " & Chr(34) & "<BR>\n" & Chr(34) & " >> " & Chr(34) & Script_automation_Output.Replace("\", "/") & Chr(34), gSEProcess)

        ' Invalidate(True) followed by Update repaints the list box at once instead of waiting for
        ' the message loop.
        frmSEInterface.listBoxPSFSummary.Invalidate(True) 'To refresh whole listbox
        frmSEInterface.listBoxPSFSummary.Update()

    End Sub


End Module
