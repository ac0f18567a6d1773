' Builds help-topic numbers, shows messages, parses numbers, sends run settings and tank-wall
' refinement input to the external process held in gSEProcess, and moves and measures the graphics
' window. The run settings and refinement parameters become text assignments passed one at a time
' through SendCommand. They therefore expect that process to be running and accepting commands.
' Both window routines find the graphics window by its title LayerID through FindWindow.
' Get_OpenGL_Window_Height_Width reads the window's edges into the RECT structure defined here.
Option Strict Off
Option Explicit On

Imports System.Diagnostics
Imports System.Globalization


Partial Friend Module Module1


    ''' <summary>
    ''' Gives the help-topic globals consecutive numbers in the order listed, starting at 0:
    ''' gAddloadID is 0, gAVIID is 1, and so on. Inserting or reordering a line shifts the number of
    ''' every topic after it, so anything that stores or compares these numbers must change with it.
    ''' </summary>
    Sub set_sefit_help_id()
        Dim lastValue As Integer
        lastValue = 0
        gAddloadID = lastValue : lastValue += 1
        gAVIID = lastValue : lastValue += 1
        gBatchProcessingID = lastValue : lastValue += 1
        gBodyEnergyID = lastValue : lastValue += 1
        gChangingViewID = lastValue : lastValue += 1
        gClearAllSessionID = lastValue : lastValue += 1
        gConjugateGradientID = lastValue : lastValue += 1
        gControlPanelID = lastValue : lastValue += 1
        gConvergenceCriteriaID = lastValue : lastValue += 1
        gConvergenceRunSettingID = lastValue : lastValue += 1
        gConvertCSV2HTMID = lastValue : lastValue += 1
        gCoordinateAxesID = lastValue : lastValue += 1
        gDeepConvergenceID = lastValue : lastValue += 1
        gDumpToFileID = lastValue : lastValue += 1
        gEquiangulationID = lastValue : lastValue += 1
        gFileExplorerID = lastValue : lastValue += 1
        gFileImportExportID = lastValue : lastValue += 1
        gGeomDataOutputID = lastValue : lastValue += 1
        gInputOutputWindowID = lastValue : lastValue += 1
        gKnownBugsID = lastValue : lastValue += 1
        gLoadFileID = lastValue : lastValue += 1
        gLoadOriginalFileID = lastValue : lastValue += 1
        gLogFilesID = lastValue : lastValue += 1
        gMeshDefinitionID = lastValue : lastValue += 1
        gMultipleSessionsID = lastValue : lastValue += 1
        gPSFID = lastValue : lastValue += 1
        gPeriodDump = lastValue : lastValue += 1
        gPostProcessAnimationID = lastValue : lastValue += 1
        gPostProcessEPSExportID = lastValue : lastValue += 1
        gPrebuiltBubbleInChannelID = lastValue : lastValue += 1
        gPrebuiltNCTankID = lastValue : lastValue += 1
        gPrebuiltCylindersID = lastValue : lastValue += 1
        gPrebuiltGeometryID = lastValue : lastValue += 1
        gPrebuiltOpenStarID = lastValue : lastValue += 1
        gPrebuiltPrismID = lastValue : lastValue += 1
        gPrebuiltSurfDropID = lastValue : lastValue += 1
        gPrebuiltTheDropsID = lastValue : lastValue += 1
        gPreProcessingID = lastValue : lastValue += 1
        gPrintSurfaceInformationID = lastValue : lastValue += 1
        gQnAID = lastValue : lastValue += 1
        gReadFileID = lastValue : lastValue += 1
        gRefineID = lastValue : lastValue += 1
        gRerunPreviousSessionID = lastValue : lastValue += 1
        gResetID = lastValue : lastValue += 1
        gRoughenID = lastValue : lastValue += 1
        gRunID = lastValue : lastValue += 1
        gRunOneSEFITIterationStepID = lastValue : lastValue += 1
        gRunOneSEIterationStepID = lastValue : lastValue += 1
        gRunScriptID = lastValue : lastValue += 1
        gSaveCurrentGraphViewID = lastValue : lastValue += 1
        gSavePNGImageFileID = lastValue : lastValue += 1
        gSetBackgroundWhiteID = lastValue : lastValue += 1
        gSetColorID = lastValue : lastValue += 1
        gSetElementModeTypeID = lastValue : lastValue += 1
        gShowCriticalValuePlotID = lastValue : lastValue += 1
        gShowHideCoordinateSystemID = lastValue : lastValue += 1
        gShowRefreshGraphicsID = lastValue : lastValue += 1
        gShowGraphingVariableTextID = lastValue : lastValue += 1
        gShowGraphingVariableWindowID = lastValue : lastValue += 1
        gSettingsID = lastValue : lastValue += 1
        gStopResetID = lastValue : lastValue += 1
        gTextEditorID = lastValue : lastValue += 1
        gTimeoutIntervalPSFID = lastValue : lastValue += 1
        gTotalEnergyPlotID = lastValue : lastValue += 1
        gTrimTinyEdgesID = lastValue : lastValue += 1
        gUndoRedoID = lastValue : lastValue += 1
        gUtilitiesID = lastValue : lastValue += 1
        gVertexAveragingID = lastValue : lastValue += 1
        ' The last topic needs no increment because no number follows it.
        gViewTransformsID = lastValue
    End Sub
    ''' <summary>
    ''' Shows the message modelessly, so the caller keeps running without waiting for the user.
    ''' </summary>
    Sub show_message(ByVal message As String, ByVal caption As String)
        ' A new form is built only when the current one has no window handle, as before its first
        ' Show or after it was closed. Otherwise the open form is reused. gfrmMessageBox must
        ' already refer to an object, or this check fails.
        If (gfrmMessageBox.IsHandleCreated = False) Then
            gfrmMessageBox = New frmMessageBox
        End If
        gfrmMessageBox.content = message
        gfrmMessageBox.caption = caption
        gfrmMessageBox.Show()
    End Sub

    ''' <summary>
    ''' Always returns True, whatever the program state.
    ''' </summary>
    Public Function CheckExit() As Boolean
        CheckExit = True
    End Function

    ''' <summary>
    ''' Returns True and sets v when s parses. On failure it shows s on its own line in a message
    ''' box, returns False and leaves v as it was. Parse throws before v is assigned, and a Nothing
    ''' string ends the same way.
    ''' </summary>
    Public Function ValidDouble(ByVal s As String, ByRef v As Double) As Boolean
        ValidDouble = True
        Try
            ' InvariantCulture makes "." the only decimal separator whatever the user's locale.
            ' NumberStyles.Float allows no group separators, so "1,5" is rejected rather than read
            ' as 15, and "1.5e3" gives 1500.
            v = Double.Parse(s, NumberStyles.Float, CultureInfo.InvariantCulture)
        Catch ex As Exception
            MsgBox("There was an error converting the following string:" & Chr(13) _
                   & Chr(10) & s)
            ValidDouble = False
        End Try
    End Function


    ''' <summary>
    ''' Sends each interface flag as an assignment of 1 or 0, one command per call, in a fixed
    ''' order. gDoHessian sets both hessian_idx and get_equilibrium_idx to the same value.
    ''' gSymmetryIdx is joined as text, so a value of 2 sends "symmetry_idx := 2".
    ''' </summary>
    Sub get_convRunAdvSetting()
        Dim Statement As String
        If (gCtrlParDeepConv) Then
            Statement = "deep_conv_idx := 1"
        Else
            Statement = "deep_conv_idx := 0"
        End If
        SendCommand(Statement, gSEProcess)
        If (gDoJiggle) Then
            Statement = "jig_idx := 1"
        Else
            Statement = "jig_idx := 0"
        End If
        SendCommand(Statement, gSEProcess)
        If (gCLRefine) Then
            Statement = "halve_cl_edge_inx := 1"
        Else
            Statement = "halve_cl_edge_inx := 0"
        End If
        SendCommand(Statement, gSEProcess)
        If (gRunTimeConstrAdj) Then
            Statement = "constr_adj_idx := 1"
        Else
            Statement = "constr_adj_idx := 0"
        End If
        SendCommand(Statement, gSEProcess)
        If (gDetEOsc) Then
            Statement = "te_oscillation_check := 1"
        Else
            Statement = "te_oscillation_check := 0"
        End If
        SendCommand(Statement, gSEProcess)

        If (gDoHessianSeek) Then
            Statement = "hessian_seek_idx    := 1  "
        Else
            Statement = "hessian_seek_idx    := 0  "
        End If
        SendCommand(Statement, gSEProcess)
        If (gDoHessian) Then
            Statement = "hessian_idx    := 1  "
            SendCommand(Statement, gSEProcess)
            Statement = "get_equilibrium_idx := 1  "
        Else
            Statement = "hessian_idx    := 0  "
            SendCommand(Statement, gSEProcess)
            Statement = "get_equilibrium_idx := 0  "
        End If
        SendCommand(Statement, gSEProcess)
        If gEdgeTrim Then
            Statement = "edge_trim_idx := 1"
            SendCommand(Statement, gSEProcess)
        Else
            Statement = "edge_trim_idx := 0"
            SendCommand(Statement, gSEProcess)
        End If
        Statement = "symmetry_idx := " & gSymmetryIdx
        SendCommand(Statement, gSEProcess)
    End Sub


    ''' <summary>
    ''' Field order left, top, right, bottom matches the Win32 RECT layout that GetWindowRect fills.
    ''' Width and Height come from the edges, so left 100 and right 740 give a width of 640.
    ''' </summary>
    Structure RECT
        Dim left As Integer
        Dim top As Integer
        Dim right As Integer
        Dim bottom As Integer

        Sub New(l As Integer, t As Integer, r As Integer, b As Integer)
            left = l
            top = t
            right = r
            bottom = b
        End Sub

        Public Overrides Function ToString() As String
            Return "L:" & left.ToString & " R:" & right.ToString & " T:" & top.ToString & " B:" & bottom.ToString & _
                    " W:" & Width.ToString & " H:" & Height.ToString
        End Function

        Public Function Width() As Integer
            Return right - left
        End Function

        Public Function Height() As Integer
            Return bottom - top
        End Function
    End Structure

    ''' <summary>
    ''' If the window is found, it is placed 12 pixels right of x, made 8 pixels wider and 22 pixels
    ''' shorter. For example, (0, 0, 800, 600) gives position (12, 0) and size 808 by 578.
    ''' </summary>
    Public Sub Move_OpenGL_Window(ByVal x As Int32, ByVal y As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32)
        Dim left As Integer = 0
        Dim top As Integer = 0
        Dim hWnd As IntPtr = New IntPtr(0)
        Dim CVFindWindowPtr As IntPtr
        Dim aNullString As String = Nothing
        ' Passing Nothing for the class name matches by title alone. Without user32 (Mono) there is
        ' no graphics window.
        Try : CVFindWindowPtr = FindWindow(aNullString, LayerID) : Catch ex As Exception : End Try
        If (CVFindWindowPtr <> hWnd) Then
            ' The pending move request is cleared only when the window exists, so a request made
            ' before the window opens stays set.
            gRequestMoveOpenGLWindow = False
            MoveWindow(CVFindWindowPtr, x + 12, y, nWidth + 8, nHeight - 22, True)

        End If
    End Sub

    ''' <summary>
    ''' Returns the outer window size less the openGL_h_margin and openGL_w_margin values. For
    ''' example, a window 640 wide with a width margin of 16 gives a width of 624. Both outputs are
    ''' 0 when no window has the LayerID title.
    ''' </summary>
    Public Sub Get_OpenGL_Window_Height_Width(ByRef height As Int32, ByRef width As Int32)
        Dim hWnd As IntPtr = New IntPtr(0)
        Dim CVFindWindowPtr As IntPtr
        Dim ARect As RECT
        Dim aNullString As String = Nothing
        Try : CVFindWindowPtr = FindWindow(aNullString, LayerID) : Catch ex As Exception : End Try
        If (CVFindWindowPtr <> hWnd) Then
            ' The return value of GetWindowRect is not checked, so a failed call leaves ARect at
            ' its zero default.
            GetWindowRect(CVFindWindowPtr, ARect)
            height = ARect.Height - openGL_h_margin
            width = ARect.Width - openGL_w_margin

        Else
            height = 0 : width = 0

        End If
    End Sub

    ''' <summary>
    ''' Asks whether to refine the tank wall by a number of fixed vertices (answer 1) or by a
    ''' maximum fixed-edge length (answer 2). Any other answer, including Cancel, which returns an
    ''' empty string, exits without sending anything.
    ''' </summary>
    Private Sub mnuFixSurfRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tmp1 As String = ""
        Dim tmp2 As String = ""
        Dim Statement As String = ""
        Dim sNumber As String = ""

        tmp1 = InputBox("Refine the tank wall by ? 1: vertex number, 2: maximum edge length", "Tank Wall Refinement", "1")
        If tmp1 = "1" Then
            ' tank_wall_res_idx is set before the value is asked for. Abandoning the second prompt
            ' therefore still leaves this mode selected in the process.
            SendCommand("tank_wall_res_idx := 1", gSEProcess)
            SendCommand("printf ""\n""", gSEProcess)
            ' Prints the current count of fixed vertices in the process output, so the user has a
            ' reference before typing a target.
            SendCommand("printf ""\tNumber of vertices where fixed : %d\n"",count(vertex where fixed, id)", gSEProcess)
            SendCommand("printf ""\n""", gSEProcess)
            tmp2 = InputBox("Vertex number = ?", "Refine Tank Wall by Vertex Number)")

            ' A blank entry exits before tank_wall_refine runs. Text that is not numeric shows a
            ' message and also exits.
            If tmp2.Trim <> "" Then
                If IsNumeric(tmp2) = False Then
                    show_message("Please enter an integer!", "Meshing")
                    Exit Sub
                Else
                    ' The typed text is sent as written, not reformatted. Whatever IsNumeric
                    ' accepted, including decimals, reaches the process as entered.
                    Statement = "vertex_number_fixed := " & tmp2
                    SendCommand(Statement, gSEProcess)
                    ProcessCommand("tank_wall_refine")
                End If
            Else
                Exit Sub
            End If

        ElseIf tmp1 = "2" Then
            SendCommand("tank_wall_res_idx := 2", gSEProcess)
            SendCommand("printf ""\n""", gSEProcess)
            ' Prints the current longest fixed edge, giving a reference for the length the user
            ' enters next.
            SendCommand("printf ""\tMaximum length of fixed edges : %f\n"",max(edge where fixed, length)", gSEProcess)
            SendCommand("printf ""\n""", gSEProcess)
            tmp2 = InputBox("Maximum length of fixed edges (lr) = ?", "Refine Tank Wall by Edge Length")

            If tmp2.Trim <> "" Then
                If IsNumeric(tmp2) = False Then
                    show_message("Please enter a real number!", "Meshing")
                    Exit Sub
                Else
                    ' lr_fixed_max receives the typed text unchanged. ProcessCommand then starts
                    ' the refinement with both the mode and this value set.
                    Statement = "lr_fixed_max := " & tmp2

                    SendCommand(Statement, gSEProcess)
                    ProcessCommand("tank_wall_refine")
                End If
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

    End Sub

End Module
