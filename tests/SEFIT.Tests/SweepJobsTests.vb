Imports System.IO
Imports SE_Interface
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' The critical value search of the parameter sweep, and stop, undo / redo, through the
' program's own code, from the main window as MainWindowTests starts it.
<Collection("Engine alone")>
Public Class SweepJobsTests
    ' A column between a fixed floor and a lid on z = height: max z of the free vertices is height.
    Private Const ColumnFe As String = "PARAMETER height = 1" & vbLf & "PARAMETER angle = 90" & vbLf &
        "constraint 1" & vbLf & "formula: z = height" & vbLf & "vertices" & vbLf &
        "1 0 0 0 fixed" & vbLf & "2 1 0 0 fixed" & vbLf & "3 1 1 0 fixed" & vbLf & "4 0 1 0 fixed" & vbLf &
        "5 0 0 1 constraint 1" & vbLf & "6 1 0 1 constraint 1" & vbLf & "7 1 1 1 constraint 1" & vbLf & "8 0 1 1 constraint 1" & vbLf &
        "edges" & vbLf & "1 1 2 fixed" & vbLf & "2 2 3 fixed" & vbLf & "3 3 4 fixed" & vbLf & "4 4 1 fixed" & vbLf &
        "5 5 6 constraint 1" & vbLf & "6 6 7 constraint 1" & vbLf & "7 7 8 constraint 1" & vbLf & "8 8 5 constraint 1" & vbLf &
        "9 1 5" & vbLf & "10 2 6" & vbLf & "11 3 7" & vbLf & "12 4 8" & vbLf &
        "faces" & vbLf & "1 1 10 -5 -9" & vbLf & "2 2 11 -6 -10" & vbLf & "3 3 12 -7 -11" & vbLf & "4 4 9 -8 -12" & vbLf &
        "5 5 6 7 8 constraint 1" & vbLf & "6 -4 -3 -2 -1 fixed" & vbLf & "bodies" & vbLf & "1 1 2 3 4 5 6 volume 1" & vbLf

    Private Shared Function Work() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-sweep-" & Process.GetCurrentProcess().Id.ToString())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Private Shared Sub Load(f As frmSEInterface, name As String, text As String)
        Dim fe As String = Path.Combine(Work(), name)
        File.WriteAllText(fe, text)
        MainWindowTests.OpenFromFileList(f, fe)
        MainWindowTests.Sync(f)
        Assert.Contains("loadFEDMPComplete", MainWindowTests.Output(f))
    End Sub

    ''' <summary>
    ''' Starts a critical value search on the column (control height from 1, variable angle from 90
    ''' by 10 to angleEnd) as the sweep dialog's critical value tab leaves it, and waits for its end.
    ''' </summary>
    Private Shared Function Search(f As frmSEInterface, hessian As Boolean, angleEnd As Double) As String
        Load(f, "column.fe", ColumnFe)
        Dim folder As String = "vdcvs" & Process.GetCurrentProcess().Id.ToString()
        Dim dir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "work", folder)
        Directory.CreateDirectory(dir)
        ' The search's limit: z max 1.005, saved by the convergence setup as the sweep dialog opens it.
        Dim setup As Form = CType(MainWindowTests.G("gfrmConvRunSetup_fine"), Form)
        CType(UiThread.Member(setup, "cbZMax"), CheckBox).Checked = True
        CType(UiThread.Member(setup, "tbzmax"), TextBox).Text = "1.005"
        setup.GetType().GetField("PSFdirectory").SetValue(setup, dir & Path.DirectorySeparatorChar)
        MainWindowTests.Invoke(setup, "btnGridResOK_Click", Nothing, EventArgs.Empty)
        setup.GetType().GetField("PSFdirectory").SetValue(setup, "")
        Dim par As String = Path.Combine(Work(), "cvs.txt")
        File.WriteAllText(par, "")
        M.SetG("gParStudyFolderName", folder)
        M.SetG("ParIncMachineFilename", par)
        M.SetG("gSwpParCnt", 0)
        M.SetG("gSelectParCnt", 0)
        M.SetG("gParStudyID", 2)
        M.SetG("gPCVSPositiveInc", True)
        ' Hessian seek on (the advanced setup's default): each eigenvalue sets the next step.
        M.SetG("gDoHessian", hessian)
        M.SetG("guess_variable_name", "height")
        M.SetG("guess_variable_value_initial", 1.0)
        M.SetG("guess_variable_value", 1.0)
        M.SetG("iterated_variable_name", "angle")
        M.SetG("iterated_variable_value", 90.0)
        M.SetG("iterated_variable_start", 90.0)
        M.SetG("iterated_variable_inc", 10.0)
        M.SetG("iterated_variable_end", angleEnd)
        Array.Clear(CType(MainWindowTests.G("ParIncMachinevalues_count"), Array), 0, 5)
        UiThread.Module1.GetMethod("ParIncMachineInitialize", Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, Nothing)
        ' Each "sefit_stability:" line moves the search on until the critical value is found.
        M.Wait(Function() Not CBool(MainWindowTests.G("gParIncMachineRunning")), 400)
        Assert.False(CBool(MainWindowTests.G("gParIncMachineRunning")))
        Return dir
    End Function

    ''' <summary>The other tests run the program as it starts: a plain sweep, no Hessian seek, nothing running.</summary>
    Private Shared Sub SearchEnd()
        M.SetG("gDoHessian", False)
        M.SetG("gParStudyID", 1)
        M.SetG("gParIncMachineRunning", False)
        M.SetG("sm_state", 0)
    End Sub

    <Fact>
    Public Sub CriticalValueSearchFindsTheLimitAndPlotsIt()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Try
                    Dim dir As String = Search(f, True, 90.0)
                    Dim found As Double = CType(MainWindowTests.G("CVSy"), List(Of Double)).Last
                    Assert.InRange(found, 1.004, 1.005)
                    Assert.Equal("height vs. angle", CType(MainWindowTests.G("tabCVSplot"), TabPage).Text)
                    Dim summary As ListBox = CType(UiThread.Member(f, "listBoxPSFSummary"), ListBox)
                    Assert.Contains(summary.Items.Cast(Of Object), Function(o) o.ToString.StartsWith("90,"))
                    MainWindowTests.Sync(f)
                    Assert.Contains("90,", File.ReadAllText(Path.Combine(dir, Path.GetFileName(dir) & ".csv")))
                    ' A limit history cut back to two points keeps their control values: 10 at 2 and 15 at 3 give 20 at 4.
                    M.SetG("gMinMax_control_count", 3)
                    M.SetG("gMinMax_control_variable", New Double() {0, 1, 2, 3, 4})
                    Dim limit As Object = UiThread.Module1.GetMethod("LagrangeMinMax").Invoke(Nothing, New Object() {"x_max", New Double() {10, 15, 0}, 1, 15.0})
                    UiThread.Module1.GetMethod("Lagrange_Array_clear").Invoke(Nothing, Nothing)
                    Assert.Equal(20.0, CDbl(limit), 6)
                Finally
                    SearchEnd()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub CriticalValueSearchWithHessianSeekGoesOnToTheNextValue()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Try
                    ' The second value reloads the model from the reader's own action: its engine
                    ' queries get their answers there, with no wait of gQueryTimeout each (about 20 s
                    ' alone; over 400 s when each query waits); a loaded machine slows it several times.
                    Dim clock As Stopwatch = Stopwatch.StartNew()
                    Search(f, True, 100.0)
                    Assert.InRange(clock.Elapsed.TotalSeconds, 0, CInt(MainWindowTests.G("gQueryTimeout")) * 5)
                    Dim found As List(Of Double) = CType(MainWindowTests.G("CVSy"), List(Of Double))
                    Assert.Equal(2, found.Count)
                    Assert.All(found, Sub(v) Assert.InRange(v, 1.004, 1.005))
                Finally
                    SearchEnd()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub CriticalValueSearchWithoutHessianSeekRunsToItsResult()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Try
                    ' Each stable step's lagrangeFileUpdated marker sends the next mesh convergence run.
                    Search(f, False, 90.0)
                    Assert.InRange(CType(MainWindowTests.G("CVSy"), List(Of Double)).Last, 1.0, 1.005)
                    Assert.Equal(0, CInt(MainWindowTests.G("sm_state")))
                    ' A search left running (the user stopped it) ends with Reset.
                    M.SetG("sm_state", 21)
                    M.SetG("gParIncMachineRunning", True)
                    f.tsbReset_Click(Nothing, EventArgs.Empty)
                    Assert.Equal(0, CInt(MainWindowTests.G("sm_state")))
                    Assert.False(CBool(MainWindowTests.G("gParIncMachineRunning")))
                Finally
                    SearchEnd()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub StopAbortsTheRunningCommand()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                UiThread.Module1.GetMethod("ProcessCommand").Invoke(Nothing, New Object() {"for (vd_i := 1; vd_i < 2000000000; vd_i += 1) { vd_x := vd_i }"})
                UiThread.Pump(1500)
                MainWindowTests.Invoke(f, "tsbStop_Click", Nothing, EventArgs.Empty)
                MainWindowTests.WaitOutput(f, "Command aborted due to user interrupt")
            End Sub)
    End Sub

    <Fact>
    Public Sub StopEndsAFastPrintingRunAtOnce()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Load(f, "fast.fe", MainWindowTests.CubeFe)
                ' On a refined model the engine prints its energy lines faster than a text box takes them.
                UiThread.Module1.GetMethod("ProcessCommand").Invoke(Nothing, New Object() {"r"})
                UiThread.Module1.GetMethod("ProcessCommand").Invoke(Nothing, New Object() {"r"})
                MainWindowTests.Sync(f)
                ' Stop is clicked 3 s into the run; the click waits in the message queue behind the
                ' reader's ticks, as a user's does.
                Dim clock As Stopwatch = Stopwatch.StartNew()
                Dim late As Long = -1
                Dim click As New Timer With {.Interval = 3000}
                AddHandler click.Tick, Sub()
                                           click.Stop()
                                           late = clock.ElapsedMilliseconds - 3000
                                           MainWindowTests.Invoke(f, "tsbStop_Click", Nothing, EventArgs.Empty)
                                       End Sub
                UiThread.Module1.GetMethod("ProcessCommand").Invoke(Nothing, New Object() {"g 100000"})
                click.Start()
                MainWindowTests.WaitOutput(f, "Command aborted due to user interrupt", 120)
                Assert.InRange(late, 0, 1000)
                Assert.InRange(MainWindowTests.Output(f).Length, 1, 200000)
                ' The next command runs normally.
                UiThread.Module1.GetMethod("ProcessCommand").Invoke(Nothing, New Object() {"print 40+2"})
                MainWindowTests.Sync(f)
                Dim after As String = MainWindowTests.Output(f).Substring(MainWindowTests.Output(f).LastIndexOf("Enter command: print 40+2"))
                Assert.Contains("                  42", after)
                Assert.DoesNotContain("aborted", after)
            End Sub)
    End Sub

    <Fact>
    Public Sub UndoRedoThroughTheDumpHistory()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Load(f, "undo.fe", MainWindowTests.CubeFe)
                ' In command mode, as the program starts (a lone "q", as pre-processing sends, leaves it).
                M.SetG("gCommandMode", True)
                M.SetG("gDmpHistory", True)
                Try
                    ' Each command is followed by a dump; undo steps back to the one before.
                    UiThread.Module1.GetMethod("ProcessCommand").Invoke(Nothing, New Object() {"r"})
                    UiThread.Module1.GetMethod("ProcessCommand").Invoke(Nothing, New Object() {"r"})
                    Dim count As Func(Of String) =
                        Function()
                            UiThread.Module1.GetMethod("get_nonfixed_vertex_number").Invoke(Nothing, Nothing)
                            Return CStr(MainWindowTests.G("gVertNumber"))
                        End Function
                    Assert.Equal("194", count())
                    MainWindowTests.Invoke(f, "Undo_Click", Nothing, EventArgs.Empty)
                    Assert.Equal("50", count())
                    MainWindowTests.Invoke(f, "Redo_Click", Nothing, EventArgs.Empty)
                    Assert.Equal("194", count())
                Finally
                    M.SetG("gDmpHistory", False)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ConstraintListFillsTheSweepsOnConstraintBox()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Load(f, "listed.fe", ColumnFe)
                Dim sweep As Form = CType(MainWindowTests.G("gfrmParIncRun"), Form)
                Dim box As CheckBox = CType(UiThread.Member(sweep, "cbZMaxOnConstraint"), CheckBox)
                box.Checked = False
                ' Ticking "Zmax on constraint" opens the list of the model's constraints.
                box.Checked = True
                Dim list As Form = CType(MainWindowTests.G("gfrmConstraintList"), Form)
                Assert.True(list.Visible)
                Dim item As CheckBox = CType(list.GetType().GetField("constraintItem").GetValue(list), CheckBox())(0)
                Assert.True(item.Visible)
                item.Checked = True
                MainWindowTests.Invoke(list, "btnOK_Click", Nothing, EventArgs.Empty)
                Dim tb As TextBox = CType(UiThread.Member(sweep, "tbZMaxOnConstraint"), TextBox)
                Assert.Equal(item.Text & ",", tb.Text)
                Assert.False(list.Visible)
                ' The sweep turns the box into its list of constraints and a column heading.
                Dim args As Object() = {tb.Text, Nothing, "", "Zmax "}
                UiThread.Module1.GetMethod("ConstraintListForPrint").Invoke(Nothing, args)
                Assert.Equal(New String() {item.Text}, CType(args(1), String()))
                Assert.Equal("Zmax on " & item.Text & ", ", args(2))
                ' Ymin on constraint alone gets its column heading; a two-parameter point lists both values.
                Dim ymin As TextBox = CType(UiThread.Member(sweep, "tbYMinOnConstraint"), TextBox)
                Dim lines As String() = CType(MainWindowTests.G("ParIncMachineLine"), String())
                Dim values As Double(,) = CType(MainWindowTests.G("ParIncMachinevalues"), Double(,))
                Dim swept As Integer = CInt(MainWindowTests.G("gSwpParCnt"))
                ymin.Text = item.Text & ","
                lines(0) = "a" : lines(1) = "b" : values(0, 0) = 1 : values(1, 0) = 2
                M.SetG("Script_automation_Output", Path.Combine(Work(), "head.csv"))
                M.SetG("ParIncMachinevalues_index_0", 0)
                M.SetG("ParIncMachinevalues_index_1", 0)
                M.SetG("gSwpParCnt", 2)
                M.SetG("gMinYOnConstraintPrint", True)
                Try
                    For Each name As String In {"parReportHeadLine", "parStudyReport2"}
                        UiThread.Module1.GetMethod(name, Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, Nothing)
                    Next
                Finally
                    M.SetG("gMinYOnConstraintPrint", False)
                    M.SetG("gSwpParCnt", swept)
                    ymin.Text = ""
                End Try
                Dim summary As ListBox = CType(UiThread.Member(f, "listBoxPSFSummary"), ListBox)
                Assert.Contains(summary.Items.Cast(Of Object), Function(o) o.ToString.StartsWith("a, b, ") AndAlso o.ToString.Contains("Ymin on " & item.Text & ", "))
                Assert.Contains(summary.Items.Cast(Of Object), Function(o) o.ToString.StartsWith("a, b, 1, 2"))
                box.Checked = False
                Assert.Equal("", tb.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub UserDefinedPostProcessingBuildsTheListCommands()
        UiThread.Run(
            Sub()
                Dim d As Form = CType(MainWindowTests.G("gfrmUserDefPostProcess"), Form)
                M.SetG("gListVertex", "") : M.SetG("gListEdge", "") : M.SetG("gListFacet", "") : M.SetG("gListUserDef", "")
                CType(UiThread.Member(d, "cbVerUnfixed"), CheckBox).Checked = True
                CType(UiThread.Member(d, "cbVerFixed"), CheckBox).Checked = False
                CType(UiThread.Member(d, "rtbListVertex"), Control).Text = "z > 0.5"
                CType(UiThread.Member(d, "cbEdgUnfixed"), CheckBox).Checked = False
                CType(UiThread.Member(d, "cbEdgFixed"), CheckBox).Checked = True
                CType(UiThread.Member(d, "rtbListEdge"), Control).Text = ""
                CType(UiThread.Member(d, "cbFacUnfixed"), CheckBox).Checked = False
                CType(UiThread.Member(d, "cbFacFixed"), CheckBox).Checked = False
                CType(UiThread.Member(d, "rtbListFacet"), Control).Text = "area > 0.1"
                CType(UiThread.Member(d, "rtbTextInput"), Control).Text = "print vertex_count"
                MainWindowTests.Invoke(d, "btnSave_Click", Nothing, EventArgs.Empty)
                Assert.Equal("list vertex where not fixed and z > 0.5", MainWindowTests.G("gListVertex"))
                Assert.Equal("list edge where fixed", MainWindowTests.G("gListEdge"))
                Assert.Equal("list facet where area > 0.1", MainWindowTests.G("gListFacet"))
                Assert.Equal("print vertex_count", MainWindowTests.G("gListUserDef"))
                ' A second Save gives the same commands.
                MainWindowTests.Invoke(d, "btnSave_Click", Nothing, EventArgs.Empty)
                Assert.Equal("list facet where area > 0.1", MainWindowTests.G("gListFacet"))
                M.SetG("gListVertex", "") : M.SetG("gListEdge", "") : M.SetG("gListFacet", "") : M.SetG("gListUserDef", "")
            End Sub)
    End Sub

    ''' <summary>Keeps the Convergence Run window's mesh and tolerance boxes and the settings its Run sets; the
    ''' result hides the window and puts them back for the other tests.</summary>
    Friend Shared Function KeepConvRunWindow(conv As Form) As Action
        Dim box As Func(Of String, TextBox) = Function(n) CType(UiThread.Member(conv, n), TextBox)
        Dim before As String() = {box("tbMaxEdgeLenF").Text, box("tbCompTolF").Text, CStr(MainWindowTests.G("gResolutionIdxStringF")), CStr(MainWindowTests.G("gMeshResolutionStringF")), CStr(MainWindowTests.G("gErrorStringF"))}
        Return Sub()
                   conv.Hide()
                   box("tbMaxEdgeLenF").Text = before(0)
                   box("tbCompTolF").Text = before(1)
                   MainWindowTests.SetG("gResolutionIdxStringF", before(2))
                   MainWindowTests.SetG("gMeshResolutionStringF", before(3))
                   MainWindowTests.SetG("gErrorStringF", before(4))
               End Sub
    End Function

    <Fact>
    Public Sub ConvergenceRunWindowButtonsAndItsMeshAndToleranceReachTheEngine()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Load(f, "convcube.fe", MainWindowTests.CubeFe)
                MainWindowTests.Invoke(f, "mnuConvRunSetup_Click", Nothing, EventArgs.Empty)
                Dim conv As Form = MainWindowTests.Form("gfrmConvRunSetup")
                Dim box As Func(Of String, TextBox) = Function(n) CType(UiThread.Member(conv, n), TextBox)
                Dim press As Action(Of String) = Sub(n) CType(UiThread.Member(conv, n), Button).PerformClick()
                Dim restore As Action = KeepConvRunWindow(conv)
                Try
                    CType(UiThread.Member(conv, "rbMaxEdgeLen"), RadioButton).Checked = True
                    box("tbMaxEdgeLenF").Text = ""
                    box("tbCompTolF").Text = ""
                    ' Get fills the boxes from the engine; Advanced Settings opens its window.
                    press("btnGetEdgeLength")
                    press("btnGetCompTol")
                    Assert.Equal("1", box("tbMaxEdgeLenF").Text)
                    Assert.Equal(CStr(MainWindowTests.G("gCompTol")), box("tbCompTolF").Text)
                    Assert.NotEqual("", box("tbCompTolF").Text)
                    Dim adv As Form = CType(GetType(frmSEInterface).Assembly.GetType("SE_Interface.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing).frmConvRunAdvSetup, Form)
                    adv.Hide()
                    press("btnAdvSettings")
                    Assert.True(adv.Visible)
                    adv.Hide()
                    ' Vertex Number shows its box and Get button, and Run sends the number the box shows and
                    ' refines the cube's 14 free vertices to at least that many (the edge trim keeps them).
                    CType(UiThread.Member(conv, "rbVertNumber"), RadioButton).Checked = True
                    Assert.True(box("tbVertNumberF").Visible AndAlso CType(UiThread.Member(conv, "btnGetVertexNumber"), Button).Visible)
                    box("tbVertNumberF").Text = "100"
                    press("btnRun")
                    UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""cr22 %g %g %d\n"", resolution_idx, vertex_number, count(vertex where not fixed, id) >= 100", MainWindowTests.G("gSEProcess")})
                    MainWindowTests.Sync(f)
                    Assert.Contains("cr22 1 100 1", MainWindowTests.Output(f))
                    MainWindowTests.Invoke(f, "mnuConvRunSetup_Click", Nothing, EventArgs.Empty)
                    CType(UiThread.Member(conv, "rbMaxEdgeLen"), RadioButton).Checked = True
                    ' Run with edge length 0.35 and tolerance 1E-5: the engine converges with them.
                    box("tbMaxEdgeLenF").Text = "0.35"
                    box("tbCompTolF").Text = "-5"
                    press("btnRun")
                    UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""cr21 %g %g\n"", length_threshold_max, error", MainWindowTests.G("gSEProcess")})
                    MainWindowTests.Sync(f)
                    Assert.Contains("cr21 0.35 1e-05", MainWindowTests.Output(f))
                Finally
                    restore()
                    MainWindowTests.SetG("gIsolatedConvergenceRun", False)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub SweepSetUpWithItsSettingsDialogsRunsByItsRunButtonAndKeepsItsValues()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Load(f, "sweepcube.fe", MainWindowTests.CubeFe)
                Dim sweep As Form = MainWindowTests.Form("gfrmParIncRun")
                ' The settings window as Module1 makes it (a test that saves it unshown disposes it).
                If MainWindowTests.Form("gfrmConvRunSetup_fine").IsDisposed Then MainWindowTests.SetG("gfrmConvRunSetup_fine", New frmConvRunSetup)
                Dim value As Func(Of TextBox) = Function() CType(UiThread.Member(CType(CObj(sweep).customcontrols, Array).Cast(Of Object)().First(Function(c) c IsNot Nothing AndAlso CType(UiThread.Member(c, "Name_"), TextBox).Text = "angle"), "Value"), TextBox)
                Dim ran As Boolean = False
                Dim failure As Exception = Nothing
                Dim ticks As Integer = 0
                ' As a user: Settings, Save in each settings dialog, then Run in the sweep dialog once it answers.
                Dim user As New Timer With {.Interval = 300}
                AddHandler user.Tick, Sub()
                                          ticks += 1
                                          If MainWindowTests.Form("gfrmPSSetup").Visible Then
                                              CType(UiThread.Member(MainWindowTests.Form("gfrmPSSetup"), "btnSave"), Button).PerformClick()
                                          ElseIf MainWindowTests.Form("gfrmConvRunSetup_fine").Visible Then
                                              CType(UiThread.Member(MainWindowTests.Form("gfrmConvRunSetup_fine"), "btnSave"), Button).PerformClick()
                                          ElseIf sweep.Visible AndAlso ticks = 2 Then
                                              value().Text = "90;80"
                                              ' Clicked after this tick: the timer ticks again only once its handler has returned.
                                              sweep.BeginInvoke(Sub()
                                                                    Try
                                                                        CType(UiThread.Member(sweep, "btnBPFineConvSet"), Button).PerformClick()
                                                                    Catch ex As Exception
                                                                        failure = ex
                                                                        MainWindowTests.Invoke(sweep, "btnCancel_Click", Nothing, EventArgs.Empty)
                                                                    End Try
                                                                End Sub)
                                          ElseIf sweep.Visible AndAlso ticks > 4 AndAlso sweep.Enabled AndAlso Not ran Then
                                              ran = True
                                              CType(UiThread.Member(sweep, "btnSweepRun"), Button).PerformClick()
                                          ElseIf sweep.Visible AndAlso ticks > 40 Then
                                              MainWindowTests.Invoke(sweep, "btnCancel_Click", Nothing, EventArgs.Empty)
                                          End If
                                      End Sub
                user.Start()
                Try
                    MainWindowTests.Invoke(f, "mnuParIncRun_Click", Nothing, EventArgs.Empty)
                Finally
                    user.Stop()
                End Try
                Assert.Null(failure)
                Assert.True(ran)
                MainWindowTests.Wait(Function() Not CBool(MainWindowTests.G("gParIncMachineRunning")), 300)
                Assert.False(CBool(MainWindowTests.G("gParIncMachineRunning")))
                ' Reopened on the same file as the program does on its first show, the dialog restores the run's values.
                value().Text = "90"
                MainWindowTests.SetG("gNewFileLoaded", True)
                MainWindowTests.Invoke(sweep, "frmParIncRun_Load", Nothing, EventArgs.Empty)
                Assert.Equal("90;80", value().Text)
                MainWindowTests.SetG("gNewFileLoaded", False)
                ' A decimal comma, which the value box lets through, is read as a decimal point.
                value().Text = "0,5"
                Assert.Equal(0.5, CType(value().Parent, ParameterSweepCustomControl).Values(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub CriticalValueSearchSetUpTakesTheRowsPickedInItsListsWhenARowIsHidden()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                ' w's value starts with a letter, so its row is hidden and left out of both lists.
                Load(f, "hiddenrow.fe", "PARAMETER w = pi" & vbLf & ColumnFe)
                Dim sweep As Form = MainWindowTests.Form("gfrmParIncRun")
                MainWindowTests.SetG("gNewFileLoaded", True)
                MainWindowTests.Invoke(sweep, "frmParIncRun_Load", Nothing, EventArgs.Empty)
                ' Shown, its Run hides it as it closes (a form never shown is disposed instead).
                sweep.Show()
                Dim rows As Object() = CType(CObj(sweep).customcontrols, Array).Cast(Of Object)().Where(Function(c) c IsNot Nothing).ToArray()
                Dim value As Func(Of String, TextBox) = Function(n) CType(UiThread.Member(rows.First(Function(c) CType(UiThread.Member(c, "Name_"), TextBox).Text = n), "Value"), TextBox)
                value("height").Text = "1"
                value("angle").Text = "90 10 100"
                Dim tabs As TabControl = CType(UiThread.Member(sweep, "tcPSFtype"), TabControl)
                tabs.SelectedIndex = 1
                CType(UiThread.Member(sweep, "lbControl"), ListBox).SelectedItem = "height"
                CType(UiThread.Member(sweep, "lbVariable"), ListBox).SelectedItem = "angle"
                MainWindowTests.SetG("guess_variable_name", "")
                MainWindowTests.SetG("iterated_variable_name", "")
                Try
                    MainWindowTests.Invoke(sweep, "btnSweepOK_Click", Nothing, EventArgs.Empty)
                    Assert.Equal("height", MainWindowTests.G("guess_variable_name"))
                    Assert.Equal("angle", MainWindowTests.G("iterated_variable_name"))
                Finally
                    tabs.SelectedIndex = 0
                    sweep.Hide()
                    SearchEnd()
                End Try
            End Sub)
    End Sub
End Class

' A run that floods the engine's output (StopEndsAFastPrintingRunAtOnce) and the searches run
' after the other test classes, not with them: those share the UI thread and would run inside this
' class's pumping (and wait behind its engine run).
<CollectionDefinition("Engine alone", DisableParallelization:=True)>
Public Class EngineAloneCollection
End Class
