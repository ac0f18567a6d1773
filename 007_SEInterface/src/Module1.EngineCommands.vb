' Sends commands to the running Surface Evolver process and keeps the interface's command history
' and undo dumps in step with them. ProcessCommand tracks whether Evolver is at its command prompt
' through gCommandMode and decides whether a command should be followed by an undo dump. It passes
' the text to SendCommand, which writes it to the shared FITINsw stream, adds follow-up lines for
' dump and error commands, and records the text in the history list. When a dump is due,
' DumpCurrent builds a numbered file path that wraps at maxdump, queues the path pair for later
' reading, and sends the dump through SendCommand as well. The rest of the module is global state
' shared by the forms: paths, flags, form instances, counters and fixed-size arrays.
Option Strict Off
Option Explicit On

Imports SEFITPlugInAPI
Imports System.Math
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Partial Module Module1

    ''' <summary>
    ''' Highest undo dump index DumpCurrent uses before wrapping back to 0, so file numbers 0
    ''' through 500 (501 files) are reused in a cycle.
    ''' </summary>
    Public Const maxdump As Integer = 500

    ''' <summary>
    ''' Writes one command line to Evolver through the shared FITINsw writer and checks liveness on
    ''' gSEProcess. A dump or an error assignment gets an extra command written after it, and every
    ''' command that is sent is appended to the main form's history list.
    ''' </summary>
    Public Sub SendCommand(ByVal Input As String, ByVal NProcess As Process)

        '******************************************************************************
        '* SendCommand() - This subroutine writes a command to the stdin stream of the
        '* Surface Evolver.
        '******************************************************************************

        Dim DumpFileName As String
        ' Only the DUMP branch below gives this a value; the other branches never read it.
        DumpFileName = ""

        'Make sure the process is still running before writing to stdin.
        '--------------------------------------------------------------
        If gSEProcess.HasExited Then
            ' When the process has exited, nothing is written and the history list is left
            ' unchanged.
            show_message("Surface Evolver has terminated, please restart the program!", "Surface Evolver")
        Else
            'Write command to the Evolver input stream.
            '-------------------------------------
            If Input.ToUpper.StartsWith("DUMP ") Then
                ' The check above is case-insensitive, and the first four characters are exactly
                ' the word dump. Example: dump "/evolver/a.dmp" becomes a space plus the quoted
                ' path, and Trim leaves "/evolver/a.dmp" with its quotes still on.
                DumpFileName = Input.Remove(0, 4)
                DumpFileName = DumpFileName.Trim
                FITINsw.WriteLine(Input)
                FITINsw.Flush()
                ' After the dump command, asks Evolver's printf to append a line with //SE-FIT and
                ' gSEFITVersion to the same file. The >> redirect targets the name taken from the
                ' dump command, quotes and all. The \n is sent literally for Evolver's printf to
                ' turn into a newline. This line must follow the dump so the text lands after the
                ' dump's contents.
                FITINsw.WriteLine("printf " & Chr(34) & "//SE-FIT " & gSEFITVersion & "\n" & Chr(34) & " >> " & DumpFileName)
                FITINsw.Flush()
            ElseIf (Input.ToUpper.Contains("ERROR :=") Or Input.ToUpper.Contains("ERROR:=")) Then
                FITINsw.WriteLine(Input)
                FITINsw.Flush()
                FITINsw.WriteLine("print error")
                FITINsw.Flush()
            Else
                ' Each write is flushed at once so Evolver receives the line now instead of when
                ' the buffer fills.
                FITINsw.WriteLine(Input)
                FITINsw.Flush()
            End If


            Dim tmpindx As Integer
            ' Items.Add returns the index of the new entry, which is used below to select it. The
            ' stored text is trimmed, so a single space sent for an empty command appears as an
            ' empty entry.
            tmpindx = frmSEInterface.lstCommandHistory.Items.Add(Input.Trim)
            ' After each send the index points one past the last history item.
            ghistoryindex = frmSEInterface.lstCommandHistory.Items.Count
            ' When gComRepeated is set, the selection is left alone and the flag is cleared, so it
            ' affects only this one send.
            If gComRepeated = False Then
                frmSEInterface.lstCommandHistory.SelectedIndex = tmpindx
            Else
                gComRepeated = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Updates gCommandMode from the command text, sends the command, and then asks DumpCurrent for
    ''' an undo dump when the command qualifies. dumpBool records whether this command qualifies;
    ''' the final check also needs command mode and gDmpHistory.
    ''' </summary>
    Public Sub ProcessCommand(ByVal Command As String)
        Dim dumpBool As Boolean
        Dim tmpstring As String

        dumpBool = False

        '*******************************************************************************
        '* Here we set actions for special commands that have a one letter code, such
        '* as 's' and 'q'. If the first characters of the command is one more that one
        '* letter than Evolver treats them as commands entered as commands and not
        '* as code letters. In other words, integral can't be entered as 'i'.
        '*******************************************************************************

        'Get the command mode.
        '---------------------
        If gCommandMode = True Then
            ' Comparisons here are exact and case-sensitive, so S or Q do not change the mode.
            If Command = "s" Then
                gCommandMode = False
            ElseIf Command = "q" Or Command = "x" Or Command = "exit" Then
                gCommandMode = False
            Else
                ' The first five characters are enough to recognise the multi-word forms. For
                ' example, print energy becomes print, list vertex becomes list and a trailing
                ' space, and help s becomes help and a trailing space.
                tmpstring = Command

                ' Commands of five characters or fewer are left whole, which is why the one-letter
                ' codes v, A, h and H can be compared against tmpstring directly.
                If tmpstring.Length > 5 Then
                    tmpstring = tmpstring.Remove(5, tmpstring.Length - 5)
                End If

                ' In command mode, any command not in this list sets dumpBool. The listed forms,
                ' the exact command i, and anything containing set background or hessian_menu
                ' never cause a dump.
                If tmpstring <> "help " And Command <> "i" And tmpstring <> "print" And tmpstring <> "list " And tmpstring <> "v" And tmpstring <> "A" And tmpstring <> "h" And tmpstring <> "H" And Command.Contains("set background") = False And Command.Contains("hessian_menu") = False Then
                    dumpBool = True
                End If
            End If
        Else
            ' Outside command mode, q or x switches gCommandMode back to True with no dump.
            If Command = "q" Or Command = "x" Then
                gCommandMode = True
            Else
                ' gCommandMode stays False on this path, so the check after SendCommand still
                ' blocks the dump.
                dumpBool = True

            End If

        End If

        ' An empty command is sent as a single space so Evolver still receives a line.
        If Command.Length = 0 Then
            Command = " "
        End If

        SendCommand(Command, gSEProcess)
        ' A dump follows only when Evolver is still in command mode after the update above,
        ' history dumping is on, and the command qualified and does not mention blank.fe. Example:
        ' g 10 in command mode with gDmpHistory set triggers a dump, while s clears gCommandMode
        ' first and does not.
        If gCommandMode And gDmpHistory And dumpBool And Not Command.Contains("blank.fe") Then
            DumpCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Sends an undo dump to the next numbered history file and advances the rotating index.
    ''' </summary>
    Public Sub DumpCurrent()

        Dim dumpfile As String
        Dim Filename As String

        ' Keeps the index this dump is about to use; gDmpFileIndUD is advanced below.
        gDmpFileInd = gDmpFileIndUD

        Dim t As String

        ' Example: with index 3 this gives \evolver\communication\history\Temp_Dump_file3.dmp.
        t = bwdpath + "communication\history\" + gTempUndoFile + gDmpFileIndUD.ToString + ".dmp"

        ' The .te name is derived before the slash conversion, so it keeps backslashes. Example:
        ' ...\Temp_Dump_file3.te.
        Filename = t.Replace(".dmp", ".te")

        ' Only the copy sent to Evolver uses forward slashes.
        t = t.Replace("\", "/")

        ' Example: dump "/evolver/communication/history/Temp_Dump_file3.dmp", with the path in
        ' double quotes.
        dumpfile = "dump " + Chr(34) + t + Chr(34)

        'Subroutine to Add new entry of instruction in the queue
        Queue_Save_Total_Energy(dumpfile, Filename)
        ' SendCommand sees the dump prefix and appends the version line to this file. The queue
        ' entry is added before the command is sent.
        SendCommand(dumpfile, gSEProcess)

        gDmpFileIndUD = gDmpFileIndUD + 1

        ' Example: after the dump numbered 500 the index becomes 501, which exceeds maxdump and
        ' resets to 0, so the next dump overwrites file 0.
        If gDmpFileIndUD > maxdump Then

            gDmpFileIndUD = 0

        End If

    End Sub

    ''' <summary>
    ''' Adds one entry to each of two parallel queues. queue_dump holds the dump command with an
    ''' Enter command: prefix, and queue_fname holds the matching .te path, so consumers must
    ''' dequeue from both together to keep them paired. The ByRef arguments are only read.
    ''' </summary>
    Public Sub Queue_Save_Total_Energy(ByRef dumpfile As String, ByRef filename As String)

        queue_dump.Enqueue("Enter command: " & dumpfile)
        queue_fname.Enqueue(filename)

    End Sub

    ''' <summary>
    ''' Sends a load between two quietload commands; each of the three lines goes through
    ''' SendCommand and appears in the history. With quiet_on True the load runs with quietload on
    ''' and leaves it off afterwards. With quiet_on False it runs with quietload off and leaves it
    ''' on.
    ''' </summary>
    Public Sub quiet_load(ByVal load_s As String, ByVal quiet_on As Boolean)

        If quiet_on = True Then
            SendCommand("quietload on ", gSEProcess)
            SendCommand(load_s, gSEProcess)
            SendCommand("quietload off ", gSEProcess)
        Else
            SendCommand("quietload off ", gSEProcess)
            SendCommand(load_s, gSEProcess)
            SendCommand("quietload on ", gSEProcess)
        End If

    End Sub

    ''' <summary>
    ''' Loads quietly when gComEchoed is False, and with quietload off when it is True.
    ''' </summary>
    Public Sub simple_load(ByVal fileName As String)

        quiet_load(fileName, Not gComEchoed)

    End Sub

    ''' <summary>
    ''' This setter and the three below copy their argument into a module global for other code to
    ''' read; the ByRef parameters are not modified.
    ''' </summary>
    Public Sub PassSESFileName(ByRef fileName As String)
        plugInSESFileName = fileName
    End Sub

    Public Sub PassFreeSrfCfg(ByVal value As Integer)
        gFreeSrfCfg = value
    End Sub

    Public Sub PassOriginalFilename(ByRef fileName As String)
        gOriginalFilename = fileName
    End Sub

    Public Sub PassCurrentPath(ByRef path As String)
        gCurrentPath = path
    End Sub

    ''' <summary>
    ''' Reads the primary screen's working area, which excludes docked bars such as the taskbar,
    ''' into the two globals.
    ''' </summary>
    Public Sub getscreensize()

        gWin_work_area_width = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
        gWin_work_area_height = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height

    End Sub

    Public Sub ClearTextBox(ByVal aTextBox As TextBox)
        aTextBox.Clear()
    End Sub

    ''' <summary>
    ''' Clears the caption and hides the button; btnSetvalue below reverses both.
    ''' </summary>
    Public Sub btnCleanup(ByVal btn As Button)
        btn.Text = ""
        btn.Visible = False
    End Sub

    Public Sub btnSetvalue(ByVal btn As Button, ByVal btnText As String)
        btn.Visible = True
        btn.Text = btnText
    End Sub

    '*************************************************************************************************
    '   Globally used data
    '*************************************************************************************************

    Public gSEFITVersion As String = "Version 1.35 beta build 1:45 PM 8 AUG 2020"
    ''' <summary>
    ''' Base file name that DumpCurrent appends the rotating index and .dmp to.
    ''' </summary>
    Public gTempUndoFile As String = "Temp_Dump_file"
    ''' <summary>
    ''' Stored with surrounding double quotes so it can be placed directly into an Evolver command.
    ''' </summary>
    Public GoGoFile As String = Chr(34) + "gogo_out.dat" + Chr(34)
    Public gOutputContent As String = ""
    ''' <summary>
    ''' Forward-slash and backslash forms of the same folder, kept as separate variables; the same
    ''' pairing holds for fwdpath and bwdpath.
    ''' </summary>
    Public fwdDirName As String = "/evolver/fe/"
    Public bwdDirName As String = "\evolver\fe\"
    Public DataBaseRootPath As String = ""
    Public Last_fe_dir As String = ".\"
    Public Last_fe_dir_read As Boolean = False
    Public Last_cmd_dir As String = ".\"
    Public Last_log_dir As String = ".\"
    Public fwdpath As String = "/evolver/"
    ''' <summary>
    ''' Prefix DumpCurrent uses for undo dump paths before converting backslashes.
    ''' </summary>
    Public bwdpath As String = "\evolver\"

    Public gAnimationCommands As New List(Of String)
    Public gAnimationIndex As Integer = 0
    Public gPNGSavingDuringPSF As Boolean = False

    Public gOriginalFilename As String = ""
    Public gSpecialScriptFilename As String = ""
    Public gInputFileName As String = ""
    Public gOutputFileName As String = ""
    Public gPreviousPath As String = ""
    Public gCurrentPath As String = ""
    Public gAVI As String = ""

    Public gNewFileLoaded As Boolean = False
    Public gAutoRestart As Boolean = False

    Public gScreenIndex As Integer = 0
    Public gCascadeScreen As Boolean = False

    Public gTestEpsilonCount As Integer = 0
    Public gTestEpsilon_e As New List(Of Double)
    Public gTestEpsilon_em As New List(Of Double)
    Public gTestEpsilonMax As Integer = 8

    ''' <summary>
    ''' Starts True; ProcessCommand flips it on s, q, x and exit, and dumps happen only while it is
    ''' True.
    ''' </summary>
    Public gCommandMode As Boolean = True
    ''' <summary>
    ''' Read and cleared by SendCommand, so setting it affects only the next history selection.
    ''' </summary>
    Public gComRepeated As Boolean = False
    ''' <summary>
    ''' Decides in simple_load whether a load runs with quietload off (True) or on (False).
    ''' </summary>
    Public gComEchoed As Boolean = False
    ''' <summary>
    ''' Off at start, so ProcessCommand makes no undo dumps until this is set.
    ''' </summary>
    Public gDmpHistory As Boolean = False

    Public gFinalDmp As Boolean = True
    Public gAutoload_SEFIT_op_files As Boolean = True
    Public gTxtOutputFlag As Boolean = True
    Public gFixView As Boolean = False
    Public gTotalEnergyLog As Boolean = False
    Public gConjGrad As Boolean = False
    Public gHasOutPutError As Boolean = False


    Public gSavete As Boolean = False
    Public gSave2gv As Boolean = False
    Public gLRDefined As Boolean = False
    Public LrValue As String = "0.0"
    Public LayerID As String = ""
    Public myViewName As String = ""

    ''' <summary>
    ''' Set by SendCommand to the history item count after each send.
    ''' </summary>
    Public ghistoryindex As Integer = 0

    Public gSessionID As String = ""
    Public gSessionIDnow As String = ""


    Public gInternalDMPFileName As String = ""

    Public gLastFEDMP As String = ""


    Public gIniFileUpdate As Boolean = False

    Public gLoadReadState As Boolean = False

    Public gfrmSimpleList As New frmSimpleList ' variable list

    Public gfrmFileExplorerLoaded As Boolean = False
    Public gfrmEditor As New frmEditor
    Public gfrmEditorLoaded As Boolean = False
    Public gfrmEditorOpened As Boolean = False

    ' Public variables for this and child forms
    Public gfrmGraphingVar(6) As frmGraphingVar
    ''' <summary>
    ''' Size 6 declares indices 0 through 6, so this array and the one above each hold seven slots
    ''' and start empty.
    ''' </summary>
    Public gfrm2DGraphingVar(6) As frm2DGraphingVar

    Public gOutputFormOpened As Boolean = True


    Public gfrmPBar As New frmProgressBar


    Public gfrmPrebuiltTemplateACCCOpened As Boolean = False
    Public gfrmPrebuiltTemplateVPROpened As Boolean = False
    Public gfrmPrebuiltTemplateLoaded As Boolean = False
    Public gfrmPrebuiltTemplateOpened As Boolean = False

    Public gfrmPrebBubbleInTriangFeature As New frmPrebBubbleInChannel
    Public gfrmPrebBubbleInTriangFeatureOpened As Boolean = False
    Public gfrmPrebBubbleInRectFeature As New frmPrebBubbleInChannel
    Public gfrmPrebBubbleInRectFeatureOpened As Boolean = False

    Public gfrmSurfaceInCones As New frmSurfaceInCones
    Public gfrmSurfaceInConesOpened As Boolean = False

    Public gfrmPrebuiltTheDrops As New frmPrebuiltTheDrops
    Public gfrmPrebuiltTheDropsOpened As Boolean = False


    Public gfrmStartUp As New frmStartUp


    Public gfrmcsvconvert As New frmcsvconvert

    Public gfrmOpenStarUnit As New frmPrebuiltGeneral
    Public gfrmOpenStarUnitOpened As Boolean = False
    Public gfrmOpenStarOpened As Boolean = False

    Public gfrmGraduatedCylinderWithVane As New frmPrebuiltGeneral
    Public gfrmGraduatedCylinderWithVaneOpened As Boolean = False

    Public gfrmCylinderWithVanes As New frmPrebuiltGeneral
    Public gfrmCylinderWithVanesOpened As Boolean = False

    Public gfrmPrebDropInChannel As New frmPrebuiltGeneral
    Public gfrmPrebDropInChannelOpened As Boolean = False

    Public gfrmBubbleInWedge As New frmPrebuiltGeneral
    Public gfrmBubbleInWedgeOpened As Boolean = False


    Public gfrmCurvedCapillaryOpened As Boolean = False


    Public gfrmPrebGeoms As New frmPrebGeoms

    Public gfrmCatenoid As New frmPrebuiltGeneral
    Public gfrmCatenoidOpened As Boolean = False
    Public gfrmConstraintSetup As New frmConstraintSetup
    Public gfrmUserDefPostProcess As New frmUserDefPostProcess ' to Post Process Data 

    ''' <summary>
    ''' Declared without New, so it stays Nothing until assigned. SendCommand reaches the form
    ''' through frmSEInterface rather than this variable.
    ''' </summary>
    Public gfrmSEInterface As frmSEInterface ' main menu: the default instance, set in its Load
    Public gfrmAboutFIT As New frmAboutFIT

    Public gfrmParIncRun As New frmParIncRun
    Public gfrmBodyEnergySetup As New frmBodyEnergySetup
    Public gfrmBodyEnergySetup1 As New frmBodyEnergySetup

    Public gGeomDimensional As Boolean = True
    Public gfrmPreProcessing As New frmPreProcessing
    Public gfrmBatchScript As New frmBatchScript
    Public gfrmSetupState As New frmSetupState

    Public gfrmGDirection As New frmGDirection
    Public gfrmConvRunSetup As New frmConvRunSetup
    Public gfrmConvRunSetup_initial As New frmConvRunSetup
    Public gfrmConvRunSetup_rough As New frmConvRunSetup
    Public gfrmConvRunSetup_fine As New frmConvRunSetup
    Public gfrmConvRunSetup_batch As New frmConvRunSetup
    Public gfrmGraphingVarParentWinOpened As Boolean = False
    Public gfrm2DGraphingVarParentWinOpened As Boolean = False

    Public gtbGraphics As New tbGraphics
    Public gtbGraphicsOpened As Boolean = False
    Public gfrmOGLBackColorOpened As Boolean = False
    Public gfrmOGLBackColor As New frmOGLBackColor
    Public gfrmAnimation As New frmAnimation
    Public gfrmAnimationOpened As Boolean = False
    Public gfrmAnimation2 As New frmAnimation2
    Public gfrmIntegerInput As New frmIntegerInput

    Public gfrmPSSetup As New frmPSSetup
    Public gfrmClipViewSetup As New frmClipViewSetup
    Public gfrmSliceViewSetup As New frmClipViewSetup
    Public gClipViewMode As Boolean = False
    Public gClipSliceViewOn As Boolean = False
    Public gSliceViewMode As Boolean = False

    Public gfrmConstraintList As New frmConstraintList
    Public gfrmPostScriptSaving As New frmPostScriptSaving
    Public gControlPanelReset As Boolean = True
    Public gfrmVertOnSpecPlane As New frmVertOnSpecPlane


    Public gmnuFileExplorerOption1 As Boolean = True
    Public gmnuShowCVSPoints As Boolean = True
    Public gmnuShowPSFinfo As Boolean = True
    Public gmnuUseWorkDir As Boolean = True
    Public gIsolatedConvergenceRun As Boolean = False
 
    Public gRequestMoveOpenGLWindow As Boolean = False
    Public gTabControlRightOpenGLSelected As Boolean = True
    ''' <summary>
    ''' Declares two fields on one line.
    ''' </summary>
    Public openGL_w_margin As Integer = 8, openGL_h_margin As Integer = 28
    Public openGL_x_offset As Integer = 15
    Public OpenGL_x_adjustment As Integer = 12
    Public OpenGL_y_adjustment As Integer = 128
    Public OpenGL_x_margin As Integer = 1
    Public OpenGL_y_margin As Integer = 21
    Public Evmovie_y_margin As Integer = 300
    Public tabEvmovie As New TabPage
    ''' <summary>
    ''' Long handles; harray starts as an empty list.
    ''' </summary>
    Public hEvmovie As Long = 0
    Public harray As New List(Of Long)
    Public gRequestMoveEvmovieWindow As Boolean = False


    Public tabCVSplot As TabPage = Nothing
    Public CVSgfxsize As Single = 9.0!
    ''' <summary>
    ''' Declared with Dim, so it is private to this module, unlike the Public fields around it.
    ''' </summary>
    Dim CVSDataPoints As Integer = 0
    Public CVSx As New List(Of Double)
    Public CVSy As New List(Of Double)

    Public gtbCommands As Boolean = True

    Public gfrmHtmlHelpOpened As Boolean = False
    Public gfrmHtmlHelp As New frmHtmlHelp
    Public gHiddenEdgeShow As Boolean = False
    Public gHiddenFaceShow As Boolean = False
    Public gfrmContainerColorOpened As Boolean = False
    Public gfrmScatterPlot As New frmScatterPlot

    Public stlform As New stl2fe
    Public gfrmMessageBox As New frmMessageBox

    Public gSEGraphWinOpened As Boolean = False
    Public gStringModel As Boolean = False
    Public gTorusDisplay As Boolean = False
    Public gReadSession As Boolean = False

    Public A_Collection_Flag As Boolean = False
    Public Get_Edge_Length_Factor_Flag As Boolean = False
    Public Get_Char_Edge_Length_Flag As Boolean = False
    Public Get_Symmetry_Idx_Flag As Boolean = False
    Public Get_NonFixed_Vertex_Number_Flag As Boolean = False
    Public Get_NonFixed_Edge_Max_Length_Flag As Boolean = False
    Public Get_Computation_Tolerance_Flag As Boolean = False
    Public get_computation_tolerance_rc_flag As Boolean = False
    Public get_computation_tolerance_fc_flag As Boolean = False
    Public Get_Limit_Break_Msg_Flag As Boolean = False
    Public Get_NonFixed_Vertex_Max_Z_Flag As Boolean = False
    Public Get_Target_Next_Flag As Boolean = False
    Public Get_Facet_Flag As Boolean = False
    Public Get_Constraint_Number_Flag As Boolean = False
    Public Target_To_Parameter_Flag As Boolean = False
    Public Get_Parameter_Next_Flag As Boolean = False
    Public Get_Stats_Flag As Boolean = False


    Public gDmpFileFolder As String = ""
    ''' <summary>
    ''' Set by DumpCurrent to the index of the dump just sent; gDmpFileIndUD below is the next index
    ''' to use, kept in 0 to maxdump.
    ''' </summary>
    Public gDmpFileInd As Integer = 0
    Public gDmpFileIndUD As Integer = 0
    Public gDmpFileIndStart As Integer = 0
    Public image_patching_progress_bar_flag As Boolean = False

    Public sb As New StringBuilder("")
    Public gList As String = "vertex where not fixed"
    Public gListResponse As String = "vertex where not fixed"

    'for var res graphing
    ' Public Variables for parameterized graphic initialization

    Public gScriptInput As String = "{V; u; g}"
    Public gTransformToggle As Boolean = False
    Public gConstant As Double = 9.80665
    Public gConstEng As Double = 32.17405
    Public gConstantVolumeIdx As Boolean = False
    Public gConstantPressureIdx As Boolean = False

    Public gParNameSiz As Integer = 0
    Public gPCCCount As Integer = 0
    Public gMacroNameSiz As Integer = 0
    ''' <summary>
    ''' Upper bound 1, so this holds two elements (indices 0 and 1).
    ''' </summary>
    Public gConstraint() As geoConstraint = New geoConstraint(1) {}
    Public constrNameLine As String = ""
    Public constrIsConvex As Boolean = False
    Public constrIsOnesideLine As Boolean = False
    Public constrOneSidenessLine As String = ""
    Public constrFormulaLine As String = ""
    Public constrE1Line As String = ""
    Public constrE2Line As String = ""
    Public constrE3Line As String = ""
    Public constrC1Line As String = ""
    Public constrC2Line As String = ""
    Public constrC3Line As String = ""
    '----------------------------------------------------
    '---- Maximum number of constraints for each fe file
    '----------------------------------------------------
    Public gConstraintCount As Integer = 2

    Public gBondIncRunInitial As Boolean = False
    Public gFillFractionIncRunInitial As Boolean = False

    Public gRegContentSiz As Integer = 0
    Public gHeadContentCount As Integer = 0
    Public gNotesSiz As Integer = 0
    Public gParNameValAcq As Boolean = False
    Public gQuantitySize As Integer = 0
    Public gReadFileSiz As Integer = 0
    Public gAddCS As Boolean = False
    Public gCSCreated As Boolean = False
    Public gRefineWithR As Boolean = False
    Public gWin_output_height As Integer = 0
    Public gSuppress_sefit_graphing_variable_text As Boolean = True
    Public gSuppress_sefit_2D_graphing_variable_text As Boolean = True
    Public load_initial As Boolean = True
    Public total_energy As Double = 0.0
    Public old_total_energy As Double = 0.0
    Public number_iteration As Integer = 0
    Public lrRequestFlag As Boolean = False
    Public hiRequestFlag As Boolean = False
    Public hiBeginCapturingFlag As Boolean = False
    Public hi2Flag As Boolean = False
    Public lrBeginCapturingFlag As Boolean = False
    Public body1targetflag As Boolean = False
    Public gBody1target As Boolean = False
    ''' <summary>
    ''' Fixed array with indices 0 through 2000; the size and count fields below start at 0.
    ''' </summary>
    Public tearray(2000) As Double
    Public tearraysize As Integer = 0
    Public tearraycount As Integer = 0
    Public teupdatefrequency As Integer = 1
    Public teskipsize As Integer = 1
    Public updateflag As Boolean = False
    Public tmpListBox As New ArrayList

    Public gProcessorAffinity As Integer = 8

    Public gX As String = "50"
    Public gX_changed_by_PSF As Boolean = False
    Public gOption As String = ""
    Public gFixedParCnt As Integer = 0
    Public gSelectParCnt As Integer = 0
    Public gVarParSel As Boolean = False
    Public gUserScriptNameIdx As Integer = 0

    Public error_tick_count As Integer = 300
    Public restart_tick_count As Integer = 50
    Public gRuntime_dump_path_local As String = ""
    Public ScreenSizeIndex As Integer = 4
    Public merr As Boolean = False
    ''' <summary>
    ''' Filled in pairs by Queue_Save_Total_Energy; both queues must keep the same length and order.
    ''' </summary>
    Public queue_dump As New Queue(Of String)
    Public queue_fname As New Queue(Of String)
    Public loadFEDMPFlag As Boolean = False
    Public loadFEDMPError As String = ""
    Public gInitialRoughConv As Boolean = False
    Public time_elapsed As Double = 0.0
    Public gFreeSrfCfg As Integer = 1
    Public gReadDMPFileInx As Boolean = True
    Public gPSFfemode As Boolean = False
    Public gPSFerrorcount As Integer = 0
    Public CreatingPSFanimation As String = "Creating PSF animation..."

    ''' <summary>
    ''' Both arrays have 11 slots (indices 0 through 10).
    ''' </summary>
    Public RecentFiles(10) As String
    Public RecentIDs(10) As Integer

    Public gParStudyID As Integer = 1
    Public gStableOnce As Boolean = False
    Public gPCVS_IC_stable_once As Boolean = False
    Public gPCVS_FC_stable_once As Boolean = False
    Public gPCVS_FC_Inc As Boolean = False
    Public gConstName(14) As String
    Public gConstValue(14) As String
    Public gQuantName(14) As String
    Public gSwpParCnt As Integer = 0
    Public ParIncMachineLine(4) As String
  
    ''' <summary>
    ''' Five rows of 10000 doubles each, allocated when the module initialises; the count array has
    ''' one entry per row.
    ''' </summary>
    Public ParIncMachinevalues(4, 9999) As Double
    Public ParIncMachinevalues_count(4) As Integer

    ''' <summary>
    ''' Holds up to 301 script lines; the length field starts at 0.
    ''' </summary>
    Public ParIncMachineEvolverScript(300) As String
    Public ParIncMachineEvolverScriptLength As Integer = 0

    Public gParIncMachineRunning As Boolean = False
    Public OldParIncMachineRunning As Boolean = False
    Public ParIncMachineFirstPass As Boolean = False

    '*****************************************Global variable for scripts****************************
    Public sm_state As Integer = 0
    Public idle_tick_count As Integer = 0
    ''' <summary>
    ''' Counters for the script state machine begin at zero; this field starts at 100000.
    ''' </summary>
    Public timeouts As Integer = 100000
    Public stable As Boolean = False
    ''' <summary>
    ''' Declares two fields on one line, a Double and a String.
    ''' </summary>
    Public gPCVS_XYZ_limit_lagrange_scale As Double = 1.25, gPCVS_XYZ_limit_comp_CSV As String = ""
    Public gPCVS_xyz_limit_check_count As Integer = 0
    Public gPCVS_xmax As Double = 0.0
    Public gPCVS_ymax As Double = 0.0
    Public gPCVS_zmax As Double = 0.0
    Public gPCVS_xmin As Double = 0.0
    Public gPCVS_ymin As Double = 0.0
    Public gPCVS_zmin As Double = 0.0
    Public gPCVS_maxus1 As Double = 0.0
    Public gPCVS_maxus2 As Double = 0.0
    Public gPCVS_maxus3 As Double = 0.0
    Public gPCVS_minus1 As Double = 0.0
    Public gPCVS_minus2 As Double = 0.0
    Public gPCVS_minus3 As Double = 0.0

    Public gPCVS_XMaxCheck As Boolean = False
    Public gPCVS_YMaxCheck As Boolean = False
    Public gPCVS_ZMaxCheck As Boolean = False
    Public gPCVS_XMinCheck As Boolean = False
    Public gPCVS_YMinCheck As Boolean = False
    Public gPCVS_ZMinCheck As Boolean = False

    Public gPCVS_USMaxPar1Check As Boolean = False
    Public gPCVS_USMaxPar2Check As Boolean = False
    Public gPCVS_USMaxPar3Check As Boolean = False

    Public gPCVS_USMinPar1Check As Boolean = False
    Public gPCVS_USMinPar2Check As Boolean = False
    Public gPCVS_USMinPar3Check As Boolean = False

    Public gPCVS_USParMaxName1 As String = ""
    Public gPCVS_USParMaxName2 As String = ""
    Public gPCVS_USParMaxName3 As String = ""
    Public gPCVS_USParMinName1 As String = ""
    Public gPCVS_USParMinName2 As String = ""
    Public gPCVS_USParMinName3 As String = ""
    Public gPCVS_dmp_load_idx As Boolean = False
    Public do_guess_variable_print As Boolean = False
    Public gPCVS_count As Integer = 0
    Public gPCVS_IC_count As Integer = 0
    Public gPCVS_FC_count As Integer = 0
    Public gPCVS_count_end As Integer = 0
    Public gPCVS_count_end_old As Integer = 0
    Public gPCVS_critical_number_found_count As Integer = 0
    Public gPCVS_index_found As Boolean = False
    Public gPCVS_lagrange_count As Integer = 0
    ''' <summary>
    ''' Two elements, indices 0 and 1.
    ''' </summary>
    Public checkInflectionSlope(1) As Double
    Public last_file_layer_string As String = ""
    Public gPCVS_sm_22_idx As Integer = 0
    Public gPCVS_sm_23_idx As Integer = 0
    Public gPCVS_sm_24_idx As Integer = 0
    Public gPCVS_guess_variable_value_0 As Double = 0
    Public gPCVS_guess_variable_value_1 As Double = 0
    Public gPCVS_guess_variable_value_2 As Double = 0
    Public gPCVS_guess_variable_value_3 As Double = 0
    Public gPCVS_guess_variable_value_4 As Double = 0
    Public gPCVS_guess_variable_value_5 As Double = 0
    Public gPCVS_guess_variable_array_size As Integer = 0 '0 means uSMaxMinPar1, 1 means uSMaxMinPar2, 2 means uSMaxMinPar3
    Public gPCVS_Min_Max_write As Boolean = False
    Public guess_variable_value_p As Double = 0.0
    Public guess_variable_FC_up_end_found As Boolean = False
    Public guess_variable_FC_low_end_found As Boolean = False
    Public gPSF_XYZ_limits_Output As String = ""
    Public gPSF_xyz_lagrange As String = ""
    Public gPSF_limits_comp As String = ""
    Public gPSF_USPar_limits_Output As String = ""
    Public gPSF_control_variable_Output As String = ""
    Public Script_automation_Output As String = "z.csv"
    Public Script_automation_Output_htm As String = "z.htm"
    Public Script_automation_eigen_Output As String = "z.csv"
    Public Script_automation_eigen_write As String = "z1.txt"
    Public Script_automation_quant_Output As String = "z.csv"
    Public critical_number_found As Boolean = False
    Public criticalCases As New List(Of String)
    Public gPS_begin As Boolean = False
    Public gPS_rough_dmp As String = ""
    Public gPSF_roughen_mesh_between_runs As Boolean = False
    Public gCtrlParDeepConv As Boolean = False
    Public gDoJiggle As Boolean = False
    Public gCLRefine As Boolean = False
    Public gRunTimeConstrAdj As Boolean = False
    Public gDetEOsc As Boolean = True
    Public gDoHessianSeek As Boolean = False
    Public gDoHessian As Boolean = False
    Public gEdgeTrim As Boolean = True
    Public gSymmetryIdx As String = "1"
    Public gGeomElemOrder As Integer = 1
    Public gDoEigenvalue As Boolean = False

    Public gVertFixHes As Boolean = False
    Public gBondPrint As Boolean = True

    Public gConvRunCurrent As String = ""
    Public gResolutionIdxString As String = ""
    Public gMeshResolutionString As String = ""
    Public gErrorString As String = ""

    Public gResolutionIdxStringC As String = ""
    Public gMeshResolutionStringC As String = ""
    Public gErrorStringC As String = ""

    Public gResolutionIdxStringF As String = ""
    Public gMeshResolutionStringF As String = ""
    Public gErrorStringF As String = ""
    Public gRoughMeshSettingString As String = ""
    Public gFineMeshSettingString As String = ""
    Public gRoughMeshSettingIdx As Boolean = False
    Public gMinDataLogIdx As Boolean = True
    Public gPCVSDumpAll As Boolean = False

    Public gPrefixString As String = ""
    Public gAffixString As String = ""
    Public gOutputString As String = ""
    Public gMaxVerZ As String = ""
    Public gParStudyFolderName As String = ""
    Public gParStudyFolderNameStart As String = ""
    Public gParStudyFolderNameEnd As String = ""
    Public gGeneralOutputFilename As String = "generalOutput.csv"
    Public gGeneralOutput As Boolean = True
    Public gVOSPFilename As String = ""

    Public gXYZMaxMinOutput As Boolean = True
    Public gSTLFlag As Boolean = False
    Public gDMPFlag As Boolean = True
    Public gfrmParIncRunInternalFlag As Boolean = False
    Public gIniSurfCL As Boolean = False

    ''' <summary>
    ''' 51 slots; the index starts at -1, below the first valid position 0.
    ''' </summary>
    Public gBrowserFilename(50) As String
    Public gBrowserIdx As Integer = -1

    Public gTransformView As Boolean = False

    Public gConjugateGradient As Boolean = True
    Public gShowAllQuantity As Boolean = True
    Public gListVertex As String = ""
    Public gListEdge As String = ""
    Public gListFacet As String = ""
    Public gListUserDef As String = ""
    Public gTotalEnergyPrint As Boolean = False
    Public gPressurePrint As Boolean = False
    Public gVolconstPrint As Boolean = False
    Public gWallAreaPrint As Boolean = False
    Public gFreeSurfaceAreaPrint As Boolean = False
    Public gMaxXPrint As Boolean = False
    Public gMaxYPrint As Boolean = False
    Public gMaxZPrint As Boolean = False
    Public gMinXPrint As Boolean = False
    Public gMinYPrint As Boolean = False
    Public gMinZPrint As Boolean = False
    Public gDimXPrint As Boolean = False
    Public gDimYPrint As Boolean = False
    Public gDimZPrint As Boolean = False
    Public gMaxXOnConstraintPrint As Boolean = False
    Public gMaxYOnConstraintPrint As Boolean = False
    Public gMaxZOnConstraintPrint As Boolean = False
    Public gMinXOnConstraintPrint As Boolean = False
    Public gMinYOnConstraintPrint As Boolean = False
    Public gMinZOnConstraintPrint As Boolean = False
    Public gDimXOnConstraintPrint As Boolean = False
    Public gDimYOnConstraintPrint As Boolean = False
    Public gDimZOnConstraintPrint As Boolean = False

 
    Public gImgPatchTotalCt As Integer = 0
    Public gImgPatchCt As Integer = 0
    Public gPSFUserDefScript As Boolean = False

 
 
    ''' <summary>
    ''' Consecutive values 0 through 25, one per name. These are Public variables, not constants, so
    ''' other code can change them.
    ''' </summary>
    Public gOverview As Integer = 0
    Public gAcquisitionAndInstallation As Integer = 1
    Public gCommandLineOptions As Integer = 2
    Public gTutorialAndExamples As Integer = 3
    Public gGeometricElementsAndAttributes As Integer = 4
    Public gSurfaceModels As Integer = 5
    Public gEnergies As Integer = 6
    Public gConstraintsAndBoundaries As Integer = 7
    Public gNamedQuantitiesAndMethods As Integer = 8
    Public gSyntax As Integer = 9
    Public gDatafile As Integer = 10
    Public gSurfaceInitialization As Integer = 11
    Public gGraphics As Integer = 12
    Public gCommandLanguage As Integer = 13
    Public gGraphicsModeCommands As Integer = 14
    Public gHessianEigenvaluesAndEigenvectors As Integer = 15
    Public gErrorHandling As Integer = 16
    Public gInterruptingExecution As Integer = 17
    Public gSampleCommandScripts As Integer = 18
    Public gDebugging As Integer = 19
    Public gProfiling As Integer = 20
    Public gHints As Integer = 21
    Public gBugs As Integer = 22
    Public gBibliography As Integer = 23
    Public gIndex As Integer = 24
    Public gNewsletters As Integer = 25

    ''' <summary>
    ''' Consecutive values 0 through 5, one per name.
    ''' </summary>
    Public gDay1 As Integer = 0
    Public gDay2 As Integer = 1
    Public gDay3 As Integer = 2
    Public gDay4 As Integer = 3
    Public gDay5 As Integer = 4
    Public gDay6 As Integer = 5

    Public gMinMax_control_count As Integer = 0
    Public gMinx_count As Integer = 0
    Public gMaxx_count As Integer = 0
    Public gMiny_count As Integer = 0
    Public gMaxy_count As Integer = 0
    Public gMinz_count As Integer = 0
    Public gMaxz_count As Integer = 0
    Public gMaxUS1_count As Integer = 0
    Public gMaxUS2_count As Integer = 0
    Public gMaxUS3_count As Integer = 0
    Public gMinUS1_count As Integer = 0
    Public gMinUS2_count As Integer = 0
    Public gMinUS3_count As Integer = 0
    Public gAddLoad As Boolean = False
    Public waiting_for_autodisplay_on As Boolean = False
    Public gSaveView As Boolean = True

    Public gLastPlugInActionName As String = ""

    ''' <summary>
    ''' A Form instance and a TabPage created when the module initialises.
    ''' </summary>
    Public plugintmp As New Form
    Public tabPageEnergyGraph As New TabPage

End Module
