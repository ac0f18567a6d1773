' Drives the levolver.exe solver from a Windows Forms viewer. On load the form finds the
' executable, creates a set of timestamp-named files under communication\in, out and br, starts
' the executable with that name and sends it start-up commands. A list box holds the .fe or .dmp
' files of one folder, filled from the check boxes, the path box or the browse dialog. Each load
' path turns the chosen file into a quoted load command with forward slashes and passes it to
' SendCommand for gSEProcess, so StartSE must run first. Resizing the form minimizes or restores
' the solver's graphics window, found by its LayerID title.
Imports System.IO
Imports System
Imports System.Threading
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Collections.ObjectModel

Public Class frmSEViewer

    '*******************************************************************************************************************************
    ' Private and module level variables used in this form only
    '*******************************************************************************************************************************
    Private Const ExeName As String = "levolver.exe"
    Private WorkingDir As String = "fe"
    Private Const DOCPATH As String = "doc\evolver.htm"
    ''' <summary>
    ''' The value includes its own double quotes, so it can go into a command string as a quoted
    ''' name without adding any.
    ''' </summary>
    Private Const OUTNAME As String = """data_out.dat"""
    Private RunScript As Boolean = False
    Private DataFilePrinted As Boolean = False

    Private ScriptFile As String
    Private Sides As Integer
    Private FixedDraw As Boolean = False
    Private VerticesX(0) As Double
    Private VerticesY(0) As Double
    Private MinX As Double
    Private MinY As Double
    Private MaxX As Double
    Private MaxY As Double
    Private ReSizeInd As Integer = 0
    Private allocated As Boolean
    Private hConsoleWindow As IntPtr
    Private hOldParent As IntPtr
    'types
    Private Structure POINTAPI
        Dim X As Long
        Dim Y As Long
    End Structure
    Private Structure RECT
        Dim Left As Long
        Dim Top As Long
        Dim Right As Long
        Dim Bottom As Long
    End Structure
    'end types
    'show window constants
    Private Const SW_HIDE = 0
    Private Const SW_SHOWNORMAL = 1
    Private Const SW_SHOWMINIMIZED = 2
    Private Const SW_SHOWMAXIMIZED = 3
    Private Const SW_SHOWNOACTIVATE = 4
    Private Const SW_SHOW = 5
    Private Const SW_MINIMIZE = 6
    Private Const SW_SHOWMINNOACTIVE = 7
    Private Const SW_SHOWNA = 8
    Private Const SW_RESTORE = 9
    Private Const SW_SHOWDEFAULT = 10
    Private Const SW_FORCEMINIMIZE = 11
    Private Const SW_MAX = 11
    Private Structure WINDOWPLACEMENT
        Dim length As Long
        Dim flags As Long
        Dim showCmd As Long
        Dim ptMinPosition As POINTAPI
        Dim ptMaxPosition As POINTAPI
        Dim rcNormalPosition As RECT
    End Structure
    Private Declare Function GetWindowPlacement Lib "user32" _
    (ByVal hwnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Integer
    Private Declare Function SetWindowPlacement Lib "user32" _
    (ByVal hwnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Integer
    Private Declare Function ShowWindowAsync Lib "user32" _
    (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Integer
    Private Declare Function GetConsoleWindow Lib "kernel32" () As IntPtr
    Private Declare Function AllocConsole Lib "kernel32" () As Boolean
    Private Declare Function FreeConsole Lib "kernel32" () As Boolean
    Private Declare Function SetParent Lib "user32" (ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr

    Private Declare Function GetWindowTextLength Lib "user32" _
        Alias "GetWindowTextLengthA" (ByVal hwnd As Long) As Long

    Private Declare Function GetWindowText Lib "user32" _
        Alias "GetWindowTextA" (ByVal hwnd As Long, _
        ByVal lpString As String, ByVal cch As Long) As Long
    Private Declare Function IsWindowVisible Lib "user32" _
        (ByVal hwnd As Long) As Long
    Private Declare Function GetDesktopWindow Lib "user32" () As Long
    Private Declare Function GetWindow Lib "user32" _
        (ByVal hwnd As Long, ByVal wCmd As Long) As Long
    Private Const GW_HWNDFIRST = 0
    Private Const GW_HWNDLAST = 1
    Private Const GW_HWNDNEXT = 2
    Private Const GW_HWNDPREV = 3
    Private Const GW_OWNER = 4
    Private Const GW_CHILD = 5


    ''' <summary>
    ''' Runs on MouseEnter, not GotFocus, so the form takes focus whenever the pointer moves over
    ''' it; frmSEInterface_MouseClick handles the same event.
    ''' </summary>
    Private Sub frmSEInterface_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me.Focus()
    End Sub

    Private Sub SEInteface_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Control.CheckForIllegalCrossThreadCalls = False 'Set this so update text box event can get around thread handling errors


        ' The dump and file-name queues start empty each time the form loads.
        queue_dump.Clear()
        queue_fname.Clear()

        getscreensize()


        'resize the SE window
        Me.SetDesktopLocation(CInt((gWin_work_area_width - 800) / 2), gWin_work_area_height - 105)
        Try

            ' bwdpath ends in a backslash for building Windows paths, and fwdpath is the same path
            ' with forward slashes for the solver's commands; StartSE reads both and may replace
            ' them.
            bwdpath = Environment.CurrentDirectory
            fbdDir.SelectedPath = bwdpath
            bwdpath += "\"
            fwdpath = bwdpath.Replace("\", "/")

            StartSE()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

        ' Each argument is taken as a full file path; an empty or very short argument stops the
        ' loop, leaving later arguments unread.
        For Each Argument As String In My.Application.CommandLineArgs
            If Argument = "" Then Exit For
            If Argument.Length < 3 Then Exit For
            Try
                Dim temp As String
                temp = Argument.TrimEnd
                ' An argument with no directory separator makes Substring throw, and the catch then leaves
                ' the whole Load handler.
                Me.txtBoxPath.Text = temp.Substring(0, temp.LastIndexOf(IO.Path.DirectorySeparatorChar))
                ' gExtName keeps everything after the last dot, for example "fe" for
                ' "C:\work\drop.fe", and btnDelete_Click later rebuilds the list from it.
                gExtName = temp.Remove(0, temp.LastIndexOf(".") + 1)
                ' Only a lower-case ".dmp" ending counts as a dump; any other ending ticks the fe
                ' box. The list is refreshed (also when the box was ticked already) and the file selected.
                If temp.Substring(temp.Length - 4) = ".dmp" Then
                    Me.dmpCheck.Checked = True
                Else
                    Me.feCheck.Checked = True
                End If
                feCheck_CheckedChanged(Nothing, EventArgs.Empty)
                ' The list holds full paths, so the argument is matched whole; if it is not in the
                ' list, IndexOf returns -1 and the selection is cleared.
                Me.fList.SelectedIndex = Me.fList.Items.IndexOf(temp)
                temp = temp.Replace("\", "/")
                Me.Text = "Surface Evolver Viewer" & " [" & temp & "]"
                temp = "load " & Chr(34) & temp & Chr(34)
                ' As in the other list-based load paths, the form is switched to command mode
                ' before the load command is sent.
                If gCommandMode = False Then ChangeMode()
                SendCommand("quietload on", gSEProcess)
                SendCommand(temp, gSEProcess)
                If gFixView = True Then
                    SendCommand("quiet on", gSEProcess)
                    SendCommand("read " & Chr(34) & "lib/viewfile.ses" & Chr(34), gSEProcess)
                    SendCommand("quiet off", gSEProcess)
                End If

            Catch ex As Exception
                Exit Sub
            End Try
        Next


    End Sub

    ''' <summary>
    ''' A second handler of the same Load event; it only turns off AutoSize, and the screen sizes it
    ''' reads are not kept.
    ''' </summary>
    Private Sub frmSEInterface_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ss_width As Integer = Screen.PrimaryScreen().Bounds.Width
        Dim ss_height As Integer = Screen.PrimaryScreen().Bounds.Height
        Me.AutoSize = False

    End Sub

    ''' <summary>
    ''' Also bound to MouseEnter; it takes focus only when the form does not already have it.
    ''' </summary>
    Private Sub frmSEInterface_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

        If Me.Focused = False Then
            Me.Focus()
        End If

    End Sub

    Private Sub frmSEInterface_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        If Me.WindowState = FormWindowState.Minimized Then
            'minimize se grahics window
        End If
        ' Runs on every resize, whatever the window state, so the graphics window is minimized
        ' first and is brought back only when the form is in the Normal state; when the form is
        ' maximized it stays minimized.
        Call ResizeSEGraphWin(SW_SHOWMINNOACTIVE)

        If Me.WindowState = FormWindowState.Normal Then Call ResizeSEGraphWin(SW_RESTORE)


    End Sub

    Private Sub frmSEInterface_keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        Dim re As String
        re = "f"
        If CStr(e.KeyChar) = re Then

        End If


    End Sub

    Private Sub frmSEInterface_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


    End Sub

    Private Sub frmSEInterface_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' Sets up the file link to the solver and starts it. If the executable cannot be found it sets
    ''' merr to False and returns before any file or process is created, and frmSEInterface_Closing
    ''' then leaves gSEProcess alone.
    ''' </summary>
    Public Sub StartSE()

        '*******************************************************************************************************************************
        ' Start the SE process
        '*******************************************************************************************************************************

        Dim gTempRedoFile As String = ""
        Dim undoFile As String = ""
        Dim i As Integer = 0
        Dim timeD0 As Date = #1/1/2000#
        Dim timeOld As Date = timeD0
        Dim timeDmpFile As Date
        ' Look for levolver.exe in the current directory. If not found try \evolver\ on the same drive, then C:\evolver\
        If File.Exists(bwdpath & "levolver.exe") = False Then
            ' Remove(2) keeps only the drive letter and colon, so "D:\work\" becomes
            ' "D:\evolver\".
            bwdpath = bwdpath.Remove(2) & "\evolver\"
            fwdpath = bwdpath.Replace("\", "/")
            fbdDir.SelectedPath = bwdpath
            If File.Exists(bwdpath & "levolver.exe") = False Then
                bwdpath = "C:\evolver\"
                fwdpath = bwdpath.Replace("\", "/")
                fbdDir.SelectedPath = bwdpath
                If File.Exists(bwdpath & "levolver.exe") = False Then
                    MessageBox.Show("File Layer Mode Error: Cannot find a valid levolver.exe installation. Please exit and reinstall.")
                    merr = False
                    Exit Sub
                Else
                    merr = True
                End If
            Else
                merr = True
            End If
        Else

            merr = True
        End If


        Dim stamp As Date = Now
        Dim tries As Integer = 0
        ' Looks for a timestamp with no file yet in communication\in, moving one second ahead
        ' while the name is taken. A free name sets tries to 30, which the increment lifts to 31
        ' and ends the loop; if the names for 12-00-00 and 12-00-01 exist, the stamp ends at
        ' 12-00-02. The search gives up after 31 taken seconds.
        Do

            If Not File.Exists(bwdpath & "communication\in\" & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".txt") Then
                tries = 30
            Else
                stamp = stamp.AddSeconds(1)

            End If
            tries = tries + 1

        Loop Until tries > 30



        ' LayerID is both passed to the solver by StartgSEProcess and compared with window titles
        ' in ResizeSEGraphWin, so the two must stay the same string.
        LayerID = "Fluid Interface Tool Graphics ID " & stamp.ToString("yyyy-MM-dd_HH-mm-ss")
        LayerFile = stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".txt"
        ' True only when all 31 tried names were taken; then no file is opened and the solver is
        ' not started.
        If File.Exists(bwdpath & "communication\in\" & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".txt") Then
            MessageBox.Show("File Layer Mode Error: Cannot create file in " & bwdpath & "communication\in\")
        Else
            ' The out file is created empty and closed at once so that the read stream below can
            ' open it with FileMode.Open; the in and br writers stay open in FITINsw and FITBRsw.
            FITINsw = File.AppendText(bwdpath & "communication\out\" & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".txt")
            FITINsw.Close()
            FITINsw = File.AppendText(bwdpath & "communication\in\" & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".txt")
            FITBRsw = File.AppendText(bwdpath & "communication\br\" & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".txt")
            'Create Output File Read Stream
            Try

                ' Opened read-only with FileShare.ReadWrite so another process may keep writing
                ' the file while this form reads it.
                FITOUTfs = New IO.FileStream(bwdpath & "communication\out\" & stamp.ToString("yyyy-MM-dd_HH-mm-ss") & ".txt", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                FITOUTsr = New IO.StreamReader(FITOUTfs)
                If Not Directory.Exists(bwdpath & "communication\history\") Then
                    MkDir(bwdpath & "communication\history\")
                End If

                ' Finds the undo dump with the newest write time among indices 0 to maxdump and
                ' sets gDmpFileIndUD to the index after it. Times before the start of 2000 are
                ' ignored, and on equal times the higher index wins because the test uses <=.
                Do While (i <= maxdump)
                    undoFile = bwdpath & "communication\history\" & gTempUndoFile & i.ToString & ".dmp"
                    timeDmpFile = (File.GetLastWriteTime(undoFile))

                    If File.Exists(undoFile) And timeD0 <= timeDmpFile Then
                        timeD0 = File.GetLastWriteTime(undoFile)
                        gDmpFileIndUD = i + 1
                    End If
                    i = i + 1

                Loop

                ' The next index wraps past maxdump to 0, and the current index gDmpFileInd is the
                ' one before it, wrapping from -1 to maxdump. If the newest dump is index 3, the
                ' next and start index is 4 and the current is 3; if it is maxdump, the next is 0
                ' and the current is maxdump.
                If gDmpFileIndUD > maxdump Then
                    gDmpFileIndUD = 0
                End If

                gDmpFileIndStart = gDmpFileIndUD
                gDmpFileInd = gDmpFileIndUD - 1
                If gDmpFileInd < 0 Then
                    gDmpFileInd = maxdump
                End If
                ' Mode and state flags are reset before the process starts, so the form begins in
                ' file mode, not command mode.
                gFileMode = True
                gCommandMode = False

                gGraphicsMode = False
                gLRDefined = False
                gRefined = False
                lr = 0.5
                ReDim gCommandArray(0)
                ' The process must exist before ProcessCommand and SendCommand, which all address
                ' gSEProcess.
                Call StartgSEProcess(ExeName)
                Call ProcessCommand(fwdpath & "fe/blank.fe")

                'Kick the first time off ?no update
                SendCommand("s", gSEProcess)
                SendCommand("q", gSEProcess)
                ' Later relative names in commands are taken against the fe folder under the
                ' install path.
                SendCommand("chdir " & Chr(34) & fwdpath & "fe" & Chr(34), gSEProcess)

                'basic initialization commands
                A_Flag = True
                SendCommand("v", gSEProcess)
                SendCommand("A", gSEProcess)
                SendCommand("", gSEProcess)

                gfrmParametersOpened = True

                'histogram
                hiRequestFlag = True
                SendCommand("histogram(edge where not fixed, length)", gSEProcess)

                hiRequestFlag = True
                SendCommand("histogram(facet where not fixed, area)", gSEProcess)

                If Not gComEchoed Then
                    'Turn echo to graphics off
                    SendCommand("quiet on", gSEProcess)
                    SendCommand("quietload on", gSEProcess)
                End If

            Catch er As Exception
                MessageBox.Show(er.ToString)
                ' On failure two "q" lines are written straight to the in file and flushed,
                ' bypassing SendCommand.
                FITINsw.WriteLine("q")
                FITINsw.WriteLine("q")
                FITINsw.Flush()
            End Try


        End If

    End Sub


    ''' <summary>
    ''' Builds the command line from LayerFile, gX and LayerID, with -S fixed to "-1:0:0" from X, Y
    ''' and Z. For stamp 2024-05-01_12-00-00 the arguments read -F=2024-05-01_12-00-00.txt, the
    ''' given -X value, -G= with the quoted ID, and -S=-1:0:0.
    ''' </summary>
    Public Sub StartgSEProcess(ByVal exefile As String) 'Start an instance of gseprocess.exe

        'A new Process object is created to start the gseprocess.exe
        gSEProcess = New Process

        Dim X As Integer = -1

        Dim Y As Integer = 0

        Dim Z As Integer = 0

        With gSEProcess.StartInfo

            'Start information is described by a ProcessStartInfo object. The
            'important members are the file name and the working directory. The
            'standard error and input are redirected, then the window is hidden.
            .FileName = bwdpath & exefile
            .Arguments = " -F=" & LayerFile & " -X=" & gX & " -G=""" & LayerID & """ -S=" & X.ToString & ":" & Y.ToString & ":" & Z.ToString
            ' UseShellExecute must be False for redirection; standard input and error are
            ' redirected, standard output is not, and no console window is created.
            .UseShellExecute = False
            .CreateNoWindow = True
            .RedirectStandardError = True
            .RedirectStandardInput = True
            .WorkingDirectory = fwdpath
            .WindowStyle = ProcessWindowStyle.Hidden
            .RedirectStandardOutput = False

        End With

        'Start the process
        gSEProcess.Start()

        If gSEProcess.PriorityClass.Equals(ProcessPriorityClass.Idle) Then

        End If

    End Sub

    ''' <summary>
    ''' Creates a new output thread running DisplayOutput, which has an empty body, and starts
    ''' gErrorThread as it stands without creating it here.
    ''' </summary>
    Private Sub StartgOutputThread()

        'Now wrap the standard output and error in threads
        gOutputThread = New Threading.Thread(New Threading.ThreadStart(AddressOf DisplayOutput))
        With gOutputThread
            .Name = "StandardOutput"
            .Start()
        End With

        With gErrorThread
            .Name = "StandardError"
            .Start()
        End With

    End Sub

    Private Sub DisplayOutput() 'Thread that displays output from a process

    End Sub

    Public Sub SetDisplayText(ByVal aTextBox As TextBox, ByVal newText As String) 'Add new text to existing text in a textbox

        'This sub checks the length of the text in a text box against the
        'maxlength property before adding the new text. If the total text would be
        'greater than the maxlength text is removed from the beginning of the
        'existing text in the box, so that the new text will fit without
        'exceding the maxlength size.
        If (aTextBox.Text.Length + newText.Length) > aTextBox.MaxLength Then
            ' When the text would pass MaxLength, only the last 1000 characters are kept before
            ' appending; with MaxLength 2000, 1990 characters present and 20 new, the box ends
            ' with 1000 + 20 = 1020 characters.
            aTextBox.Text = Strings.Right(aTextBox.Text, 1000)
        End If
        aTextBox.AppendText(newText)

    End Sub

    ''' <summary>
    ''' The solver is killed only when CheckExit allows it and the executable was found; a solver
    ''' that has already exited is left as it is. The close is cancelled only when CheckExit refuses.
    ''' </summary>
    Private Sub frmSEInterface_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If CheckExit() = True Then
            If merr = True Then
                If gSEProcess.HasExited = False Then
                    gSEProcess.Kill()
                End If
            End If
        Else
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' Applies one show command, such as SW_SHOWMINNOACTIVE or SW_RESTORE, to the top-level window
    ''' whose title equals LayerID.
    ''' </summary>
    Private Sub ResizeSEGraphWin(ByVal WinState As Integer)

        Dim wp As WINDOWPLACEMENT
        Dim api As Integer
        Dim lastError As Integer
        Dim windowPtr As IntPtr
        Dim cmdShow As Integer = WinState
        'make sure the variable is big enough
        wp.length = Len(wp)

        Try
        ' Every process with a titled main window is checked, and its placement is read into wp,
        ' but only the window whose title matches LayerID receives the show command.
        For Each myp As Process In System.Diagnostics.Process.GetProcesses()
            If Not String.IsNullOrEmpty(myp.MainWindowTitle) Then
                windowPtr = myp.MainWindowHandle

                api = GetWindowPlacement(windowPtr, wp)
                lastError = Err.LastDllError
                If myp.MainWindowTitle.Equals(LayerID) Then

                    ' ShowWindowAsync posts the change to the other process's window, so this call
                    ' does not wait for that process to handle it.
                    ShowWindowAsync(windowPtr, cmdShow)
                End If

            End If
        Next
        Catch ex As TypeLoadException ' no user32 (Mono): no graphics window to place
        End Try

    End Sub

    ''' <summary>
    ''' True only when the window has a non-empty title, is visible and has no owner window; each
    ''' failed test leaves the result False.
    ''' </summary>
    Private Function IsTopLevelWindow(ByVal app_hwnd As Long) As Boolean
        ' If this window has a title, it is visible.
        Dim is_top_level As Boolean = False


        If Len(WindowText(app_hwnd)) = 0 Then

        ElseIf IsWindowVisible(app_hwnd) = 0 Then
            ' If this window is visible, it might be a top-level window.
            ' If it has an owner window, it is not a top-level window.
        ElseIf GetWindow(app_hwnd, GW_OWNER) <> 0 Then

        Else
            is_top_level = True

        End If

        Return is_top_level

    End Function

    ' Return the window's title.
    Private Function WindowText(ByVal app_hwnd As Long) As String
        Dim txt_len As Long
        Dim txt As String
        Dim ret_len As Long

        ' See how many characters are in the window's title.
        txt_len = GetWindowTextLength(app_hwnd)

        ' make a space-filled string to hold the title.
        txt = Space$(txt_len + 1)

        ' Get the title.
        ret_len = GetWindowText(app_hwnd, txt, txt_len + 1)

        ' It should equal txt_len.
        Return Strings.Left(txt, ret_len)
    End Function


    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub


    Private Sub mnuLoadMore_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only sets the flag; this handler has no Handles clause, so it runs only if wired up
        ' elsewhere.
        gfrmDMPAutoLoadOpened = True
    End Sub


    ''' <summary>
    ''' Keeps at most six digits after a decimal point and drops the rest, changing s in place. For
    ''' "x=3.14159265, y" the digits 141592 are kept, 65 are dropped, and the comma resets the
    ''' count, giving "x=3.141592, y".
    ''' </summary>
    Public Sub TrimNumbers(ByRef s As String)
        Dim i As Integer = 0
        Dim NumIt As Integer = 0
        Dim success As String = ""
        Dim IsDec As Boolean = False

        While i < s.Length

            ' After six decimal digits further digits are skipped, and the first non-digit is kept
            ' and ends the decimal part.
            If NumIt = 6 Then
                If Not Char.IsDigit(s.Chars(i)) Then
                    success += s.Chars(i)
                    IsDec = False
                    NumIt = 0
                End If
            Else
                success += s.Chars(i)
                If IsDec Then
                    If Char.IsDigit(s.Chars(i)) Then
                        NumIt += 1
                    Else
                        ' Any non-digit, including a second dot, ends the decimal part, so in
                        ' "1.2.3456789" the digits after the second dot are kept unchanged.
                        IsDec = False
                        NumIt = 0
                    End If
                Else
                    If s.Chars(i) = "." Then
                        IsDec = True
                    End If
                End If
            End If
            i += 1
        End While
        s = success
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse1.Click

        Dim indw As Integer
        Dim dr As DialogResult = dlgOpenFile.ShowDialog()
        Dim file As String = ""

        If dr = Windows.Forms.DialogResult.OK Then
            file = dlgOpenFile.FileName.TrimEnd
            indw = file.LastIndexOf(IO.Path.DirectorySeparatorChar)
            ' Removes the last separator and everything after it, keeping the folder: for
            ' "C:\a\b.fe", indw is 4 and the five characters "\b.fe" go, leaving "C:\a".
            Me.txtBoxPath.Text = file.Remove(indw, file.Remove(0, indw + 1).Length + 1)

            Dim gExtNameInd As Integer = file.LastIndexOf(".")

            gExtName = file.Remove(0, gExtNameInd + 1)
            getFlist(gExtName)
        End If
        ' If the dialog was cancelled, file is "" and Remove on it throws, so the catch ends the
        ' handler without sending a load. This path sends the load without checking gCommandMode,
        ' unlike the list handlers.
        Try
            Dim ix As Integer
            For ix = 0 To Me.fList.Items.Count - 1
                ' GetFiles returns full paths, so the list entry is compared with the dialog's
                ' full file name.
                If Me.fList.Items(ix).ToString = file Then
                    Me.fList.SelectedIndex = ix
                End If
            Next
            Me.Text = "SE-FIT Viewer" & " [" & (file.Remove(0, indw + 1)) & "]"
            file = file.Replace("\", "/")
            file = "load " & Chr(34) & file & Chr(34)
            SendCommand("quietload on", gSEProcess)
            SendCommand(file, gSEProcess)
            If gFixView = True Then
                SendCommand("quiet on", gSEProcess)
                SendCommand("read " & Chr(34) & "lib/viewfile.ses" & Chr(34), gSEProcess)
                SendCommand("quiet off", gSEProcess)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists the folder's top-level .fe or .dmp files as full paths. A missing folder leaves the
    ''' list as it was; any other extension clears it and adds nothing.
    ''' </summary>
    Private Sub getFlist(ByVal ext As String)

        Dim files As ReadOnlyCollection(Of String)
        Dim file As String
        Dim finfo As String
        Dim searchTypes As String()


        If Not Directory.Exists(Me.txtBoxPath.Text) Then
            Exit Sub
        End If


        Me.fList.Items.Clear()
        If ext = "fe" Then
            searchTypes = New String() {"*.fe"}

            files = My.Computer.FileSystem.GetFiles(Me.txtBoxPath.Text, FileIO.SearchOption.SearchTopLevelOnly, searchTypes)
            For Each file In files
                Me.fList.Items.Add(file)
            Next
        End If
        If ext = "dmp" Then
            searchTypes = New String() {"*.dmp"}
            files = My.Computer.FileSystem.GetFiles(Me.txtBoxPath.Text, FileIO.SearchOption.SearchTopLevelOnly, searchTypes)
            For Each finfo In files
                Me.fList.Items.Add(finfo)

            Next
        End If

    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ' With nothing selected, SelectedItem is Nothing and the call on it throws, so the catch
        ' sends no command.
        Try
            Dim file As String = Me.fList.SelectedItem.ToString.TrimEnd
            file = file.Replace("\", "/")
            file = "load " & Chr(34) & file & Chr(34)
            If gCommandMode = False Then ChangeMode()
            SendCommand("quietload on", gSEProcess)
            SendCommand(file, gSEProcess)
            If gFixView = True Then
                SendCommand("quiet on", gSEProcess)
                ' The view script is named relative to the solver's current folder here; loadFile
                ' prefixes it with fwdpath instead.
                SendCommand("read " & Chr(34) & "lib/viewfile.ses" & Chr(34), gSEProcess)
                SendCommand("quiet off", gSEProcess)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Steps forward and wraps from the last item to the first; with nothing selected (index -1) it
    ''' moves to item 0. With five items, index 4 goes to 0.
    ''' </summary>
    Private Sub btnFwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFwd1.Click

        If Me.fList.Items.Count < 1 Then
            Exit Sub
        End If

        Dim m As Integer = Me.fList.Items.Count() - 1
        If Me.fList.SelectedIndex = m Then
            Me.fList.SelectedIndex = 0
        Else
            Me.fList.SelectedIndex = Me.fList.SelectedIndex + 1
        End If
        Dim file As String = Me.fList.SelectedItem.ToString.TrimEnd
        Call loadFile(file)
    End Sub


    ''' <summary>
    ''' Shared by the forward, backward and delete buttons. The title shows only the part after the
    ''' last backslash, and the load and the optional view script are sent between "autodisplay off"
    ''' and "autodisplay on".
    ''' </summary>
    Private Sub loadFile(ByVal FName As String)


        Me.Text = "SE-FIT Viewer" & " [" & (FName.Remove(0, FName.LastIndexOf("\") + 1)) & "]"
        FName = FName.Replace("\", "/")
        FName = "load " & Chr(34) & FName & Chr(34)
        If gCommandMode = False Then ChangeMode()
        SendCommand("quietload on", gSEProcess)
        SendCommand("autodisplay off", gSEProcess)
        SendCommand(FName, gSEProcess)
        If gFixView = True Then
            SendCommand("quiet on", gSEProcess)
            SendCommand("read " & Chr(34) & fwdpath & "lib/viewfile.ses" & Chr(34), gSEProcess)
            SendCommand("quiet off", gSEProcess)
        End If
        SendCommand("autodisplay on", gSEProcess)
    End Sub

    Private Sub btnBwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBwd1.Click

        If Me.fList.Items.Count < 1 Then
            Exit Sub
        End If

        Dim m As Integer = Me.fList.Items.Count() - 1
        ' Backward wraps from the first item to the last; with nothing selected (index -1) it
        ' starts at the last item.
        If Me.fList.SelectedIndex <= 0 Then
            Me.fList.SelectedIndex = m
        Else
            Me.fList.SelectedIndex = Me.fList.SelectedIndex - 1
        End If


        Dim file As String = Me.fList.SelectedItem.ToString.TrimEnd
        Call loadFile(file)

    End Sub

    ''' <summary>
    ''' Bound to DoubleClick, not SelectedIndexChanged, so a plain selection change loads nothing;
    ''' only a double-click sends the load.
    ''' </summary>
    Private Sub fList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fList.DoubleClick

        If Me.fList.SelectedItem Is Nothing Then Exit Sub
        Dim file As String = Me.fList.SelectedItem.ToString.TrimEnd
        file = file.Replace("\", "/")
        file = "load " & Chr(34) & file & Chr(34)
        If gCommandMode = False Then ChangeMode()
        SendCommand("quietload on", gSEProcess)
        SendCommand(file, gSEProcess)
        If gFixView = True Then
            SendCommand("quiet on", gSEProcess)
            SendCommand("read " & Chr(34) & "lib/viewfile.ses" & Chr(34), gSEProcess)
            SendCommand("quiet off", gSEProcess)
        End If

    End Sub

    Private Sub txtBoxPath_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBoxPath.KeyDown
        ' Runs only for the Enter key, when the box does not hold "n/a" and names an existing
        ' folder.
        If e.KeyCode = Keys.Enter And Not Me.txtBoxPath.Text = "n/a" And Directory.Exists(Me.txtBoxPath.Text) Then
            Dim searchTypes As String()
            Dim files As ReadOnlyCollection(Of String)
            Dim file As String
            Dim finfo As String
            ' Like the check-box handler, this replaces the list with the matches; a folder that
            ' does not exist leaves the list as it was.
            Me.fList.Items.Clear()
            ' Both boxes can be ticked, and then the list holds all .fe files followed by all .dmp
            ' files.
            If Me.feCheck.Checked Then
                searchTypes = New String() {"*.fe"}

                files = My.Computer.FileSystem.GetFiles(Me.txtBoxPath.Text, FileIO.SearchOption.SearchTopLevelOnly, searchTypes)
                For Each file In files
                    Me.fList.Items.Add(file)
                Next
            End If
            If Me.dmpCheck.Checked Then
                searchTypes = New String() {"*.dmp"}
                files = My.Computer.FileSystem.GetFiles(Me.txtBoxPath.Text, FileIO.SearchOption.SearchTopLevelOnly, searchTypes)
                For Each finfo In files
                    Me.fList.Items.Add(finfo)

                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both check boxes. A folder that does not exist leaves the list unchanged; with
    ''' neither box ticked the list ends empty.
    ''' </summary>
    Private Sub feCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dmpCheck.CheckedChanged, feCheck.CheckedChanged
        If Not Directory.Exists(Me.txtBoxPath.Text) Then
            Exit Sub
        End If
        Dim searchTypes As String()
        Dim files As ReadOnlyCollection(Of String)
        Dim file As String
        Dim finfo As String
        Me.fList.Items.Clear()
        If Me.feCheck.Checked Then
            searchTypes = New String() {"*.fe"}

            files = My.Computer.FileSystem.GetFiles(Me.txtBoxPath.Text, FileIO.SearchOption.SearchTopLevelOnly, searchTypes)
            For Each file In files
                Me.fList.Items.Add(file)
            Next
        End If
        If Me.dmpCheck.Checked Then
            searchTypes = New String() {"*.dmp"}
            files = My.Computer.FileSystem.GetFiles(Me.txtBoxPath.Text, FileIO.SearchOption.SearchTopLevelOnly, searchTypes)
            For Each finfo In files
                Me.fList.Items.Add(finfo)

            Next
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete1.Click
        Dim ix As Integer = Me.fList.SelectedIndex
        Dim fileName As String = ""
        ' With nothing selected there is nothing to delete, so no confirmation is shown.
        If ix < 0 Then Exit Sub
        Dim result As DialogResult = MessageBox.Show("This file will be permanantly deleted !!!", "SE-FIT", MessageBoxButtons.OKCancel)
        If result = DialogResult.OK Then
            File.Delete(Me.fList.SelectedItem.ToString.TrimEnd)
            ' The list is rebuilt from gExtName, which is set by the last browse or file argument
            ' rather than by the check boxes.
            getFlist(gExtName)
            ' Keeps the same position after deletion, moving back one when the last item was
            ' removed: deleting index 2 of three leaves two items and selects index 1. If the list
            ' ends empty, nothing is loaded.
            If ix > Me.fList.Items.Count - 1 Then ix = Me.fList.Items.Count - 1
            If ix < 0 Then Exit Sub
            Me.fList.SelectedIndex = ix
            fileName = Me.fList.SelectedItem.ToString.TrimEnd
            Call loadFile(fileName)

        Else
            Exit Sub
        End If
    End Sub

    Private Sub btnSaveView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveView.Click
        Call SaveView()

    End Sub

End Class
