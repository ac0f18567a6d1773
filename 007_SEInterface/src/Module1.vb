' Holds program-wide state: module-level fields, constants and Win32 function declarations, with
' no ordinary procedures in this part. Public members of a module can be used anywhere in the
' project without qualification, so every reader and writer shares one copy of each value.
' Constants give relative folder paths under a communication tree, plus fixed command and marker
' text. Array fields start as Nothing and must be sized with ReDim before any element is touched.
' The List fields must be created with New before first use, numeric fields start at zero and
' Boolean flags start at False.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports SE_Interface.SystemCall
Imports System.IO
Imports SEFITPlugInAPI
Imports System.Collections.Generic
Imports System.Reflection
Imports System.IO.Path
Imports System.Diagnostics

Partial Module Module1
    ''' <summary>
    ''' Dim at module level makes this private, so only this module and its other Partial parts can
    ''' reach it; a System.Timers.Timer raises Elapsed on a thread-pool thread, not the UI thread.
    ''' </summary>
    Dim TimerMsgBox As System.Timers.Timer
    Public LayerFile As String

    ''' <summary>
    ''' Every folder constant here is relative and ends with a backslash, so a file name can be
    ''' appended directly without adding a separator.
    ''' </summary>
    Public Const FITIN = "communication\in\"
    Public Const FITOUT = "communication\out\"
    Public Const FITBR = "communication\br\"
    Public Const FITHISTORY = "communication\history\"
    Public Const FITBATCHPROCESSING = "communication\batchprocessing\"
    Public Const FIT_TEMP = "communication\temp\"
    Public Const FITSTL_WORK = "stl_work\"
    ''' <summary>
    ''' Each stream is a single shared field, so opening a new one over it without closing the old
    ''' one leaves the old handle open.
    ''' </summary>
    Public FITINsw As System.IO.StreamWriter
    Public FITOUTfs As System.IO.FileStream
    Public FITOUTsr As System.IO.StreamReader
    Public FITBRsw As System.IO.StreamWriter

    ''' <summary>
    ''' Kept at module level so the same process and thread objects are visible to all code that
    ''' starts, watches or stops them.
    ''' </summary>
    Public gSEProcess As Diagnostics.Process
    Public gOutputThread As Thread
    Public gErrorThread As Thread

    Public StartTime As DateTime
    Public StartFile As String
    'If there is no *.fit file, use the *.fef file
    Public gCommandArray As String()

    'For tailored algorithm, no need to save all dump files, so the below path only functions when not using tailored algorithm.
    Public Const gDmpFilePath = "communication\history\"
    Public Const gHelpPath = "doc\"
    ''' <summary>
    ''' Same relative folder as FIT_TEMP.
    ''' </summary>
    Public Const gTempPath = "communication\temp\"

    ''' <summary>
    ''' Each doubled quote in the literal becomes one quote character, so the stored text is a
    ''' printf command with the message in quotes.
    ''' </summary>
    Public Const gSavingpng = "printf ""Saving png\n"""
    Public gFileType As Integer

    Public gfrmGraphingVarParentWin As frmGraphingVarParentWin
    Public gfrm2DGraphingVarParentWin As frm2DGraphingVarParentWin
    ''' <summary>
    ''' In a VB.NET declaration list, one As clause types every name before it, so all four
    ''' coefficients are String; the same holds for the slice coefficients below.
    ''' </summary>
    Public clip_coeff_1, clip_coeff_2, clip_coeff_3, clip_coeff_4 As String
    Public slice_coeff_1, slice_coeff_2, slice_coeff_3, slice_coeff_4 As String

    'For evmovie
    Public gEvmovieProcess As Diagnostics.Process
    ''' <summary>
    ''' Private, unlike the CVS label fields that follow, so the bounds can only be set from within
    ''' this module.
    ''' </summary>
    Private CVSxmin As Double, CVSymin As Double, CVSxmax As Double, CVSymax As Double
    Public CVSxlabel As String, CVSylabel As String


    ''' <summary>
    ''' Parallel name and value arrays with no bounds; each is Nothing until ReDim, and an index
    ''' into one is expected to line up with the same index in its partner.
    ''' </summary>
    Public gParName() As String
    Public gParVal() As String
    Public gMacroName() As String
    Public gMacroVal() As String
    Public gParNote() As String

    ''' <summary>
    ''' These three flags default to False until some code sets them.
    ''' </summary>
    Public constrIsGlobalLine As Boolean
    Public constrHasEnergyLine As Boolean
    Public constrHasContentLine As Boolean
    Public gRegContent() As String
    Public gHeadContent() As String
    ''' <summary>
    ''' Index fields default to 0, which is also a valid first array position.
    ''' </summary>
    Public gBodyContentIdx As Integer
    Public gBondIdx As Integer
    Public gFillFractionIdx As Integer

    Public gNotes() As String

    '2400 is used for variable index[MaxOptionCount(100)]*24 for one print option
    '4800-2401' is used for variable macro[100]*24
    Public gQuantityName() As String
    Public gUserScriptName() As String
    Public gUserScriptNameSiz As Integer

    Public gReadFile() As String

    Public gVertNumber As String
    Public gMaxEdgeLen As String
    Public gCompTol As String
    Public gFacetNumber As String
    Public gConstraintNumber As String
    Public gLimitBreakMsg As String

    Public gWin_work_area_width As Integer
    Public gWin_work_area_height As Integer
    Public gUtility_win_prebuilt_geom_id As Integer
    ''' <summary>
    ''' As on the coefficient lines, both gyd and gyh take the Integer type given after gxw.
    ''' </summary>
    Public gyd, gyh, gxw As Integer
    Public Screenx, Screeny As Integer


    Public sr As StreamReader

    ''' <summary>
    ''' Fixed marker text; comparing against the constant rather than a retyped literal keeps sender
    ''' and receiver in agreement.
    ''' </summary>
    Public Const histogram_form_update_request_string As String = "histogram_form_update_request"

    ''' <summary>
    ''' Fixed command text; the two strings differ only in the element type and the measured
    ''' quantity.
    ''' </summary>
    Public Const histogram_string1 = "histogram(edge where not fixed, length)"
    Public Const histogram_string2 = "histogram(facet where not fixed, area)"

    Public gXOld As String
    Public gBodyCount As Integer

    Public gTransfExpr As String


    Public current_dump_file_name As String
    Public FC_current_dump_file_name As String
    ''' <summary>
    ''' Start, update and complete markers for dump loading, held as constants so every check uses
    ''' identical text.
    ''' </summary>
    Public Const loadFEDMPStart_string As String = "loadFEDMPStart"
    Public Const lagrangeFileUpdated As String = "lagrangeFileUpdated"
    Public Const loadFEDMPComplete_string As String = "loadFEDMPComplete"
    Public timeStamp As String

    'For parameter sweep Timng
    Public Const ParIncMachineSimulationComplete_string As String = "Parameter Sweep Function Complete"
    ''' <summary>
    ''' As with gSavingpng, the doubled quotes collapse to single quotes; these two commands end
    ''' with a semicolon.
    ''' </summary>
    Public Const ParIncMachineSaveSTL = "printf ""SavingSTLFile"";"
    Public Const ParIncMachineSaveDMP = "printf ""SavingDMPFile"";"
    Public gSelectQuantCnt As Integer
    Public ParIncMachines As String
    Public ParIncMachinei As Integer
    Public ParIncMachinej As Integer
    ''' <summary>
    ''' Five separate integer indices rather than one array, all starting at 0.
    ''' </summary>
    Public ParIncMachinevalues_index_0 As Integer
    Public ParIncMachinevalues_index_1 As Integer
    Public ParIncMachinevalues_index_2 As Integer
    Public ParIncMachinevalues_index_3 As Integer
    Public ParIncMachinevalues_index_4 As Integer
    Public ParIncMachineFilename As String
    Public ParIncMachineRunningTimeouts As Integer
    Public Scriptdumpfile As String

    Public gSearchStartTime As DateTime
    Public gSearchEndTime As DateTime

    Public gPCVS_RC_stable_dump_file_idx As Integer

    ''' <summary>
    ''' Unbounded Double arrays for the stable-guess search and its estimates; each stays Nothing
    ''' until ReDim.
    ''' </summary>
    Public g_PCVS_stable_guess_variable() As Double
    Public g_PCVS_iterated_variable() As Double
    ''' <summary>
    ''' Defaults to False, so the increment is treated as not positive until set.
    ''' </summary>
    Public gPCVSPositiveInc As Boolean
    Public linear_estimation() As Double
    Public lagrange_estimation() As Double
    Public err_linear_estimation() As Double
    Public err_lagrange_estimation() As Double

    Public gScriptdumpfile_sm_21 As String
    Public gScriptdumpfile_sm_22 As String
    Public gScriptdumpfile_sm_23 As String
    Public gScriptdumpfile_sm_24 As String

    ''' <summary>
    ''' The old RC guess and file-name arrays sit beside the current ones so a previous result can
    ''' be kept while a new one is built.
    ''' </summary>
    Public gPCVS_RC_stable_guess_variable_old() As Double
    Public gPCVS_RC_stable_guess_variable() As Double
    Public gPCVS_IC_stable_guess_variable() As Double
    Public gPCVS_FC_stable_guess_variable() As Double
    Public gPCVS_RC_stable_dump_filename_old() As String
    Public gPCVS_RC_stable_dump_filename() As String
    Public gPCVS_IC_stable_dump_filename() As String
    Public gPCVS_FC_stable_dump_filename() As String

    Public result_variable_0 As Double
    Public result_variable_1 As Double
    Public result_variable_2 As Double

    Public iterated_variable_name As String
    Public iterated_variable_value As Double
    Public iterated_variable_start As Double
    Public iterated_variable_end As Double
    Public iterated_variable_inc As Double

    Public guess_variable_inc As Double
    Public current_guess_variable_inc As Double
    Public guess_variable_value As Double
    Public guess_variable_value_initial As Double
    Public guess_variable_name As String
    Public guess_variable_diff_predict As Double
    ''' <summary>
    ''' Paired upper and lower ends for the RC, general and FC cases, all Double and starting at 0.
    ''' </summary>
    Public guess_variable_RC_up_end As Double
    Public guess_variable_RC_low_end As Double
    Public guess_variable_up_end As Double
    Public guess_variable_low_end As Double
    Public guess_variable_FC_up_end As Double
    Public guess_variable_FC_low_end As Double
    Public guess_variable_lower_boundary As Double
    Public guess_variable_upper_boundary As Double
    ''' <summary>
    ''' Starts False, so the upper boundary value beside it means nothing until this flag is set.
    ''' </summary>
    Public guess_variable_upper_boundary_found As Boolean

    Public gPSMeshSetting As Integer

    Public gPSFConstraintListForPrintIdx As Integer
    ''' <summary>
    ''' Nine per-constraint arrays for maximum, minimum and extent along x, y and z, kept as String;
    ''' each is Nothing until sized.
    ''' </summary>
    Public gPSFXMaxOnConstraintList() As String
    Public gPSFYMaxOnConstraintList() As String
    Public gPSFZMaxOnConstraintList() As String
    Public gPSFXMinOnConstraintList() As String
    Public gPSFYMinOnConstraintList() As String
    Public gPSFZMinOnConstraintList() As String
    Public gPSFDXOnConstraintList() As String
    Public gPSFDYOnConstraintList() As String
    Public gPSFDZOnConstraintList() As String

    Public gEdgeLengthFactor As String
    Public gCharEdgeLength As String
    Public gErrorRC As String
    Public gErrorFC As String
    Public gGapConstant As String
    ''' <summary>
    ''' Starts at 0 like any Double; gLowestEigenValid, which starts False, tells whether a real
    ''' value has been stored.
    ''' </summary>
    Public gLowestEigen As Double
    Public gLowestEigenValid As Boolean

    ''' <summary>
    ''' Numeric feature IDs; all start at 0, so they are indistinguishable until assigned distinct
    ''' values.
    ''' </summary>
    Public gAddloadID As Integer
    Public gAVIID As Integer
    Public gBatchProcessingID As Integer
    Public gBodyEnergyID As Integer
    Public gControlPanelID As Integer
    Public gConvergenceCriteriaID As Integer
    Public gChangingViewID As Integer
    Public gClearAllSessionID As Integer
    Public gConjugateGradientID As Integer
    Public gConvergenceRunSettingID As Integer
    Public gConvertCSV2HTMID As Integer
    Public gCoordinateAxesID As Integer
    Public gDeepConvergenceID As Integer
    Public gDumpToFileID As Integer
    Public gEquiangulationID As Integer
    Public gFileExplorerID As Integer
    Public gFileImportExportID As Integer
    Public gGeomDataOutputID As Integer
    Public gInputOutputWindowID As Integer
    Public gKnownBugsID As Integer
    Public gLoadFileID As Integer
    Public gLoadOriginalFileID As Integer
    Public gLogFilesID As Integer
    Public gMeshDefinitionID As Integer
    Public gMultipleSessionsID As Integer
    Public gPSFID As Integer
    Public gPeriodDump As Integer
    Public gPostProcessAnimationID As Integer
    Public gPostProcessEPSExportID As Integer
    Public gPrebuiltBubbleInChannelID As Integer
    Public gPrebuiltNCTankID As Integer
    Public gPrebuiltCylindersID As Integer
    Public gPrebuiltGeometryID As Integer
    Public gPrebuiltOpenStarID As Integer
    Public gPrebuiltPrismID As Integer
    Public gPrebuiltSurfDropID As Integer
    Public gPrebuiltTheDropsID As Integer
    Public gPreProcessingID As Integer
    Public gPrintSurfaceInformationID As Integer
    Public gQnAID As Integer
    Public gReadFileID As Integer
    Public gRefineID As Integer
    Public gRerunPreviousSessionID As Integer
    Public gResetID As Integer
    Public gRoughenID As Integer
    Public gRunID As Integer
    Public gRunOneSEFITIterationStepID As Integer
    Public gRunOneSEIterationStepID As Integer
    Public gRunScriptID As Integer
    Public gSaveCurrentGraphViewID As Integer
    Public gSavePNGImageFileID As Integer
    Public gSetBackgroundWhiteID As Integer
    Public gSetColorID As Integer
    Public gSetElementModeTypeID As Integer
    Public gShowCriticalValuePlotID As Integer
    Public gShowHideCoordinateSystemID As Integer
    Public gShowRefreshGraphicsID As Integer
    Public gShowGraphingVariableTextID As Integer
    Public gShowGraphingVariableWindowID As Integer
    Public gSettingsID As Integer
    Public gStopResetID As Integer
    Public gTextEditorID As Integer
    Public gTimeoutIntervalPSFID As Integer
    Public gTotalEnergyPlotID As Integer
    Public gTrimTinyEdgesID As Integer
    Public gUndoRedoID As Integer
    Public gUtilitiesID As Integer
    Public gVertexAveragingID As Integer
    Public gViewTransformsID As Integer

    ''' <summary>
    ''' Unbounded Double arrays for minimum and maximum tracking; each is Nothing until ReDim.
    ''' </summary>
    Public gMinMax_control_variable() As Double

    ''' <summary>
    ''' Min and max arrays along x, y and z, followed by three user-script maximum and minimum
    ''' series.
    ''' </summary>
    Public gMinx_array() As Double
    Public gMaxx_array() As Double
    Public gMiny_array() As Double
    Public gMaxy_array() As Double
    Public gMinz_array() As Double
    Public gMaxz_array() As Double
    Public gMaxUS1_array() As Double
    Public gMaxUS2_array() As Double
    Public gMaxUS3_array() As Double
    Public gMinUS1_array() As Double
    Public gMinUS2_array() As Double
    Public gMinUS3_array() As Double

    '[Hide]
    Public Declare Auto Function BringWindowToTop Lib "user32" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' Either argument may be Nothing to match any class or title; the result is IntPtr.Zero when
    ''' no window matches.
    ''' </summary>
    Public Declare Auto Function FindWindow Lib "user32" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    ''' <summary>
    ''' With Declare Auto and an alias, the runtime picks the ANSI or Unicode entry point;
    ''' PostMessage queues the message and returns without waiting for it to be handled.
    ''' </summary>
    Public Declare Auto Function PostMessage Lib "user32" Alias "PostMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
    ''' <summary>
    ''' Windows may refuse a foreground change, in which case this returns False and the window
    ''' stays behind.
    ''' </summary>
    Public Declare Auto Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' Returns True when the window is minimized.
    ''' </summary>
    Public Declare Auto Function IsIconic Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean
    ''' <summary>
    ''' Position and size are set in one call; bRepaint controls whether the window is redrawn right
    ''' away.
    ''' </summary>
    Public Declare Auto Function MoveWindow Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Boolean) As Boolean


    '[Show]
    Public Declare Auto Function GetWindowRect Lib "user32.dll" (ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean

    ''' <summary>
    ''' A compile-time Integer constant, so it can be used where a constant expression is required.
    ''' </summary>
    Public Const tsComboBoxPathMax As Integer = 10

    '////////////////////////////////////////////////////
    'Plug In
    Public PluginList As List(Of IPlugin)
    ''' <summary>
    ''' Holds a single plug-in reference, replaced by each assignment; it is Nothing until one is
    ''' stored.
    ''' </summary>
    Public gLastPlugIn As IPlugin
    Public plugInSESFileName As String
    ''' <summary>
    ''' Declared only; the list stays Nothing until created with New.
    ''' </summary>
    Public gActionNameList As List(Of String)

    ''' <summary>
    ''' Window handles are held as IntPtr so they can be passed straight to the user32 functions
    ''' declared above.
    ''' </summary>
    Public ghWndList As List(Of IntPtr)
End Module 'Module1
