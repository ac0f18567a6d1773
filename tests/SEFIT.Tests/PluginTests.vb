Imports System.IO
Imports System.Reflection
Imports SE_Interface
Imports SEFITPlugInAPI
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' The plug-ins of the Plug-ins tab (job 17) as the program runs them: the welcome screen's
' "Pre-defined Geometry" calls FindPlugins (Plugins\*Plugin.DLL, type <AssemblyName>.Plugin,
' Initialize with the program's clsHost), the plug-in's button on that tab calls PluginClick, which
' opens the plug-in's window; its buttons drive the running engine through the host.
Public Class PluginTests

    ''' <summary>Presses the plug-in's button on the Plug-ins tab and gives the window it opens.</summary>
    Private Shared Function OpenPlugin(action As String) As Form
        ModuleTests.Started()
        UiThread.Module1.GetMethod("FindPlugins").Invoke(Nothing, Nothing)
        Dim picker As Form = CType(M.G("gfrmPrebGeoms"), Form)
        Dim tab As TabPage = CType(UiThread.Member(picker, "TabPage3"), TabPage)
        Dim tabs As TabControl = CType(UiThread.Member(picker, "TabControl1"), TabControl)
        Dim shown As TabPage = tabs.SelectedTab
        tabs.SelectedTab = tab
        tab.Controls.OfType(Of Button)().Last(Function(b) CStr(b.Tag) = action).PerformClick()
        Assert.False(picker.Visible)
        ' The picker is kept for the next use (and the other tests) on the tab it showed.
        tabs.SelectedTab = shown
        Dim win As Form = Application.OpenForms.Cast(Of Form)().Last(Function(w) w.Visible AndAlso w.GetType().Name = "Plugin")
        Assert.Equal(action, win.Text)
        Return win
    End Function

    ''' <summary>Clicks a button of the plug-in's window as the user does (on any tab).</summary>
    Private Shared Sub Click(win As Form, button As String)
        Dim b As Control = win.Controls.Find(button, True).Single()
        Assert.True(b.Enabled, button)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Runs the steps and gives what the engine printed for them (from its output file).</summary>
    Friend Shared Function Engine(steps As Action) As String
        Dim outFile As String = CStr(M.G("bwdpath")) & "communication/out/" & CStr(M.G("LayerFile"))
        Dim start As Long = New FileInfo(outFile).Length
        steps()
        Dim mark As String = "vc_done_" & Guid.NewGuid().ToString("N")
        UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf """ & mark & "\n""", M.G("gSEProcess")})
        Dim text As String = ""
        Dim until As DateTime = Now.AddSeconds(180)
        Do
            UiThread.Pump(200)
            Using s As New FileStream(outFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                s.Position = start
                text = New StreamReader(s).ReadToEnd()
            End Using
        Loop Until text.Contains(vbLf & mark) OrElse Now > until
        Assert.True(text.Contains(vbLf & mark), text.Substring(Math.Max(0, text.Length - 3000)))
        Return text
    End Function

    ''' <summary>Steps that must leave no engine error; then the engine's counts.</summary>
    Friend Shared Function Counts(steps As Action) As Integer()
        Dim text As String = Engine(steps)
        Assert.False(text.Contains("ERROR") OrElse text.Contains("syntax error") OrElse text.Contains("Cannot open"), text)
        text = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_counts %d %d %d\n"", vertex_count, facet_count, body_count", M.G("gSEProcess")}))
        Dim line As String = text.Substring(text.IndexOf(vbLf & "vc_counts ") + 11).Split(ControlChars.Cr, ControlChars.Lf)(0)
        Return line.Split(" "c).Select(Function(v) Integer.Parse(v)).ToArray()
    End Function

    ''' <summary>Initialize leaves the session's internal dump, which becomes the file the program reloads.</summary>
    Private Shared Sub AssertInternalDump()
        Dim dump As String = CStr(M.G("gInternalDMPFileName"))
        Assert.Equal(dump, M.G("gOriginalFilename"))
        Assert.True(File.Exists(dump.Replace("\", "/")), dump)
    End Sub

    ''' <summary>A model made before on the General tab (the open star), which leaves its own scripts beside it.</summary>
    Private Shared Sub OpenStarBefore()
        ModuleTests.Started()
        Dim picker As Form = M.Form("gfrmPrebGeoms")
        picker.Show()
        CType(UiThread.Member(picker, "TabControl1"), TabControl).SelectedIndex = 0
        CType(UiThread.Member(picker, "btnOpenStar"), Button).PerformClick()
        Dim star As Form = CType(GetType(frmSEInterface).Assembly.GetType("SE_Interface.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing).frmOpenStar, Form)
        Counts(Sub() M.Invoke(star, "btnCreate_Click", Nothing, EventArgs.Empty))
        star.Hide()
    End Sub

    <Fact>
    Public Sub Job17_ClosedXTankTankBafflesTubeFreeSurfaceInitialize()
        UiThread.Run(
            Sub()
                OpenStarBefore()
                Dim win As Form = OpenPlugin("Prebuilt Closed Container")
                Dim tank As Integer() = Counts(Sub() Click(win, "btnPrevew"))
                Assert.True(tank(0) > 0)
                win.Controls.Find("tbNumberRingBaf", True).Single().Text = "2"
                win.Controls.Find("tbMultipZLoc_2", True).Single().Text = "0.7"
                Dim baffle As Integer() = Counts(Sub() Click(win, "btnPrev"))
                Assert.True(baffle(0) > tank(0))
                Dim tube As Integer() = Counts(Sub() Click(win, "btnCylTubePrev"))
                Assert.True(tube(0) > baffle(0))
                Assert.Equal(1, Counts(Sub() Click(win, "btnFreeSurfPrev"))(2))
                CType(win.Controls.Find("chbConAdjRingBaf", True).Single(), CheckBox).Checked = False
                Assert.Equal(1, Counts(Sub() Click(win, "btnInitialize"))(2))
                AssertInternalDump()
                win.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub Job17_ClosedZTankTankPostsSpongeFreeSurfaceInitialize()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Cylindrical/Spherical Container Setup")
                Dim tank As Integer() = Counts(Sub() Click(win, "btnPrevew"))
                Assert.True(tank(0) > 0)
                CType(win.Controls.Find("cbRectVane", True).Single(), CheckBox).Checked = True
                CType(win.Controls.Find("cbCylinder", True).Single(), CheckBox).Checked = True
                Dim posts As Integer() = Counts(Sub() Click(win, "btnPivVanePrev"))
                Assert.True(posts(0) > tank(0))
                Dim sponge As Integer() = Counts(Sub() Click(win, "btnVanePreview"))
                Assert.True(sponge(0) > posts(0))
                Assert.Equal(1, Counts(Sub() Click(win, "btnFreeSurfPrev"))(2))
                Assert.Equal(1, Counts(Sub() Click(win, "btnInitialize"))(2))
                AssertInternalDump()
                win.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub Job17_NPrismShapesAndTheirFreeSurfaces()
        UiThread.Run(
            Sub()
                OpenStarBefore()
                Dim win As Form = OpenPlugin("N-sided prism setup")
                Dim panel As Form = CType(GetType(frmSEInterface).Assembly.GetType("SE_Interface.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing).frmPrebuiltTemplate, Form)
                CType(win.Controls.Find("tbFillRatio", True).Single(), TextBox).Text = "0.5"
                ' (The pyramid tab's Preview is disabled in the window's layout.)
                For Each shape As String In {"btnPrevew", "btnIRPrevew"}
                    ' The frame is loaded with its parameters in the control panel.
                    Assert.True(Counts(Sub() Click(win, shape))(0) > 0, shape)
                    Assert.True(panel.Visible)
                    Assert.Equal("n_side", CType(UiThread.Member(panel, "labPar01"), Label).Text)
                    Assert.Equal(1, Counts(Sub() Click(win, "btnFreeSurfPrev"))(2))
                Next
                win.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub Job17_SurfaceDropsSolidThenLiquidDrops()
        UiThread.Run(
            Sub()
                OpenStarBefore()
                Dim win As Form = OpenPlugin("Surface Solid Liquid Drops")
                Dim solid As Integer() = Counts(Sub() Click(win, "btnPrev"))
                Assert.True(solid(0) > 0)
                Dim liquid As Integer() = Counts(Sub() Click(win, "btnLDAdd"))
                Assert.True(liquid(2) > 0)
                AssertInternalDump()
                win.Hide()
            End Sub)
    End Sub

    ''' <summary>PluginClick opens the first plug-in whose ActionName is the button's, so no two may share one.</summary>
    <Fact>
    Public Sub EveryPluginIsFoundUnderItsOwnActionName()
        UiThread.Run(
            Sub()
                ModuleTests.Started()
                UiThread.Module1.GetMethod("FindPlugins").Invoke(Nothing, Nothing)
                CType(M.G("gfrmPrebGeoms"), Form).Hide()
                Dim names As String() = CType(M.G("PluginList"), List(Of IPlugin)).Select(Function(p) p.ActionName).ToArray()
                Assert.Equal(4, names.Length)
                Assert.Equal(4, names.Distinct().Count())
            End Sub)
    End Sub

    <Fact>
    Public Sub NPrismEmptyHeightIsReportedAndNothingIsLoaded()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("N-sided prism setup")
                CType(win.Controls.Find("tbHeight", True).Single(), TextBox).Text = ""
                Dim text As String = Engine(Sub() Click(win, "btnPrevew"))
                Dim box As Form = CType(M.G("gfrmMessageBox"), Form)
                Assert.Equal("Please enter a real number for the height of the prism!", CStr(UiThread.Member(box, "content")))
                Assert.DoesNotContain("load ", text)
                box.Hide()
                win.Hide()
            End Sub)
    End Sub
End Class
