Imports System.Math

Imports FastColoredTextBoxNS
Imports PluginContracts
Imports System.Reflection
Imports System.IO

Partial Module Module1


    ' Parameter study variables



    '2015-08-07 Neue Variable für angepassten Restart:


    '2013-01-01 Neue Variablen für die errechneten Stützstellen der
    '  Lagrange'schen Think Line und der linearen Interpolation:

    ' ---> PCVS_Debug


    ' <--- PCVS_Debug


    'For PCVS, 2015-07-10
    'NEU 2016-03-01b: wird in gPCVS_redim(_preserve)() gesetzt!



    '2013-06-06 Replaces sm_21() 
    ' Result is the secular feature, the secondary results are iteration variables.
    ' The suffix equals the asset ID.

    ' Drehstreben


    'Iterated Variables


    'Guess Variable


    'Guess variables to check if critical point is found

#Region "File Locations"


#End Region


#Region "sm subs"

#Region "sm 21"

    'Statische Footprint Kurve An-Abfahren
    Public Sub PCVS_dump(ByVal caseID As Integer)
        ' Writes one row of limit values for the current guess value, then names and writes a dump
        ' for the stage chosen by caseID. Every value below 30 records into the RC arrays, 30 into
        ' the IC arrays and 40 into the FC arrays. For any other caseID no name is assigned, and
        ' the final dump uses whatever sm_dumpfile the process last held. get_XYZ_limits is sent
        ' before the printf so that XMax to ZMin hold this step's values.
        gPCVS_Min_Max_write = True 'max and min over pitch used for variable limit, NEW
        ' Limit Variable Study 4 -
        '2016-04-02
        '      1) Alle verschiedenen Satzparameter(Drehstrebe, JSM, Linear Brace, Hinterachse, etc.) ...
        '      als skalar-Parameter in freiem XYZ-Box-Limits-CSV für jede SW-ID (z.B. 198 Satzparmeter):
        '      mit max()-Befehl der dynamisch alle whKurve()-Parameter(Polyline!) abbildet.
        '
        '      2) Umstellen der iterated_variable auf guess_variable

        'zur Kontrolle der formatierung:
        '"%f\t," tut das selbe wie %s und setzt alles in " ein - ist aber dann als String nicht mehr verarbeitbar

        SendCommand("get_XYZ_limits", gSEProcess)
        ' Limit Variable Study 4 -!!
        SendCommand("printf ""%f\t, %11.6f, %11.6f, %11.6f, %11.6f, %11.6f, %11.6f""," & guess_variable_value.ToString & ",XMax, YMax, ZMax, XMin, YMin, ZMin >> """ & gPSF_XYZ_limits_Output.Replace("\", "/") & """", gSEProcess)
        ' Each enabled flag appends one more column to the row. The column count of the limits
        ' file therefore depends on these six flags, and rows only line up while the flags stay
        ' the same. Paths inside the script strings use forward slashes because a backslash starts
        ' an escape there, as \t and \n show.
        If gPCVS_USMaxPar1Check = True Then SendCommand("printf "", %11.6f"",max(vertex where not fixed, " & gPCVS_USParMaxName1 & ") >> """ & gPSF_XYZ_limits_Output.Replace("\", "/") & """", gSEProcess)
        If gPCVS_USMaxPar2Check = True Then SendCommand("printf "", %11.6f"",max(vertex where not fixed, " & gPCVS_USParMaxName2 & ") >> """ & gPSF_XYZ_limits_Output.Replace("\", "/") & """", gSEProcess)
        If gPCVS_USMaxPar3Check = True Then SendCommand("printf "", %11.6f"",max(vertex where not fixed, " & gPCVS_USParMaxName3 & ") >> """ & gPSF_XYZ_limits_Output.Replace("\", "/") & """", gSEProcess)
        If gPCVS_USMinPar1Check = True Then SendCommand("printf "", %11.6f"",min(vertex where not fixed, " & gPCVS_USParMinName1 & ") >> """ & gPSF_XYZ_limits_Output.Replace("\", "/") & """", gSEProcess)
        If gPCVS_USMinPar2Check = True Then SendCommand("printf "", %11.6f"",min(vertex where not fixed, " & gPCVS_USParMinName2 & ") >> """ & gPSF_XYZ_limits_Output.Replace("\", "/") & """", gSEProcess)
        If gPCVS_USMinPar3Check = True Then SendCommand("printf "", %11.6f"",min(vertex where not fixed, " & gPCVS_USParMinName3 & ") >> """ & gPSF_XYZ_limits_Output.Replace("\", "/") & """", gSEProcess)
        ' Ends the row. The marker printed next follows the row, not the dump.
        SendCommand("printf ""\n"" >> """ & gPSF_XYZ_limits_Output.Replace("\", "/") & """", gSEProcess)

        'Limit Variable Study: Containers - saves the values for an iterated series of continuous calculations.

        ' Auch für lagrange_estimations nur einen Dump anlegen. 2013-01-30

        ' Limit Variable Study 1.2
        SendCommand("printf " & Chr(34) & "lagrangeFileUpdated" & "\n" & Chr(34), gSEProcess)

        Dim dumpFileName As String

        If caseID < 30 Then

            ' The arrays run from 0 to gPCVS_guess_variable_array_size, so an index equal to the
            ' size still fits, and only a larger count grows them. Growth is to exactly the count:
            ' with size 200, a count of 201 sets the size to 201 and keeps all 202 elements. All
            ' eight arrays grow together, so the IC and FC branches also grow the RC arrays.
            If gPCVS_count > gPCVS_guess_variable_array_size Then
                gPCVS_guess_variable_array_size = gPCVS_count
                gPCVS_redim_preserve()
            End If

            gPCVS_RC_stable_guess_variable(gPCVS_count) = guess_variable_value

            ' Commas become dots so that a value formatted in a comma culture, such as 1,5,
            ' reaches the file name and the script as 1.5. The timestamp is only to the second, so
            ' two dumps with the same names and values within one second get the same name.
            gPCVS_RC_stable_dump_filename(gPCVS_count) = Now.ToString("yyyyMMdd_HHmmss") & " " & iterated_variable_name & " " & iterated_variable_value.ToString.Replace(",", ".") & " " & guess_variable_name & " " & guess_variable_value.ToString.Replace(",", ".") & " " & "sma_" & caseID.ToString & "_dmp" & ".dmp"

            SendCommand("sm_dumpfile := " & Chr(34) & gPCVS_RC_stable_dump_filename(gPCVS_count) & Chr(34), gSEProcess)

            ' gPCVS_count_end keeps the index just written, and gPCVS_count then points at the
            ' next free slot.
            gPCVS_count_end = gPCVS_count      'count_end merkt sich immer die letzte beschriebene Stufe
            gPCVS_count += 1
        ElseIf caseID = 30 Then
            If gPCVS_IC_count > gPCVS_guess_variable_array_size Then
                gPCVS_guess_variable_array_size = gPCVS_IC_count
                gPCVS_redim_preserve()
            End If

            gPCVS_IC_stable_guess_variable(gPCVS_IC_count) = guess_variable_value
            ' IC names end in "sma_30" without "_dmp", and FC names carry no case suffix at all.
            ' These suffixes keep files from the different stages apart.
            current_dump_file_name = Now.ToString("yyyyMMdd_HHmmss") & " " & iterated_variable_name & " " & iterated_variable_value.ToString.Replace(",", ".") & " " & guess_variable_name & " " & guess_variable_value.ToString.Replace(",", ".") & " " & "sma_" & caseID.ToString
            gPCVS_IC_stable_dump_filename(gPCVS_IC_count) = current_dump_file_name & ".dmp"
            dumpFileName = current_dump_file_name & ".dmp"
            SendCommand("sm_dumpfile := " & Chr(34) & dumpFileName & Chr(34), gSEProcess)
            gPCVS_IC_count += 1
        ElseIf caseID = 40 Then
            If gPCVS_FC_count > gPCVS_guess_variable_array_size Then
                gPCVS_guess_variable_array_size = gPCVS_FC_count
                gPCVS_redim_preserve()
            End If

            gPCVS_FC_stable_guess_variable(gPCVS_FC_count) = guess_variable_value
            FC_current_dump_file_name = Now.ToString("yyyyMMdd_HHmmss") & " " & iterated_variable_name & " " & iterated_variable_value.ToString.Replace(",", ".") & " " & guess_variable_name & " " & guess_variable_value.ToString.Replace(",", ".")
            gPCVS_FC_stable_dump_filename(gPCVS_FC_count) = FC_current_dump_file_name & ".dmp"
            dumpFileName = FC_current_dump_file_name & ".dmp"
            SendCommand("sm_dumpfile := " & Chr(34) & dumpFileName & Chr(34), gSEProcess)
            gPCVS_FC_count += 1
        End If
        ' This is sent in every branch. It writes under whatever sm_dumpfile was assigned above.
        SendCommand("dump sm_dumpfile", gSEProcess)


    End Sub


    ''' <summary>
    ''' Builds a time-stamped name ending in "_unstable". Through the ByRef arguments it returns
    ''' both the name without ".dmp" and the assignment command that was sent. The external process
    ''' writes the dump under that name.
    ''' </summary>
    Public Sub unstable_dump(ByRef unstable_dump_file_name As String, ByRef unstable_dump_file As String)
        unstable_dump_file_name = Now.ToString("yyyyMMdd_HHmmss") & " " & iterated_variable_name & " " & iterated_variable_value.ToString.Replace(",", ".") & " " & guess_variable_name & " " & guess_variable_value.ToString.Replace(",", ".") & "_unstable"
        unstable_dump_file = "unstableDumpfile := " & Chr(34) & unstable_dump_file_name & ".dmp" & Chr(34) & ";"
        SendCommand(unstable_dump_file, gSEProcess)
        SendCommand("dump unstableDumpfile", gSEProcess)
    End Sub


    ''' <summary>
    ''' All eight arrays must keep the same upper bound, because SaveCVSinfo walks every one of them
    ''' from 0 to gPCVS_guess_variable_array_size. Preserve keeps the existing entries. New Double
    ''' slots start at 0 and new String slots at Nothing.
    ''' </summary>
    Public Sub gPCVS_redim_preserve()
        ReDim Preserve gPCVS_RC_stable_guess_variable_old(gPCVS_guess_variable_array_size)
        ReDim Preserve gPCVS_RC_stable_guess_variable(gPCVS_guess_variable_array_size)
        ReDim Preserve gPCVS_IC_stable_guess_variable(gPCVS_guess_variable_array_size)        '2016-03-02
        ReDim Preserve gPCVS_FC_stable_guess_variable(gPCVS_guess_variable_array_size)        '2016-03-02
        ReDim Preserve gPCVS_RC_stable_dump_filename_old(gPCVS_guess_variable_array_size)
        ReDim Preserve gPCVS_RC_stable_dump_filename(gPCVS_guess_variable_array_size)        '2016-03-01
        ReDim Preserve gPCVS_IC_stable_dump_filename(gPCVS_guess_variable_array_size)        '2016-03-01
        ReDim Preserve gPCVS_FC_stable_dump_filename(gPCVS_guess_variable_array_size)        '2016-03-01
    End Sub
    ''' <summary>
    ''' Uses the same bounds as gPCVS_redim_preserve but without Preserve. Every stored guess value
    ''' becomes 0 and every file name becomes Nothing.
    ''' </summary>
    Public Sub gPCVS_redim()
        ReDim gPCVS_RC_stable_guess_variable_old(gPCVS_guess_variable_array_size)
        ReDim gPCVS_RC_stable_guess_variable(gPCVS_guess_variable_array_size)
        ReDim gPCVS_IC_stable_guess_variable(gPCVS_guess_variable_array_size)   '2016-03-02 geht usneres wissens hier nicht um ein preserve, oder?
        ReDim gPCVS_FC_stable_guess_variable(gPCVS_guess_variable_array_size)
        ReDim gPCVS_RC_stable_dump_filename_old(gPCVS_guess_variable_array_size)
        ReDim gPCVS_RC_stable_dump_filename(gPCVS_guess_variable_array_size)        '2016-03-01, 2016-03-02
        ReDim gPCVS_IC_stable_dump_filename(gPCVS_guess_variable_array_size)        '2016-03-01, 2016-03-02
        ReDim gPCVS_FC_stable_dump_filename(gPCVS_guess_variable_array_size)        '2016-03-01, 2016-03-02
    End Sub


#End Region

    '  sm_state/sm subtasks   Task                                                                                               Page      Logbook

    '                 0) Stop sending 'ps_conv_run_fine;' to analyze_geom scripts to see eigenvalues.                               p. 32    p. 40 ff.
    'sm_21               1) Slow increase of the guess variable within one stable interval.                                        p. 36    p. 48 ff.
    'sm_22               2) Rough control circle force one marginal guess var at a time.   (also 'print iterated_variable_...')   p. 40    p. 59 ff. //p. 164 (sm_22 & sm_23 scripted des code)
    'sm_23               3) Fine control circle, one marginal guess var at a time. (also 'write_CVS_data')                         p. 43    p. 64 ff. 93 ff.
    'sm_24               4) Do lagrange calculation for the next canidate of marginal guess place.                                 p.             p. 66    
    '                 5) Run eigen_jacobi until lowest positive eigenvalue reaches given threshold.
    '                 6) Run heavy_problem until a slightly unstable point is found.


#Region "Switches in Scripts"


    '   sm_21
    '   sm_22
    '   sm_23
    '   sm_24


#End Region

#End Region


#Region "Module Level Variables"


#End Region


#Region "PCVS"

    '2015-10-15 bis zur Karlsruher Sitzung sollen nur Kurven geprintet werden, die null durchfahren
    '                ---> XYZ_linit_out = 'varstudy/param'+str(count)+'lim_out.csv'


    'previous Selector UI_Selection_Limitvariable_Study.ps
    ' ab 2015-08-06 neu in UI_Selection_Limitvariable_Study_data_file_Q.ps
    'ACHTUNG beim laden einer alten sma_24 *.dmp wird "stable_gv_CVSy(11) " aus dem dmp übles überschrieben!! fix?!
    'Der geht daher aber nicht über get_variable... dann müsste man den in einer neuen *.ini mit CVS_settings laden, gibt der aber stable_gv_Cy(100)=0
    'Fehler fix in 2015-08-19

    'von PSFmcb() 2015-10-15

    'ab2015-10-19 statt den nummern(obere) namentlich:



#Region "Switches in Scripts"


#End Region

    ' PCVS:



    'FOR PCVS (unding was happens in sm 22 and 23 evaluation):


    'dynamic allocated arrayies (values always equal amount of points succesfull calculated (startts with 1));
    'NOTE: v 2016 04 12.65: BREAKING CHANGE: 
    ' alle bisherigen Stützstellen-parameterwerte gehen um 1 weiter: Beispiel neu infact: gPCVS_guess_variable_value_1 = gPCVS_psf1_guess_variable_value_0 bisher!

    'FOR IC and FC
    'DIM

    'DEC


    '2014-01-30 Variable zur Ausgabe der XYZ Bereiche aller erfolgreichen Sweepstufen


    'es wurde nur  bis # 553 umgestellt, evtl.: bis QLB-TX3Z nicht (alle) genutzt
    'PCVS::does also exist in sm_start 2014-01-30
    'nd Script_automation_quant_Output - die doppelung wird hiermit angezeigt





#End Region


#Region "Save CVS Info"


    ''' <summary>
    ''' Resets all sweep state for a new search, writes the restart file and starts the first run.
    ''' The order matters: gPCVS_redim must run before SaveCVSinfo, which indexes every stage array
    ''' up to the size.
    ''' </summary>
    Public Sub sm_initialize()

        '2016-03-01 - Replaces getDimensions()
        gPCVS_guess_variable_array_size = 200
        ' With size 200, each stage array holds 201 entries at indices 0 to 200. Beyond that,
        ' PCVS_dump grows them one at a time.
        gPCVS_redim()

        frmSEInterface.tbPSFdetails.Text = ""
        frmSEInterface.tbPSFerrorInfo.Text = ""
        gPSFerrorcount = 0
        ' The axis labels are copied from the names as they stand now, so both names must be set
        ' before this call.
        CVSxlabel = iterated_variable_name
        CVSylabel = guess_variable_name

        critical_number_found = False

        '..........UPPER BOUNDARY.................
        timeouts = 100000

        idle_tick_count = 0
        guess_variable_upper_boundary_found = False
        guess_variable_upper_boundary = 1.0E+8
        'too complicated, and guess_variable_upper_boundary is known for most of the cases:

        gStableOnce = False
        gPCVS_IC_stable_once = False
        gPCVS_dmp_load_idx = False 'PCVS
        gPCVS_count = 0
        gPCVS_IC_count = 0
        gPCVS_FC_count = 0
        do_guess_variable_print = True 'PCVS

        gScriptdumpfile_sm_21 = ""
        gScriptdumpfile_sm_22 = ""
        gScriptdumpfile_sm_23 = ""
        gScriptdumpfile_sm_24 = ""

        sm_geom_reload()

        gSearchStartTime = Now

        ' Writes the iterated value as a header line into both output files before any result is
        ' appended. Commas become dots, as in the dump names.
        SendCommand("printf """ & iterated_variable_name & ": " & iterated_variable_value.ToString.Replace(",", ".") & "\n"" >> """ & Script_automation_eigen_Output.Replace("\", "/") & """", gSEProcess)

        SendCommand("printf """ & iterated_variable_name & ": " & iterated_variable_value.ToString.Replace(",", ".") & "\n"" >> """ & Script_automation_quant_Output.Replace("\", "/") & """", gSEProcess)

        sm_state = 10

        sm_guess_variable_print(do_guess_variable_print)

        ' Runs before the first step, so a restart file holding the reset state exists before any
        ' run starts.
        SaveCVSinfo()
        SendCommand("CVS_limit_checking_settings", gSEProcess)

        If gDoHessian Then
            SendCommand("ps_conv_run_fine", gSEProcess)
            gLowestEigenValid = False
        Else
            par_inc_run()
            SendCommand("rough_mesh_convergence", gSEProcess)
        End If

    End Sub

    ''' <summary>
    ''' Writes the whole sweep state to restart.cvs, one value per line. The order of the lines is
    ''' the file format, because a reader takes the values back by position. Any field added,
    ''' removed or moved here must change the reader in the same way. Doubles and Booleans use
    ''' ToString in the current culture, with no comma-to-dot replacement, so the file must be read
    ''' under the same culture.
    ''' </summary>
    Public Sub SaveCVSinfo()
        Try
            Dim arrayIdx As Integer
            ' bwdpath must end with a path separator. With bwdpath "D:\sim\" and folder "run1",
            ' the file is D:\sim\work\run1\restart.cvs. The folder must already exist, and an
            ' existing file is overwritten.
            Using sw As New StreamWriter(bwdpath & gWorkPath & gParStudyFolderName & "\restart.cvs")
                With sw
                    .WriteLine(guess_variable_inc.ToString)
                    .WriteLine(guess_variable_value.ToString)
                    .WriteLine(guess_variable_value_p.ToString)
                    .WriteLine(guess_variable_value_initial.ToString)
                    .WriteLine(guess_variable_name)

                    .WriteLine(guess_variable_diff_predict.ToString)
                    .WriteLine(guess_variable_RC_up_end.ToString)
                    .WriteLine(guess_variable_RC_low_end.ToString)
                    .WriteLine(guess_variable_up_end.ToString)
                    .WriteLine(guess_variable_low_end.ToString)
                    .WriteLine(guess_variable_FC_up_end.ToString)
                    .WriteLine(guess_variable_FC_up_end_found.ToString)
                    .WriteLine(guess_variable_FC_low_end.ToString)
                    .WriteLine(guess_variable_FC_low_end_found.ToString)
                    .WriteLine(guess_variable_lower_boundary.ToString)
                    .WriteLine(guess_variable_upper_boundary.ToString)
                    .WriteLine(guess_variable_upper_boundary_found.ToString)

                    .WriteLine(iterated_variable_name)
                    .WriteLine(iterated_variable_value.ToString)
                    .WriteLine(iterated_variable_start.ToString)
                    .WriteLine(iterated_variable_end.ToString)
                    .WriteLine(iterated_variable_inc.ToString)

                    .WriteLine(gPCVS_critical_number_found_count.ToString) 'NEW GENAU HIER?
                    .WriteLine(gPCVS_count_end.ToString)        'NEW GENAU HIER?
                    .WriteLine(gPCVS_xyz_limit_check_count.ToString)

                    .WriteLine(gPSFerrorcount.ToString)
                    .WriteLine(critical_number_found.ToString)
                    .WriteLine(gStableOnce.ToString)
                    .WriteLine(gPCVS_IC_stable_once.ToString)
                    .WriteLine(gPCVS_dmp_load_idx.ToString) ' PCVS
                    .WriteLine(gPCVS_count.ToString)
                    .WriteLine(gPCVS_IC_count.ToString)
                    .WriteLine(gPCVS_FC_count.ToString)
                    .WriteLine(do_guess_variable_print.ToString) ' PCVS

                    ' This block is 8 × (gPCVS_guess_variable_array_size + 1) lines, which is 1608
                    ' lines at the initial size of 200. The size itself is not written, so a
                    ' reader must use the same size to find where the block ends. Names that were
                    ' never set print as empty lines.
                    For arrayIdx = 0 To gPCVS_guess_variable_array_size

                        .WriteLine(gPCVS_RC_stable_guess_variable_old(arrayIdx).ToString)
                        .WriteLine(gPCVS_RC_stable_guess_variable(arrayIdx).ToString)
                        .WriteLine(gPCVS_IC_stable_guess_variable(arrayIdx).ToString)
                        .WriteLine(gPCVS_FC_stable_guess_variable(arrayIdx).ToString)
                        .WriteLine(gPCVS_RC_stable_dump_filename_old(arrayIdx))
                        .WriteLine(gPCVS_RC_stable_dump_filename(arrayIdx)) '2016-03-01
                        .WriteLine(gPCVS_IC_stable_dump_filename(arrayIdx)) '2016-03-01
                        .WriteLine(gPCVS_FC_stable_dump_filename(arrayIdx)) '2016-03-01

                    Next

                    .WriteLine(gScriptdumpfile_sm_21)
                    .WriteLine(gScriptdumpfile_sm_22)
                    .WriteLine(gScriptdumpfile_sm_23)
                    .WriteLine(gScriptdumpfile_sm_24)

                    ' Stored as an OLE Automation date, a Double, which DateTime.FromOADate turns
                    ' back into the start time.
                    .WriteLine(gSearchStartTime.ToOADate().ToString)

                    ' Each text box is written with one WriteLine, so text that holds line breaks
                    ' takes up several lines of the file.
                    .WriteLine(frmSEInterface.tbPSFdetails.Text)
                    .WriteLine(frmSEInterface.tbPSFerrorInfo.Text)


                    .WriteLine(gPCVS_XYZ_limit_lagrange_scale.ToString)         'NEW
                    .WriteLine(gPCVS_XYZ_limit_comp_CSV)        'NEW

                    .WriteLine(gPCVS_xmax.ToString)
                    .WriteLine(gPCVS_ymax.ToString)
                    .WriteLine(gPCVS_zmax.ToString)
                    .WriteLine(gPCVS_xmin.ToString)
                    .WriteLine(gPCVS_ymin.ToString)
                    .WriteLine(gPCVS_zmin.ToString)

                    .WriteLine(gPCVS_maxus1.ToString)
                    .WriteLine(gPCVS_maxus2.ToString)
                    .WriteLine(gPCVS_maxus3.ToString)
                    .WriteLine(gPCVS_minus1.ToString)
                    .WriteLine(gPCVS_minus2.ToString)
                    .WriteLine(gPCVS_minus3.ToString)


                    .WriteLine(gPCVS_XMaxCheck.ToString)
                    .WriteLine(gPCVS_YMaxCheck.ToString)
                    .WriteLine(gPCVS_ZMaxCheck.ToString)
                    .WriteLine(gPCVS_XMinCheck.ToString)
                    .WriteLine(gPCVS_YMinCheck.ToString)
                    .WriteLine(gPCVS_ZMinCheck.ToString)
                    .WriteLine(gPCVS_USMaxPar1Check.ToString)
                    .WriteLine(gPCVS_USMaxPar2Check.ToString)
                    .WriteLine(gPCVS_USMaxPar3Check.ToString)
                    .WriteLine(gPCVS_USMinPar1Check.ToString)
                    .WriteLine(gPCVS_USMinPar2Check.ToString)
                    .WriteLine(gPCVS_USMinPar3Check.ToString) 'NEU 2015-09-28


                    .WriteLine(gPCVS_USParMaxName1)
                    .WriteLine(gPCVS_USParMaxName2)
                    .WriteLine(gPCVS_USParMaxName3)
                    .WriteLine(gPCVS_USParMinName1)
                    .WriteLine(gPCVS_USParMinName2)
                    .WriteLine(gPCVS_USParMinName3)

                    .WriteLine(stable.ToString)
                    .WriteLine(gPCVS_RC_stable_dump_file_idx.ToString) 'NEW 2015-08-13

                    .WriteLine(gPCVS_count_end_old.ToString)

                    .WriteLine(gPCVS_index_found.ToString)          ' found_idx_50 & found_idx_30 (bool)
                    .WriteLine(gPCVS_lagrange_count.ToString)       ' file_layer, lagrange_count (integer)
                    .WriteLine(last_file_layer_string)              ' file_layer_string (string)

                    .WriteLine(gPCVS_sm_22_idx.ToString)            '2015-07-16 - wieso hier statt irgendwo tiefer vergraben in dieser datei??
                    .WriteLine(gPCVS_sm_23_idx.ToString)
                    .WriteLine(gPCVS_sm_24_idx.ToString)

                    .WriteLine(gPCVS_guess_variable_value_0.ToString)
                    .WriteLine(gPCVS_guess_variable_value_1.ToString)
                    .WriteLine(gPCVS_guess_variable_value_2.ToString)
                    .WriteLine(gPCVS_guess_variable_value_3.ToString)
                    .WriteLine(gPCVS_guess_variable_value_4.ToString)
                    .WriteLine(gPCVS_guess_variable_value_5.ToString)        'NEU 2016-02-10    
                    .WriteLine(gPCVS_Min_Max_write.ToString)        'BIG CHANGE v449 (?? im file enthalten, jedoch oben ist sie mit Program_wrote_sm_state verwoben)

                    .WriteLine(result_variable_0.ToString)   'sm_21_SF 
                    .WriteLine(result_variable_1.ToString)   'sm_21_SF 
                    .WriteLine(result_variable_2.ToString)   'sm_21_SF

                    ' sm_state follows all the fixed-position fields. The variable-length parts
                    ' come after it.
                    .WriteLine(sm_state.ToString)               ' needed field in *.cvs


                    ' die stable_... ab # 398 sind spezial um das abgleich instant dann an sm_21 am am startwert der 21 in sm24 bleiben  '2013-02-12
                    If g_PCVS_stable_guess_variable Is Nothing = True Then
                        .WriteLine("0")                        'Length = 0
                    Else
                        Dim TMParrayIdx As Integer
                        .WriteLine(g_PCVS_stable_guess_variable.Length.ToString)
                        For TMParrayIdx = 0 To g_PCVS_stable_guess_variable.Length - 1
                            .WriteLine(g_PCVS_stable_guess_variable(TMParrayIdx).ToString)
                        Next
                    End If

                    If g_PCVS_iterated_variable Is Nothing = True Then
                        .WriteLine("0")                        'Length = 0
                    Else
                        Dim TMParrayIdx As Integer
                        .WriteLine(g_PCVS_iterated_variable.Length.ToString)
                        For TMParrayIdx = 0 To g_PCVS_iterated_variable.Length - 1
                            .WriteLine(g_PCVS_iterated_variable(TMParrayIdx).ToString)
                        Next
                    End If


                    ' checkInflectionSlope must hold at least two elements at this point.
                    .WriteLine(checkInflectionSlope(0).ToString)
                    .WriteLine(checkInflectionSlope(1).ToString)

                    '--------------NEU------2016-02-01--------
                    If linear_estimation Is Nothing = True Then
                        .WriteLine("0")                        'Length = 0
                    Else
                        Dim TMParrayIdx As Integer
                        .WriteLine(linear_estimation.Length.ToString)
                        For TMParrayIdx = 0 To linear_estimation.Length - 1
                            .WriteLine(linear_estimation(TMParrayIdx).ToString)
                        Next
                    End If

                    If lagrange_estimation Is Nothing = True Then
                        .WriteLine("0")                        'Length = 0
                    Else
                        Dim TMParrayIdx As Integer
                        .WriteLine(lagrange_estimation.Length.ToString)
                        For TMParrayIdx = 0 To lagrange_estimation.Length - 1
                            .WriteLine(lagrange_estimation(TMParrayIdx).ToString)
                        Next
                    End If

                    If err_linear_estimation Is Nothing = True Then
                        .WriteLine("0")                        'Length = 0
                    Else
                        Dim TMParrayIdx As Integer
                        .WriteLine(err_linear_estimation.Length.ToString)
                        For TMParrayIdx = 0 To err_linear_estimation.Length - 1
                            .WriteLine(err_linear_estimation(TMParrayIdx).ToString)
                        Next
                    End If

                    If err_lagrange_estimation Is Nothing = True Then
                        .WriteLine("0")                        'Length = 0
                    Else
                        Dim TMParrayIdx As Integer
                        .WriteLine(err_lagrange_estimation.Length.ToString)
                        For TMParrayIdx = 0 To err_lagrange_estimation.Length - 1
                            .WriteLine(err_lagrange_estimation(TMParrayIdx).ToString)
                        Next
                    End If
                    '--------------NEU------2016-03-22--------
                    If criticalCases Is Nothing = True Then
                        .WriteLine("0")                        'Length = 0
                    Else
                        Dim TMParrayIdx As Integer
                        .WriteLine(criticalCases.Count.ToString)
                        For TMParrayIdx = 0 To criticalCases.Count - 1
                            .WriteLine(criticalCases(TMParrayIdx))
                        Next
                    End If

                    '--------------NEU------2016-02-02--------
                    'write CVSx, CVSy
                    If CVSx Is Nothing = True Then
                        .WriteLine("0")                        'Length = 0
                    Else
                        Dim TMPIdx As Integer
                        ' One count serves both lists: all CVSx values come first, then the same
                        ' number of CVSy values. CVSy must therefore hold at least CVSx.Count
                        ' entries.
                        .WriteLine(CVSx.Count.ToString)
                        For TMPIdx = 0 To CVSx.Count - 1
                            .WriteLine(CVSx(TMPIdx).ToString)
                        Next
                        For TMPIdx = 0 To CVSx.Count - 1
                            .WriteLine(CVSy(TMPIdx).ToString)
                        Next
                    End If

                End With
            End Using
        Catch ex As Exception
            ' An exception ends writing at the failing field. The Using block has already closed
            ' the file, so restart.cvs then holds only the lines written before the failure.
            show_message("Restart data could not be written, " & ex.ToString, "Parameter Sweep Function")
        End Try
    End Sub


#End Region


End Module
