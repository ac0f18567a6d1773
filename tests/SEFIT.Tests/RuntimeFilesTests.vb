Imports System.IO
Imports System.Reflection
Imports SE_Interface
Imports Xunit

' The run-time files of the install folder as the main program's own jobs read them: the operation
' script set on every load with a convergence run and the prebuilt geometries of the
' General and K Drametor tabs, through the main window started as the program starts it.
Public Class RuntimeFilesTests

    Private Shared marks As Integer

    ''' <summary>
    ''' A marker line printed by the engine: the output after it is what the next commands gave
    ''' (the window keeps only the newest part of the output, so no offsets are kept).
    ''' </summary>
    Private Shared Function Mark(f As frmSEInterface) As String
        marks += 1
        Typed(f, "printf ""hrt_mark_" & marks.ToString() & "\n""")
        Return "hrt_mark_" & marks.ToString()
    End Function

    Private Shared Function Since(f As frmSEInterface, start As String) As String
        Dim text As String = MainWindowTests.Output(f)
        Dim i As Integer = text.LastIndexOf(vbLf & start)
        Return If(i < 0, "", text.Substring(i))
    End Function

    Private Shared Sub WaitSince(f As frmSEInterface, start As String, text As String, Optional seconds As Integer = 120)
        Dim until As DateTime = Now.AddSeconds(seconds)
        While Not Since(f, start).Contains(text) AndAlso Now < until
            UiThread.Pump(100)
        End While
        Assert.Contains(text, Since(f, start))
    End Sub

    ''' <summary>A typed command, as the command box sends it.</summary>
    Private Shared Sub Typed(f As frmSEInterface, command As String)
        Dim box As TextBox = CType(UiThread.Member(f, "txtCommand"), TextBox)
        box.Text = command
        MainWindowTests.Invoke(f, "txtCommand_KeyDown", box, New KeyEventArgs(Keys.Enter))
    End Sub

    Private Shared Sub Click(form As Object, handler As String)
        MainWindowTests.Invoke(form, handler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' After a load: the operation set was read without an engine error, the file's first
    ''' parameter (if it has one) is in the program's parameter list, and a few iterations run.
    ''' </summary>
    Private Shared Sub AssertLoadedAndIterates(f As frmSEInterface, start As String, geometry As String, firstParameter As String)
        WaitSince(f, start, "loadFEDMPComplete")
        Dim loaded As String = Since(f, start)
        Assert.True(loaded.Contains("SE-FIT operation files loaded"), geometry & ": operation set not read")
        Assert.False(loaded.Contains("ERROR") OrElse loaded.Contains("syntax error") OrElse loaded.Contains("Cannot open"), geometry & ": " & loaded)
        If firstParameter <> "" Then Assert.Equal(firstParameter, CType(MainWindowTests.G("gParName"), String())(0))
        Dim iterated As String = Mark(f)
        Typed(f, "g 5")
        WaitSince(f, iterated, "  1. ")
        Assert.DoesNotContain("ERROR", Since(f, iterated))
    End Sub

    <Fact>
    Public Sub Jobs2And5_LoadReadsOperationSetAndConvergenceRunLowersEnergy()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-hrt-" & Process.GetCurrentProcess().Id.ToString())
                Directory.CreateDirectory(dir)
                Dim fe As String = Path.Combine(dir, "cube.fe")
                File.WriteAllText(fe, MainWindowTests.CubeFe)
                Dim start As String = Mark(f)
                MainWindowTests.OpenFromFileList(f, fe)
                AssertLoadedAndIterates(f, start, "cube.fe", "bond")

                ' The convergence run converges the cube (area 6) towards the sphere of volume 1.
                Dim run As String = Mark(f)
                UiThread.Module1.GetMethod("ConvergenceRun").Invoke(Nothing, Nothing)
                Typed(f, "printf ""hrt_energy %f\n"", total_energy")
                WaitSince(f, run, vbLf & "hrt_energy ", 300)
                Dim after As String = Since(f, run)
                Assert.DoesNotContain("ERROR", after)
                after = after.Substring(after.IndexOf(vbLf & "hrt_energy ") + 12)
                Dim energy As Double = Double.Parse(after.Split(ControlChars.Cr, ControlChars.Lf)(0), Globalization.CultureInfo.InvariantCulture)
                Assert.InRange(energy, 4.8, 5.2)
            End Sub)
    End Sub

    <Fact>
    Public Sub EveryFileButtonOfTheTwoTabsLoadsItsGeometry()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Dim geoms As Object = MainWindowTests.G("gfrmPrebGeoms")
                For Each b As String() In {
                        New String() {"btnVPR_Click", "angle_floor"}, New String() {"btnCCC_Click", "angle"},
                        New String() {"btnCurvedCapillary_Click", "angle"}, New String() {"btnQuad_Click", ""},
                        New String() {"btnCatenoid_Click", "radius"}, New String() {"btn2bubbles_Click", "body[1].target"},
                        New String() {"btn3n2bubbles_Click", "body[1].target"}, New String() {"btn4n2bubbles_Click", "body[1].target"},
                        New String() {"btnBridge_Click", "gap"}, New String() {"btnRingBlob_Click", "rodr"},
                        New String() {"btnTankBaseExposed_Click", "ENDT"}, New String() {"btnStringFlower_Click", "center_area"}}
                    Dim start As String = Mark(f)
                    Click(geoms, b(0))
                    AssertLoadedAndIterates(f, start, b(0), b(1))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub GeometryWindowsLoadTheirFiles()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                For Each w As String() In {
                        New String() {"gfrmBubbleInWedge", "beta"}, New String() {"gfrmPrebDropInChannel", "width"},
                        New String() {"gfrmGraduatedCylinderWithVane", "radius"}, New String() {"gfrmCylinderWithVanes", "radius"},
                        New String() {"gfrmPrebBubbleInTriangFeature", "gamma"}, New String() {"gfrmPrebBubbleInRectFeature", "width"},
                        New String() {"gfrmPrebuiltTheDrops", "angle"}}
                    Dim start As String = Mark(f)
                    Click(MainWindowTests.G(w(0)), "btnCreate_Click")
                    AssertLoadedAndIterates(f, start, w(0), w(1))
                Next
            End Sub)
    End Sub

    ''' <summary>
    ''' Surface in cones: the chosen file is rewritten with the window's values in its first
    ''' parameters (contact angle, half angle, axes ratio), loaded, and body 1 gets the volume. Each
    ''' of the six models, with the window's defaults and with a second set, iterates to that volume.
    ''' </summary>
    <Fact>
    Public Sub SurfaceInConesSetsItsParametersByPosition()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindowTests.MainWindow()
                Dim cones As Form = CType(MainWindowTests.G("gfrmSurfaceInCones"), Form)
                Dim boxes As String() = {"tbContactAngle", "tbHalfAngle", "tbAxesRatio", "tbVolume"}
                ' A ratio that is no number is reported, not thrown.
                CType(UiThread.Member(cones, "tbAxesRatio"), TextBox).Text = "x"
                Click(cones, "btnCreate_Click")
                CType(MainWindowTests.G("gfrmMessageBox"), Form).Hide()
                For Each kind As String() In {New String() {"rbPlugInCone", "5"}, New String() {"rbAnnuInCone", "2"}, New String() {"rbDropInCone", "0.1"}}
                    For Each values As String() In {New String() {"30", "5.008", "1", kind(1)}, New String() {"30", "5.008", "0.7", kind(1)},
                                                    New String() {"45", "20", "1", "2"}, New String() {"45", "20", "0.7", "2"}, New String() {"45", "20", "1", "2,5"}}
                        CType(UiThread.Member(cones, kind(0)), RadioButton).Checked = True
                        For i As Integer = 0 To 3
                            CType(UiThread.Member(cones, boxes(i)), TextBox).Text = values(i)
                        Next
                        Dim start As String = Mark(f)
                        Click(cones, "btnCreate_Click")
                        AssertLoadedAndIterates(f, start, kind(0), "angle")
                        ' The circular files have no axes ratio; an elliptic one prints it after the angles.
                        Dim ratio As String = If(values(2) = "1", "", " " & values(2))
                        Dim asked As String = Mark(f)
                        Typed(f, "g 20")
                        Typed(f, "printf ""hrt_cone %g %g" & If(ratio = "", "", " %g") & " %.4f\n"", angle, alpha" & If(ratio = "", "", ", ratio") & ", body[1].volume/" & values(3).Replace(",", "."))
                        WaitSince(f, asked, "hrt_cone " & values(0) & " " & values(1) & ratio & " 1.0000")
                    Next
                Next
            End Sub)
    End Sub
End Class
