Imports System.IO
Imports System.Text.RegularExpressions
Imports SE_Interface
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' STL import and pre-processing, display and body energy setup, from
' the program's start with the engine stand-in running Debian's evolver; the file dialogs are
' answered as a user answers them.
Public Class DisplayJobsTests
    Private Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "sefit-display-" & Process.GetCurrentProcess().Id.ToString())

    ''' <summary>Runs work while a timer answers each file dialog with the file and opens the converted STL.</summary>
    Private Shared Sub Choosing(file As String, work As Action)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.OfType(Of Form)().ToList()
                                   If f.GetType().Name = "DialogForm" AndAlso f.Visible Then
                                       Dim all As List(Of Control) = Controls(f)
                                       all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.Visible).Text = file
                                       all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open" Or b.Text.Replace("&", "") = "Save").PerformClick()
                                   ElseIf TypeOf f Is stl2fe AndAlso f.Visible AndAlso CType(UiThread.Member(f, "btnLoadFile"), Button).Enabled Then
                                       CType(UiThread.Member(f, "btnLoadFile"), Button).PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            work()
        Finally
            t.Stop()
        End Try
    End Sub

    Private Shared Function Controls(c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(Controls(child))
        Next
        Return all
    End Function

    ''' <summary>Sends a marker after the commands queued so far and waits until the engine prints it.</summary>
    Private Shared Sub WaitEngine(f As frmSEInterface, marker As String, Optional seconds As Integer = 60)
        UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf """ & marker & "\n""", M.G("gSEProcess")})
        M.WaitOutput(f, marker & vbCrLf, seconds)
    End Sub

    ''' <summary>Prints engine values after a tag and gives what came back.</summary>
    Private Shared Function EngineValues(f As frmSEInterface, tag As String, expr As String) As String
        UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf """ & tag & " %g %g %g\n"", " & expr, M.G("gSEProcess")})
        WaitEngine(f, tag & "_done")
        Return Regex.Match(M.Output(f), "(?m)^" & tag & " ([^\r\n]*)").Groups(1).Value
    End Function

    Private Shared Function ClearedOutput(f As frmSEInterface) As TextBox
        Dim box As TextBox = CType(UiThread.Member(f, "txtOutput"), TextBox)
        box.Clear()
        Return box
    End Function

    ''' <summary>An ASCII STL of the box [-1,1]x[-1,1]x[0,1] (volume 4), two outward triangles a side.</summary>
    Private Shared Function BoxStl() As String
        Dim quads As String()() = {
            New String() {"-1 -1 0", "-1 1 0", "1 1 0", "1 -1 0"}, New String() {"-1 -1 1", "1 -1 1", "1 1 1", "-1 1 1"},
            New String() {"-1 -1 0", "1 -1 0", "1 -1 1", "-1 -1 1"}, New String() {"1 -1 0", "1 1 0", "1 1 1", "1 -1 1"},
            New String() {"1 1 0", "-1 1 0", "-1 1 1", "1 1 1"}, New String() {"-1 1 0", "-1 -1 0", "-1 -1 1", "-1 1 1"}}
        Dim s As New Text.StringBuilder("solid box" & vbLf)
        For Each q As String() In quads
            For Each tri As Integer() In {New Integer() {0, 1, 2}, New Integer() {0, 2, 3}}
                s.Append("facet normal 0 0 0" & vbLf & "outer loop" & vbLf)
                For Each i As Integer In tri
                    s.Append("vertex " & q(i) & vbLf)
                Next
                s.Append("endloop" & vbLf & "endfacet" & vbLf)
            Next
        Next
        Return s.Append("endsolid box" & vbLf).ToString
    End Function

    ''' <summary>A form's default instance (My.Forms), as the program's own code uses it.</summary>
    Private Shared Function DefaultForm(name As String) As Form
        Dim forms As Object = GetType(frmSEInterface).Assembly.GetType("SE_Interface.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(name).GetValue(forms), Form)
    End Function

    Private Shared Function LoadedCube() As frmSEInterface
        Dim f As frmSEInterface = ModuleTests.Started()
        Directory.CreateDirectory(Work)
        Dim fe As String = Path.Combine(Work, "cube.fe")
        File.WriteAllText(fe, M.CubeFe)
        ClearedOutput(f)
        M.OpenFromFileList(f, fe)
        M.WaitOutput(f, "loadFEDMPComplete")
        Return f
    End Function

    <Fact>
    Public Sub ImportStlAndPreProcessItsWalls()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                Directory.CreateDirectory(Work)
                Dim stl As String = Path.Combine(Work, "box.stl")
                File.WriteAllText(stl, BoxStl())
                ClearedOutput(f)
                ' Pre-processing's Browse first, before File > Import STL has shown its window, converts the STL itself.
                M.Invoke(f, "mnuPreProcessing_Click", Nothing, EventArgs.Empty)
                Dim pre As Form = CType(M.G("gfrmPreProcessing"), Form)
                Assert.Empty(FITeditorTests.Answering(DialogResult.OK, Sub() Choosing(stl, Sub() M.Invoke(pre, "btnBrowse_Click", Nothing, EventArgs.Empty))))
                WaitEngine(f, "vb_walls_first")
                Assert.Equal("6", M.G("gConstraintNumber"))
                pre.Hide()
                ClearedOutput(f)
                ' File > Import STL: choose the file, then open the converted dump.
                Choosing(stl, Sub() f.mnuImportSTL_Click(Nothing, EventArgs.Empty))
                Assert.Equal(Path.Combine(Work, "box.dmp"), M.G("gOriginalFilename"))
                M.WaitOutput(f, "loadFEDMPComplete")
                Assert.Equal("4", EngineValues(f, "vb_stl", "body[1].volume, 0, 0").Split(" "c)(0))

                ' Pre-processing: Browse imports it again and counts its plane walls.
                M.Invoke(f, "mnuPreProcessing_Click", Nothing, EventArgs.Empty)
                Assert.True(pre.Visible)
                Choosing(stl, Sub() M.Invoke(pre, "btnBrowse_Click", Nothing, EventArgs.Empty))
                M.WaitOutput(f, "loadFEDMPComplete")
                WaitEngine(f, "vb_walls")
                Assert.Equal("6", M.G("gConstraintNumber"))
                Assert.Equal("4 -1 1", EngineValues(f, "vb_base", "area_base, intersect_x[1], intersect_y[1]"))

                ' A closed free surface of fill fraction 0.1 holds a tenth of the volume.
                CType(UiThread.Member(pre, "tbFillRatio"), TextBox).Text = "0.1"
                M.Invoke(pre, "btnCreateFreeSurface_Click", Nothing, EventArgs.Empty)
                Assert.Equal("0.4 0.4 0", EngineValues(f, "vb_closed", "body[1].target, body[1].volume, 0"))

                ' The free surface with contact line sits on the base at the filled height.
                pre.Hide()
                M.Invoke(f, "mnuPreProcessing_Click", Nothing, EventArgs.Empty)
                Choosing(stl, Sub() M.Invoke(pre, "btnBrowse_Click", Nothing, EventArgs.Empty))
                M.WaitOutput(f, "loadFEDMPComplete")
                WaitEngine(f, "vb_walls_again")
                ClearedOutput(f)
                CType(UiThread.Member(pre, "tbContactAngle"), TextBox).Text = "0"
                ' Under a culture whose decimal separator is a comma the script is the same.
                PluginTests.InGerman(Sub() M.Invoke(pre, "btnCreateFreeSurfaceCL_Click", Nothing, EventArgs.Empty))
                Assert.Equal("0.4 0.4 0.1", EngineValues(f, "vb_cl", "body[1].target, body[1].volume, h_freesurf"))
                Assert.DoesNotContain("ERROR", M.Output(f))
                ' Start Initialization, then a Convergence Run from its window with its Get values: at angle 0 the liquid climbs the corners to the
                ' lid, splits there and the split lines merge at the middles of the top edges; it ends on its target inside the box.
                M.Invoke(pre, "btnOK_Click", Nothing, EventArgs.Empty)
                Dim conv As Form = M.Form("gfrmConvRunSetup")
                Dim restore As Action = SweepJobsTests.KeepConvRunWindow(conv)
                PluginTests.RunConvWithGetValues(conv)
                restore()
                Assert.Equal("1 1 1", EngineValues(f, "vb_run", "abs(body[1].volume/body[1].target - 1) < 1e-6, max(vertex, maximum(abs(x), abs(y))) < 1 + 1e-6, max(vertex, abs(z - 0.5)) < 0.5 + 1e-6"))
                ' The Parameters window's fill 0.1 -> 0.15 gives the liquid, body 1, 0.15 of the box.
                f.tsbParList_Click(Nothing, EventArgs.Empty)
                Dim parameters As Form = M.Form("gfrmParameters")
                CType(UiThread.Member(parameters, "txtName"), TextBox).Text = "fill_fraction"
                CType(UiThread.Member(parameters, "txtValue"), TextBox).Text = "0.15"
                PluginTests.Counts(Sub() M.Invoke(parameters, "btnParUpdate_Click", Nothing, EventArgs.Empty))
                parameters.Hide()
                Assert.Equal("0.6", EngineValues(f, "vb_fill", "body[1].target, 0, 0").Split(" "c)(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub GraphicsColoursContainerAndExports()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = LoadedCube()
                ClearedOutput(f)
                M.Invoke(f, "mnuGraphics_Click", Nothing, EventArgs.Empty)
                Dim graphics As Form = CType(M.G("gtbGraphics"), Form)
                CType(UiThread.Member(graphics, "btnZoomIn"), Button).PerformClick()
                M.Invoke(f, "mnuOGLBackColor_Click", Nothing, EventArgs.Empty)
                Dim colours As Form = CType(M.G("gfrmOGLBackColor"), Form)
                CType(UiThread.Member(colours, "btnLBlue"), Button).PerformClick()
                ' (the edge and facet buttons sit on tabs not shown)
                M.Invoke(colours, "btnERed_Click", Nothing, EventArgs.Empty)
                CType(UiThread.Member(colours, "rbFFixed"), RadioButton).Checked = True
                M.Invoke(colours, "btnFYellow_Click", Nothing, EventArgs.Empty)
                ' The container colour window of the tanks, with their wall display script read and
                ' the ring baffle commands their builds write.
                For Each cmd As String In {"read """ & CStr(M.G("fwdpath")) & "lib/tank_wall_display.ses""", "show_ringbaf := {}", "hide_ringbaf := {}"}
                    UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {cmd, M.G("gSEProcess")})
                Next
                M.Invoke(f, "tsbTankColor_Click", Nothing, EventArgs.Empty)
                Dim container As Form = DefaultForm("frmContainerColor")
                Assert.True(container.Visible)
                CType(UiThread.Member(container, "rbFullOpen"), RadioButton).Checked = True
                WaitEngine(f, "vb_display")
                Dim shown As String = M.Output(f)
                For Each sent As String In {"Graphics command: z", "Enter command: set background lightblue", "Enter command: set edge color red where not fixed",
                                            "Enter command: tank_half_open_wall", "Enter command: tank_full_open_wall"}
                    Assert.Contains(sent, shown)
                Next
                Assert.Matches("Enter command: set facet where fixed (&& fhide != 1 )?color yellow", shown)
                Assert.DoesNotContain("ERROR", shown)
                graphics.Hide() : colours.Hide() : container.Hide()

                ' The gravity direction picture the tank plug-ins show and hide through the host.
                Dim host As Object = Activator.CreateInstance(GetType(frmSEInterface).Assembly.GetType("SE_Interface.clsHost"), True)
                host.GetType().GetMethod("PlugInShowGDirection").Invoke(host, New Object() {True})
                Assert.True(CType(M.G("gfrmGDirection"), Form).Visible)
                host.GetType().GetMethod("PlugInShowGDirection").Invoke(host, New Object() {False})
                Assert.False(CType(M.G("gfrmGDirection"), Form).Visible)

                ' The free vertices near the plane x = 0.5 (closer than the shortest edge) go to the
                ' file chosen for them, one "id x y z" line each.
                Dim vosp As String = Path.Combine(Work, "vosp.txt")
                File.Delete(vosp)
                Choosing(vosp, Sub() M.Invoke(f, "mnuVertOnSpecPlane_Click", Nothing, EventArgs.Empty))
                Dim plane As Form = CType(M.G("gfrmVertOnSpecPlane"), Form)
                For Each box As String In {"tbA|1", "tbB|0", "tbC|0", "tbD|-0.5"}
                    CType(UiThread.Member(plane, box.Split("|"c)(0)), TextBox).Text = box.Split("|"c)(1)
                Next
                M.Invoke(plane, "btnOk_Click", Nothing, EventArgs.Empty)
                WaitEngine(f, "vb_vosp")
                Assert.True(File.Exists(vosp))
                Assert.NotEmpty(File.ReadAllLines(vosp))
                Assert.All(File.ReadAllLines(vosp), Sub(l) Assert.Matches("^\d+\t\s*-?\d\.\d{8}\t\s*-?\d\.\d{8}\t\s*-?\d\.\d{8}$", l))

                ' PostScript export writes the chosen file.
                Dim eps As String = Path.Combine(Work, "view.eps")
                File.Delete(eps)
                M.Invoke(f, "mnuPostScriptSaving_Click", Nothing, EventArgs.Empty)
                Dim ps As Form = CType(M.G("gfrmPostScriptSaving"), Form)
                Choosing(eps, Sub() M.Invoke(ps, "btnOK_Click", Nothing, EventArgs.Empty))
                WaitEngine(f, "vb_eps")
                Assert.StartsWith("%!PS", File.ReadAllText(eps))
            End Sub)
    End Sub

    <Fact>
    Public Sub GravityAndRotationReachTheEngine()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = LoadedCube()
                M.Invoke(CType(M.G("gfrmPreProcessing"), Form), "btnGravEnergy_Click", Nothing, EventArgs.Empty)
                Dim setup As frmBodyEnergySetup = CType(M.G("gfrmBodyEnergySetup"), frmBodyEnergySetup)
                Assert.True(setup.Visible)
                CType(UiThread.Member(setup, "rbNonDimensional"), RadioButton).Checked = True
                CType(UiThread.Member(setup, "rbGVector1"), RadioButton).Checked = True
                CType(UiThread.Member(setup, "cbRotationKE"), CheckBox).Checked = True
                For Each box As String In {"tbDensity|1000", "tbSurfaceTension|0.02", "tbLength|0.01", "tbGravity|1", "tbPolarAngle|90", "tbAzimuthAngle|0",
                                           "tbOmegaX|2", "tbOmegaY|0", "tbOmegaZ|0", "tbCRXy|0", "tbCRXz|0", "tbCRYx|0", "tbCRYz|0", "tbCRZx|0", "tbCRZy|0"}
                    CType(UiThread.Member(setup, box.Split("|"c)(0)), TextBox).Text = box.Split("|"c)(1)
                Next
                M.Invoke(setup, "btnComputeBond_Click", Nothing, EventArgs.Empty)
                M.Invoke(setup, "btnAdd_Click", Nothing, EventArgs.Empty)
                ' Applied: the window closes and both energies are set up in the engine.
                Assert.False(setup.Visible)
                Dim bond As String() = EngineValues(f, "vb_bond", "bond, bond_com_x, abs(bond_com_z) < 1e-9").Split(" "c)
                Assert.Equal({"49.0333", "49.0333", "1"}, bond)
                Assert.Equal("0.2 0 0", EngineValues(f, "vb_weber", "weber_x, weber_y, weber_xy"))

                ' A gravity typed in and left by the Tab key sets the Bond number that Apply sends.
                M.Invoke(CType(M.G("gfrmPreProcessing"), Form), "btnGravEnergy_Click", Nothing, EventArgs.Empty)
                Dim gravity As TextBox = CType(UiThread.Member(setup, "tbGravity"), TextBox)
                setup.ActiveControl = gravity
                gravity.Text = "2"
                setup.SelectNextControl(gravity, True, True, True, True)
                M.Invoke(setup, "btnAdd_Click", Nothing, EventArgs.Empty)
                Assert.False(setup.Visible)
                Assert.Equal("98.0665 98.0665 1", EngineValues(f, "vb_bond2", "bond, bond_com_x, abs(bond_com_z) < 1e-9"))

                ' Typed with decimal commas under a German locale, the numbers still reach the engine.
                PluginTests.InGerman(
                    Sub()
                        M.Invoke(CType(M.G("gfrmPreProcessing"), Form), "btnGravEnergy_Click", Nothing, EventArgs.Empty)
                        For Each box As String In {"tbSurfaceTension|0,02", "tbLength|0,01", "tbGravity|1", "tbOmegaX|3"}
                            CType(UiThread.Member(setup, box.Split("|"c)(0)), TextBox).Text = box.Split("|"c)(1)
                        Next
                        M.Invoke(setup, "btnComputeBond_Click", Nothing, EventArgs.Empty)
                        M.Invoke(setup, "btnAdd_Click", Nothing, EventArgs.Empty)
                    End Sub)
                Assert.False(setup.Visible)
                Assert.Equal("49.0333 49.0333 1", EngineValues(f, "vb_bond3", "bond, bond_com_x, abs(bond_com_z) < 1e-9"))
                Assert.Equal("0.45 0 0", EngineValues(f, "vb_weber3", "weber_x, weber_y, weber_xy"))
            End Sub)
    End Sub
End Class
