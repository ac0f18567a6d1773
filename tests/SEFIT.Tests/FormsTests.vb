' Drives the program's secondary windows the way a user reaches them, starting from the already
' running main window. It covers the prebuilt geometry picker and its feature windows, the
' animation window's frame selection and remembered folder, the graphing parent windows with their
' plots, the scatter plot's file reader, and the layout of the run setup windows. Each test runs
' its body through UiThread.Run. Forms, fields and handlers are reached by name through
' MainWindowTests' helpers, which read Module1's shared fields and search up a form's base types
' for a handler. All tests share one main window and engine, so several of them hide what they
' opened.
Imports System.IO
Imports SE_Interface
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' The windows Module1 creates and their callers open, from the program's start.
Public Class FormsTests

    ''' <summary>Presses a button of the prebuilt geometry picker as the user does.</summary>
    Private Shared Sub PickGeometry(button As String)
        ' The picker is Module1's shared instance, so every call presses a button on the same
        ' form. Showing it first lets PerformClick fire, because PerformClick raises Click only on
        ' a button that can be selected.
        Dim picker As Form = M.Form("gfrmPrebGeoms")
        picker.Show()
        CType(UiThread.Member(picker, button), Button).PerformClick()
        ' Each choice must leave the picker hidden, so the feature window it opens is the only one
        ' left in front.
        Assert.False(picker.Visible)
    End Sub

    ''' <summary>Create on a prebuilt window loads its own file, with its parameters in the control panel.</summary>
    Private Shared Sub CreateLoads(f As frmSEInterface, window As Form, file As String)
        ' Precondition: the window is already shown, as it is after the picker or the module
        ' routine opened it.
        Assert.True(window.Visible)
        ' Clearing the output first means the file name and completion marker searched for below
        ' can only come from this load.
        CType(UiThread.Member(f, "txtOutput"), TextBox).Clear()
        ' The Create handler may be declared on a base class of the feature window, which is why
        ' Invoke walks up the base types to find it.
        M.Invoke(window, "btnCreate_Click", Nothing, EventArgs.Empty)
        M.WaitOutput(f, "loadFEDMPComplete", 60)
        ' The path must be followed by a closing quote in the echoed command. For example,
        ' prebuilt/bubble_in_channel/rectangular_feature.fe must appear with a quote character
        ' right after ".fe".
        Assert.Contains(file & """", M.Output(f))
        ' The stored filename uses backslashes, so for the same file it must end with
        ' prebuilt\bubble_in_channel\rectangular_feature.fe.
        Assert.EndsWith(file.Replace("/", "\"), CStr(M.G("gOriginalFilename")))
        ' The control panel is My.Forms' default frmPrebuiltTemplate, reached through the
        ' nonpublic static Forms property of My.MyProject and then a late-bound member lookup on
        ' the returned object.
        Dim panel As Form = CType(GetType(frmSEInterface).Assembly.GetType("SE_Interface.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing).frmPrebuiltTemplate, Form)
        Assert.True(panel.Visible)
        ' A non-empty first parameter label shows that the panel listed at least one parameter of
        ' the loaded file.
        Assert.NotEqual("", CType(UiThread.Member(panel, "labPar01"), Label).Text)
    End Sub

    <Fact>
    Public Sub PickerOpensEachWindowWhichLoadsItsOwnFeature()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                ' The triangular button opens the triangular feature window, whose caption is
                ' checked next.
                PickGeometry("btnBubbleTriangFeature")
                Dim triangle As Form = M.Form("gfrmPrebBubbleInTriangFeature")
                Assert.Equal("Bubble in Channel with Triangular Feature", triangle.Text)

                ' The second instance of the same class is the rectangular feature.
                UiThread.Module1.GetMethod("prebuilt_bubble_in_rectangle_feature").Invoke(Nothing, New Object() {Nothing, EventArgs.Empty})
                ' Opening the rectangular window must hide the triangular one, so only one feature
                ' window is shown at a time.
                Dim rectangle As Form = M.Form("gfrmPrebBubbleInRectFeature")
                Assert.False(triangle.Visible)
                Assert.Equal("Bubble in Channel with Rectangular Feature", rectangle.Text)
                CreateLoads(f, rectangle, "prebuilt/bubble_in_channel/rectangular_feature.fe")

                ' The picker's other buttons open the windows of their own geometry.
                PickGeometry("btnBubbleInWedge")
                ' Each later pick must hide the geometry window that the previous pick opened, as
                ' the next assertion checks.
                Assert.True(M.Form("gfrmBubbleInWedge").Visible)
                Assert.False(rectangle.Visible)
                PickGeometry("btnDrops")
                Assert.True(M.Form("gfrmPrebuiltTheDrops").Visible)
                Assert.False(M.Form("gfrmBubbleInWedge").Visible)
                ' Hidden so that later tests do not find the drops window still shown.
                M.Form("gfrmPrebuiltTheDrops").Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectFramesKeepsOnlyTheTickedPngs()
        UiThread.Run(
            Sub()
                ModuleTests.Started()
                ' The process id in the folder name keeps concurrent test hosts out of each
                ' other's frames.
                Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-frames-" & Process.GetCurrentProcess().Id.ToString())
                Directory.CreateDirectory(dir)
                ' The frames are written out of alphabetical order, so the list assertion below
                ' proves that the selection window sorts them.
                For Each name As String In {"b.png", "a.png", "c.png"}
                    ' The Using block disposes each bitmap after saving it, so no image is still
                    ' held when the handlers move the files.
                    Using frame As New Bitmap(2, 2)
                        frame.Save(Path.Combine(dir, name), Drawing.Imaging.ImageFormat.Png)
                    End Using
                Next
                Dim animation As Form = M.Form("gfrmAnimation")
                animation.Show()
                ' The folder is typed into the same text box that btnSelectFrames_Click reads.
                CType(UiThread.Member(animation, "txbFolderName"), TextBox).Text = dir
                M.Invoke(animation, "btnSelectFrames_Click", Nothing, EventArgs.Empty)
                Dim frames As Form = M.Form("gfrmAnimation2")
                Assert.True(frames.Visible)
                Dim list As CheckedListBox = CType(UiThread.Member(frames, "clbFrames"), CheckedListBox)
                Assert.Equal({"a.png", "b.png", "c.png"}, list.Items.Cast(Of String)().ToArray())
                ' After sorting, index 1 is b.png, so unticking it should leave a.png and c.png.
                list.SetItemChecked(1, False)
                ' OK goes on to the animation window's Create, which moves the process into the frames folder.
                Dim here As String = Environment.CurrentDirectory
                ' The finally block puts the working folder back even if OK throws, so the asserts
                ' and later tests resolve paths from where they started.
                Try
                    M.Invoke(frames, "btnOK_Click", Nothing, EventArgs.Empty)
                Finally
                    Environment.CurrentDirectory = here
                End Try
                Assert.False(frames.Visible)
                ' GetFiles gives no guaranteed order, so the names are sorted before comparing.
                ' Only the two ticked frames may remain in the folder.
                Assert.Equal({"a.png", "c.png"}, Directory.GetFiles(dir, "*.png").Select(Function(p) Path.GetFileName(p)).OrderBy(Function(p) p).ToArray())
                ' The unticked frame is moved into an "unselected" subfolder, not deleted.
                Assert.True(File.Exists(Path.Combine(dir, "unselected", "b.png")))

                ' A folder without frames opens no selection.
                Dim empty As String = Path.Combine(dir, "empty")
                ' This subfolder holds no PNG files. The "unselected" folder made by the OK step
                ' also sits in dir, but it is not the folder examined here.
                Directory.CreateDirectory(empty)
                CType(UiThread.Member(animation, "txbFolderName"), TextBox).Text = empty
                M.Invoke(animation, "btnSelectFrames_Click", Nothing, EventArgs.Empty)
                ' With no frames found, the selection window must stay hidden.
                Assert.False(frames.Visible)
                animation.Hide()
                ' Hiding the message box means no message window from the empty-folder case stays
                ' shown for later tests. Hide does nothing to a form that is already hidden.
                M.Form("gfrmMessageBox").Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub AnimationWindowOpensOnTheFolderLastSaved()
        UiThread.Run(
            Sub()
                ModuleTests.Started()
                ' bwdpath ends with a backslash after Started, so this gives the install folder's
                ' communication\history\ folder with a trailing separator.
                Dim history As String = CStr(M.G("bwdpath")) & "communication\history\"
                Dim first As String = Path.Combine(Path.GetTempPath(), "sefit-anim-first")
                Dim second As String = Path.Combine(Path.GetTempPath(), "sefit-anim-second")
                ' With both history files removed, the first window has nothing saved to read and
                ' falls back to gCurrentPath. File.Delete does not fail when a file is missing.
                File.Delete(history & "Animation_info.ses")
                File.Delete(history & "Animation_Path.ses")
                ' Each new window reads the history as the program's next start does.
                Dim reopened As Func(Of String, Form) = Function(folder As String)
                                                            ' A fresh frmAnimation is made each time instead of
                                                            ' using the shared instance, so its start-up reads
                                                            ' the history again.
                                                            Dim w As New frmAnimation()
                                                            w.Show()
                                                            Assert.Equal(folder, CType(UiThread.Member(w, "txbFolderName"), TextBox).Text)
                                                            Return w
                                                        End Function
                ' With no history, the folder box must show the program's current path.
                Dim animation As Form = reopened(CStr(M.G("gCurrentPath")))
                ' Closed by its close box, which saves only the folder.
                CType(UiThread.Member(animation, "txbFolderName"), TextBox).Text = first
                animation.Close()
                ' Disposing the closed window ensures that the next check reads the history with a
                ' new instance, not a reused one.
                animation.Dispose()
                animation = reopened(first)
                ' The Close button saves every setting; the folder it saved is now the newer one.
                CType(UiThread.Member(animation, "txbFolderName"), TextBox).Text = second
                ' The Close button's handler saves every setting. The reopened window must then
                ' show the folder saved last, that is, second.
                M.Invoke(animation, "btnClose_Click", Nothing, EventArgs.Empty)
                animation.Dispose()
                animation = reopened(second)
                CType(UiThread.Member(animation, "txbFolderName"), TextBox).Text = first
                ' Closing by the close box now writes first to the folder-only file, which becomes
                ' the newer of the two. The next window must therefore show first again.
                animation.Close()
                animation.Dispose()
                reopened(first).Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub GraphingWindowsOpenWithTheirSixPlots()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = ModuleTests.Started()
                ' Each triple names the menu item, the Module1 field of the parent window, and the
                ' field holding that parent's plot array.
                For Each pair As String() In {New String() {"mnuShowGraphingVariablesWindow", "gfrmGraphingVarParentWin", "gfrmGraphingVar"},
                                               New String() {"mnuShow2DGraphingVariablesWindow", "gfrm2DGraphingVarParentWin", "gfrm2DGraphingVar"}}
                    Dim item As ToolStripMenuItem = CType(UiThread.Member(f, pair(0)), ToolStripMenuItem)
                    ' The item is clicked only when unchecked, so a window left shown by an
                    ' earlier test is not toggled off.
                    If Not item.Checked Then item.PerformClick()
                    ' Pumping for 300 ms lets the show and MDI layout messages run before the
                    ' windows are inspected.
                    UiThread.Pump(300)
                    Dim parent As Form = M.Form(pair(1))
                    Assert.True(parent.Visible)
                    ' Plots are read at indices 1 through 6, so slot 0 of the array is never
                    ' checked.
                    Dim plots As Array = CType(M.G(pair(2)), Array)
                    For i As Integer = 1 To 6
                        Dim plot As Form = CType(plots.GetValue(i), Form)
                        Assert.Same(parent, plot.MdiParent)
                        Assert.True(plot.Visible)
                    Next
                    ' A second click on the checked item must hide the parent again.
                    item.PerformClick()
                    UiThread.Pump(300)
                    Assert.False(parent.Visible)
                Next
                ' Closed by its close box and shown again from the menu, the window still holds its six plots; a plot's
                ' own close box only hides it, and an exit or shutdown is not held up by a plot.
                Dim graphing As Form = M.Form("gfrmGraphingVarParentWin")
                Dim menu As ToolStripMenuItem = CType(UiThread.Member(f, "mnuShowGraphingVariablesWindow"), ToolStripMenuItem)
                menu.PerformClick()
                UiThread.Pump(300)
                ' The parent is closed by its close box, as a user would close it.
                graphing.Close()
                UiThread.Pump(300)
                Assert.False(graphing.Visible)
                menu.PerformClick()
                menu.PerformClick()
                UiThread.Pump(300)
                Assert.True(graphing.Visible)
                For i As Integer = 1 To 6
                    ' All six plots are still visible after the close, which shows the close did
                    ' not dispose them.
                    Assert.True(CType(CType(M.G("gfrmGraphingVar"), Array).GetValue(i), Form).Visible, "plot " & i.ToString())
                Next
                Dim first As Form = CType(CType(M.G("gfrmGraphingVar"), Array).GetValue(1), Form)
                ' ApplicationExitCall stands for the program exiting. Cancel starts as False, so
                ' any True afterwards comes from the form's own handler.
                Dim leaving As New FormClosingEventArgs(CloseReason.ApplicationExitCall, False)
                M.Invoke(first, "OnFormClosing", leaving)
                Assert.False(leaving.Cancel)
                ' The parents and a 2D plot are checked too. OnClosing and OnFormClosing receive
                ' the same arguments, so a cancel set by either one is seen.
                For Each other As Form In {graphing, M.Form("gfrm2DGraphingVarParentWin"), CType(CType(M.G("gfrm2DGraphingVar"), Array).GetValue(1), Form)}
                    leaving = New FormClosingEventArgs(CloseReason.ApplicationExitCall, False)
                    M.Invoke(other, "OnClosing", leaving)
                    M.Invoke(other, "OnFormClosing", leaving)
                    Assert.False(leaving.Cancel, other.Name)
                Next
                ' An ordinary close of a plot must only hide it. The form stays undisposed, so it
                ' can be shown again immediately.
                first.Close()
                Assert.False(first.Visible)
                Assert.False(first.IsDisposed)
                first.Show()
                menu.PerformClick()
                ' Points that share one x value are still plotted, in the middle of the x axis.
                Dim constantX As New frm2DGraphingVar With {.xysize = 3}
                constantX.x(0) = 1 : constantX.x(1) = 1 : constantX.x(2) = 1
                constantX.y(1) = 1 : constantX.y(2) = 2
                constantX.Show()
                Using b As New Drawing.Bitmap(constantX.Width, constantX.Height)
                    constantX.DrawToBitmap(b, New Drawing.Rectangle(Drawing.Point.Empty, b.Size))
                    ' Every pixel is scanned: index k maps to column k Mod width and row k \
                    ' width, so with width 300, k = 605 is pixel (5, 2). The test passes if any
                    ' pixel is pure red.
                    Assert.Contains(Enumerable.Range(0, b.Width * b.Height).Select(Function(k) b.GetPixel(k Mod b.Width, k \ b.Width).ToArgb()), Function(c) c = Drawing.Color.Red.ToArgb())
                End Using
                constantX.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub ScatterPlotReadsPointsSplitBySpacesAndBlankLines()
        UiThread.Run(
            Sub()
                ModuleTests.Started()
                Dim data As String = Path.Combine(Path.GetTempPath(), "sefit-scatter-" & Process.GetCurrentProcess().Id.ToString() & ".txt")
                ' The separators include two spaces, a tab, blank lines between points and blank
                ' lines at the end. All of these must be skipped, leaving three points.
                File.WriteAllText(data, "1 2" & vbCrLf & "3  4" & vbCrLf & vbCrLf & "5" & vbTab & "6" & vbCrLf & vbCrLf)
                ' plot fills its x and y lists on the shared instance, which the asserts then
                ' read.
                Dim plot As frmScatterPlot = CType(M.G("gfrmScatterPlot"), frmScatterPlot)
                plot.plot(data)
                Assert.Equal({1.0, 3.0, 5.0}, plot.x.ToArray())
                Assert.Equal({2.0, 4.0, 6.0}, plot.y.ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub RunWindowsHoldTheirControls()
        UiThread.Run(
            Sub()
                ' MainWindow alone is enough here: it already resets the install folder and the
                ' engine.
                Dim f As frmSEInterface = M.MainWindow()
                ' Convergence Run, Batch Processing and Animation from their menus; Body Potential Energy from the
                ' pre-processing window.
                M.Invoke(f, "mnuConvRunSetup_Click", Nothing, EventArgs.Empty)
                ' The body energy window has no menu entry, so it is opened through the
                ' pre-processing window's button handler.
                M.Invoke(M.Form("gfrmPreProcessing"), "btnGravEnergy_Click", Nothing, EventArgs.Empty)
                M.Invoke(f, "mnuBatchScript_Click", Nothing, EventArgs.Empty)
                M.Invoke(f, "mnuAnimation_Click", Nothing, EventArgs.Empty)
                ' Pumping for one second lets all four windows finish showing and laying out
                ' before their bounds are read.
                UiThread.Pump(1000)
                Try
                    ' Each pair names a window's Module1 field and one of its controls that must
                    ' be fully visible.
                    For Each pair As String() In {New String() {"gfrmConvRunSetup", "btnRun"}, New String() {"gfrmConvRunSetup", "btnAdvSettings"}, New String() {"gfrmBodyEnergySetup", "btnAdd"},
                                                   New String() {"gfrmBatchScript", "btnLoadScript"}, New String() {"gfrmBatchScript", "btnHelp"}, New String() {"gfrmBatchScript", "TextBox1"}, New String() {"gfrmAnimation", "TabCtrlAnimImgPatch"}}
                        Dim window As Form = M.Form(pair(0))
                        Dim part As Control = CType(UiThread.Member(window, pair(1)), Control)
                        Assert.True(window.Visible)
                        ' A control's Bounds are in its parent's client coordinates. For controls
                        ' placed directly on the window, they must fit inside its client
                        ' rectangle.
                        Assert.True(window.ClientRectangle.Contains(part.Bounds), pair(0) & "." & pair(1))
                        ' Not under a docked panel (the batch window's script panel), and a button shows its caption.
                        Assert.False(window.Controls.Cast(Of Control)().Any(Function(c) c.Dock <> DockStyle.None AndAlso c.Bounds.IntersectsWith(part.Bounds)), pair(0) & "." & pair(1) & " covered")
                        If TypeOf part Is Button Then
                            Using shot As New Bitmap(part.Width, part.Height)
                                part.DrawToBitmap(shot, New Rectangle(Point.Empty, part.Size))
                                ' The inner area is scanned with a 4 pixel margin and compared
                                ' with pixel (4, 4). For a 75 by 23 button that covers x 4..70 and
                                ' y 4..18, and any differing pixel counts as a drawn caption.
                                Assert.True(Enumerable.Range(4, part.Width - 8).Any(Function(x) Enumerable.Range(4, part.Height - 8).Any(Function(y) shot.GetPixel(x, y).ToArgb() <> shot.GetPixel(4, 4).ToArgb())), pair(0) & "." & pair(1) & " caption")
                            End Using
                        End If
                    Next
                Finally
                    ' The finally block hides the windows even when an assert fails, so later
                    ' tests do not find them open.
                    For Each name As String In {"gfrmConvRunSetup", "gfrmBodyEnergySetup", "gfrmBatchScript", "gfrmAnimation"}
                        M.Form(name).Hide()
                    Next
                    ' gIsolatedConvergenceRun is set back to False so later tests using the
                    ' convergence window start from that value.
                    M.SetG("gIsolatedConvergenceRun", False)
                End Try
            End Sub)
    End Sub
End Class
