Imports System.IO
Imports System.Reflection
Imports SE_Interface
Imports Xunit

' The main program's start and main window: the default instance frmSEInterface, as
' the program's MyApplication shows it, from the install folder (the test output folder), with the
' engine stand-in running Debian's evolver.
Public Class MainWindowTests
    Friend Const CubeFe As String = "// a unit cube" & vbLf & "PARAMETER bond = 0.5" & vbLf & "PARAMETER angle = 90" & vbLf &
        "vertices" & vbLf & "1 0 0 0" & vbLf & "2 1 0 0" & vbLf & "3 1 1 0" & vbLf & "4 0 1 0" & vbLf &
        "5 0 0 1" & vbLf & "6 1 0 1" & vbLf & "7 1 1 1" & vbLf & "8 0 1 1" & vbLf &
        "edges" & vbLf & "1 1 2" & vbLf & "2 2 3" & vbLf & "3 3 4" & vbLf & "4 4 1" & vbLf & "5 5 6" & vbLf & "6 6 7" & vbLf &
        "7 7 8" & vbLf & "8 8 5" & vbLf & "9 1 5" & vbLf & "10 2 6" & vbLf & "11 3 7" & vbLf & "12 4 8" & vbLf &
        "faces" & vbLf & "1 1 10 -5 -9" & vbLf & "2 2 11 -6 -10" & vbLf & "3 3 12 -7 -11" & vbLf & "4 4 9 -8 -12" & vbLf &
        "5 5 6 7 8" & vbLf & "6 -4 -3 -2 -1" & vbLf & "bodies" & vbLf & "1 1 2 3 4 5 6 volume 1" & vbLf

    ''' <summary>Whether the welcome screen showed when the window started (later tests may close it).</summary>
    Private Shared WelcomeShownAtStart As Boolean

    ''' <summary>The main window as the program starts it (My.Forms default instance, shown once).</summary>
    Friend Shared Function MainWindow() As frmSEInterface
        Dim forms As Object = GetType(frmSEInterface).Assembly.GetType("SE_Interface.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Dim f As frmSEInterface = CType(forms.GetType().GetProperty("frmSEInterface").GetValue(forms), frmSEInterface)
        If Not f.Visible Then
            Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
            f.Show()
            ' The test host ends without closing the window: the engine goes with it.
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() CType(G("gSEProcess"), Process).Kill()
            WaitOutput(f, "Enter command: chdir")
            WelcomeShownAtStart = CType(G("gfrmStartUp"), Form).Visible
        End If
        ' Other tests move the program's folders or end its engine: back to the install folder.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        UiThread.Module1.GetField("bwdpath").SetValue(Nothing, Environment.CurrentDirectory & "\")
        UiThread.Module1.GetField("fwdpath").SetValue(Nothing, Environment.CurrentDirectory & "/")
        ' The command history as a started window has it: under Mono each entry added lays out the
        ' whole list again, so the thousands that earlier tests leave slow every command sent.
        CType(UiThread.Member(f, "lstCommandHistory"), ListBox).Items.Clear()
        If CType(G("gSEProcess"), Process).HasExited Then f.tsbReset_Click(Nothing, EventArgs.Empty)
        Sync(f)
        Return f
    End Function

    ''' <summary>Waits until the engine has done all that was sent before (earlier tests share it).</summary>
    Friend Shared Sub Sync(f As frmSEInterface)
        Dim mark As String = "h5_sync_" & Guid.NewGuid().ToString("N")
        UiThread.Module1.GetMethod("SendCommand").Invoke(Nothing, New Object() {"printf """ & mark & "\n""", G("gSEProcess")})
        WaitOutput(f, vbLf & mark, 300)
    End Sub

    Friend Shared Function Output(f As frmSEInterface) As String
        Return CType(UiThread.Member(f, "txtOutput"), TextBox).Text
    End Function

    ''' <summary>Pumps the UI until the engine output shown holds the text (the reader runs on the UI timer).</summary>
    Friend Shared Sub WaitOutput(f As frmSEInterface, text As String, Optional seconds As Integer = 30)
        Dim until As DateTime = Now.AddSeconds(seconds)
        While Not Output(f).Contains(text) AndAlso Now < until
            UiThread.Pump(100)
        End While
        Assert.Contains(text, Output(f))
    End Sub

    ''' <summary>Calls a handler of the window or of the window class it derives from.</summary>
    Friend Shared Sub Invoke(f As Object, name As String, ParamArray args As Object())
        Dim t As Type = f.GetType()
        While t.GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly) Is Nothing
            t = t.BaseType
        End While
        t.GetMethod(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly).Invoke(f, args)
    End Sub

    Friend Shared Function G(name As String) As Object
        Return UiThread.Module1.GetField(name).GetValue(Nothing)
    End Function

    Friend Shared Sub SetG(name As String, value As Object)
        UiThread.Module1.GetField(name).SetValue(Nothing, value)
    End Sub

    Friend Shared Function Form(name As String) As Form
        Return CType(G(name), Form)
    End Function

    ''' <summary>Pumps the UI until done holds or the seconds have passed.</summary>
    Friend Shared Sub Wait(done As Func(Of Boolean), Optional seconds As Integer = 60)
        Dim until As DateTime = Now.AddSeconds(seconds)
        While Not done() AndAlso Now < until
            UiThread.Pump(100)
        End While
    End Sub

    ''' <summary>Loads a file as the window's file list does (folder, list, double-click).</summary>
    Friend Shared Sub OpenFromFileList(f As frmSEInterface, file As String)
        f.tsComboBoxPath_Append(Path.GetDirectoryName(file))
        f.LoadListView()
        Dim lv As ListView = CType(UiThread.Member(f, "lvFiles"), ListView)
        For Each item As ListViewItem In lv.Items
            item.Selected = (item.Text = Path.GetFileName(file))
        Next
        Invoke(f, "lvFiles_DoubleClick", lv, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub StartTypedCommandAndHistory()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindow()
                ' The engine runs and the welcome screen shows.
                Assert.False(CType(G("gSEProcess"), Process).HasExited)
                Assert.True(WelcomeShownAtStart)

                Dim box As TextBox = CType(UiThread.Member(f, "txtCommand"), TextBox)
                box.Text = "print 1+2"
                Invoke(f, "txtCommand_KeyDown", box, New KeyEventArgs(Keys.Enter))
                Assert.Equal("", box.Text)
                ' Up recalls the command.
                Invoke(f, "txtCommand_KeyDown", box, New KeyEventArgs(Keys.Up))
                Assert.Equal("print 1+2", box.Text)
                WaitOutput(f, "Enter command: print 1+2" & vbCrLf & "                   3")

                ' A double-click on the history repeats it.
                Dim history As ListBox = CType(UiThread.Member(f, "lstCommandHistory"), ListBox)
                history.SelectedIndex = history.Items.IndexOf("print 1+2")
                Invoke(f, "lstCommandHistory_DoubleClick", history, EventArgs.Empty)
                Dim until As DateTime = Now.AddSeconds(20)
                While (Output(f).Length - Output(f).Replace("Enter command: print 1+2", "").Length) < 2 * 24 AndAlso Now < until
                    UiThread.Pump(100)
                End While
                Assert.Equal(2, (Output(f).Length - Output(f).Replace("Enter command: print 1+2", "").Length) \ 24)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenLoadsFileWithItsControlPanel()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindow()
                Dim dir As String = Path.Combine(Path.GetTempPath(), "sefit-main-" & Process.GetCurrentProcess().Id.ToString())
                Directory.CreateDirectory(dir)
                Dim fe As String = Path.Combine(dir, "cube.fe")
                File.WriteAllText(fe, CubeFe)
                OpenFromFileList(f, fe)
                Sync(f)
                WaitOutput(f, "loadFEDMPComplete")
                Assert.Equal(fe, G("gOriginalFilename"))
                Assert.Contains("cube.fe", f.Text)
                ' The engine query LoadFEDMP makes came back before it went on.
                Assert.Equal("14", G("gVertNumber"))
                ' The control panel (Build) lists the file's parameters.
                Dim panel As Form = CType(GetType(frmSEInterface).Assembly.GetType("SE_Interface.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing).frmPrebuiltTemplate, Form)
                Assert.True(panel.Visible)
                Assert.Equal("bond", CType(UiThread.Member(panel, "labPar01"), Label).Text)
                Assert.True(CType(UiThread.Member(f, "tsbBuildMode"), ToolStripButton).Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ResetRestartsTheEngineAndCommandsGoOn()
        UiThread.Run(
            Sub()
                Dim f As frmSEInterface = MainWindow()
                Dim old As Process = CType(G("gSEProcess"), Process)
                f.tsbReset_Click(Nothing, EventArgs.Empty)
                Assert.True(old.HasExited)
                Assert.NotSame(old, G("gSEProcess"))
                Dim box As TextBox = CType(UiThread.Member(f, "txtCommand"), TextBox)
                box.Text = "print 40+2"
                Invoke(f, "txtCommand_KeyDown", box, New KeyEventArgs(Keys.Enter))
                WaitOutput(f, "                  42")
            End Sub)
    End Sub
End Class
