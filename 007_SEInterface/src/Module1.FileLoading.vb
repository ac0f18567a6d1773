' Loads a Surface Evolver model (.fe or .dmp) into the running Evolver process and brings the
' interface's global state into line with it. The module also has helpers that scan script files
' for named script blocks, and helpers that grow the global parameter, macro and constraint
' arrays. LoadFEDMP first handles an exited process, then saves settings to Last_fe.txt and parses
' the file locally when asked. It then sends load or addload, applies view and option commands
' between printf markers, and refreshes the control-parameter display. ReadScriptFileForCount and
' ReadScriptFile use the same line rules, so one counts what the other stores.
Imports System.IO
Imports System.Threading

Partial Module Module1

    ''' <summary>
    ''' FName's extension picks the .fe or .dmp branch. FRead decides whether the file is parsed
    ''' locally first and whether gRefineWithR, gStringModel and gReadSession are cleared.
    ''' </summary>
    Public Sub LoadFEDMP(ByVal FName As String, ByVal FRead As Boolean)
        Dim DoTEUpdate As Boolean = True
        ' r and e are placeholder arguments, passed only to the form event handlers tsbReset_Click
        ' and TabControlRight_Click.
        Dim r As Object = VariantType.Null
        Dim e As System.EventArgs = System.EventArgs.Empty
        Dim ScriptFileName As String

        ScriptFileName = ""

        ' If the Evolver process has exited, gAutoRestart calls the reset handler and loading goes
        ' on. Otherwise a message is shown and the sub returns before any state is changed.
        If gSEProcess.HasExited Then
            If gAutoRestart Then
                ' call this to restart
                frmSEInterface.tsbReset_Click(r, e)
            Else
                show_message("Surface Evolver has terminated, please click ""Reset"" button to restart LEvolver.", "Surface Evolver")
                Exit Sub
            End If
        End If

        If gfrm2DGraphingVarParentWinOpened And Not gfrm2DGraphingVarParentWin.Visible Then
            gfrm2DGraphingVarParentWin.Visible = True
            gfrm2DGraphingVarParentWin.Show()
            gfrm2DGraphingVarParentWin.SetDesktopLocation(Screenx + 0, 100)
        End If

        ' Called before gLastFEDMP is replaced by FName and before the setup for the new file is
        ' opened.
        frmSEInterface.CRASSave()

        gLastFEDMP = FName
        frmSEInterface.Open_ConvRunAdvSetup(FName)
        Total_Energy_Reset()

        ' Paired with the loadFEDMPComplete marker below, so the load commands are bracketed in
        ' Evolver's output.
        SendCommand("printf ""loadFEDMPStart\n""", gSEProcess)

        ' In addload mode with gAddCS, gCSCreated is set so the add_cs block below is skipped. A
        ' plain load clears it, so the coordinate system is rebuilt when gAddCS is on. Addload
        ' without gAddCS leaves it as it was.
        If gAddLoad Then
            If gAddCS Then
                gCSCreated = True
            End If
        Else
            gCSCreated = False
        End If

        If sm_state = 0 Then
            gNewFileLoaded = True
        Else
            gNewFileLoaded = False
        End If

        If FRead Then
            gRefineWithR = False
            gStringModel = False
            gReadSession = False
        End If

        ' While the parameter-increment machine runs, the title shows the study folder and the
        ' cached vertex, edge, facet and user lists are kept. Otherwise the lists are emptied for
        ' the new file.
        If Not gParIncMachineRunning Then
            frmSEInterface.Text = "SE-FIT [" & FName & "]"

            gListVertex = ""
            gListEdge = ""
            gListFacet = ""
            gListUserDef = ""
        Else
            frmSEInterface.Text = "SE-FIT PSF Critical Value Search [" & bwdpath & gWorkPath & gParStudyFolderName & "]"
        End If

        ' Last_fe.txt is deleted and rewritten with 13 values, one per line, in this fixed order,
        ' so any reader must expect the same order. Any exception is swallowed, so a failed write
        ' does not stop the load.
        Try
            If File.Exists(bwdpath & "communication\history\Last_fe.txt") Then
                File.Delete(bwdpath & "communication\history\Last_fe.txt")
            End If

            Using writer As StreamWriter = New StreamWriter(bwdpath & "communication\history\Last_fe.txt")
                writer.WriteLine(Last_fe_dir)
                writer.WriteLine(teupdatefrequency.ToString)
                writer.WriteLine(gfrmGraphingVarParentWinOpened.ToString)
                writer.WriteLine(gSuppress_sefit_graphing_variable_text.ToString)
                writer.WriteLine(gmnuFileExplorerOption1.ToString)
                writer.WriteLine(gmnuShowCVSPoints.ToString)
                writer.WriteLine(gmnuUseWorkDir.ToString)
                writer.WriteLine(gfrm2DGraphingVarParentWinOpened.ToString)
                writer.WriteLine(gAutoRestart.ToString)
                writer.WriteLine(gScreenIndex.ToString)
                writer.WriteLine(gCascadeScreen.ToString)
                writer.WriteLine(gSave2gv.ToString)
                writer.WriteLine(gSavete.ToString)
                writer.Close()
            End Using
        Catch ex As Exception
        End Try

        ' Display updates are off during loading and turned back on near the end of the sub.
        SendCommand("autodisplay off", gSEProcess)
        If FName.EndsWith(".fe") Then
            gInitialRoughConv = False  '12.19.2011
            gFileType = 1              '12.19.2011
            ' Polls once a second with no upper bound until HasAccess reports the file usable.
            While HasAccess(FName) = False
                Thread.Sleep(1000)
            End While
            If FRead Then
                ReadFEDmpFile(FName, True, True)
            End If
            gParNameValAcq = True

            ' Evolver commands take forward slashes. The EndsWith checks later still work because
            ' the extension is unchanged.
            FName = FName.Replace("\", "/")

            If gAddLoad Then
                quiet_load("addload """ & FName & """", Not gComEchoed)
            Else
                quiet_load("load """ & FName & """", Not gComEchoed)
            End If

            ' gCurrentPath is set here only for .fe files. A .dmp load keeps the previous value
            ' for the chdir below.
            gCurrentPath = fwdpath & gWorkPath.Replace("\", "/")
        ElseIf FName.EndsWith(".dmp") Then
            ' The companion energy file shares the dump's base name, e.g. C:\w\drop.dmp gives
            ' C:\w\drop.te. Replace acts on every ".dmp" in the path.
            Dim tename As String = FName.Replace(".dmp", ".te")
            If File.Exists(tename) Then
                DoTEUpdate = False
                Open_Total_Energy(tename) '1.30.2012
            End If
            gFileType = 2
            If FRead Then
                While HasAccess(FName) = False
                    Thread.Sleep(1000)
                End While
                ReadDmpFile(FName, True, False)
                gParNameValAcq = True
            End If

            FName = FName.Replace("\", "/")
            If gAddLoad Then
                quiet_load("addload """ & FName & """", Not gComEchoed)
            Else
                quiet_load("load """ & FName & """", Not gComEchoed)
            End If

            ' Symmetry is read back only for dump files. The .fe path sets gSymmetryIdx to "1"
            ' further down.
            get_symmetry_idx()
        Else
            ' For any other extension only a message is shown. The remaining commands below are
            ' still sent.
            show_message("Invalid Data file", "Load File")
        End If

        If gTransformView Then
            SendCommand("transform_expr """ & gTransfExpr & """", gSEProcess)
            SendCommand("transforms on", gSEProcess)
            iso_view()
        End If
        ' add_cs.ses is read and do_cs run at most once per coordinate-system lifetime, guarded by
        ' gCSCreated.
        If gAddCS Then
            If Not gCSCreated Then
                quiet_load("read """ & fwdpath & "lib/add_cs.ses""", Not gComEchoed)
                SendCommand("do_cs", gSEProcess)
                gCSCreated = True
            End If
        End If
        If gFixView Then
            ' A saved view is replayed only if its file exists in the history folder.
            If File.Exists(bwdpath & "communication\history\" & myViewName) Then
                quiet_load("read """ & (bwdpath & "communication\history\" & myViewName).Replace("\", "/") & """", Not gComEchoed)
            End If
        End If
        If gTorusDisplay Then
            SendCommand("0", gSEProcess)
        End If

        If gAutoload_SEFIT_op_files Then
            ReadSESOpFiles()

            If FName.EndsWith(".fe") Then
                local_initialize()
                ' set output file name for vs vd animation
                ' use base file name, no extension, no suffix.

                ' default names
                If Not gParIncMachineRunning Then      '12.20.2011
                    gSymmetryIdx = "1"
                    ScriptFileName = FName.Substring(FName.LastIndexOf("/") + 1)
                    ' Example: FName "C:/w/drop.fe" gives ScriptFileName "drop.fe" and
                    ' gOutputFileName "yyyyMMdd_HHmmss_drop", with the current timestamp filled
                    ' in.
                    gOutputFileName = Date.Now.ToString("yyyyMMdd_HHmmss_") & ScriptFileName.Substring(0, ScriptFileName.LastIndexOf("."))

                    setupOutputFilename(1)
                End If
            Else
                If Not gParIncMachineRunning Then  '12.20.2011
                    ScriptFileName = FName.Substring(FName.LastIndexOf("/") + 1)
                    ' Dump files get no timestamp. setupOutputFilename(2) appends _new, e.g.
                    ' drop.dmp leads to dumpname ".../drop_new.dmp".
                    gOutputFileName = ScriptFileName.Substring(0, ScriptFileName.LastIndexOf("."))

                    setupOutputFilename(2)
                End If
            End If

            get_nonfixed_vertex_number()
            get_nonfixed_edge_max_length()
            get_computation_tolerance()
        Else
            ' Without automatic loading of the op files, the current state is dumped instead of
            ' computing the vertex, edge and tolerance values.
            DumpCurrent()
        End If

        ' Cleared so the next call does a plain load unless addload mode is set again.
        gAddLoad = False
        get_control_parameter_values()

        SendCommand("v", gSEProcess)
        SendCommand("chdir """ & gCurrentPath.Replace("\", "/") & """", gSEProcess)

        ' Interface flags are copied into Evolver variables after the load, so the loaded scripts
        ' see them.
        If gTotalEnergyLog Then
            ProcessCommand("goEnergyLogIdx := 1")
        End If
        If gfrmGraphingVarParentWinOpened Then
            ProcessCommand("sefit_graphing_active := 1")
        End If
        If gfrm2DGraphingVarParentWinOpened Then
            ProcessCommand("sefit_2D_graphing_active := 1")
        End If

        SendCommand("printf ""loadFEDMPComplete\n""", gSEProcess)
        SendCommand("set background white", gSEProcess)
        real_time_update()
        clip_slice_view()
        SendCommand("autodisplay on", gSEProcess)

        ' .fe files always reset the control panel. .dmp files do so only when gControlPanelReset
        ' is set and no parameter study is running.
        If FName.EndsWith(".fe") Then
            frmSEInterface.control_panel(True)
        Else
            If gControlPanelReset Then
                If Not gParIncMachineRunning Then  '12.20.2011
                    frmSEInterface.control_panel(False)
                End If
            End If
        End If
        'need to synchronize
        frmSEInterface.TabControlRight_Click(r, e)

    End Sub
    ''' <summary>
    ''' Refreshes the displayed control parameters from Evolver. The gap-constant box is overwritten
    ''' only when gGapConstant is non-empty.
    ''' </summary>
    Public Sub get_control_parameter_values()
        get_edge_length_stuff()
        get_char_edge_length() 'Display control parameter in text box.
        get_computation_tolerance_rc()
        get_computation_tolerance_fc()
        If gGapConstant <> "" Then
            frmSEInterface.tbGapConstant.Text = gGapConstant
        End If

    End Sub
    ''' <summary>
    ''' id 1 also sends SEFITVersion and uses a plain .dmp name. Any other id uses the _new.dmp
    ''' name.
    ''' </summary>
    Public Sub setupOutputFilename(ByVal id As Integer)
        Dim currentPath As String = gCurrentPath.Replace("\", "/")
        ' A single trailing slash is dropped before names are joined, e.g. "C:\w\" becomes "C:/w/"
        ' and then "C:/w".
        If currentPath.EndsWith("/") Then
            currentPath = currentPath.Remove(currentPath.LastIndexOf("/"))
        End If

        If id = 1 Then
            SendCommand("dumpname := """ & currentPath & "/" & gOutputFileName & ".dmp""", gSEProcess)
            SendCommand("eigfname := """ & currentPath & "/" & gOutputFileName & "_eig.csv""", gSEProcess)
            SendCommand("eigfname_1 := """ & currentPath & "/" & gOutputFileName & "_eigen.txt""", gSEProcess)
            SendCommand("SEFITVersion := """ & gSEFITVersion & """", gSEProcess)
        Else
            SendCommand("dumpname := """ & currentPath & "/" & gOutputFileName & "_new.dmp""", gSEProcess)
            SendCommand("eigfname := """ & currentPath & "/" & gOutputFileName & "_eig.csv""", gSEProcess)
            SendCommand("eigfname_1 := """ & currentPath & "/" & gOutputFileName & "_eigen.txt""", gSEProcess)
        End If
    End Sub
    ''' <summary>
    ''' Adds to gUserScriptNameSiz without resetting it. It counts lines like "go := { ... }", and
    ''' also a line ending in ":=" whose "{" opens a later line.
    ''' </summary>
    Public Sub ReadScriptFileForCount(ByVal FN As String)
        Dim pvFlag As Boolean = False
        Dim file As System.IO.StreamReader = Nothing
        Dim aLine As String
        Try
            file = System.IO.File.OpenText(FN)
            Do While Not file.Peek = -1
                aLine = file.ReadLine
                If pvFlag Then
                    ' A pending declaration is counted once a line starting with "{" appears.
                    ' Lines in between are ignored.
                    If aLine.Trim.StartsWith("{") Then
                        gUserScriptNameSiz = gUserScriptNameSiz + 1
                        pvFlag = False
                    End If
                End If
                If aLine.Contains(":=") Then
                    ' "go := { g 5 }" counts at once. "go :=" leaves only "=" after the first "=",
                    ' so it becomes pending. "a := b" leaves "= b" and is ignored.
                    If aLine.Substring(aLine.IndexOf(":=")).Contains("{") Then
                        If aLine.IndexOf("{") > aLine.IndexOf("=") Then
                            gUserScriptNameSiz = gUserScriptNameSiz + 1
                        End If
                    ElseIf aLine.Substring(aLine.IndexOf("=")).Trim.Length = 1 Then
                        pvFlag = True
                    End If
                End If
            Loop
        Catch ex As Exception
            show_message(ex.ToString, "Read script file for counting the number of script")
        Finally
            If file IsNot Nothing Then file.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same rules as ReadScriptFileForCount, so its count equals the number of names
    ''' stored here. Names go into gUserScriptName from gUserScriptNameIdx onward, and the array is
    ''' not resized here.
    ''' </summary>
    Public Sub ReadScriptFile(ByVal FN As String)
        Dim pvFlag As Boolean = False
        Dim file As System.IO.StreamReader = Nothing
        Dim aLine As String, tmpLine As String = ""
        Try
            file = System.IO.File.OpenText(FN)
            Do While Not file.Peek = -1
                aLine = file.ReadLine
                If pvFlag Then
                    If aLine.Trim.StartsWith("{") Then
                        ' The name is the text before the first ":" of the remembered declaration
                        ' line, e.g. "  gogo :=" gives "gogo".
                        gUserScriptName(gUserScriptNameIdx) = tmpLine.Remove(tmpLine.IndexOf(":")).Trim
                        gUserScriptNameIdx = gUserScriptNameIdx + 1
                        pvFlag = False
                    End If
                End If
                If aLine.Contains(":=") Then
                    If aLine.Substring(aLine.IndexOf(":=")).Contains("{") Then
                        If aLine.IndexOf("{") > aLine.IndexOf("=") Then
                            gUserScriptName(gUserScriptNameIdx) = aLine.Remove(aLine.IndexOf(":")).Trim
                            gUserScriptNameIdx = gUserScriptNameIdx + 1
                        End If
                    ElseIf aLine.Substring(aLine.IndexOf("=")).Trim.Length = 1 Then
                        tmpLine = aLine
                        pvFlag = True
                    End If
                End If
            Loop
        Catch ex As Exception
            show_message(ex.ToString, "Read script file for getting the name of the scripts")
        Finally
            If file IsNot Nothing Then file.Close()
        End Try
    End Sub
    Public Sub RemoveComments(ByRef inputLine As String)
        If inputLine.IndexOf("//") > 0 Then
            inputLine = inputLine.Remove(inputLine.IndexOf("//")).Trim
        ElseIf inputLine.IndexOf("/*") > 0 Then
            inputLine = inputLine.Remove(inputLine.IndexOf("/*")).Trim
        End If
    End Sub
    ''' <summary>
    ''' Builds the constraint from the module-level constr* values gathered while parsing and stores
    ''' it at idx, which must be within gConstraint's bounds.
    ''' </summary>
    Public Sub get_constraint(ByVal idx As Integer)
        Dim tmpConstraint As New SEFITPlugInAPI.geoConstraint
        tmpConstraint.name = constrNameLine
        tmpConstraint.isConvex = constrIsConvex
        tmpConstraint.isOnesided = constrIsOnesideLine
        ' Onesideness, energy and content fields are copied only when their flags are set, so
        ' stale strings from an earlier constraint are not picked up.
        If constrIsOnesideLine Then
            tmpConstraint.onesideness = constrOneSidenessLine
        End If
        tmpConstraint.isGlobal = constrIsGlobalLine        '10-20-2015
        tmpConstraint.formula = constrFormulaLine
        If constrHasEnergyLine Then   '10-26-2015
            tmpConstraint.hasEnergy = True
            tmpConstraint.e1 = constrE1Line
            tmpConstraint.e2 = constrE2Line
            tmpConstraint.e3 = constrE3Line
        End If
        If constrHasContentLine Then   '10-26-2015
            tmpConstraint.hasContent = True
            tmpConstraint.c1 = constrC1Line
            tmpConstraint.c2 = constrC2Line
            tmpConstraint.c3 = constrC3Line
        End If
        gConstraint(idx) = tmpConstraint
        ' The flags are reset so the next constraint starts from false. Name, formula and
        ' integrand strings are kept but are gated by these flags.
        constrIsConvex = False
        constrIsOnesideLine = False
        constrIsGlobalLine = False                       '10-20-2015
        constrHasEnergyLine = False                      '10-26-2015
        constrHasContentLine = False                     '10-26-2015
    End Sub
    'for SE's control parameters
    Public Sub gParNameAdd(ByVal parName As String, ByVal parValue As String)
        ' gParNameSiz is both the count and the next free index. From 0, all three arrays become
        ' one element long, index 0 is filled and the size becomes 1.
        ReDim Preserve gParName(gParNameSiz)
        ReDim Preserve gParVal(gParNameSiz)
        ReDim Preserve gParNote(gParNameSiz)
        gParName(gParNameSiz) = parName
        gParVal(gParNameSiz) = parValue
        gParNote(gParNameSiz) = ""
        gParNameSiz = gParNameSiz + 1
    End Sub
    Public Sub gMacroNameAdd(ByVal macroName As String, ByVal macroValue As String)
        ' Unlike the parameter list, the size is increased first, so the first macro lands at
        ' index 1 and index 0 is never filled here.
        gMacroNameSiz = gMacroNameSiz + 1
        ReDim Preserve gMacroName(gMacroNameSiz)
        ReDim Preserve gMacroVal(gMacroNameSiz)
        gMacroName(gMacroNameSiz) = macroName
        gMacroVal(gMacroNameSiz) = macroValue
    End Sub
    Public Sub gConstraintAdd(ByVal constraintName As SEFITPlugInAPI.geoConstraint)
        ' The same pattern as gParNameAdd: the new entry goes at index gConstraintCount, which
        ' then becomes the count.
        ReDim Preserve gConstraint(gConstraintCount)
        gConstraint(gConstraintCount) = constraintName
        gConstraintCount = gConstraintCount + 1
    End Sub
End Module
