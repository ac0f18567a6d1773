''' <summary>
''' Holds the program-wide state shared by the forms and routines that drive an external evolver
''' process, together with the helpers that talk to it. Every command leaves through SendCommand,
''' which writes one line to FITINsw and flushes it, so FITINsw must be opened before any sender
''' runs, and gSEProcess must be set before ProcessCommand, ChangeMode or TerminateSE is called.
''' ProcessCommand moves among the file, command and graphics mode flags according to the command
''' text before sending it. SaveView and DumpCurrent build evolver command lines from fwdpath or
''' bwdpath plus the communication folders; DumpCurrent also queues matching entries in queue_dump
''' and queue_fname. update_total_energy_graph keeps a bounded, evenly thinned sample of energy
''' values in tearray.
''' </summary>
Module Module1
    ''' <summary>
    ''' Handle of the running evolver; ProcessCommand checks HasExited on it before sending, and
    ''' TerminateSE kills it.
    ''' </summary>
    Public gSEProcess As System.Diagnostics.Process
    Public gOutputThread As Threading.Thread
    Public gErrorThread As Threading.Thread
    Public gCommandArray As String()
    Public gExtName As String
    Public gWin_work_area_width As Integer
    Public gWin_work_area_height As Integer

    Public gParName As String()
    Public gParVal As String()
    Public LayerFile As String
    Public LayerID As String
    Public guess_variable_lower_boundary As Double
    Public guess_variable_upper_boundary As Double
    Public guess_variable_upper_boundary_found As Boolean
    Public Scriptdumpfile As String
    Public current_dump_file_name As String
    ''' <summary>
    ''' Base name for undo dumps; DumpCurrent appends the current gDmpFileIndUD and ".dmp" to it.
    ''' </summary>
    Public gTempUndoFile As String = "Temp_Dump_file"
    ''' <summary>
    ''' The value carries its own surrounding double quotes.
    ''' </summary>
    Public GoGoFile As String = """gogo_out.dat"""

    Public gOutputContent As String = ""
    Public DirName As String = "C:\"
    Public DataBaseRootPath As String = ""
    Public Last_fe_dir As String = ".\"
    Public Last_fe_dir_read As Boolean = False
    ''' <summary>
    ''' Forward-slash form, used inside command strings sent to the evolver (SaveView writes
    ''' lib/viewfile.ses under it).
    ''' </summary>
    Public fwdpath As String = "C:/evolver/"
    ''' <summary>
    ''' Backslash form, used by DumpCurrent to build the dump path before it is converted to forward
    ''' slashes.
    ''' </summary>
    Public bwdpath As String = "C:\evolver\"
    ''' <summary>
    ''' ProcessCommand keeps these three flags so that at most one is set after a mode switch; with
    ''' all three False, as at start-up, commands are sent without any mode change.
    ''' </summary>
    Public gFileMode As Boolean = False
    Public gGraphicsMode As Boolean = False
    Public gCommandMode As Boolean = False
    Public gComRepeated As Boolean = False
    Public gComEchoed As Boolean = True
    Public gFixView As Boolean = True
    Public gHasOutPutError As Boolean = False
    Public gRefined As Boolean = False
    Public gLRDefined As Boolean = False
    Public lr As Single = 0.0
    Public LrValue As String = "0.0"
    Public ghistoryindex As Integer = 0
    Public gfrmParametersOpened As Boolean = False
    Public gTotalEnergyOpened As Boolean = False
    Public gHistogramOpened As Boolean = False
    Public gfrmtegraphOpened As Boolean = False
    Public gfrmDMPAutoLoadOpened As Boolean = False
    Public gfrmPrebClosedTanksOpened As Boolean = False
    Public gfrmPrebClosedTanksLoaded As Boolean = False
    Public gfrmPrebNCTankOpened As Boolean = False
    Public gfrmPrebNCTankLoaded As Boolean = False
    Public gfrmNPrismOpened As Boolean = False
    Public gfrmNPrismLoaded As Boolean = False
    Public gfrmPrebSurfDropOpened As Boolean = False
    Public gfrmPrebSurfDropLoaded As Boolean = False
    Public gfrmEditorOpened As Boolean = False
    Public gtbGraphics As Boolean = False
    Public gtbCommands As Boolean = True
    Public gfrmHtmlHelpOpened As Boolean = False
    Public gfrmPrebTankOPOpened As Boolean = False
    Public gfrmOGLBackColorOpened As Boolean = False
    Public gHiddenEdgeShow As Boolean = False
    Public gComFormOpened As Boolean = False
    Public gComTBOpened As Boolean = False
    Public gOutputFormOpened As Boolean = False
    Public gSEGraphWinOpened As Boolean = False

    Public A_Flag As Boolean = False
    Public A_Collection_Flag As Boolean = False
    Public Get_Target_Next_Flag As Boolean = False
    Public Target_To_Parameter_Flag As Boolean = False
    Public Get_Parameter_Next_Flag As Boolean = False

    Public gDmpFileFolder As String = ""
    Public gDmpFileInd As Integer = 0
    Public gDmpFileIndUD As Integer = 0
    Public gDmpFileIndStart As Integer = 0
    Public sb As New System.Text.StringBuilder("")

    Public gGoGo As String = "{V; u; g5}3"
    Public gGoGoResponse As String = "{V; u; g5}3"
    Public gList As String = "vertex where not fixed"
    Public gListResponse As String = "vertex where not fixed"
    Public gTransformToggle As Boolean = False

    Public rho As Double = 0.0
    Public sigma As Double = 0.0
    Public length As Double = 0.0
    Public glevel As Double = 0.0
    Public bondComp As Double = 0.0
    Public unitBondComp As Double = 0.0
    Public unitBondEngComp As Double = 0.0
    ''' <summary>
    ''' Standard gravity in m/s²; the next constant is the same value in ft/s².
    ''' </summary>
    Public gConstant As Double = 9.80665
    Public gConstEng As Double = 32.17405
    Public gVertNumber As String = "256"
    Public gMaxEdgeLen As String = "0.5"
    Public len_cyl As Double = 0.0
    Public long_a As Double = 0.0
    Public long_b As Double = 0.0
    Public rad As Double = 0.0
    Public rad_a As Double = 0.0
    Public rad_b As Double = 0.0
    Public vol_total As Double = 0.0
    Public ring_baf_idx As Boolean = False

    Public load_initial As Boolean = True
    Public total_energy As Double = 0.0
    Public old_total_energy As Double = 0.0
    Public i_total_energy As Integer = 0
    Public lrRequestFlag As Boolean = False
    Public hiRequestFlag As Boolean = False
    Public hiBeginCapturingFlag As Boolean = False
    Public hi2Flag As Boolean = False
    Public lrBeginCapturingFlag As Boolean = False
    Public body1targetflag As Boolean = False
    Public gBody1target As Boolean = False

    ''' <summary>
    ''' VB bounds are inclusive, so this holds indices 0 to 2000; update_total_energy_graph fills
    ''' only 0 to 1999 before thinning.
    ''' </summary>
    Public tearray(2000) As Double
    Public tearraysize As Integer = 0
    Public tearraycount As Integer = 0
    ''' <summary>
    ''' skipsize is the stride of calls kept in tearray and doubles each time tearray fills;
    ''' tearraycount counts every call, stored or not.
    ''' </summary>
    Public teupdatefrequency As Integer = 1
    Public pngfrequency As Integer = 10
    Public skipsize As Integer = 1
    Public updateflag As Boolean = False
    Public tmpListBox As ArrayList = New ArrayList()
    '-------------------
    ' For 3D Graphing----
    Public gX As String = "1"
    '-------------------
    Public sm_state As Integer = 0
    Public idle_tick_count As Integer = 0
    Public timeouts As Integer = 100000
    Public stable As Boolean = False
    Public result_variable_2 As Double = 1.0
    Public result_variable_1 As Double = 1.0
    Public result_variable_0 As Double = 1.0
    Public guess_variable_value As Double = 1.0
    Public guess_variable_value_initial As Double = 1.0
    Public guess_variable_name As String = "BOND"
    Public iterated_variable_name As String = "GAnglePhi"
    Public iterated_variable_value As Double = 0.0
    Public iterated_variable_start As Double = 0.0
    Public iterated_variable_end As Double = 175.0
    Public iterated_variable_inc As Double = 5.0
    Public Script_automation_Output As String = "z.csv" ' save all output information to this file
    Public Script_automation_filename As String = "c:\evolver\fe\cebd_1.fe"
    Public stage_2_iteration As Integer = 1
    Public stage_2_guess_count As Integer = 1
    Public critical_number_found As Boolean = False
    Public constant_1_name As String = "CornerHalfAngle"
    Public constant_2_name As String = "ContactAngle"
    Public constant_1_value As Double = 45.0
    Public constant_2_value As Double = 45.0
    Public error_tick_count As Integer = 4500
    Public ScreenSizeIndex As Integer = 4
    Public merr As Boolean = False          ' display error dialog
    ''' <summary>
    ''' Filled in pairs by Queue_Save_Total_Energy: the nth dump command text in queue_dump belongs
    ''' with the nth .te file name in queue_fname.
    ''' </summary>
    Public queue_dump As New Queue(Of String)
    Public queue_fname As New Queue(Of String)

    Public Const FITIN As String = "communication\in\"         '  send command from Evolver to Assembly
    Public Const FITOUT As String = "communication\out\"       ' from Assembly to Evolver for refreshinging the screen and data
    Public Const FITBR As String = "communication\br\"         ' from Assembly to BR to send report date to Assembly and BR save cordinate data and output to Assembly
    ''' <summary>
    ''' The only channel SendCommand writes to; it must be open before any command is sent.
    ''' </summary>
    Public FITINsw As System.IO.StreamWriter
    Public FITOUTfs As System.IO.FileStream
    Public FITOUTsr As System.IO.StreamReader
    Public FITBRsw As System.IO.StreamWriter
    Public sr As System.IO.StreamReader
    ''' <summary>
    ''' DumpCurrent resets its index to 0 only after it passes this value, so undo dumps cycle
    ''' through indices 0 to 500, 501 files, overwriting the oldest.
    ''' </summary>
    Public Const maxdump As Integer = 500
    Public Const gDmpFilePath As String = "communication\history\"
    Public Const gHelpPath As String = "communication\doc\"
    Public Const histogram_string1 As String = "histogram(edge where not fixed, length)"
    Public Const histogram_string2 As String = "histogram(facet where not fixed, area)"
    Public last_file_layer_string As String
    ''' <summary>
    ''' Win32 window lookup and message posting from user32; Auto picks the ANSI or Unicode entry
    ''' point for the platform.
    ''' </summary>
    Public Declare Auto Function FindWindow Lib "user32" Alias "FindWindow" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    Public Declare Auto Function PostMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean

    ''' <summary>
    ''' NProcess is not used: the command goes to the FITINsw stream, and Flush pushes the line out
    ''' at once instead of leaving it in the writer's buffer.
    ''' </summary>
    Public Sub SendCommand(ByVal Input As String, ByVal NProcess As System.Diagnostics.Process)
        FITINsw.WriteLine(Input)
        FITINsw.Flush()
    End Sub

    Public Sub ProcessCommand(ByVal Command As String)
        Dim sendFlag As Boolean = False
        Dim cmdPrefix As String
        ' Once the process has exited, only the message is shown and nothing is written.
        If gSEProcess.HasExited Then
            ShowMessage("Surface Evolver has terminated, please restart the program!")
        Else
            ' In file mode any input, even an empty string as ChangeMode sends, moves the front
            ' end into command mode.
            If gFileMode Then
                gCommandMode = True
                gGraphicsMode = False
                gFileMode = False
                sendFlag = True
            ElseIf gCommandMode Then
                ' "s" enters graphics mode; "q", "x" or "exit" return to file mode; the
                ' comparisons are exact and case-sensitive.
                If Command = "s" Then
                    gCommandMode = False
                    gGraphicsMode = True
                    gFileMode = False
                ElseIf Command = "q" Or Command = "x" Or Command = "exit" Then
                    gFileMode = True
                    gCommandMode = False
                    gGraphicsMode = False
                Else
                    cmdPrefix = Command
                    ' Cuts the command to its first five characters, e.g. "list vertex" becomes
                    ' "list " and "print energy" becomes "print", so the single-letter tests on
                    ' the next line match only when the whole command is that letter.
                    If cmdPrefix.Length > 5 Then cmdPrefix = cmdPrefix.Remove(5, cmdPrefix.Length - 5)
                    If cmdPrefix <> "help " And Command <> "i" And cmdPrefix <> "print" And cmdPrefix <> "list " And cmdPrefix <> "v" And cmdPrefix <> "A" And cmdPrefix <> "h" And cmdPrefix <> "H" And Not Command.Contains("set background") Then
                        sendFlag = True
                    End If
                End If
            ElseIf gGraphicsMode Then
                ' In graphics mode only "q" or "x" leave, returning to command mode; any other
                ' input stays in graphics mode.
                If Command = "q" Or Command = "x" Then
                    gCommandMode = True
                    gGraphicsMode = False
                    gFileMode = False
                Else
                    sendFlag = True
                End If
            End If
            ' The command is sent in every mode once the process is alive, including the commands
            ' that only switch mode.
            SendCommand(Command, gSEProcess)
        End If
    End Sub

    ''' <summary>
    ''' Writes a replayable script to lib/viewfile.ses: it saves the current autodisplay value,
    ''' turns autodisplay off, assigns all sixteen view_matrix entries, then restores autodisplay if
    ''' it was on. The first printf uses &gt;&gt;&gt; and the rest use &gt;&gt;. quiet on and off
    ''' bracket the whole sequence.
    ''' </summary>
    Public Sub SaveView()
        SendCommand("quiet on", gSEProcess)
        SendCommand("printf ""oldautodisplay := (autodisplay);\n"" >>> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""autodisplay off\n"" >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[1][1] := %f\n"",view_matrix[1][1] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[1][2] := %f\n"",view_matrix[1][2] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[1][3] := %f\n"",view_matrix[1][3] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[1][4] := %f\n"",view_matrix[1][4] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[2][1] := %f\n"",view_matrix[2][1] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[2][2] := %f\n"",view_matrix[2][2] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[2][3] := %f\n"",view_matrix[2][3] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[2][4] := %f\n"",view_matrix[2][4] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[3][1] := %f\n"",view_matrix[3][1] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[3][2] := %f\n"",view_matrix[3][2] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[3][3] := %f\n"",view_matrix[3][3] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[3][4] := %f\n"",view_matrix[3][4] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[4][1] := %f\n"",view_matrix[4][1] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[4][2] := %f\n"",view_matrix[4][2] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[4][3] := %f\n"",view_matrix[4][3] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""view_matrix[4][4] := %f\n"",view_matrix[4][4] >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("printf ""if oldautodisplay then autodisplay on\n"" >> """ & fwdpath & "lib/viewfile.ses""", gSEProcess)
        SendCommand("quiet off", gSEProcess)
    End Sub

    Public Function mdlActivate() As Integer
        Return 0
    End Function

    ''' <summary>
    ''' The size class comes from the full screen height, e.g. 768 gives 3 and 1080 gives 5. The
    ''' stored width and height come from the primary screen's working area, which excludes the
    ''' taskbar.
    ''' </summary>
    Public Sub getscreensize()
        Dim screenBounds As Rectangle = My.Computer.Screen.Bounds
        If screenBounds.Height <= 600 Then
            ScreenSizeIndex = 1
        ElseIf screenBounds.Height <= 720 Then
            ScreenSizeIndex = 2
        ElseIf screenBounds.Height <= 864 Then
            ScreenSizeIndex = 3
        ElseIf screenBounds.Height <= 1024 Then
            ScreenSizeIndex = 4
        Else
            ScreenSizeIndex = 5
        End If
        gWin_work_area_width = Screen.PrimaryScreen.WorkingArea.Width
        gWin_work_area_height = Screen.PrimaryScreen.WorkingArea.Height
    End Sub

    Public Sub ShowMessage(ByVal message As String)
        MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    ''' <summary>
    ''' The parameter hides the module field of the same name. While fewer than 2000 values are
    ''' stored, only calls where tearraycount is a multiple of skipsize are kept. When the array is
    ''' full, the stride doubles and the array is thinned: index 0 stays, even indices 2 to 1998
    ''' move to 1 to 999, and the new value always goes to 1000, giving 1001 entries. Example with
    ''' skipsize 1: the 2001st call thins the array and sets skipsize to 2; the next call, with
    ''' tearraycount 2001, is skipped, and the one after is stored at index 1001.
    ''' </summary>
    Public Sub update_total_energy_graph(ByVal total_energy As Double)
        Dim i As Integer = 0
        If tearraysize < 2000 Then
            If tearraycount Mod skipsize = 0 Then
                tearray(tearraysize) = total_energy
                tearraysize = tearraysize + 1
            End If
        Else
            skipsize = 2 * skipsize
            For i = 1 To 999
                tearray(i) = tearray(i * 2)
            Next
            tearraysize = 1001
            tearray(1000) = total_energy
        End If
        tearraycount = tearraycount + 1
    End Sub

    Public Function CheckExit() As Boolean
        Return True
    End Function

    Public Sub ClearTextBox(ByVal aTextBox As TextBox)
        aTextBox.Clear()
    End Sub

    ''' <summary>
    ''' From file mode, the empty command moves ProcessCommand into command mode. From graphics
    ''' mode, "q" does the same. In command mode nothing is sent.
    ''' </summary>
    Public Sub ChangeMode()
        If gFileMode Then
            ProcessCommand("")
        ElseIf gGraphicsMode Then
            ProcessCommand("q")
            gGraphicsMode = False
        End If
    End Sub

    Public Sub OpenGraphicsForm()
    End Sub

    Public Sub TerminateSE()
        gSEProcess.Kill()
    End Sub

    ' dump the animation version history .dmp file
    'save the current file to be undone (save to gTempUndoFile (Temp_Dump_file).dmp
    Public Sub DumpCurrent()
        gDmpFileInd = gDmpFileIndUD
        Dim dumpFile As String
        Dim teFile As String
        dumpFile = bwdpath & gDmpFilePath & gTempUndoFile & gDmpFileIndUD.ToString() & ".dmp"
        teFile = dumpFile.Replace(".dmp", ".te")
        dumpFile = dumpFile.Replace("\", "/")
        dumpFile = "dump """ & dumpFile & """"
        ' Queued before the command is sent, so the pair is already in place before any reply to
        ' that command can be read.
        Queue_Save_Total_Energy(dumpFile, teFile)
        SendCommand(dumpFile, gSEProcess)
        gDmpFileIndUD = gDmpFileIndUD + 1
        If gDmpFileIndUD > maxdump Then gDmpFileIndUD = 0
    End Sub

    ''' <summary>
    ''' Neither argument is changed despite ByRef. Each call adds exactly one entry to each queue,
    ''' so dequeuing both together keeps every prompt line with its .te file name.
    ''' </summary>
    Public Sub Queue_Save_Total_Energy(ByRef dumpfile As String, ByRef filename As String)
        queue_dump.Enqueue("Enter command: " & dumpfile)
        queue_fname.Enqueue(filename)
    End Sub

End Module
