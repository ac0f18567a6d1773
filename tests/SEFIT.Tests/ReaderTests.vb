' Tests the engine-output reader and the engine queries by driving the real main window through
' reflection helpers on the UI thread. Each scenario loads a cube model, then either lets the
' window's timer feed the engine's out-file to Module1.ReadOutputLine, or calls ReadOutputLine
' directly with single lines. The tests share process-wide globals read and written through G and
' SetG, so each test sets the flags it depends on and restores shared ones in Finally blocks.
' Scratch files go to a temp folder keyed by process id.
Imports System.IO
Imports SE_Interface
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' The engine output reader and the engine queries, through the program's own code: the
' main window's timer reads the engine's out-file and Module1.ReadOutputLine parses each line.
Public Class ReaderTests
    ''' <summary>
    ''' Returns one scratch folder per test process; CreateDirectory does nothing if the folder
    ''' already exists, so every caller gets the same path.
    ''' </summary>
    Private Shared Function Work() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-reader-" & Process.GetCurrentProcess().Id.ToString())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Writes the cube model to the scratch folder, opens it through the file list and waits for
    ''' the engine, failing early if loadFEDMPComplete never appears in the command output.
    ''' </summary>
    Private Shared Function LoadCube(f As frmSEInterface) As String
        Dim fe As String = Path.Combine(Work(), "cube.fe")
        File.WriteAllText(fe, MainWindowTests.CubeFe)
        MainWindowTests.OpenFromFileList(f, fe)
        MainWindowTests.Sync(f)
        Assert.Contains("loadFEDMPComplete", MainWindowTests.Output(f))
        Return fe
    End Function

    ''' <summary>
    ''' Calls the module's ReadOutputLine as a static method (Nothing target) with one engine line
    ''' and returns its Boolean result.
    ''' </summary>
    Private Shared Function Line(text As String) As Boolean
        Return CBool(UiThread.Module1.GetMethod("ReadOutputLine").Invoke(Nothing, New Object() {text}))
    End Function

    <Fact>
    Public Sub ParametersWindowListsParametersTargetsAndHistogram()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                LoadCube(f)
                f.tsbParList_Click(Nothing, EventArgs.Empty)
                Dim p As Form = CType(MainWindowTests.G("gfrmParameters"), Form)
                Dim plist As ListBox = CType(UiThread.Member(p, "plist"), ListBox)
                Dim hist As ListBox = CType(UiThread.Member(p, "ListBox1"), ListBox)
                ' AndAlso binds tighter than OrElse, so this waits for more than three histogram
                ' rows with no histogram request pending, or for more than 22 rows in any state.
                M.Wait(Function() hist.Items.Count > 3 AndAlso Not CBool(MainWindowTests.G("hiRequestFlag")) OrElse hist.Items.Count > 22)
                Assert.True(p.Visible)
                Assert.StartsWith("Body", plist.Items(0).ToString.Trim)
                ' The second parameter row is split on runs of spaces, and its second token must
                ' be "1".
                Assert.Equal("1", plist.Items(1).ToString.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(1))
                Assert.Contains(plist.Items.Cast(Of Object), Function(o) o.ToString.Contains("bond") AndAlso o.ToString.Contains("0.5"))
                ' Choosing a parameter row fills the name and value boxes the way the window reads them.
                plist.SelectedIndex = plist.Items.IndexOf(plist.Items.Cast(Of Object).First(Function(o) o.ToString.Contains(" bond ")))
                Assert.Equal("bond", CType(UiThread.Member(p, "txtName"), TextBox).Text)
                Assert.Equal("0.5", CType(UiThread.Member(p, "txtValue"), TextBox).Text)
                ' A value in exponent notation keeps its exponent, and a cleared selection leaves the boxes as they are.
                plist.SelectedIndex = plist.Items.Add("9. tiny  2.50e-10")
                Assert.Equal("2.50e-10", CType(UiThread.Member(p, "txtValue"), TextBox).Text)
                plist.ClearSelected()
                ' Clearing the selection first keeps the boxes at "2.50e-10"; the added row is
                ' then removed so the list holds only the window's own rows again.
                plist.Items.RemoveAt(plist.Items.Count - 1)
                ' The first histogram row is the edge-length header; a later row ending in " 24"
                ' and the facet-area header must follow it.
                Assert.Equal("histogram(edge where not fixed, length)", hist.Items(0).ToString)
                Assert.Contains(hist.Items.Cast(Of Object), Function(o) o.ToString.Trim.EndsWith(" 24"))
                Assert.Contains(hist.Items.Cast(Of Object), Function(o) o.ToString = "histogram(facet where not fixed, area)")
            End Sub)
    End Sub

    <Fact>
    Public Sub ConvergenceRunSetupShowsTheVertexCount()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                LoadCube(f)
                ' Blanking the global first means the later check can only pass if the query wrote
                ' a fresh answer.
                M.SetG("gVertNumber", "")
                ' The query waits for the engine's answer: the caller reads the global on the next line.
                UiThread.Module1.GetMethod("get_nonfixed_vertex_number").Invoke(Nothing, Nothing)
                Assert.Equal("14", MainWindowTests.G("gVertNumber"))
                UiThread.Module1.GetMethod("get_computation_tolerance").Invoke(Nothing, Nothing)
                Dim tol As Integer
                ' The tolerance must parse as an integer below zero.
                Assert.True(Integer.TryParse(CStr(MainWindowTests.G("gCompTol")), tol) AndAlso tol < 0)
                Dim hist As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "communication", "history", "Conv_Run_Setup.ses")
                ' The saved setup history is removed, so the check below does not depend on a file
                ' left by an earlier run.
                If File.Exists(hist) Then File.Delete(hist)
                ' The form object is fetched before the menu click; the load handler below is then
                ' invoked on that same instance.
                Dim setup As Form = CType(MainWindowTests.G("gfrmConvRunSetup"), Form)
                f.GetType().GetMethod("mnuConvRunSetup_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, New Object() {Nothing, EventArgs.Empty})
                Assert.True(CBool(MainWindowTests.G("gIsolatedConvergenceRun")))
                ' The form fills itself as it loads; an earlier test may have loaded it already.
                setup.GetType().GetMethod("Open_Conv_Run_Setup", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(setup, New Object() {Nothing, EventArgs.Empty})
                Assert.Equal("14", CType(UiThread.Member(setup, "tbVertNumberC"), TextBox).Text)
                setup.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub ShortSweepAdvancesByItself()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                LoadCube(f)
                ' Suffixing the process id gives each test run its own sweep folder under work.
                Dim folder As String = "h5sweep" & Process.GetCurrentProcess().Id.ToString()
                Directory.CreateDirectory(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "work", folder))
                Dim par As String = Path.Combine(Work(), "sweep.txt")
                ' The parameter file names bond and holds the line "0.1 0.1 0.3"; the checks below
                ' expect three completed sweep points, the last at bond=0.3.
                File.WriteAllText(par, "bond" & vbLf & "0.1 0.1 0.3" & vbLf)
                M.SetG("gParStudyFolderName", folder)
                M.SetG("ParIncMachineFilename", par)
                M.SetG("gSwpParCnt", 1)
                M.SetG("gSelectParCnt", 0)
                M.SetG("gParStudyID", 1)
                ' As the sweep dialog's parSorting leaves them: unused slots empty.
                Dim lines As String() = CType(MainWindowTests.G("ParIncMachineLine"), String())
                ' Slots 0 to 4 are blanked so no leftover machine line from another test is taken
                ' as part of this sweep.
                For i As Integer = 0 To 4
                    lines(i) = ""
                Next
                ' The output shown is capped and behind the reader: the sweep's own output is counted in the engine's out-file.
                Dim outFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "communication", "out", CStr(MainWindowTests.G("LayerFile")))
                ' Recording the out-file length before the sweep starts lets the count below read
                ' only what the sweep appended.
                Dim start As Long = New FileInfo(outFile).Length
                UiThread.Module1.GetMethod("ParIncMachineInitialize", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, Nothing)
                Assert.True(CBool(MainWindowTests.G("gParIncMachineRunning")))
                ' Each "Parameter Sweep Function Complete" from the engine moves the sweep to its next point.
                M.Wait(Function() Not CBool(MainWindowTests.G("gParIncMachineRunning")), 240)
                Assert.False(CBool(MainWindowTests.G("gParIncMachineRunning")))
                Assert.Contains("bond=0.3", CType(UiThread.Member(f, "tbPSFdetails"), TextBox).Text)
                Dim sweep As String
                ' FileShare.ReadWrite allows this read while the engine may still hold the
                ' out-file open for writing.
                Using fs As New FileStream(outFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite), sr As New StreamReader(fs)
                    fs.Position = start
                    ' Removing carriage returns makes CRLF and LF output count alike.
                    sweep = sr.ReadToEnd().Replace(vbCr, "")
                End Using
                ' The removed text is a line feed plus the 33-character completion line, 34
                ' characters per hit; three hits remove 102 characters, and 102 \ 34 = 3. Only
                ' completions at the start of a line are counted.
                Assert.Equal(3, (sweep.Length - sweep.Replace(vbLf & "Parameter Sweep Function Complete", "").Length) \ 34)
            End Sub)
    End Sub

    <Fact>
    Public Sub OutputSettingOffKeepsTheCommandWindowQuiet()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                LoadCube(f)
                Dim before As String = MainWindowTests.Output(f)
                ' Settings, "Command window output show" off (frmSetupState sets the flag so).
                M.SetG("gTxtOutputFlag", False)
                Try
                    Dim box As TextBox = CType(UiThread.Member(f, "txtCommand"), TextBox)
                    ' With output shown off, this command's answer must not reach the command
                    ' window.
                    box.Text = "print 40+2"
                    MainWindowTests.Invoke(f, "txtCommand_KeyDown", box, New KeyEventArgs(Keys.Enter))
                    ' The engine still answers: the reader takes the answer of a query sent after it.
                    M.SetG("gVertNumber", "")
                    UiThread.Module1.GetMethod("get_nonfixed_vertex_number").Invoke(Nothing, Nothing)
                    Assert.Equal("14", MainWindowTests.G("gVertNumber"))
                    ' The window text must equal its text from before the command, so neither the
                    ' print answer nor the query answer was added.
                    Assert.Equal(before, MainWindowTests.Output(f))
                Finally
                    ' WaitOutput reads the command window.
                    M.SetG("gTxtOutputFlag", True)
                End Try
                ' Runs after the flag is back on, so the wait can see the command window again.
                MainWindowTests.Sync(f)
            End Sub)
    End Sub

    <Fact>
    Public Sub ReaderRules_StabilityLineDumpQueueAndSweepErrors()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                ' Stability result of the convergence scripts.
                M.SetG("gParIncMachineRunning", False)
                ' An "unstable" line with a number sets stable False, marks the eigenvalue valid
                ' and stores -0.25.
                Line("sefit_stability: unstable -0.25")
                Assert.False(CBool(MainWindowTests.G("stable")))
                Assert.True(CBool(MainWindowTests.G("gLowestEigenValid")))
                Assert.Equal(-0.25, CDbl(MainWindowTests.G("gLowestEigen")))
                ' "none" in place of a number leaves the eigenvalue marked invalid.
                Line("sefit_stability: stable none")
                Assert.True(CBool(MainWindowTests.G("stable")))
                Assert.False(CBool(MainWindowTests.G("gLowestEigenValid")))
                Dim actions As Queue(Of Action) = CType(MainWindowTests.G("gReaderActions"), Queue(Of Action))
                ' Neither stability line leaves a deferred action in the reader's queue.
                Assert.Empty(actions)

                ' A dump the engine has taken (its echo matches the queue) gets its energy file.
                Dim te As String = Path.Combine(Work(), "undo1.te")
                M.SetG("gSavete", True)
                CType(MainWindowTests.G("queue_dump"), Queue(Of String)).Enqueue("Enter command: dump ""x1.dmp""")
                CType(MainWindowTests.G("queue_fname"), Queue(Of String)).Enqueue(te)
                ' An echo that differs from the head of queue_dump writes nothing; because x1
                ' still matches on the next line, the mismatch leaves the queued entry in place.
                Line("Enter command: dump ""x0.dmp""")
                Assert.False(File.Exists(te))
                ' A matching echo writes the energy file to the path queued in queue_fname.
                Line("Enter command: dump ""x1.dmp""")
                Assert.True(File.Exists(te))
                M.SetG("gSavete", False)
                ' The graphing variables go beside it, also in a folder whose name holds ".te".
                Dim gvDir As String = Path.Combine(Work(), "a.tests")
                Directory.CreateDirectory(gvDir)
                Dim gvMenu As ToolStripMenuItem = CType(UiThread.Member(f, "mnuShowGraphingVariablesWindow"), ToolStripMenuItem)
                Dim shown As Boolean = gvMenu.Checked
                ' The graphing-variables file is written only while this menu item is checked; its
                ' earlier state is restored in Finally.
                gvMenu.Checked = True
                Try
                    CType(MainWindowTests.G("queue_dump"), Queue(Of String)).Enqueue("Enter command: dump ""x2.dmp""")
                    CType(MainWindowTests.G("queue_fname"), Queue(Of String)).Enqueue(Path.Combine(gvDir, "undo2.te"))
                    Line("Enter command: dump ""x2.dmp""")
                Finally
                    gvMenu.Checked = shown
                End Try
                Assert.True(File.Exists(Path.Combine(gvDir, "undo2.gv")))

                ' ERROR lines count as sweep errors only while a sweep runs.
                M.SetG("gPSFerrorcount", 0)
                ' With no sweep running, an ERROR line leaves the count at 0.
                Line("ERROR 2381: Syntax error: Unexpected new identifier 'foo'.")
                Assert.Equal(0, CInt(MainWindowTests.G("gPSFerrorcount")))
                M.SetG("gParIncMachineRunning", True)
                ' While a sweep runs, the same line raises the count to 1 and copies the error
                ' text into the sweep error box.
                Line("ERROR 2381: Syntax error: Unexpected new identifier 'foo'.")
                M.SetG("gParIncMachineRunning", False)
                Assert.Equal(1, CInt(MainWindowTests.G("gPSFerrorcount")))
                Assert.Contains("ERROR 2381", CType(UiThread.Member(f, "tbPSFerrorInfo"), TextBox).Text)
            End Sub)
    End Sub
End Class
