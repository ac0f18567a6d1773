' Calls Module1's routines through the windows and handlers that use them, on the shared engine,
' and checks the effect in the engine's echoed output or in Module1's shared fields. Started
' brings up the main window and puts bwdpath and fwdpath back on the install folder. LoadedCube
' adds a freshly written unit cube opened from the file list. WaitEngine then sends a printf
' marker after the queued commands and waits for it, so assertions read output from commands
' already finished. Because the engine and windows are shared, tests clear the output before a
' step and restore windows or settings they changed.
Imports System.IO
Imports System.Text.RegularExpressions
Imports SE_Interface
Imports Xunit
Imports M = SEFIT.Tests.MainWindowTests

' Module1's routines as the program's windows call them, from the program's
' start with the engine stand-in running Debian's evolver.
Public Class ModuleTests

    Private Shared Sub Module1Call(name As String, ParamArray args As Object())
        ' GetMethod looks up by name alone, so each routine called this way must not be
        ' overloaded. The arguments are passed positionally as an array.
        UiThread.Module1.GetMethod(name).Invoke(Nothing, args)
    End Sub

    ''' <summary>The started program, with the install folder as its folder again (other tests move it).</summary>
    Friend Shared Function Started() As frmSEInterface
        Dim f As frmSEInterface = M.MainWindow()
        ' Trailing separators are trimmed and exactly one backslash is added, so both "C:\out\"
        ' and "C:\out" become "C:\out\"; fwdpath then gets "C:/out/".
        Dim install As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\"
        UiThread.Module1.GetField("bwdpath").SetValue(Nothing, install)
        UiThread.Module1.GetField("fwdpath").SetValue(Nothing, install.Replace("\", "/"))
        Return f
    End Function

    ''' <summary>The cube of the main window tests, opened from the file list.</summary>
    Private Shared Function LoadedCube() As frmSEInterface
        Dim f As frmSEInterface = Started()
        ' The folder is per process and shared with the file-opening tests below. Each test
        ' overwrites only its own file name in it.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-module-" & Process.GetCurrentProcess().Id.ToString())
        Directory.CreateDirectory(dir)
        Dim fe As String = Path.Combine(dir, "cube.fe")
        File.WriteAllText(fe, M.CubeFe)
        ' Opening through the file list walks the same folder, list and double-click path a user
        ' takes.
        M.OpenFromFileList(f, fe)
        M.WaitOutput(f, "loadFEDMPComplete")
        Return f
    End Function

    ''' <summary>Sends a marker after the commands queued so far and waits until the engine prints it.</summary>
    Private Shared Sub WaitEngine(f As frmSEInterface, marker As String, seconds As Integer)
        ' The engine handles commands in order, so once the marker is printed, everything sent
        ' before it has finished.
        Module1Call("SendCommand", "printf """ & marker & "\n""", M.G("gSEProcess"))
        ' Requiring the line end after the marker skips the echoed printf command, where the
        ' marker is followed by a literal \n and a quote.
        M.WaitOutput(f, marker & vbCrLf, seconds)
    End Sub

    <Fact>
    Public Sub ConvergenceRunFromItsSetupLowersTheEnergy()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = LoadedCube()
                CType(UiThread.Member(f, "txtOutput"), TextBox).Clear()
                Dim setup As Form = M.Form("gfrmConvRunSetup")
                M.Invoke(f, "mnuConvRunSetup_Click", Nothing, EventArgs.Empty)
                Assert.True(setup.Visible)
                ' The cube's own mesh and tolerance: the window keeps what an earlier test's model (a prism in mm) was run with.
                Dim restore As Action = SweepJobsTests.KeepConvRunWindow(setup)
                Try
                    CType(UiThread.Member(setup, "rbMaxEdgeLen"), RadioButton).Checked = True
                    CType(UiThread.Member(setup, "tbMaxEdgeLenF"), TextBox).Text = "0.25"
                    CType(UiThread.Member(setup, "tbCompTolF"), TextBox).Text = "-4"
                    M.Invoke(setup, "btnRun_Click", Nothing, EventArgs.Empty)
                    ' The convergence run can be long, so up to 240 seconds are allowed for the
                    ' marker.
                    WaitEngine(f, "h7_convergence_done", 240)
                Finally
                    restore()
                End Try

                Dim run As String = M.Output(f)
                ' The limit settings the setup has just written for this session are read first.
                Assert.Contains("PS_limit_settings.ses""" & vbCrLf, run)
                Assert.Contains("Enter command: convergence_scheme", run)
                ' Each "energy:" figure is parsed with the invariant culture, so a decimal point
                ' parses the same under any locale.
                Dim energies As List(Of Double) = (From m As Match In Regex.Matches(run, "energy:\s+(\S+)") Select Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)).ToList()
                Assert.True(energies.Count > 1)
                ' The unit cube of volume 1 (area 6) rounds off towards the sphere (area 4.84).
                Assert.True(energies.Last() < 5.5, "energy after the run: " & energies.Last().ToString)
                Assert.True(energies.Last() < energies.First())
            End Sub)
    End Sub

    <Fact>
    Public Sub FillFractionFromTheParametersWindowReachesTheEngine()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = LoadedCube()
                ' The parameters window opens from the toolbar button's handler, called directly.
                f.tsbParList_Click(Nothing, EventArgs.Empty)
                Dim parameters As Form = M.Form("gfrmParameters")
                Assert.True(parameters.Visible)
                CType(UiThread.Member(parameters, "txtName"), TextBox).Text = "fill_fraction"
                Dim value As TextBox = CType(UiThread.Member(parameters, "txtValue"), TextBox)
                value.Text = "0.2"
                ' Enter in the value box sends the assignment to the engine. The name box tells it
                ' which parameter to assign.
                M.Invoke(parameters, "txtValue_KeyDown", value, New KeyEventArgs(Keys.Enter))
                WaitEngine(f, "h7_fill_done", 300)
                Assert.Contains("Enter command: fill_fraction := 0.2", M.Output(f))
                Assert.Contains("fill_fraction = 0.2" & vbCrLf, M.Output(f))
                ' body[1].target is queried after the change has been applied, with its own marker
                ' so the reply can be found.
                Module1Call("SendCommand", "printf ""h7_target %g\n"", body[1].target", M.G("gSEProcess"))
                WaitEngine(f, "h7_target_done", 30)
                ' Body 1 is the gas: (1 - 0.2) of the total volume 1.
                Assert.Contains("h7_target 0.8" & vbCrLf, M.Output(f))
            End Sub)
    End Sub

    <Fact>
    Public Sub ClipViewSetupTurnsTheClipPlaneOn()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = LoadedCube()
                M.Invoke(f, "mnuClipView_Click", Nothing, EventArgs.Empty)
                Dim clip As Form = M.Form("gfrmClipViewSetup")
                Assert.True(clip.Visible)
                ' Each entry is "name|value", split at the bar into the text box name and the
                ' coefficient typed into it.
                For Each box As String In {"tbCoefA|1", "tbCoefB|0", "tbCoefC|0", "tbCoefD|-0.5"}
                    CType(UiThread.Member(clip, box.Split("|"c)(0)), TextBox).Text = box.Split("|"c)(1)
                Next
                M.Invoke(clip, "btnOK_Click", Nothing, EventArgs.Empty)
                WaitEngine(f, "h7_clip_done", 30)
                ' The fourth coefficient, -0.5, must reach the engine as clip_coeff[1][4].
                Assert.Contains("Enter command: clip_coeff[1][4] := -0.5", M.Output(f))
                Assert.Contains("clip_view ON.", M.Output(f))
                ' A load keeps the clip plane: LoadFEDMP applies it again.
                CType(UiThread.Member(f, "txtOutput"), TextBox).Clear()
                ' With the output cleared first, the clip_view command seen next can only come
                ' from clip_slice_view.
                Module1Call("clip_slice_view")
                WaitEngine(f, "h7_clip_again", 30)
                Assert.Contains("Enter command: clip_view on", M.Output(f))
                clip.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenLoadsAnEmptyOrNotesOnlyFile()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = Started()
                Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-module-" & Process.GetCurrentProcess().Id.ToString())
                Directory.CreateDirectory(dir)
                Dim fe As String = Path.Combine(dir, "notes.fe")
                ' Two cases share one file: a completely empty file and one holding only comment
                ' lines.
                For Each text As String In {"", "// a note" & vbLf & "// another" & vbLf}
                    File.WriteAllText(fe, text)
                    CType(UiThread.Member(f, "txtOutput"), TextBox).Clear()
                    M.OpenFromFileList(f, fe)
                    M.WaitOutput(f, "loadFEDMPComplete")
                    ' The reader let the file go: it can be written again.
                    File.WriteAllText(fe, text)
                Next
                ' Notes keep the text after the comment marker, with its leading space. Index 1 is
                ' the second note of the last file loaded.
                Assert.Equal(" another", CType(M.G("gNotes"), String())(1))
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenReadsTheScriptsOfAnIndentedReadLine()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = Started()
                Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-module-" & Process.GetCurrentProcess().Id.ToString())
                Directory.CreateDirectory(dir)
                Dim ses As String = Path.Combine(dir, "h5_extra.ses")
                File.WriteAllText(ses, "h5_script := { print 1 }" & vbLf)
                Dim fe As String = Path.Combine(dir, "cube_read.fe")
                ' The appended read section has an indented read line naming the .ses file, which
                ' defines h5_script.
                File.WriteAllText(fe, M.CubeFe & "read" & vbLf & "    read """ & ses & """" & vbLf)
                CType(UiThread.Member(f, "txtOutput"), TextBox).Clear()
                M.OpenFromFileList(f, fe)
                M.WaitOutput(f, "loadFEDMPComplete")
                ' The script defined in the read file must appear among the user script names
                ' collected at load.
                Assert.Contains("h5_script", CType(M.G("gUserScriptName"), String()))
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpButtonsOpenTheirTopic()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = Started()
                Dim help As Form = M.Form("gfrmHtmlHelp")
                ' The setup window's Help button is called through its handler, without showing
                ' the setup window.
                M.Invoke(M.Form("gfrmConvRunSetup"), "btnHelp_Click", Nothing, EventArgs.Empty)
                Assert.True(help.Visible)
                Assert.Equal("Convergence Run Setting", CType(UiThread.Member(help, "lbMinor"), ListBox).SelectedItem)
                Assert.StartsWith("Convergence Run Setting", CType(UiThread.Member(help, "rtbPage"), RichTextBox).Text)

                ' The engine manual opens at the chapter's anchor inside its page.
                Module1Call("show_help", 1, M.G("gCommandLineOptions"), Nothing, EventArgs.Empty)
                Dim page As String = CType(UiThread.Member(help, "rtbPage"), RichTextBox).Text
                Assert.StartsWith("Command line options", page)
                ' No "<" left in the page shows the manual's HTML markup was turned into plain
                ' text.
                Assert.DoesNotContain("<", page)

                ' The welcome screen's Tutorials shows the first tutorial.
                M.Invoke(M.Form("gfrmStartUp"), "btnTutorials_Click", Nothing, EventArgs.Empty)
                ' Tutorials must select the third major topic, index 2, and show its first page.
                Assert.Equal(2, CType(UiThread.Member(help, "lbMajor"), ListBox).SelectedIndex)
                Assert.StartsWith("Day 1", CType(UiThread.Member(help, "rtbPage"), RichTextBox).Text)
                help.Hide()
            End Sub)
    End Sub

    <Fact>
    Public Sub SweepValuesGoToTheNamedParameterOnly()
        UiThread.Run(
            Sub()
                Dim names As String() = {"bond", "angle"}
                Dim values As String() = {"0.5", "90"}
                ' Module1 holds direct references to these arrays, so the asserts can read values
                ' after parameterValueChange changes them in place.
                UiThread.Module1.GetField("gParName").SetValue(Nothing, names)
                UiThread.Module1.GetField("gParVal").SetValue(Nothing, values)
                UiThread.Module1.GetField("gParNameSiz").SetValue(Nothing, 2)
                ' The value "45,5" must be stored as "45.5", with the comma read as a decimal
                ' point.
                Module1Call("parameterValueChange", "angle", "45,5")
                ' An empty parameter name matches no entry, so neither value changes.
                Module1Call("parameterValueChange", "", "7")
                Assert.Equal({"0.5", "45.5"}, values)
            End Sub)
    End Sub
End Class
