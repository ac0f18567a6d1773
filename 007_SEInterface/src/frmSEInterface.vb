Imports System.IO

''' <summary>
''' Main window: starts the engine through the layer files (as the viewer's StartSE does), reads its
''' output back on the UI thread (tmrOutput polls FITOUTsr), takes typed commands and opens the
''' program's other screens. The engine's graphics window is not rebuilt, so "no graphics window"
''' is the normal case here.
''' </summary>
Public Class frmSEInterface

    Private Const ExeName As String = "levolver.exe"
    ''' <summary>Text read from the out-file that does not yet end in a newline (the prompt, for one).</summary>
    Private OutputRest As String = ""
    ''' <summary>Output read but not yet shown (the latest 200,000 characters).</summary>
    Private OutputShow As String = ""
    Private RunningActions As Boolean = False

    Private Sub frmSEInterface_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        gfrmSEInterface = Me
        getscreensize()
        ' The main window spans the top of the work area; the parameter, build and energy windows
        ' open below it, right of the graphics area, above the output area.
        gWin_OGL_width = gWin_work_area_width \ 2
        gWin_output_height = gWin_work_area_height \ 4
        SetDesktopLocation(0, 0)
        Width = gWin_work_area_width
        Height = gWin_work_area_height \ 2

        bwdpath = Environment.CurrentDirectory & "\"
        fwdpath = bwdpath.Replace("\", "/")
        gCurrentPath = fwdpath & "fe"
        set_sefit_help_id()
        ReadSettings()
        mnuShowGraphingVariablesWindow.Checked = gfrmGraphingVarParentWinOpened
        mnuShow2DGraphingVariablesWindow.Checked = gfrm2DGraphingVarParentWinOpened
        ReDim gCommandArray(0)
        gActionNameList = New List(Of String)
        For j As Integer = 1 To 6
            gfrmGraphingVar(j) = New frmGraphingVar
            gfrm2DGraphingVar(j) = New frm2DGraphingVar
        Next
        gfrmGraphingVarParentWin = New frmGraphingVarParentWin
        gfrm2DGraphingVarParentWin = New frm2DGraphingVarParentWin
        gfrmParameters = New frmParameters
        gfrmtegraph = New frmtegraph
        gOutForm = New frmOutput

        ' The energy tab hosts the total energy plot; Invalidate on the tab repaints the plot.
        tabPageEnergyGraph.Text = "Energy"
        gfrmtegraph.TopLevel = False
        gfrmtegraph.FormBorderStyle = FormBorderStyle.None
        gfrmtegraph.Dock = DockStyle.Fill
        tabPageEnergyGraph.Controls.Add(gfrmtegraph)
        AddHandler tabPageEnergyGraph.Paint, Sub(s As Object, pe As PaintEventArgs) gfrmtegraph.Invalidate()
        TabControlRight.TabPages.Add(tabPageEnergyGraph)
        gfrmtegraph.Show()

        tsComboBoxPath_Append(bwdpath & "fe")
        LoadListView()
        TabControlLeft.SelectedTab = tabCommand
        Open_ConvRunAdvSetup("")
        StartSE()
        tmrOutput.Start()
        gfrmStartUp.Show()
    End Sub

    Private Sub frmSEInterface_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        tmrOutput.Stop()
        StopSE()
    End Sub

    ''' <summary>Reads Last_fe.txt (order as LoadFEDMP writes it) and setup_state.txt (as frmSetupState writes it).</summary>
    Private Sub ReadSettings()
        Dim f As String = bwdpath & "communication\history\Last_fe.txt"
        Try
            If File.Exists(f) Then
                Dim l As String() = File.ReadAllLines(f)
                Last_fe_dir = l(0)
                teupdatefrequency = CInt(l(1))
                gfrmGraphingVarParentWinOpened = CBool(l(2))
                gSuppress_sefit_graphing_variable_text = CBool(l(3))
                gmnuFileExplorerOption1 = CBool(l(4))
                gmnuShowCVSPoints = CBool(l(5))
                gmnuUseWorkDir = CBool(l(6))
                gfrm2DGraphingVarParentWinOpened = CBool(l(7))
                gAutoRestart = CBool(l(8))
                gScreenIndex = CInt(l(9))
                gCascadeScreen = CBool(l(10))
                gSave2gv = CBool(l(11))
                gSavete = CBool(l(12))
            End If
            f = bwdpath & "communication\history\setup_state.txt"
            If File.Exists(f) Then
                For Each s As String In File.ReadAllLines(f)
                    Dim k As Integer = s.IndexOf(" = ")
                    If k < 0 Then Continue For
                    Dim v As String = s.Substring(k + 3)
                    Select Case s.Substring(0, k)
                        Case "work_directory" : gCurrentPath = v
                        Case "te_update_freq" : teupdatefrequency = CInt(v)
                        Case "gX" : gX = v
                        Case "cmd_echo" : gComEchoed = (v = "1")
                        Case "cmd_win_output" : gTxtOutputFlag = (v = "1")
                        Case "dmp_aft_cmd" : gDmpHistory = (v = "1")
                        Case "final_dmp" : gFinalDmp = (v = "1")
                        Case "save_2_gv" : gSave2gv = (v = "1")
                        Case "autoload_cmd_file" : gAutoload_SEFIT_op_files = (v = "1")
                        Case "inherit_ogl_view" : gFixView = (v = "1")
                        Case "total_energy_log" : gTotalEnergyLog = (v = "1")
                        Case "save_te" : gSavete = (v = "1")
                    End Select
                Next
            End If
        Catch ex As Exception
            show_message("Cannot read " & f & ": " & ex.Message, "SE-FIT")
        End Try
    End Sub

    ''' <summary>
    ''' As the viewer's StartSE: pick an unused stamp, create the layer files, find the next undo
    ''' slot, start the engine and send the opening commands.
    ''' </summary>
    Public Sub StartSE()
        Dim stamp As DateTime = Now
        Dim i As Integer
        If Not File.Exists(bwdpath & ExeName) Then
            MessageBox.Show("File Layer Mode Error: Cannot find a valid levolver.exe installation. Please exit and reinstall.")
            merr = False
            Exit Sub
        End If
        merr = True
        For i = 0 To 30
            If Not File.Exists(bwdpath & FITIN & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".txt") Then Exit For
            stamp = stamp.AddSeconds(1)
        Next
        StartTime = stamp
        gSessionID = stamp.ToString("yyyy-MM-dd_HH-mm-ss")
        gInternalDMPFileName = bwdpath & "communication\history\" & gSessionID & "_inputFile.dmp"
        myViewName = gSessionID & "_viewfile.ses"
        LayerID = "Fluid Interface Tool Graphics ID " & gSessionID
        LayerFile = gSessionID & ".txt"
        Try
            For Each d As String In {FITIN, FITOUT, FITBR, FITHISTORY}
                Directory.CreateDirectory(bwdpath & d)
            Next
            File.AppendText(bwdpath & FITOUT & LayerFile).Close()
            FITINsw = File.AppendText(bwdpath & FITIN & LayerFile)
            FITBRsw = File.AppendText(bwdpath & FITBR & LayerFile)
            FITOUTfs = New FileStream(bwdpath & FITOUT & LayerFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            FITOUTsr = New StreamReader(FITOUTfs)
            OutputRest = ""

            ' The newest undo dump of an earlier session gives the next slot.
            Dim newest As Date = #1/1/2000#
            For i = 0 To maxdump
                Dim undoFile As String = bwdpath & gDmpFilePath & gTempUndoFile & i.ToString & ".dmp"
                If File.Exists(undoFile) AndAlso newest <= File.GetLastWriteTime(undoFile) Then
                    newest = File.GetLastWriteTime(undoFile)
                    gDmpFileIndUD = i + 1
                End If
            Next
            If gDmpFileIndUD > maxdump Then gDmpFileIndUD = 0
            gDmpFileIndStart = gDmpFileIndUD
            gDmpFileInd = If(gDmpFileIndUD = 0, maxdump, gDmpFileIndUD - 1)

            gCommandMode = True
            queue_dump.Clear()
            queue_fname.Clear()
            gSEProcess = New Process
            With gSEProcess.StartInfo
                .FileName = bwdpath & ExeName
                .Arguments = " -F=" & LayerFile & " -X=" & gX & " -G=""" & LayerID & """ -S=-1:0:0" & gOption
                .UseShellExecute = False
                .CreateNoWindow = True
                .WorkingDirectory = Environment.CurrentDirectory
                .WindowStyle = ProcessWindowStyle.Hidden
            End With
            gSEProcess.Start()

            ' The first line answers the engine's datafile prompt.
            ProcessCommand(fwdpath & "fe/blank.fe")
            SendCommand("s", gSEProcess)
            SendCommand("q", gSEProcess)
            SendCommand("chdir " & Chr(34) & gCurrentPath & Chr(34), gSEProcess)
            If Not gComEchoed Then
                SendCommand("quiet on", gSEProcess)
                SendCommand("quietload on", gSEProcess)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>Ends the engine and closes the layer streams.</summary>
    Private Sub StopSE()
        Try
            If gSEProcess IsNot Nothing AndAlso Not gSEProcess.HasExited Then TerminateSE()
        Catch ex As Exception
        End Try
        For Each s As IDisposable In New IDisposable() {FITINsw, FITBRsw, FITOUTsr, FITOUTfs}
            If s IsNot Nothing Then s.Dispose()
        Next
        FITOUTsr = Nothing
    End Sub

    ''' <summary>Restarts the engine at once (new process, new layer files), ending a sweep left running; callers go on sending commands.</summary>
    Public Sub tsbReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbReset.Click
        sm_state = 0 : gParIncMachineRunning = False
        StopSE()
        StartSE()
        Total_Energy_Reset()
        Text = "SE-FIT"
    End Sub

    ''' <summary>Called after TerminateSE by the sweep: a new engine with the current gX.</summary>
    Public Sub RestartSE()
        ParIncMachineRunningTimeouts += 1
        StopSE()
        StartSE()
    End Sub

    Private Sub tsbStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbStop.Click
        FITBRsw.Write(Chr(48))
        FITBRsw.Flush()
    End Sub

    ''' <summary>Reads what the engine wrote since the last tick; runs the reader's follow-up actions.</summary>
    Friend Sub tmrOutput_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrOutput.Tick
        Dim shown As New System.Text.StringBuilder
        If FITOUTsr IsNot Nothing Then
            Dim chunk As String = FITOUTsr.ReadToEnd().Replace(ControlChars.NullChar, "")
            If chunk <> "" Then
                Dim lines As String() = (OutputRest & chunk).Split(ControlChars.Lf)
                OutputRest = lines(lines.Length - 1)
                For i As Integer = 0 To lines.Length - 2
                    If ReadOutputLine(lines(i).TrimEnd(ControlChars.Cr)) Then shown.Append(lines(i).TrimEnd(ControlChars.Cr) & vbCrLf)
                Next
                ' The energy bar moves once a tick: under Mono each set of its Value costs far more than
                ' reading the line, and a run that prints fast would hold the window for seconds.
                total_energy_bar.Value = number_iteration Mod (total_energy_bar.Maximum + 1)
            End If
        End If
        If shown.Length > 0 AndAlso gTxtOutputFlag Then OutputShow = Strings.Right(OutputShow & shown.ToString, 200000)
        If OutputShow <> "" Then
            ' A text box takes 10-20 us a character under Mono (and its TextLength may read 0): a
            ' tick shows at most 5,000 of the output waiting; past 200,000 the latest 100,000 are kept.
            Dim s As String = Strings.Left(OutputShow, 5000)
            OutputShow = OutputShow.Substring(s.Length)
            gOutputContent &= s
            If gOutputContent.Length > 200000 Then gOutputContent = Strings.Right(gOutputContent, 100000)
            txtOutput.AppendText(s)
            If txtOutput.Text.Length > 200000 Then txtOutput.Select(0, txtOutput.Text.Length - 100000) : txtOutput.SelectedText = ""
            txtOutput.SelectionStart = txtOutput.TextLength
            txtOutput.ScrollToCaret()
            If gOutForm IsNot Nothing AndAlso gOutForm.Visible Then gOutForm.txtOutput.AppendText(s)
        End If
        If gRequestMoveOpenGLWindow Then TabControlRight_Click(Me, EventArgs.Empty)
        ' A message closes itself a minute after it opened (its timer sets closeRequest).
        If gfrmMessageBox.closeRequest AndAlso gfrmMessageBox.Visible Then gfrmMessageBox.Close()
        ' Under Mono a dialog (ShowDialog) disables every other window, hidden ones too, and one that ends by
        ' hiding itself leaves them so, the dialog that opened it too: hidden windows answer again (a disabled
        ' one cannot be shown as a dialog), and so does the last dialog still shown when none does (with no
        ' dialog, every window). A message (show_message) stands on top of the dialogs: one open as a dialog's
        ' loop begins, one from the dialog's Load too (whose Enabled still reads True), is disabled with the
        ' rest, so the first tick after a dialog opens or closes turns it off and on.
        Dim dialogs As Form() = Application.OpenForms.Cast(Of Form)().Where(Function(w) w.Visible AndAlso w.Modal).ToArray()
        Static dialogsSeen As Integer
        If dialogs.Length <> dialogsSeen AndAlso gfrmMessageBox.Visible Then gfrmMessageBox.Enabled = False : gfrmMessageBox.Enabled = True
        dialogsSeen = dialogs.Length
        For Each w As Form In Application.OpenForms
            If Not w.Visible OrElse dialogs.Length = 0 OrElse (w Is dialogs.Last() AndAlso Not dialogs.Any(Function(d) d.Enabled)) Then w.Enabled = True
        Next
        ' Under Mono a window can open smaller than its controls (a size set in pixels while the controls scale
        ' with the fonts; ControlBox off takes the caption from the client): it grows to hold those that begin in
        ' view beside the panels docked at its right and bottom, on the screen (those laid wholly outside the
        ' designer's size are out of view by design), past a MaximumSize in pixels, which would clamp it back.
        ' A button less than 8 px taller than its caption shows none (a form font that scales heights down):
        ' it grows to hold it.
        For Each w As Form In Application.OpenForms
            For Each b As Button In w.Controls.OfType(Of Button)().Where(Function(c) w.Visible AndAlso c.Text <> "" AndAlso c.Height < TextRenderer.MeasureText(c.Text, c.Font).Height + 8)
                b.Height = TextRenderer.MeasureText(b.Text, b.Font).Height + 8
            Next
            Dim parts As Control() = w.Controls.Cast(Of Control)().Where(Function(c) c.Visible AndAlso c.Left < w.ClientSize.Width AndAlso c.Top < w.ClientSize.Height).ToArray()
            Dim free As Control() = parts.Where(Function(c) c.Dock = DockStyle.None).ToArray()
            If w.Visible AndAlso w.TopLevel AndAlso Not w.AutoScroll AndAlso free.Length > 0 Then
                Dim need As New Size(free.Max(Function(c) c.Right) + parts.Min(Function(c) c.Left) + parts.Where(Function(c) c.Dock = DockStyle.Right).Sum(Function(c) c.Width),
                                     free.Max(Function(c) c.Bottom) + parts.Min(Function(c) c.Top) + parts.Where(Function(c) c.Dock = DockStyle.Bottom).Sum(Function(c) c.Height))
                If need.Width > w.ClientSize.Width OrElse need.Height > w.ClientSize.Height Then
                    w.MaximumSize = Size.Empty
                    w.ClientSize = New Size(Math.Max(need.Width, w.ClientSize.Width), Math.Max(need.Height, w.ClientSize.Height))
                    Dim area As Rectangle = Screen.FromControl(w).WorkingArea
                    w.Location = New Point(Math.Max(area.Left, Math.Min(w.Left, area.Right - w.Width)), Math.Max(area.Top, Math.Min(w.Top, area.Bottom - w.Height)))
                End If
            End If
        Next
        If RunningActions Or gQueryWaiting Then Exit Sub
        RunningActions = True
        Try
            While gReaderActions.Count > 0
                gReaderActions.Dequeue().Invoke()
            End While
            If Not waiting_for_autodisplay_on Then AnimationStep()
        Catch ex As Exception
            show_message(ex.ToString, "SE-FIT")
        Finally
            RunningActions = False
        End Try
    End Sub

    ''' <summary>Sends the queued animation commands up to the next autodisplay_on marker, which the reader waits for.</summary>
    Private Sub AnimationStep()
        While gAnimationIndex < gAnimationCommands.Count
            Dim c As String = gAnimationCommands(gAnimationIndex)
            gAnimationIndex += 1
            SendCommand(c, gSEProcess)
            If c.Contains("autodisplay_on") Then
                waiting_for_autodisplay_on = True
                Exit Sub
            End If
        End While
        If gAnimationIndex > 0 Then
            gAnimationCommands.Clear()
            gAnimationIndex = 0
        End If
    End Sub

    Private Sub txtCommand_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtCommand.KeyDown
        If e.KeyCode = Keys.Enter Then
            ProcessCommand(txtCommand.Text.Trim)
            txtCommand.Text = ""
            e.SuppressKeyPress = True
        ElseIf e.KeyCode = Keys.Up And lstCommandHistory.Items.Count > 0 Then
            If ghistoryindex > 0 Then ghistoryindex -= 1
            txtCommand.Text = lstCommandHistory.Items(ghistoryindex).ToString
        ElseIf e.KeyCode = Keys.Down And lstCommandHistory.Items.Count > 0 Then
            ghistoryindex = Math.Min(ghistoryindex + 1, lstCommandHistory.Items.Count - 1)
            txtCommand.Text = lstCommandHistory.Items(ghistoryindex).ToString
        End If
    End Sub

    Private Sub lstCommandHistory_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstCommandHistory.DoubleClick
        If lstCommandHistory.SelectedIndex >= 0 Then
            gComRepeated = True
            ProcessCommand(lstCommandHistory.SelectedItem.ToString)
        End If
    End Sub

    Private Sub cbDoHessianSeek_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cbDoHessianSeek.Click
        gDoHessianSeek = cbDoHessianSeek.Checked
        SendCommand("hessian_seek_idx := " & If(gDoHessianSeek, "1", "0"), gSEProcess)
    End Sub

    Private Sub tbGapConstant_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tbGapConstant.KeyDown
        If e.KeyCode = Keys.Enter And tbGapConstant.Text <> "" Then
            gGapConstant = tbGapConstant.Text
            ProcessCommand("gap_constant := " & gGapConstant)
        End If
    End Sub

    Public Sub mnuLoadDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLoadDF.Click
        dlgOpenFile.Filter = "Surface Evolver files (*.fe;*.dmp)|*.fe;*.dmp|All files (*.*)|*.*"
        If dlgOpenFile.ShowDialog() = DialogResult.OK Then
            gOriginalFilename = dlgOpenFile.FileName
            get_dir_name()
            LoadFEDMP(gOriginalFilename, True)
            tsComboBoxPath_Append(Path.GetDirectoryName(gOriginalFilename))
        End If
    End Sub

    Public Sub mnuLoadCommands_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLoadCommands.Click
        dlgOpenFile.Filter = "Command files (*.cmd;*.ses;*.txt)|*.cmd;*.ses;*.txt|All files (*.*)|*.*"
        If dlgOpenFile.ShowDialog() = DialogResult.OK Then
            DumpCurrent()
            ProcessCommand(("read """ & dlgOpenFile.FileName & """").Replace("\", "/"))
        End If
    End Sub

    Public Sub mnuImportSTL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuImportSTL.Click
        dlgOpenFile.Filter = "STL files (*.stl)|*.stl|All files (*.*)|*.*"
        If dlgOpenFile.ShowDialog() = DialogResult.OK Then
            stlform.stlfilename = dlgOpenFile.FileName
            stlform.ShowDialog()
            If stlform.myDialogResult = DialogResult.OK Then
                gOriginalFilename = Path.ChangeExtension(stlform.stlfilename, ".dmp")
                get_dir_name()
                LoadFEDMP(gOriginalFilename, True)
            End If
        End If
    End Sub

    ''' <summary>Lists the .fe/.dmp files (as tsMenuFe/tsMenuDmp choose) of the folder in tsComboBoxPath.</summary>
    Public Sub LoadListView()
        lvFiles.Items.Clear()
        If Not Directory.Exists(tsComboBoxPath.Text) Then Exit Sub
        For Each ext As String In {"*.fe", "*.dmp"}
            If (ext = "*.fe" And tsMenuFe.Checked) Or (ext = "*.dmp" And tsMenuDmp.Checked) Then
                For Each f As String In Directory.GetFiles(tsComboBoxPath.Text, ext)
                    lvFiles.Items.Add(Path.GetFileName(f)).Tag = f
                Next
            End If
        Next
        TabControlLeft.SelectedTab = tabFiles
    End Sub

    Public Sub tsComboBoxPath_Append(ByVal path As String)
        If Not tsComboBoxPath.Items.Contains(path) Then
            tsComboBoxPath.Items.Insert(0, path)
            If tsComboBoxPath.Items.Count > tsComboBoxPathMax Then tsComboBoxPath.Items.RemoveAt(tsComboBoxPathMax)
        End If
        tsComboBoxPath.Text = path
    End Sub

    Private Sub tsComboBoxPath_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles tsComboBoxPath.SelectedIndexChanged, tsMenuFe.Click, tsMenuDmp.Click
        LoadListView()
    End Sub

    Private Sub lvFiles_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvFiles.DoubleClick
        If lvFiles.SelectedItems.Count = 0 Then Exit Sub
        gOriginalFilename = lvFiles.SelectedItems(0).Tag.ToString
        get_dir_name()
        LoadFEDMP(gOriginalFilename, True)
    End Sub

    ''' <summary>Writes the convergence-run advanced settings in frmConvRunAdvSetup's format.</summary>
    Public Sub CRASSave()
        Try
            Using w As New StreamWriter(bwdpath & "communication\history\conv_run_adv_setup.txt")
                w.WriteLine("do_jiggle = " & If(gDoJiggle, "1", "0"))
                w.WriteLine("cl_refine = " & If(gCLRefine, "1", "0"))
                w.WriteLine("run_time_constr_adj = " & If(gRunTimeConstrAdj, "1", "0"))
                w.WriteLine("geom_elem_order = " & gGeomElemOrder.ToString)
                w.WriteLine("do_hessian_seek = " & If(gDoHessianSeek, "1", "0"))
                w.WriteLine("do_hessian = " & If(gDoHessian, "1", "0"))
                w.WriteLine("do_eigen_value = " & If(gDoEigenvalue, "1", "0"))
                w.WriteLine("vertex_fix_for_hessian = " & If(gVertFixHes, "1", "0"))
                w.WriteLine("bond_print = " & If(gBondPrint, "1", "0"))
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Reads the settings CRASSave and frmConvRunAdvSetup write back into the globals.</summary>
    Public Sub Open_ConvRunAdvSetup(ByVal FName As String)
        Dim f As String = bwdpath & "communication\history\conv_run_adv_setup.txt"
        If Not File.Exists(f) Then Exit Sub
        For Each s As String In File.ReadAllLines(f)
            Dim w As String() = s.Split("="c)
            If w.Length < 2 Then Continue For
            Dim v As String = w(1).Trim
            Select Case w(0).Trim
                Case "do_jiggle" : gDoJiggle = (v = "1")
                Case "cl_refine" : gCLRefine = (v = "1")
                Case "run_time_constr_adj" : gRunTimeConstrAdj = (v = "1")
                Case "geom_elem_order" : gGeomElemOrder = CInt(v)
                Case "do_hessian_seek" : gDoHessianSeek = (v = "1")
                Case "do_hessian" : gDoHessian = (v = "1")
                Case "do_eigen_value" : gDoEigenvalue = (v = "1")
                Case "vertex_fix_for_hessian" : gVertFixHes = (v = "1")
                Case "bond_print" : gBondPrint = (v = "1")
            End Select
        Next
        cbDoHessianSeek.Checked = gDoHessianSeek
    End Sub

    ''' <summary>The "Build" control panel: frmPrebuiltTemplate filled from gParName/gParVal/gUserScriptName.</summary>
    Public Sub control_panel(ByVal showControl As Boolean)
        frmPrebuiltTemplate.Text = "Build"
        If frmPrebuiltTemplate.Created Then frmPrebuiltTemplate.frmPrebuiltTemplate_Load(Me, EventArgs.Empty)
        If showControl Then
            frmPrebuiltTemplate.Show()
            gfrmPrebuiltTemplateOpened = True
        End If
    End Sub

    Public Sub control_panel_cleanup()
        frmPrebuiltTemplate.Hide()
        gfrmPrebuiltTemplateOpened = False
    End Sub

    ''' <summary>Re-shows the current build window.</summary>
    Private Sub tsbBuildMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbBuildMode.Click
        utility_win_display_mode(gUtility_win_prebuilt_geom_id)
    End Sub

    Private Sub tsbTankColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbTankColor.Click
        frmContainerColor.Show()
    End Sub

    ''' <summary>Shows the engine's graphics window in 005's model; with no graphics window only its place is kept.</summary>
    Public Sub ResizeSEGraphWin2(ByVal WinState As Integer)
        gRequestMoveOpenGLWindow = True
    End Sub

    ''' <summary>Keeps the engine's graphics window (if any) over the graphics tab.</summary>
    Public Sub TabControlRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TabControlRight.Click
        gTabControlRightOpenGLSelected = (TabControlRight.SelectedIndex = 0)
        If gTabControlRightOpenGLSelected Then
            Dim p As Point = TabControlRight.PointToScreen(Point.Empty)
            Move_OpenGL_Window(p.X, p.Y, TabControlRight.Width, TabControlRight.Height)
        End If
    End Sub

    Public Sub SplitContainer1_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles SplitContainerMain.SizeChanged, SplitContainerRight.SplitterMoved
        gRequestMoveOpenGLWindow = True
    End Sub

    ''' <summary>Its button is hidden and disabled (frmPrebGeoms).</summary>
    Public Sub channel_net(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Public Sub tsbParList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbParList.Click, mnuParameters.Click
        gfrmParameters.Show()
        gfrmParametersOpened = True
        parameterUpdate()
        histogramUpdate()
    End Sub

    ''' <summary>Steps through the undo dumps written by DumpCurrent.</summary>
    Private Sub UndoRedo(ByVal stepIdx As Integer)
        If stepIdx < 0 And gDmpFileInd = gDmpFileIndStart Then Exit Sub
        Dim i As Integer = (gDmpFileInd + stepIdx + maxdump + 1) Mod (maxdump + 1)
        If stepIdx > 0 And i = gDmpFileIndUD Then Exit Sub
        Dim f As String = bwdpath & gDmpFilePath & gTempUndoFile & i.ToString & ".dmp"
        If Not File.Exists(f) Then Exit Sub
        gDmpFileInd = i
        If File.Exists(f.Replace(".dmp", ".te")) Then Open_Total_Energy(f.Replace(".dmp", ".te"))
        quiet_load("load """ & f.Replace("\", "/") & """", Not gComEchoed)
    End Sub

    Private Sub Undo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbUndo.Click, mnuUndo.Click
        UndoRedo(-1)
    End Sub

    Private Sub Redo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRedo.Click, mnuRedo.Click
        UndoRedo(1)
    End Sub

    Private Sub mnuPreProcessing_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPreProcessing.Click
        gfrmPreProcessing.Show()
    End Sub

    Private Sub mnuConstraintSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuConstraintSetup.Click
        gfrmConstraintSetup.Show()
    End Sub

    Private Sub mnuBatchScript_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBatchScript.Click
        gfrmBatchScript.Show()
    End Sub

    Private Sub mnuCsvConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCsvConvert.Click
        gfrmcsvconvert.Show()
    End Sub

    Private Sub mnuPostScriptSaving_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPostScriptSaving.Click
        gfrmPostScriptSaving.Show()
    End Sub

    ''' <summary>The vertices found go to the file chosen here (gVOSPFilename).</summary>
    Private Sub mnuVertOnSpecPlane_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuVertOnSpecPlane.Click
        Using dlg As New SaveFileDialog With {.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"}
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            gVOSPFilename = dlg.FileName.Replace("\", "/")
        End Using
        gfrmVertOnSpecPlane.Show()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Close()
    End Sub

    Private Sub mnuEditor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEditor.Click
        utility_win_display_mode(2)
    End Sub

    Private Sub mnuSetupState_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSetupState.Click
        gfrmSetupState.Show()
    End Sub

    Private Sub mnuConvRunSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuConvRunSetup.Click
        gIsolatedConvergenceRun = True
        ' The designer's size shows only the settings part; the run controls lie below and right of it.
        gfrmConvRunSetup.AutoSize = True
        gfrmConvRunSetup.Show()
    End Sub

    Private Sub mnuConvRunAdvSetup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuConvRunAdvSetup.Click
        frmConvRunAdvSetup.Show()
    End Sub

    ''' <summary>On OK the sweep starts from the parameter file the dialog wrote.</summary>
    Private Sub mnuParIncRun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuParIncRun.Click
        gfrmParIncRun.ShowDialog()
        If gfrmParIncRun.myDialogResult = DialogResult.OK Then
            TabControlLeft.SelectedTab = tabPSF
            ParIncMachineFilename = gfrmParIncRun.txbBatchInputFileName
            ParIncMachineInitialize()
        End If
    End Sub

    Private Sub mnuScatterPlot_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuScatterPlot.Click
        gfrmScatterPlot.Show()
    End Sub

    Private Sub mnuAnimation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAnimation.Click
        gfrmAnimation.Show()
        gfrmAnimationOpened = True
    End Sub

    Private Sub mnuGraphics_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGraphics.Click
        gtbGraphics.Show()
        gtbGraphicsOpened = True
    End Sub

    Private Sub mnuOGLBackColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOGLBackColor.Click
        gfrmOGLBackColor.Show()
        gfrmOGLBackColorOpened = True
    End Sub

    Private Sub mnuClipView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuClipView.Click
        gClipViewMode = True
        gSliceViewMode = False
        gfrmClipViewSetup.Show()
    End Sub

    Private Sub mnuSliceView_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSliceView.Click
        gSliceViewMode = True
        gClipViewMode = False
        gfrmSliceViewSetup.Show()
    End Sub

    Private Sub mnuControlPanel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuControlPanel.Click
        control_panel(True)
    End Sub

    Private Sub mnuTotalEnergy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTotalEnergy.Click
        TabControlRight.SelectedTab = tabPageEnergyGraph
        gfrmtegraphOpened = True
    End Sub

    Private Sub mnuOutput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOutput.Click
        ' Filled once shown and sized: Mono wraps a hidden box's text again as it shows, and at the designer's
        ' width (18 px before Load sizes the window) wrapping 200,000 characters takes minutes.
        gOutForm.Show()
        gOutForm.txtOutput.Text = gOutputContent
    End Sub

    Private Sub mnuShowGraphingVariablesWindow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowGraphingVariablesWindow.Click
        gfrmGraphingVarParentWinOpened = mnuShowGraphingVariablesWindow.Checked
        gfrmGraphingVarParentWin.Visible = gfrmGraphingVarParentWinOpened
        ProcessCommand("sefit_graphing_active := " & If(gfrmGraphingVarParentWinOpened, "1", "0"))
    End Sub

    Private Sub mnuShow2DGraphingVariablesWindow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShow2DGraphingVariablesWindow.Click
        gfrm2DGraphingVarParentWinOpened = mnuShow2DGraphingVariablesWindow.Checked
        gfrm2DGraphingVarParentWin.Visible = gfrm2DGraphingVarParentWinOpened
        ProcessCommand("sefit_2D_graphing_active := " & If(gfrm2DGraphingVarParentWinOpened, "1", "0"))
    End Sub

    Private Sub mnuWelcome_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWelcome.Click
        gfrmStartUp.Show()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click
        gfrmAboutFIT.ShowDialog()
    End Sub

End Class
