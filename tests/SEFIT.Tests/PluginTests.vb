Imports System.IO
Imports System.Reflection
Imports SE_Interface
Imports SEFITPlugInAPI
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' The plug-ins of the Plug-ins tab as the program runs them: the welcome screen's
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
        Dim until As DateTime = Now.AddSeconds(600)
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

    ''' <summary>Mesh-run > Convergence Run: Maximal Edge Length, both Get buttons, Run (no ERROR).</summary>
    Friend Shared Sub RunConvWithGetValues(conv As Form)
        M.Invoke(ModuleTests.Started(), "mnuConvRunSetup_Click", Nothing, EventArgs.Empty)
        CType(UiThread.Member(conv, "rbMaxEdgeLen"), RadioButton).Checked = True
        CType(UiThread.Member(conv, "btnGetEdgeLength"), Button).PerformClick()
        CType(UiThread.Member(conv, "btnGetCompTol"), Button).PerformClick()
        Counts(Sub() CType(UiThread.Member(conv, "btnRun"), Button).PerformClick())
    End Sub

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
    Public Sub ClosedXTankTankBafflesTubeFreeSurfaceInitialize()
        UiThread.Run(
            Sub()
                OpenStarBefore()
                Dim win As Form = OpenPlugin("Prebuilt Closed Container")
                Dim tank As Integer() = Counts(Sub() Click(win, "btnPrevew"))
                Assert.True(tank(0) > 0)
                ' Clearing the count box while typing a new count only hides the rows.
                win.Controls.Find("tbNumberRingBaf", True).Single().Text = ""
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

    ''' <summary>
    ''' The contact-line free surface of the spherical tank, without and with the central tube: after
    ''' Initialize with gravity along -z the gas holds (1 - fill ratio) of the tank above the liquid and
    ''' the interface's edge lies on the wall; with the tube, the gravity energy at the start holds the
    ''' wall's share.
    ''' </summary>
    <Fact>
    Public Sub ClosedXTankContactLineSurfaceMeetsTheWallAtItsVolume()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Prebuilt Closed Container")
                ' Initialize saves the window's entries as the setup the next window opens with.
                Dim setup As String = CStr(M.G("bwdpath")) & "communication\history\Prebuilt_Closed_Tank.txt"
                Dim saved As String = If(File.Exists(setup), File.ReadAllText(setup), Nothing)
                Try
                    Dim boxes As String() = {"tbRadius", "1", "tbLength", "0", "tbSemiMajorUp", "1", "tbSemiMajorLow", "1", "tbFillRatio", "0.3", "tbFSCent", "60", "tbBond", "2", "tbGphi", "90"}
                    For i As Integer = 0 To boxes.Length - 1 Step 2
                        win.Controls.Find(boxes(i), True).Single().Text = boxes(i + 1)
                    Next
                    CType(win.Controls.Find("chbConAdjRingBaf", True).Single(), CheckBox).Checked = False
                    CType(win.Controls.Find("rbUpperEllipse", True).Single(), RadioButton).Checked = True
                    CType(win.Controls.Find("rbLowerEllipse", True).Single(), RadioButton).Checked = True
                    For Each tube As Boolean In {False, True}
                        Counts(Sub() Click(win, "btnPrevew"))
                        If tube Then
                            Click(win, "btnMA07")
                            Counts(Sub() Click(win, "btnCylTubePrev"))
                        End If
                        Click(win, "tabPageFreeSurf")
                        CType(win.Controls.Find("rbCLInterface", True).Single(), RadioButton).Checked = True
                        Assert.Equal(1, Counts(Sub() Click(win, "btnFreeSurfPrev"))(2))
                        If tube Then
                            ' The flat interface at the start with bond 2 and phi 90: mygrav is -bond*V*zbar of
                            ' the gas cap above the interface's level z0, -bond*pi*(1 - z0^2)^2/4.
                            Dim g As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"bond := 2; phi := 90; recalc; cl_z0 := avg(vertex where on_constraint cl_wall_s, z); printf ""cl_grav %f %f\n"", mygrav.value, -bond*pi*(1 - cl_z0^2)^2/4; bond := 0; phi := 0", M.G("gSEProcess")}))
                            Dim w As String() = g.Substring(g.IndexOf(vbLf & "cl_grav ") + 9).Split(ControlChars.Cr, ControlChars.Lf)(0).Split(" "c)
                            Assert.InRange(Double.Parse(w(0)), Double.Parse(w(1)) - 0.002, Double.Parse(w(1)) + 0.002)
                        End If
                        ' With the tube, gravity along -x (phi 0) turns the interface upright across the tube's ends.
                        If tube Then win.Controls.Find("tbGphi", True).Single().Text = "0"
                        Assert.Equal(1, Counts(Sub() Click(win, "btnInitialize"))(2))
                        Dim text As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""cl_check %f %f %d %f %d %f %g\n"", body[1].volume, (1 - 0.3)*4/3*pi, count(vertex where on_constraint cl_wall_x or on_constraint cl_wall_s, id), max(vertex where on_constraint cl_wall_x or on_constraint cl_wall_s, abs(x^2 + y^2 + z^2 - 1)), " & If(tube, "count(vertex where on_constraint cl_tube, id)", "0") & ", " & If(tube, "xmc", "zmc") & ".value/body[1].volume, " &
                            If(tube, "max(vertex where on_constraint cl_tube, maximum(ct_z_loc - z, z - ct_z_loc - ct_len))", "0"), M.G("gSEProcess")}))
                        Assert.Contains(vbLf & "cl_check ", text)
                        Dim v As String() = text.Substring(text.IndexOf(vbLf & "cl_check ") + 10).Split(ControlChars.Cr, ControlChars.Lf)(0).Split(" "c)
                        Assert.InRange(Double.Parse(v(0)), Double.Parse(v(1)) - 0.001, Double.Parse(v(1)) + 0.001)
                        Assert.True(Integer.Parse(v(2)) >= 16, text)
                        Assert.True(Double.Parse(v(3)) < 0.000001, text)
                        Assert.Equal(tube, Integer.Parse(v(4)) >= 32)
                        ' Gravity along -z (bond 2, phi 90; with the tube along -x, phi 0) has brought the liquid down and the gas up.
                        Assert.True(Double.Parse(v(5)) > 0.15, text)
                        ' The tube's contact lines stay between its ends.
                        Assert.True(Double.Parse(v(6), Globalization.CultureInfo.InvariantCulture) < 0.000001, text)
                    Next
                Finally
                    win.Hide()
                    If saved Is Nothing Then File.Delete(setup) Else File.WriteAllText(setup, saved)
                End Try
            End Sub)
    End Sub

    ''' <summary>A tube whose outer edge nearly meets the wall: a click in its z location box gives the
    ''' depth, -sqrt(1 - 0.999^2) = -0.0447 cut to two decimals.</summary>
    <Fact>
    Public Sub ClosedXTankTubeNearTheWallGetsItsZLocation()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Prebuilt Closed Container")
                Dim names As String() = {"tbRadius", "tbCTRad", "tbCTOffset", "tbCTZLoc"}
                Dim kept As String() = names.Select(Function(n) win.Controls.Find(n, True).Single().Text).ToArray()
                Try
                    win.Controls.Find("tbRadius", True).Single().Text = "1"
                    win.Controls.Find("tbCTRad", True).Single().Text = "0.5"
                    win.Controls.Find("tbCTOffset", True).Single().Text = "0.499"
                    Dim zLoc As Control = win.Controls.Find("tbCTZLoc", True).Single()
                    GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(zLoc, New Object() {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
                    Assert.Equal("-0.04", zLoc.Text)
                Finally
                    For i As Integer = 0 To names.Length - 1
                        win.Controls.Find(names(i), True).Single().Text = kept(i)
                    Next
                    win.Hide()
                End Try
            End Sub)
    End Sub

    ''' <summary>Letters in the fill ratio are reported as the empty box is.</summary>
    <Fact>
    Public Sub ClosedZTankLettersInTheFillRatioAreReported()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Cylindrical/Spherical Container Setup")
                Dim setup As String = CStr(M.G("bwdpath")) & "communication\history\Prebuilt_NCTank.txt"
                Dim saved As String = If(File.Exists(setup), File.ReadAllText(setup), Nothing)
                Dim fill As Control = win.Controls.Find("tbFillRatio", True).Single()
                Dim kept As String = fill.Text
                Try
                    Counts(Sub() Click(win, "btnPrevew"))
                    fill.Text = "abc"
                    Click(win, "btnFreeSurfPrev")
                    Dim box As Form = CType(M.G("gfrmMessageBox"), Form)
                    Assert.Equal("Please enter a real number for Fill Ratio!", CStr(UiThread.Member(box, "content")))
                    box.Hide()
                Finally
                    fill.Text = kept
                    win.Hide()
                    If saved Is Nothing Then File.Delete(setup) Else File.WriteAllText(setup, saved)
                End Try
            End Sub)
    End Sub

    ''' <summary>A stray symbol after or round a number in a tank box (text the number check took but the conversion
    ''' refused) is reported as letters are, in each of the five boxes.</summary>
    <Fact>
    Public Sub ClosedZTankStraySymbolsInTheTankBoxesAreReported()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Cylindrical/Spherical Container Setup")
                Dim setup As String = CStr(M.G("bwdpath")) & "communication\history\Prebuilt_NCTank.txt"
                Dim saved As String = If(File.Exists(setup), File.ReadAllText(setup), Nothing)
                Try
                    For Each name As String In {"tbRad_a", "tbRad_b", "tbLength", "tbSemiMajorUp", "tbSemiMajorLow"}
                        Dim box As Control = win.Controls.Find(name, True).Single()
                        Dim kept As String = box.Text
                        For Each typed As String In {kept & "-", "(" & kept & ")"}
                            box.Text = typed
                            Click(win, "btnPrevew")
                            Dim message As Form = CType(M.G("gfrmMessageBox"), Form)
                            Assert.Equal("Please enter real numbers for Radius, Length and Semimajor Axes!", CStr(UiThread.Member(message, "content")))
                            message.Hide()
                        Next
                        box.Text = kept
                    Next
                Finally
                    win.Hide()
                    If saved Is Nothing Then File.Delete(setup) Else File.WriteAllText(setup, saved)
                End Try
            End Sub)
    End Sub

    ''' <summary>The spherical middle section holds the zone of the sphere between its planes: radius 1, length 1
    ''' and flat caps give pi*h/6*(3a^2 + 3b^2 + h^2) with a^2 = b^2 = 1 - 0.5^2, 2.8798 (not 6.5450).</summary>
    <Fact>
    Public Sub ClosedZTankSphericalSectionHoldsTheZoneVolume()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Cylindrical/Spherical Container Setup")
                Dim setup As String = CStr(M.G("bwdpath")) & "communication\history\Prebuilt_NCTank.txt"
                Dim saved As String = If(File.Exists(setup), File.ReadAllText(setup), Nothing)
                Dim names As String() = {"tbRad_a", "tbLength", "tbSemiMajorUp", "tbSemiMajorLow"}
                Dim kept As String() = names.Select(Function(n) win.Controls.Find(n, True).Single().Text).ToArray()
                Try
                    Dim values As String() = {"1", "1", "0", "0"}
                    For i As Integer = 0 To names.Length - 1
                        win.Controls.Find(names(i), True).Single().Text = values(i)
                    Next
                    CType(win.Controls.Find("rbCentrSph", True).Single(), RadioButton).Checked = True
                    Counts(Sub() Click(win, "btnPrevew"))
                    Dim text As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_vol %.9g\n"", vol_total", M.G("gSEProcess")}))
                    Dim vol As Double = Double.Parse(text.Substring(text.IndexOf(vbLf & "vc_vol ") + 8).Split(ControlChars.Cr, ControlChars.Lf)(0), Globalization.CultureInfo.InvariantCulture)
                    Assert.Equal(Math.PI / 6 * (6 * (1 - 0.5 ^ 2) + 1), vol, 6)
                Finally
                    CType(win.Controls.Find("rbCentrCyl", True).Single(), RadioButton).Checked = True
                    For i As Integer = 0 To names.Length - 1
                        win.Controls.Find(names(i), True).Single().Text = kept(i)
                    Next
                    win.Hide()
                    If saved Is Nothing Then File.Delete(setup) Else File.WriteAllText(setup, saved)
                End Try
            End Sub)
    End Sub

    ''' <summary>The sponge 2 vanes stand on a flat or convex lower dome (their scripts define the start height and
    ''' the lower dome's contact line for those alone): on a concave one, Create reports it and sends nothing; on a
    ''' convex one it builds them.
    ''' (Create is disabled in the window's layout, so its handler is called.)</summary>
    <Fact>
    Public Sub ClosedZTankVanesOnAConcaveLowerDomeAreReported()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Cylindrical/Spherical Container Setup")
                Dim setup As String = CStr(M.G("bwdpath")) & "communication\history\Prebuilt_NCTank.txt"
                Dim saved As String = If(File.Exists(setup), File.ReadAllText(setup), Nothing)
                Dim names As String() = {"tbRad_b", "tbSemiMajorUp", "tbSemiMajorLow", "tbVaneLength", "tbVaneWidth", "tbVaneThickness", "tbDisplacement"}
                Dim kept As String() = names.Select(Function(n) win.Controls.Find(n, True).Single().Text).ToArray()
                Try
                    ' Eight vanes 0.1 thick whose faces meet inside 0.1 from the axis: the connected vanes of finite thickness.
                    Dim values As String() = {"1", "1", "-0.5", "1", "0.5", "0.1", "0.1"}
                    For i As Integer = 0 To names.Length - 1
                        win.Controls.Find(names(i), True).Single().Text = values(i)
                    Next
                    Counts(Sub() Click(win, "btnPrevew"))
                    Dim text As String = Engine(Sub() M.Invoke(win, "btnCryoLADCreate_Click", Nothing, EventArgs.Empty))
                    Dim message As Form = CType(M.G("gfrmMessageBox"), Form)
                    Assert.Equal("The vanes cannot stand on a concave lower dome, please preview a container with a positive real number or zero for Semimajor Axis (lower)", CStr(UiThread.Member(message, "content")))
                    message.Hide()
                    Assert.DoesNotContain("ERROR", text)
                    Assert.DoesNotContain("load ", text)
                    ' On a convex lower dome Create builds the vanes.
                    win.Controls.Find("tbSemiMajorLow", True).Single().Text = "1"
                    Dim tank As Integer() = Counts(Sub() Click(win, "btnPrevew"))
                    Assert.True(Counts(Sub() M.Invoke(win, "btnCryoLADCreate_Click", Nothing, EventArgs.Empty))(0) > tank(0))
                Finally
                    For i As Integer = 0 To names.Length - 1
                        win.Controls.Find(names(i), True).Single().Text = kept(i)
                    Next
                    win.Hide()
                    If saved Is Nothing Then File.Delete(setup) Else File.WriteAllText(setup, saved)
                End Try
            End Sub)
    End Sub

    ''' <summary>Remove with no vane or cylinder added keeps the tank and loads no missing snapshot.</summary>
    <Fact>
    Public Sub ClosedZTankRemoveWithNothingAddedKeepsTheTank()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Cylindrical/Spherical Container Setup")
                Dim tank As Integer() = Counts(Sub() Click(win, "btnPrevew"))
                Assert.Equal(tank, Counts(Sub() Click(win, "btnPivVaneRem")))
                win.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosedZTankTankPostsSpongeFreeSurfaceInitialize()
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
                ' A second press builds the vanes again on the same model instead of adding them twice.
                Assert.Equal(sponge, Counts(Sub() Click(win, "btnVanePreview")))
                Assert.Equal(1, Counts(Sub() Click(win, "btnFreeSurfPrev"))(2))
                Assert.Equal(1, Counts(Sub() Click(win, "btnInitialize"))(2))
                AssertInternalDump()
                win.Hide()
            End Sub)
    End Sub

    ''' <summary>The contact-line free surface: the liquid's volume is the window's fill fraction of the tank,
    ''' the free surface's edge lies on the wall, which has the window's contact angle (cylindrical
    ''' tank alone, with its inner cylinder and with its vane, and the tank of two domes); the closed
    ''' and torus interfaces with contact line hold the gas on the wall likewise, the closed one at angle 0 also
    ''' through Initialize and a Convergence Run.</summary>
    <Fact>
    Public Sub ClosedZTankContactLineSurfaceHoldsTheFillOnTheWall()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("Cylindrical/Spherical Container Setup")
                Dim cases As String()() = {
                    New String() {"3", "0.6665", "0", "", "x^2 + y^2/0.6665^2 - 1"},
                    New String() {"3", "0.6665", "0", "tube", "minimum(abs(x^2 + y^2/0.6665^2 - 1), abs(x^2 + y^2 - 0.01))"},
                    New String() {"3", "0.6665", "0", "vane", "minimum(abs(x^2 + y^2/0.6665^2 - 1), minimum(abs(abs(y) - 0.0395), minimum(abs(x - 0.6335), abs(x + 0.6005))))"},
                    New String() {"3", "0.6665", "0", "vane tube", "minimum(abs(x^2 + y^2/0.6665^2 - 1), minimum(abs(x^2 + y^2 - 0.01), minimum(abs(abs(y) - 0.0395), minimum(abs(x - 0.6335), abs(x + 0.6005)))))"},
                    New String() {"0", "1", "1", "", "x^2 + y^2 + z^2 - 1"},
                    New String() {"3", "0.6665", "0", "tube", "x^2 + y^2/0.6665^2 - 1", "rbClosedSurfCL"},
                    New String() {"3", "0.6665", "0", "tube", "x^2 + y^2/0.6665^2 - 1", "rbClosedSurfCL", "0.3"},
                    New String() {"3", "0.6665", "0", "tube", "x^2 + y^2/0.6665^2 - 1", "rbTorusInterface"}}
                Dim tb As Func(Of String, TextBox) = Function(n) CType(win.Controls.Find(n, True).Single(), TextBox)
                For Each c As String() In cases
                    tb("tbLength").Text = c(0)
                    tb("tbRad_a").Text = "1"
                    tb("tbRad_b").Text = c(1)
                    tb("tbSemiMajorUp").Text = c(2)
                    tb("tbSemiMajorLow").Text = c(2)
                    CType(win.Controls.Find("rbUpperEllipse", True).Single(), RadioButton).Checked = True
                    CType(win.Controls.Find("rbLowerEllipse", True).Single(), RadioButton).Checked = True
                    tb("tbCATankWall").Text = "60"
                    tb("tbFillRatio").Text = If(c.Length > 6, c(6), If(c.Length > 5, "0.9", "0.3"))
                    If c(3) = "vane tube" Then tb("tbFillRatio").Text = "0.4"
                    tb("tbCAVane").Text = "45"
                    CType(win.Controls.Find("cbRectVane", True).Single(), CheckBox).Checked = c(3).StartsWith("vane")
                    CType(win.Controls.Find("cbCylinder", True).Single(), CheckBox).Checked = c(3).EndsWith("tube")
                    Counts(Sub() Click(win, "btnPrevew"))
                    If c(3) <> "" Then Counts(Sub() Click(win, "btnPivVanePrev"))
                    ' (The closed and torus surfaces hold the gas, body 1, of (1 - fill ratio) of the tank, a bubble at fill ratio 0.9,
                    ' the closed one also a large cap at 0.3.)
                    CType(win.Controls.Find(If(c.Length > 5, c(5), "rbCLInterface"), True).Single(), RadioButton).Checked = True
                    Counts(Sub() Click(win, "btnFreeSurfPrev"))
                    Counts(Sub() Click(win, "btnInitialize"))
                    If c(3) = "vane tube" Then Counts(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"g 20", M.G("gSEProcess")}))
                    Counts(Sub() UiThread.Module1.GetMethod("ConvergenceRun").Invoke(Nothing, Nothing))
                    Dim text As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_cl %.9g %.9g %.9g %d %.9g %.9g\n"", body[1].volume, body[1].target, " & If(c.Length > 5, "(1 - " & tb("tbFillRatio").Text & ")", tb("tbFillRatio").Text) & "*vol_total, " &
                        "sum(edge where valence == 1 and not fixed, 1), max(vertex vv where not fixed and sum(vv.edge ee where ee.valence == 1, 1) > 0, abs(" & c(4) & ")), T_cyl_tank_wall", M.G("gSEProcess")}))
                    Dim v As Double() = text.Substring(text.IndexOf(vbLf & "vc_cl ") + 7).Split(ControlChars.Cr, ControlChars.Lf)(0).Split(" "c).Select(Function(x) Double.Parse(x, Globalization.CultureInfo.InvariantCulture)).ToArray()
                    Assert.Equal(v(2), v(1), 6)
                    Assert.InRange(v(0), 0.99999 * v(1), 1.00001 * v(1))
                    Assert.True(v(3) > 0, String.Join(" ", c))
                    Assert.InRange(v(4), 0, 0.000001)
                    Assert.Equal(0.5, v(5), 6)
                    ' The vane's surface cut by the inner cylinder (after g 20 and the run): its line on the cylinder stays between the cylinder's ends.
                    If c(3) = "vane tube" Then
                        Dim ends As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_ends %g\n"", max(vertex where on_constraint inner_cylinder_cl, abs(z - z_inner_cyl_center) - inner_cyl_length/2)", M.G("gSEProcess")}))
                        Assert.InRange(Double.Parse(ends.Substring(ends.IndexOf(vbLf & "vc_ends ") + 9).Split(ControlChars.Cr, ControlChars.Lf)(0), Globalization.CultureInfo.InvariantCulture), -1, 0.000001)
                    End If
                Next
                ' The closed cap at the window's contact angle 0 (no contact-angle run after Initialize): Initialize ends with the gas at its
                ' target inside the tank, and a run from the Convergence Run window with its Get values keeps it there with the cap whole.
                Dim conv As Form = M.Form("gfrmConvRunSetup")
                Dim restore As Action = SweepJobsTests.KeepConvRunWindow(conv)
                tb("tbCATankWall").Text = "0"
                CType(win.Controls.Find("cbRectVane", True).Single(), CheckBox).Checked = False
                For Each capFill As String In {"0.5", "0.3"}
                    tb("tbFillRatio").Text = capFill
                    Counts(Sub() Click(win, "btnPrevew"))
                    Counts(Sub() Click(win, "btnPivVanePrev"))
                    CType(win.Controls.Find("rbClosedSurfCL", True).Single(), RadioButton).Checked = True
                    Counts(Sub() Click(win, "btnFreeSurfPrev"))
                    For Each run As Boolean In {False, True}
                        If run Then
                            RunConvWithGetValues(conv)
                        Else
                            Counts(Sub() Click(win, "btnInitialize"))
                        End If
                        Dim capText As String = Engine(Sub()
                                                           UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"vc_cap_cl := max(vertex where on_constraint cylinder_cl, abs(x^2 + y^2/0.6665^2 - 1))", M.G("gSEProcess")})
                                                           UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_cap %g %g %g %g %g\n"", body[1].volume/body[1].target - 1, body[1].target/(1 - " & capFill & ")/vol_total - 1, " &
                                                               "max(vertex where not fixed, maximum(x^2 + y^2/0.6665^2 - 1, abs(z) - 1.5)), vc_cap_cl, min(facet, area)", M.G("gSEProcess")})
                                                       End Sub)
                        Dim cap As Double() = capText.Substring(capText.IndexOf(vbLf & "vc_cap ") + 8).Split(ControlChars.Cr, ControlChars.Lf)(0).Split(" "c).Select(Function(x) Double.Parse(x, Globalization.CultureInfo.InvariantCulture)).ToArray()
                        Assert.InRange(cap(0), -0.000001, 0.000001)
                        Assert.InRange(cap(1), -0.000001, 0.000001)
                        Assert.True(cap(2) < 0.000001 AndAlso cap(3) < 0.000001 AndAlso cap(4) > 0, capFill & " " & capText)
                    Next
                Next
                restore()
                ' The Parameters window's fill 0.4 -> 0.6 on the contact-line surface: body 1, the liquid, holds 0.6 of the tank.
                tb("tbFillRatio").Text = "0.4"
                CType(win.Controls.Find("cbCylinder", True).Single(), CheckBox).Checked = False
                Counts(Sub() Click(win, "btnPrevew"))
                CType(win.Controls.Find("rbCLInterface", True).Single(), RadioButton).Checked = True
                Counts(Sub() Click(win, "btnFreeSurfPrev"))
                Counts(Sub() Click(win, "btnInitialize"))
                ModuleTests.Started().tsbParList_Click(Nothing, EventArgs.Empty)
                Dim parameters As Form = M.Form("gfrmParameters")
                CType(UiThread.Member(parameters, "txtName"), TextBox).Text = "fill_fraction"
                CType(UiThread.Member(parameters, "txtValue"), TextBox).Text = "0.6"
                Counts(Sub() M.Invoke(parameters, "btnParUpdate_Click", Nothing, EventArgs.Empty))
                parameters.Hide()
                Dim fill As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_fill %.9g\n"", body[1].volume/vol_total", M.G("gSEProcess")}))
                Assert.InRange(Double.Parse(fill.Substring(fill.IndexOf(vbLf & "vc_fill ") + 9).Split(ControlChars.Cr, ControlChars.Lf)(0), Globalization.CultureInfo.InvariantCulture), 0.599999, 0.600001)
                ' The window's own values again for the other tests.
                tb("tbLength").Text = "3"
                tb("tbRad_b").Text = "0.6665"
                tb("tbSemiMajorUp").Text = "0"
                tb("tbSemiMajorLow").Text = "0"
                tb("tbCATankWall").Text = "0"
                tb("tbCAVane").Text = "0"
                tb("tbFillRatio").Text = "0.5"
                CType(win.Controls.Find("rbLowerCone", True).Single(), RadioButton).Checked = True
                CType(win.Controls.Find("cbCylinder", True).Single(), CheckBox).Checked = False
                CType(win.Controls.Find("rbBubbleInterface", True).Single(), RadioButton).Checked = True
                win.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub NPrismShapesAndTheirFreeSurfaces()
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
                ' Two prisms, all their angles 0, whose liquid climbs the corners to the lid, splits there and merges where the split lines meet
                ' on the walls' top edges: the square (radius 1, height 1) at fill 0.25, and the irregular prism, 24 x 3 x 4 mm, at the window's
                ' fill 0.2, where the free surface also presses on the base; two runs of the Convergence Run window with its Get values each end
                ' with the liquid on target and every vertex inside the prism.
                Dim conv As Form = M.Form("gfrmConvRunSetup")
                Dim restore As Action = SweepJobsTests.KeepConvRunWindow(conv)
                Dim sides As NumericUpDown = CType(win.Controls.Find("nudSideNumber", True).Single(), NumericUpDown)
                sides.Value = 4
                Dim angles As TextBox() = {"tbIRBaseCA", "tbIRTopLidCA", "tbIRSideCA_01", "tbIRSideCA_02", "tbIRSideCA_03", "tbIRSideCA_04", "tbIRHeight"}.Select(Function(n) CType(win.Controls.Find(n, True).Single(), TextBox)).ToArray()
                Dim before As String() = angles.Select(Function(t) t.Text).ToArray()
                For Each t As TextBox In angles
                    t.Text = If(t.Name = "tbIRHeight", "0.004", "0")
                Next
                For Each shape As String() In {New String() {"btnPrevew", "0.25", "sqrt(0.5)", "sqrt(0.5)", "0.5"}, New String() {"btnIRPrevew", "0.2", "0.012", "0.0015", "0.002"}}
                    CType(win.Controls.Find("tbFillRatio", True).Single(), TextBox).Text = shape(1)
                    Counts(Sub() Click(win, shape(0)))
                    Counts(Sub() Click(win, "btnFreeSurfPrev"))
                    For run As Integer = 1 To 2
                        RunConvWithGetValues(conv)
                        Dim text As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_prism %g %g %d\n"", body[1].volume/body[1].target - 1, " &
                            "max(vertex, maximum(maximum(abs(x) - " & shape(2) & ", abs(y) - " & shape(3) & "), abs(z - " & shape(4) & ") - " & shape(4) & ")), interf_merge_count", M.G("gSEProcess")}))
                        Dim v As Double() = text.Substring(text.IndexOf(vbLf & "vc_prism ") + 10).Split(ControlChars.Cr, ControlChars.Lf)(0).Split(" "c).Select(Function(x) Double.Parse(x, Globalization.CultureInfo.InvariantCulture)).ToArray()
                        Assert.InRange(v(0), -0.000001, 0.000001)
                        Assert.InRange(v(1), -1, 0.000000001)
                        Assert.True(v(2) > 0, text)
                    Next
                Next
                restore()
                sides.Value = 3
                For i As Integer = 0 To angles.Length - 1
                    angles(i).Text = before(i)
                Next
                win.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub NPrismClosingSideThatIsVerticalKeepsTheInside()
        UiThread.Run(
            Sub()
                OpenStarBefore()
                Dim win As Form = OpenPlugin("N-sided prism setup")
                Dim sides As NumericUpDown = CType(win.Controls.Find("nudSideNumber", True).Single(), NumericUpDown)
                sides.Value = 4
                ' The window's 24 x 3 mm base listed from its lower left corner, so the closing side runs down x = -0.012.
                Dim boxes As TextBox() = {"tbIRx01", "tbIRy01", "tbIRx02", "tbIRy02", "tbIRx03", "tbIRy03", "tbIRx04", "tbIRy04"}.Select(Function(n) CType(win.Controls.Find(n, True).Single(), TextBox)).ToArray()
                Dim before As String() = boxes.Select(Function(t) t.Text).ToArray()
                Dim values As String() = {"-0.012", "-0.0015", "0.012", "-0.0015", "0.012", "0.0015", "-0.012", "0.0015"}
                For i As Integer = 0 To boxes.Length - 1
                    boxes(i).Text = values(i)
                Next
                Counts(Sub() Click(win, "btnIRPrevew"))
                ' The closing side's one-sided wall constraint holds at the centre of the base.
                Dim lines As String() = File.ReadAllLines(CStr(win.GetType().GetField("FILE_NAME", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(win)))
                Dim formula As String = lines(Array.IndexOf(lines, "constraint 16 nonpositive") + 1).Substring(9)
                Dim text As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_wall %g\n"", " & System.Text.RegularExpressions.Regex.Replace(formula, "\b[xy]\b", "0"), M.G("gSEProcess")}))
                Assert.True(Double.Parse(text.Substring(text.IndexOf(vbLf & "vc_wall ") + 9).Split(ControlChars.Cr, ControlChars.Lf)(0), Globalization.CultureInfo.InvariantCulture) < 0, formula)
                sides.Value = 3
                For i As Integer = 0 To boxes.Length - 1
                    boxes(i).Text = before(i)
                Next
                win.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub SurfaceDropsSolidThenLiquidDrops()
        UiThread.Run(
            Sub()
                OpenStarBefore()
                Dim win As Form = OpenPlugin("Surface Solid Liquid Drops")
                Dim solid As Integer() = Counts(Sub() Click(win, "btnPrev"))
                Assert.True(solid(0) > 0)
                Dim liquid As Integer() = Counts(Sub() Click(win, "btnLDAdd"))
                Assert.True(liquid(2) > 0)
                AssertInternalDump()
                ' By mass the solid drop (mass 0.5, density 0.45, angle 40.5) holds mass/density.
                CType(win.Controls.Find("rbSDMass", True).Single(), RadioButton).Checked = True
                Counts(Sub() Click(win, "btnPrev"))
                Dim vol As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""sd_vol %f\n"", SD_vol_1", M.G("gSEProcess")}))
                CType(win.Controls.Find("rbSDDia", True).Single(), RadioButton).Checked = True
                Assert.InRange(Double.Parse(vol.Substring(vol.IndexOf(vbLf & "sd_vol ") + 8).Split(ControlChars.Cr, ControlChars.Lf)(0), Globalization.CultureInfo.InvariantCulture), 0.5 / 0.45 - 0.001, 0.5 / 0.45 + 0.001)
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

    <Fact>
    Public Sub NPrismTextThatIsNoNumberIsReportedAndNothingIsLoaded()
        UiThread.Run(
            Sub()
                Dim win As Form = OpenPlugin("N-sided prism setup")
                Dim script As String = CStr(win.GetType().GetField("FILE_FREESURF", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(win))
                ' Box, the preview made before (or none), button, message; the free-surface script stays as it was.
                For Each c As String() In {New String() {"tbRadius", "", "btnPrevew", "Please enter an integer number for the radius of the circumcircle!"},
                                           New String() {"tbFillRatio", "", "btnFreeSurfPrev", "Please enter a real number for Fill Ratio!"},
                                           New String() {"tbGAnglePhi", "btnIRPrevew", "btnFreeSurfPrev", "Please enter a real number for Phi!"}}
                    If c(1) <> "" Then Counts(Sub() Click(win, c(1)))
                    Dim tb As TextBox = CType(win.Controls.Find(c(0), True).Single(), TextBox)
                    Dim before As String = tb.Text
                    Dim scriptBefore As String = If(File.Exists(script), File.ReadAllText(script), "")
                    tb.Text = "one"
                    Dim text As String = Engine(Sub() Click(win, c(2)))
                    Dim box As Form = CType(M.G("gfrmMessageBox"), Form)
                    Assert.Equal(c(3), CStr(UiThread.Member(box, "content")))
                    Assert.DoesNotContain("load ", text)
                    Assert.Equal(scriptBefore, If(File.Exists(script), File.ReadAllText(script), ""))
                    box.Hide()
                    tb.Text = before
                Next
                win.Hide()
            End Sub)
    End Sub

    ''' <summary>Runs the steps under a culture whose decimal separator is a comma.</summary>
    Friend Shared Sub InGerman(steps As Action)
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            steps()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    ''' <summary>The engine's values of the expressions, as it prints them.</summary>
    Private Shared Function Values(expressions As String) As String
        Dim text As String = Engine(Sub() UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf ""vc_values %g %g\n"", " & expressions, M.G("gSEProcess")}))
        Return text.Substring(text.IndexOf(vbLf & "vc_values ") + 11).Split(ControlChars.Cr, ControlChars.Lf)(0)
    End Function

    <Fact>
    Public Sub NPrismDecimalCommaReachesTheEngineAsAPoint()
        UiThread.Run(
            Sub()
                OpenStarBefore()
                Dim win As Form = OpenPlugin("N-sided prism setup")
                Dim tb As Func(Of String, TextBox) = Function(n) CType(win.Controls.Find(n, True).Single(), TextBox)
                ' The regular prism of radius 1,5 and height 0,5.
                tb("tbRadius").Text = "1,5"
                tb("tbHeight").Text = "0,5"
                Counts(Sub() InGerman(Sub() Click(win, "btnPrevew")))
                Assert.Equal("1.5 0.5", Values("rad_circ, h_prism"))
                ' Its free surface at fill ratio 0,25 stands at a quarter of the height.
                Dim fill As String = tb("tbFillRatio").Text
                tb("tbFillRatio").Text = "0,25"
                Counts(Sub() InGerman(Sub() Click(win, "btnFreeSurfPrev")))
                Assert.Equal("0.25 0.125", Values("fill_fraction, h_freesurf"))
                tb("tbFillRatio").Text = fill
                ' The irregular prism, 24 x 3 x 4 mm.
                Dim boxes As TextBox() = {"tbIRx01", "tbIRy01", "tbIRx02", "tbIRy02", "tbIRx03", "tbIRy03", "tbIRx04", "tbIRy04", "tbIRHeight"}.Select(tb).ToArray()
                Dim before As String() = boxes.Select(Function(t) t.Text).ToArray()
                Dim typed As String() = {"-0,012", "0,0015", "-0,012", "-0,0015", "0,012", "-0,0015", "0,012", "0,0015", "0,004"}
                For i As Integer = 0 To boxes.Length - 1
                    boxes(i).Text = typed(i)
                Next
                Counts(Sub() InGerman(Sub() Click(win, "btnIRPrevew")))
                Assert.Equal("7.2e-05 0.004", Values("area_base, h_prism"))
                Assert.Equal("-0.012 0.0015", Values("x_1, y_4"))
                For i As Integer = 0 To boxes.Length - 1
                    boxes(i).Text = before(i)
                Next
                tb("tbRadius").Text = "1"
                tb("tbHeight").Text = "1"
                ' Both pyramids (their Preview is disabled in the window's layout, so its handler is called) with a half angle of 19,5.
                Dim half As String = tb("tbPYHalfAngle").Text
                tb("tbPYHalfAngle").Text = "19,5"
                For Each inverted As Boolean In {True, False}
                    CType(win.Controls.Find("cbInvertedPyramid", True).Single(), CheckBox).Checked = inverted
                    Counts(Sub() InGerman(Sub() M.Invoke(win, "btnPyramidPreview_Click", Nothing, EventArgs.Empty)))
                    Assert.Equal("19.5 0", Values("alpha_base*180/pi, 0"))
                Next
                tb("tbPYHalfAngle").Text = half
                win.Hide()
            End Sub)
    End Sub
End Class
