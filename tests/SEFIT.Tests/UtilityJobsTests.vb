' Drives the main program's utility windows end to end on the UI thread. Each test gets the
' running main window from ModuleTests.Started and opens a window by invoking its menu handler
' through reflection. It then fills that window's controls by name, clicks its buttons, and checks
' the engine's output, files on disk or window state. Folder gives a test its own temp directory,
' WaitEngine waits until queued engine commands have run by echoing a marker, and WhileModal arms
' a timer that dismisses a modal dialog from inside its blocking call. The windows are shared
' globals, so several tests hide what they opened and restore the settings they changed.
Imports System.IO
Imports System.Reflection
Imports SE_Interface
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' The utility windows of the main program, opened as the main window opens
' them, from the program's start with the engine stand-in running Debian's evolver.
Public Class UtilityJobsTests

    Private Shared Function Folder(name As String) As String
        ' The directory name joins the test's name with the current process id, so separate test
        ' processes never share files. CreateDirectory does nothing when the directory already
        ' exists, so callers delete the outputs they assert on before they run the job.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-va-" & name & "-" & Process.GetCurrentProcess().Id.ToString())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>Sends a marker after the commands queued so far and waits until the engine prints it.</summary>
    Private Shared Sub WaitEngine(f As frmSEInterface, marker As String, seconds As Integer)
        ' The printf goes through the program's own SendCommand to the gSEProcess engine, so it
        ' queues behind every command already sent. When the marker appears, the earlier commands
        ' have finished.
        UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf """ & marker & "\n""", M.G("gSEProcess")})
        ' The wait needs the marker alone on a line, LF before and CRLF after. The echoed command
        ' line does not match because there a quote comes before the marker.
        M.WaitOutput(f, vbLf & marker & vbCrLf, seconds)
    End Sub

    ''' <summary>Closes the next modal window the action opens, through the given click.</summary>
    Private Shared Sub WhileModal(closeIt As Action, modal As Action)
        ' A Windows Forms timer ticks on the UI thread's message loop, and the modal call below
        ' keeps that loop pumping. The close action therefore runs while the dialog is up, about
        ' 300 ms after the dialog opens.
        Dim closer As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    ' The timer is stopped first so the close action runs only
                                    ' once, even if the modal call keeps pumping past a second
                                    ' interval.
                                    closer.Stop()
                                    closeIt()
                                End Sub
        closer.Start()
        modal()
    End Sub

    <Fact>
    Public Sub BatchRunsTheRecordedConvergenceOnEachFileAndDumps()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                Dim dir As String = Folder("batch")
                File.WriteAllText(Path.Combine(dir, "cube.fe"), M.CubeFe)
                ' With the old dump removed, the final existence check can only pass on a file
                ' this run wrote.
                File.Delete(Path.Combine(dir, "cube_n.dmp"))
                M.Invoke(f, "mnuBatchScript_Click", Nothing, EventArgs.Empty)
                Dim batch As Form = M.Form("gfrmBatchScript")
                Assert.True(batch.Visible)
                CType(UiThread.Member(batch, "tbPath"), TextBox).Text = dir
                ' Only .fe files are taken, and each result is dumped under a generated name,
                ' which is why cube.fe is expected to yield cube_n.dmp.
                CType(UiThread.Member(batch, "cbFEfile"), CheckBox).Checked = True
                CType(UiThread.Member(batch, "cbDMPfile"), CheckBox).Checked = False
                CType(UiThread.Member(batch, "cbGenerateNewDumpName"), CheckBox).Checked = True
                ' The core script as the convergence setting records it.
                CType(UiThread.Member(batch, "TextBox2"), TextBox).Text = "ps_conv_run_rough"
                M.Invoke(batch, "btnGenerateScript_Click", Nothing, EventArgs.Empty)
                ' The output is cleared so the stability line found later must come from this
                ' batch run.
                CType(UiThread.Member(f, "txtOutput"), TextBox).Clear()
                M.Invoke(batch, "btnExecuteScript_Click", Nothing, EventArgs.Empty)
                Assert.False(batch.Visible)
                ' The limit of 240 s covers the whole recorded convergence run, and the marker is
                ' queued behind it.
                WaitEngine(f, "va_batch_done", 240)
                ' The operation scripts came with the update library, so the recorded run ran.
                Assert.Contains(vbLf & "sefit_stability: stable", M.Output(f))
                Assert.True(File.Exists(Path.Combine(dir, "cube_n.dmp")))
            End Sub)
    End Sub

    <Fact>
    Public Sub DialogThatHidesItselfLeavesTheWindowsEnabled()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                Dim sweep As Form = M.Form("gfrmParIncRun")
                ' The cancel click fires from the timer while mnuParIncRun_Click is still inside
                ' the dialog's modal show. Pumping for a second afterwards lets queued messages
                ' settle before the test checks that the main window is enabled again.
                WhileModal(Sub() M.Invoke(sweep, "btnCancel_Click", Nothing, EventArgs.Empty),
                           Sub() M.Invoke(f, "mnuParIncRun_Click", Nothing, EventArgs.Empty))
                UiThread.Pump(1000)
                Assert.True(f.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub MessageShownAsTheSweepDialogOpensAnswersItsCloseButton()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                Dim fe As String = Path.Combine(Folder("msg"), "msgcube.fe")
                File.WriteAllText(fe, M.CubeFe)
                M.OpenFromFileList(f, fe)
                M.WaitOutput(f, "loadFEDMPComplete")
                ' Saved settings of a longer parameter list: the dialog's reader shows its error as the dialog opens.
                File.WriteAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "communication", "history", "msgcube.txt"),
                                   {"0"}.Concat(Enumerable.Repeat("", 45)).Concat({"0", "7"}))
                Dim sweep As Form = M.Form("gfrmParIncRun")
                Dim state As String = ""
                WhileModal(Sub()
                               ' Mono's own check before it passes a click on the window or its close button.
                               Dim box As Form = M.Form("gfrmMessageBox")
                               ' Two flags are taken while the message box is up: whether it is
                               ' visible, and whether the platform's internal XplatUI.IsEnabled
                               ' reports its window handle as enabled. The test expects "True
                               ' True".
                               state = box.Visible & " " & GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("IsEnabled", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, New Object() {box.Handle}).ToString
                               ' The box is closed first and the sweep dialog cancelled next, so
                               ' mnuParIncRun_Click returns and the assertion can run.
                               box.Close()
                               M.Invoke(sweep, "btnCancel_Click", Nothing, EventArgs.Empty)
                           End Sub,
                           Sub() M.Invoke(f, "mnuParIncRun_Click", Nothing, EventArgs.Empty))
                Assert.Equal("True True", state)
            End Sub)
    End Sub

    <Fact>
    Public Sub OutputWindowOpensAtOnceWithTheWholeOutput()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                ' The output of a long session, at its 200,000-character cap.
                M.SetG("gOutputContent", String.Concat(Enumerable.Repeat("Enter command: g 10" & vbCrLf & "  9. area:  5.99903145963373 energy:  5.99903145963373" & vbCrLf, 2600)).Substring(0, 200000))
                Dim clock As Stopwatch = Stopwatch.StartNew()
                M.Invoke(f, "mnuOutput_Click", Nothing, EventArgs.Empty)
                UiThread.Pump(100)
                Dim output As Form = M.Form("gOutForm")
                ' The time is measured from the click through the 100 ms pump, and opening with
                ' the full content must take under 5 s.
                Assert.InRange(clock.ElapsedMilliseconds, 0, 5000)
                Assert.True(output.Visible)
                Assert.Equal(200000, CType(UiThread.Member(output, "txtOutput"), TextBox).Text.Length)
                output.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub EnergyTabPlotsTheIterationsAndResets()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                Dim fe As String = Path.Combine(Folder("energy"), "cube.fe")
                File.WriteAllText(fe, M.CubeFe)
                CType(UiThread.Member(f, "txtOutput"), TextBox).Clear()
                M.OpenFromFileList(f, fe)
                M.WaitOutput(f, "loadFEDMPComplete")
                M.Invoke(f, "mnuTotalEnergy_Click", Nothing, EventArgs.Empty)
                Dim graph As frmtegraph = CType(M.G("gfrmtegraph"), frmtegraph)
                Dim reset As Button = CType(UiThread.Member(graph, "btn_TEReset"), Button)
                ' The reset before plotting empties the energy history, so tearraysize then counts
                ' only the 4 iterations of "g 4".
                reset.PerformClick()
                ' ProcessCommand takes the same path as a command typed by the user, rather than
                ' going to the engine directly as SendCommand does.
                UiThread.Module1.GetMethod("ProcessCommand").Invoke(Nothing, New Object() {"g 4"})
                WaitEngine(f, "va_energy_done", 60)
                Assert.Equal(4, CInt(M.G("tearraysize")))

                ' The list, bar and button lie inside the plot window, below the graph.
                UiThread.Pump(200)
                ' A Bottom between 1 and the client height puts the button inside the visible
                ' client area.
                Assert.InRange(reset.Bottom, 1, graph.ClientSize.Height)
                Assert.Equal("Reset", reset.Text)
                ' The energy curve is drawn in red.
                Using shot As New Bitmap(graph.Width, graph.Height)
                    Using g As Graphics = Graphics.FromImage(shot)
                        ' Calling the Paint handler with a Graphics drawn onto a bitmap captures
                        ' the window's drawing without reading the screen.
                        M.Invoke(graph, "frmtegraph_Paint", graph, New PaintEventArgs(g, New Rectangle(0, 0, graph.Width, graph.Height)))
                    End Using
                    Dim red As Integer = 0
                    ' Every second column and every row is scanned for exact Color.Red. More than
                    ' 10 such pixels shows that a curve was drawn.
                    For x As Integer = 0 To shot.Width - 1 Step 2
                        For y As Integer = 0 To shot.Height - 1
                            If shot.GetPixel(x, y).ToArgb() = Color.Red.ToArgb() Then red += 1
                        Next
                    Next
                    Assert.True(red > 10, "red pixels: " & red.ToString)
                End Using

                reset.PerformClick()
                Assert.Equal(0, CInt(M.G("tearraysize")))
            End Sub)
    End Sub

    <Fact>
    Public Sub ImagePatchingShiftsEachDumpAndCreateWithoutEncoderSaysSo()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                Dim dir As String = Folder("patch")
                For Each name As String In {"a.dmp", "b.dmp"}
                    ' The files are named .dmp but hold the cube's .fe text.
                    File.WriteAllText(Path.Combine(dir, name), M.CubeFe)
                Next
                M.Invoke(f, "mnuAnimation_Click", Nothing, EventArgs.Empty)
                Dim animation As Form = M.Form("gfrmAnimation")
                CType(UiThread.Member(animation, "txbFolderName"), TextBox).Text = dir
                ' The offset is 2 along x and 0 along the other axes.
                CType(UiThread.Member(animation, "tbXOffset"), TextBox).Text = "2"
                CType(UiThread.Member(animation, "tbYOffset"), TextBox).Text = "0"
                CType(UiThread.Member(animation, "tbZOffset"), TextBox).Text = "0"
                M.Invoke(animation, "btnImgPatchOK_Click", Nothing, EventArgs.Empty)
                M.WaitOutput(f, vbLf & "__image_patching_end__" & vbCrLf, 120)
                ' Waiting for the end marker is not enough, because anything the job queued after
                ' it must also finish before the files are checked.
                Sync(f)
                ' Each dump gets an _offset copy in postprocess, and the patched result lands in
                ' the folder itself.
                Assert.True(File.Exists(Path.Combine(dir, "postprocess", "a_offset.dmp")))
                Assert.True(File.Exists(Path.Combine(dir, "postprocess", "b_offset.dmp")))
                Assert.True(File.Exists(Path.Combine(dir, "offsetimage_patches.dmp")))
                Dim bar As Form = M.Form("gfrmPBar")
                Assert.False(bar.Visible)
                ' The bar is hidden again after the job, but its value shows it advanced.
                Assert.True(CType(UiThread.Member(bar, "ProgressBar1"), ProgressBar).Value > 0)

                ' The encoder is an outside program: without it the window says so.
                Dim here As String = Environment.CurrentDirectory
                Try
                    M.Invoke(animation, "btnCreate_Click_1", Nothing, EventArgs.Empty)
                Finally
                    ' The working directory is restored even if the handler throws. Later code,
                    ' such as the viewer tests, builds paths from Environment.CurrentDirectory.
                    Environment.CurrentDirectory = here
                End Try
                Dim box As Form = M.Form("gfrmMessageBox")
                Assert.True(box.Visible)
                Assert.Equal("Cannot find mencoder", CType(UiThread.Member(box, "tbMsg"), TextBox).Text)
                box.Hide()
                animation.Hide()
            End Sub)
    End Sub

    Private Shared Sub Sync(f As frmSEInterface)
        ' The marker is unique to this call (a GUID with no dashes), so a marker already in the
        ' output from an earlier wait cannot end this one.
        WaitEngine(f, "va_sync_" & Guid.NewGuid().ToString("N"), 120)
    End Sub

    <Fact>
    Public Sub CsvBecomesAnHtmlPageWithLinks()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                Dim dir As String = Folder("csv")
                Dim csv As String = Path.Combine(dir, "sweep.csv")
                ' There are two data rows, one naming a .dmp and one a .png, so the test sees
                ' third-column file names turned into links.
                File.WriteAllText(csv, "name,value,file" & vbLf & "run1,1.5,run1_n.dmp" & vbLf & "run2,2.5,frame2.png" & vbLf)
                File.Delete(Path.Combine(dir, "sweep.htm"))
                ' Mono's engine-less WebBrowser fails in the whole process once any WebBrowser is disposed (the
                ' resource test disposes a second converter); a live one starts it again, as at the program's start.
                Dim browser As New WebBrowser()
                M.Invoke(f, "mnuCsvConvert_Click", Nothing, EventArgs.Empty)
                Dim convert As Form = M.Form("gfrmcsvconvert")
                Assert.True(convert.Visible)
                ' The open and save dialogs are answered as a user answers them.
                Dim dialogs As FileDialog() = {CType(UiThread.Member(convert, "OpenFileDialog1"), FileDialog), CType(UiThread.Member(convert, "SaveFileDialog1"), FileDialog)}
                Dim field As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                Dim answer As New Windows.Forms.Timer With {.Interval = 300}
                AddHandler answer.Tick, Sub()
                                            For Each dlg As FileDialog In dialogs
                                                ' The platform's FileDialog keeps its window,
                                                ' file-name box and Open/Save button in private
                                                ' fields, read here by name. The open dialog gets
                                                ' the csv path typed in; the save dialog keeps the
                                                ' name it proposes, which the asserts expect to be
                                                ' sweep.htm.
                                                Dim window As Form = CType(GetType(FileDialog).GetField("form", field).GetValue(dlg), Form)
                                                If window IsNot Nothing AndAlso window.Visible Then
                                                    If TypeOf dlg Is OpenFileDialog Then CType(GetType(FileDialog).GetField("fileNameComboBox", field).GetValue(dlg), ComboBox).Text = csv
                                                    CType(GetType(FileDialog).GetField("openSaveButton", field).GetValue(dlg), Button).PerformClick()
                                                End If
                                            Next
                                        End Sub
                ' Open is clicked on the converter window, the active one.
                convert.Activate()
                UiThread.Pump(200)
                answer.Start()
                Try
                    ' PerformClick blocks first in the open dialog and then in the save dialog,
                    ' and the timer answers both.
                    CType(UiThread.Member(convert, "btnOpen"), Button).PerformClick()
                Finally
                    answer.Stop()
                    ' The extra browser is disposed in Finally, whatever the click did.
                    browser.Dispose()
                End Try
                Dim page As String = File.ReadAllText(Path.Combine(dir, "sweep.htm"))
                ' The header stays as it is. Data rows get ", " between fields, and file names
                ' become anchors linking to themselves.
                Assert.Contains("name,value,file<BR>", page)
                Assert.Contains("run1, 1.5, <a href=""run1_n.dmp"">run1_n.dmp</a><BR>", page)
                Assert.Contains("<a href=""frame2.png"">frame2.png</a>", page)
                Assert.EndsWith("</html>" & vbCrLf, page)
                CType(UiThread.Member(convert, "btnQuit"), Button).PerformClick()
                Assert.False(convert.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAboutAndMessages()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                ' Settings: Update applies and saves the values and tells the engine.
                M.Invoke(f, "mnuSetupState_Click", Nothing, EventArgs.Empty)
                Dim setup As Form = M.Form("gfrmSetupState")
                Assert.True(setup.Visible)
                Dim freq As TextBox = CType(UiThread.Member(setup, "txbTEGraphFreq"), TextBox)
                ' The old values are kept so they can be written back, and saved again, at the
                ' end.
                Dim oldFreq As String = freq.Text
                Dim log As CheckBox = CType(UiThread.Member(setup, "cbTotalEnergyLog"), CheckBox)
                Dim oldLog As Boolean = log.Checked
                freq.Text = "7"
                log.Checked = True
                CType(UiThread.Member(f, "txtOutput"), TextBox).Clear()
                M.Invoke(setup, "btnUpdate_Click", Nothing, EventArgs.Empty)
                Assert.Equal(7, CInt(M.G("teupdatefrequency")))
                Assert.Contains("te_update_freq = 7", File.ReadAllText(CStr(M.G("bwdpath")) & "communication/history/setup_state.txt"))
                ' The checked log box reaches the engine as goEnergyLogIdx := 1, and its echo
                ' shows the command arrived.
                M.WaitOutput(f, "Enter command: goEnergyLogIdx := 1")
                ' A decimal frequency is refused with a message and changes nothing.
                freq.Text = "2.5"
                M.Invoke(setup, "btnUpdate_Click", Nothing, EventArgs.Empty)
                ' The refused value leaves teupdatefrequency at the 7 set above.
                Assert.Equal(7, CInt(M.G("teupdatefrequency")))
                CType(M.G("gfrmMessageBox"), Form).Hide()
                freq.Text = oldFreq
                log.Checked = oldLog
                M.Invoke(setup, "btnUpdate_Click", Nothing, EventArgs.Empty)
                setup.Hide()

                ' About opens again after its Close.
                Dim about As Form = M.Form("gfrmAboutFIT")
                ' The loop runs twice because the second opening proves that the first Close left
                ' the window able to show again.
                For n As Integer = 1 To 2
                    WhileModal(Sub() CType(UiThread.Member(about, "btnClose"), Button).PerformClick(),
                               Sub() M.Invoke(f, "mnuAbout_Click", Nothing, EventArgs.Empty))
                    UiThread.Pump(600)
                    Assert.False(about.Visible)
                Next

                ' A message closes itself once its minute is up; the next one opens anew.
                UiThread.Module1.GetMethod("show_message").Invoke(Nothing, New Object() {"first note", "Test"})
                Dim box As frmMessageBox = CType(M.G("gfrmMessageBox"), frmMessageBox)
                Assert.True(box.Visible)
                Assert.Equal("Test", box.Text)
                ' Setting closeRequest does what the end of the minute does, so after a 500 ms
                ' pump the box has closed itself.
                box.closeRequest = True
                UiThread.Pump(500)
                Assert.False(box.Visible)
                UiThread.Module1.GetMethod("show_message").Invoke(Nothing, New Object() {"second note", "Test"})
                ' The global is read again because the next message may come in a new box.
                box = CType(M.G("gfrmMessageBox"), frmMessageBox)
                Assert.True(box.Visible)
                Assert.Equal("second note", CType(UiThread.Member(box, "tbMsg"), TextBox).Text)
                box.Hide()
            End Sub)
    End Sub
End Class
