' Loads the viewer executable by reflection, since its types share the main program's root
' namespace, and drives its main form by control and field names on the UI thread. Each test
' writes small .fe files into a per-process temp folder and shows the form. It then reads the
' engine process and the out-file name from the viewer's Module1 fields. WaitForOut follows the
' engine through that out-file, taking the length already read so each wait matches only new text.
' Every test closes the form and waits for the engine to exit, killing it in Finally if it is
' still running.
Imports System.IO
Imports System.Reflection
Imports Xunit

' The stand-alone viewer (005, SEViewer.exe): its own window, started in the install folder as its
' command starts it, driving the engine stand-in. The viewer shares the root namespace of the main
' program, so it is loaded from its file and driven by name.
Public Class ViewerTests
    ''' <summary>
    ''' The folder is shared by the class, and the later tests use subfolders so their listings hold
    ''' only their own files.
    ''' </summary>
    Private Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "sefit-viewer-" & Process.GetCurrentProcess().Id.ToString())

    Private Shared Sub Click(form As Object, item As String)
        ' After the click, a 100 ms pump lets the handler's follow-up messages run.
        CType(UiThread.Member(form, item), ToolStripItem).PerformClick()
        UiThread.Pump(100)
    End Sub

    ''' <summary>Pumps the window until the engine's out-file holds text after from; gives the out-file.</summary>
    Private Shared Function WaitForOut(outFile As String, from As Integer, text As String) As String
        ' The whole file is reread every 100 ms for up to 15 s.
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Dim content As String = ""
        While clock.ElapsedMilliseconds < 15000
            content = IO.File.ReadAllText(outFile)
            ' The start of the search is clamped to the content length, so a shorter file does not
            ' throw. For example, a from of 500 on a 300-character file searches from 300 and
            ' finds nothing yet.
            If content.IndexOf(text, Math.Min(from, content.Length), StringComparison.Ordinal) >= 0 Then Return content
            UiThread.Pump(100)
        End While
        ' The message carries the whole out-file so a failure shows what the engine did write.
        Throw New Xunit.Sdk.XunitException("engine never wrote " & text & " after " & from.ToString & ":" & vbLf & content)
    End Function

    <Fact>
    Public Sub Job_StartBrowseUpDownSaveViewDelete()
        Directory.CreateDirectory(Work)
        For Each name As String In {"a.fe", "b.fe", "c.fe"}
            IO.File.WriteAllText(Path.Combine(Work, name), "// " & name & vbLf & "vertices" & vbLf & "1 0 0 0" & vbLf)
        Next
        UiThread.Run(
            Sub()
                Dim viewer As Assembly = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SEViewer.exe"))
                Dim module1 As Type = viewer.GetType("SE_Interface.Module1")
                Dim form As Form = CType(Activator.CreateInstance(viewer.GetType("SE_Interface.frmSEViewer")), Form)
                Dim engine As Process = Nothing
                Try
                    form.Show()
                    engine = CType(module1.GetField("gSEProcess").GetValue(Nothing), Process)
                    Dim outFile As String = Path.Combine(Environment.CurrentDirectory, "communication", "out", CStr(module1.GetField("LayerFile").GetValue(Nothing)))
                    ' The histogram command marks the end of the viewer's startup commands, and
                    ' fe/blank.fe shows a blank file was loaded first.
                    Dim out As String = WaitForOut(outFile, 0, "histogram(facet where not fixed, area)")
                    Assert.Contains("fe/blank.fe", out)
                    form.Size = New Size(700, 90)

                    ' The folder list as Browse and a file argument fill it, then down / up.
                    CType(UiThread.Member(form, "txtBoxPath"), TextBox).Text = Work
                    ' Setting gExtName and checking feCheck fills the list the way Browse does,
                    ' giving one entry per .fe file.
                    module1.GetField("gExtName").SetValue(Nothing, "fe")
                    CType(UiThread.Member(form, "feCheck"), CheckBox).Checked = True
                    Dim list As ListBox = CType(UiThread.Member(form, "fList"), ListBox)
                    Assert.Equal(3, list.Items.Count)
                    Dim files As String() = list.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
                    Click(form, "btnFwd1")
                    Click(form, "btnBwd1")
                    ' After one Down and one Up the selection is the last entry, and the engine's
                    ' datafilename must then name that same file.
                    Assert.Equal(files(2), CStr(list.SelectedItem))
                    Dim send As MethodInfo = module1.GetMethod("SendCommand")
                    send.Invoke(Nothing, New Object() {"print datafilename", engine})
                    out = WaitForOut(outFile, out.Length, "Enter command: print datafilename" & vbLf & files(2))
                    ' The first file was loaded along the way as well.
                    Assert.Contains("load """ & files(0) & """", out)

                    Dim viewFile As String = Path.Combine(Environment.CurrentDirectory, "lib", "viewfile.ses")
                    IO.File.Delete(viewFile)
                    Click(form, "btnSaveView")
                    ' The save ends with "Quiet OFF" in the out-file, and only then is the view
                    ' file checked.
                    out = WaitForOut(outFile, out.Length, "Quiet OFF")
                    Assert.Contains("view_matrix[4][4] := ", IO.File.ReadAllText(viewFile))
                    ' Load reads the saved view back as lib/viewfile.ses, the engine being in fe/.
                    Dim saved As Integer = out.Length
                    MainWindowTests.Invoke(form, "btnLoad_Click", Nothing, EventArgs.Empty)
                    out = WaitForOut(outFile, saved, "Quiet OFF")
                    ' Only the output after the save is searched, so the read must come from this
                    ' Load.
                    Assert.Contains("read ""lib/viewfile.ses""", out.Substring(saved))
                    Assert.DoesNotContain("Cannot open", out.Substring(saved))

                    ' Delete asks first: Cancel keeps the file, OK removes it and loads the file now at its place.
                    Dim asked As List(Of String) = FITeditorTests.Answering(DialogResult.Cancel, Sub() Click(form, "btnDelete1"))
                    ' Exactly one confirmation is asked each time.
                    Assert.Single(asked)
                    Assert.True(IO.File.Exists(files(2)))
                    asked = FITeditorTests.Answering(DialogResult.OK, Sub() Click(form, "btnDelete1"))
                    Assert.Single(asked)
                    Assert.False(IO.File.Exists(files(2)))
                    Assert.Equal(2, list.Items.Count)
                    ' Deleting the last of three files leaves two, with index 1, the new last
                    ' entry, selected, and the engine must then report that file.
                    Assert.Equal(1, list.SelectedIndex)
                    send.Invoke(Nothing, New Object() {"print datafilename", engine})
                    WaitForOut(outFile, out.Length, "Enter command: print datafilename" & vbLf & CStr(list.SelectedItem))

                    form.Close()
                    ' Closing the form must also end the engine within 5 s.
                    Assert.True(engine.WaitForExit(5000))
                Finally
                    form.Dispose()
                    If engine IsNot Nothing AndAlso Not engine.HasExited Then engine.Kill()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Delete_AfterAStartWithAFileArgumentLoadsTheNextFile()
        Dim folder As String = Path.Combine(Work, "arg")
        Directory.CreateDirectory(folder)
        For Each name As String In {"a.fe", "b.fe"}
            IO.File.WriteAllText(Path.Combine(folder, name), "// " & name & vbLf & "vertices" & vbLf & "1 0 0 0" & vbLf)
        Next
        UiThread.Run(
            Sub()
                Dim viewer As Assembly = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SEViewer.exe"))
                Dim module1 As Type = viewer.GetType("SE_Interface.Module1")
                ' A fresh start: no browse has set the file type; the viewer's own command line holds two full paths.
                Dim extName As Object = module1.GetField("gExtName").GetValue(Nothing)
                module1.GetField("gExtName").SetValue(Nothing, Nothing)
                Dim app As Object = viewer.GetType("SE_Interface.My.MyProject").GetProperty("Application", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
                Dim commandLine As PropertyInfo = GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance)
                ' The viewer's private application command line, set through InternalCommandLine,
                ' makes the form start as if launched with a.fe and b.fe.
                commandLine.SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)({Path.Combine(folder, "a.fe"), Path.Combine(folder, "b.fe")}))
                Dim form As Form = CType(Activator.CreateInstance(viewer.GetType("SE_Interface.frmSEViewer")), Form)
                Dim engine As Process = Nothing
                Try
                    form.Show()
                    engine = CType(module1.GetField("gSEProcess").GetValue(Nothing), Process)
                    Dim outFile As String = Path.Combine(Environment.CurrentDirectory, "communication", "out", CStr(module1.GetField("LayerFile").GetValue(Nothing)))
                    Dim deleted As String = Path.Combine(folder, "b.fe")
                    ' The second argument is loaded last, so waiting for b.fe's load means startup
                    ' is done.
                    Dim out As String = WaitForOut(outFile, 0, "load """ & deleted & """")
                    Dim list As ListBox = CType(UiThread.Member(form, "fList"), ListBox)
                    ' Delete at once: the list's selected entry is the file loaded last.
                    Assert.Equal(deleted, CStr(list.SelectedItem))
                    Assert.Single(FITeditorTests.Answering(DialogResult.OK, Sub() Click(form, "btnDelete1")))
                    Assert.False(IO.File.Exists(deleted))
                    Assert.Equal(1, list.Items.Count)
                    ' One entry, a.fe, is left, and the engine must load it.
                    WaitForOut(outFile, out.Length, "load """ & CStr(list.SelectedItem) & """")
                    form.Close()
                    Assert.True(engine.WaitForExit(5000))
                Finally
                    ' The command line and gExtName are put back so that other tests start as
                    ' usual.
                    commandLine.SetValue(app, Nothing)
                    module1.GetField("gExtName").SetValue(Nothing, extName)
                    form.Dispose()
                    If engine IsNot Nothing AndAlso Not engine.HasExited Then engine.Kill()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub NoSelectionABadFolderAndAnEndedEngine()
        Dim folder As String = Path.Combine(Work, "none")
        Directory.CreateDirectory(folder)
        For Each name As String In {"a.fe", "b.fe", "c.fe"}
            IO.File.WriteAllText(Path.Combine(folder, name), "// " & name & vbLf & "vertices" & vbLf & "1 0 0 0" & vbLf)
        Next
        UiThread.Run(
            Sub()
                Dim viewer As Assembly = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SEViewer.exe"))
                Dim module1 As Type = viewer.GetType("SE_Interface.Module1")
                Dim form As Form = CType(Activator.CreateInstance(viewer.GetType("SE_Interface.frmSEViewer")), Form)
                Dim engine As Process = Nothing
                Try
                    form.Show()
                    engine = CType(module1.GetField("gSEProcess").GetValue(Nothing), Process)
                    Dim outFile As String = Path.Combine(Environment.CurrentDirectory, "communication", "out", CStr(module1.GetField("LayerFile").GetValue(Nothing)))
                    Dim out As String = WaitForOut(outFile, 0, "histogram(facet where not fixed, area)")
                    Dim list As ListBox = CType(UiThread.Member(form, "fList"), ListBox)
                    Dim pathBox As TextBox = CType(UiThread.Member(form, "txtBoxPath"), TextBox)

                    ' A double-click on the empty list loads nothing.
                    list.Items.Clear()
                    ' The handler is called directly on the empty list, and the test only needs it
                    ' not to throw.
                    MainWindowTests.Invoke(form, "fList_SelectedIndexChanged", list, EventArgs.Empty)

                    ' Enter on a folder that does not exist leaves the list as it was; Enter twice on a
                    ' folder lists its files once.
                    pathBox.Text = Path.Combine(folder, "missing")
                    CType(UiThread.Member(form, "feCheck"), CheckBox).Checked = True
                    MainWindowTests.Invoke(form, "txtBoxPath_Enter", pathBox, New KeyEventArgs(Keys.Enter))
                    ' The missing folder leaves the list empty, as it was after Clear.
                    Assert.Equal(0, list.Items.Count)
                    pathBox.Text = folder
                    MainWindowTests.Invoke(form, "txtBoxPath_Enter", pathBox, New KeyEventArgs(Keys.Enter))
                    MainWindowTests.Invoke(form, "txtBoxPath_Enter", pathBox, New KeyEventArgs(Keys.Enter))
                    ' Two Enters list the three files once, not six times.
                    Assert.Equal(3, list.Items.Count)
                    Dim files As String() = list.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()

                    ' With files listed but none selected: Delete removes nothing, a double-click loads
                    ' nothing, and Up starts at the last file as Down starts at the first.
                    list.SelectedIndex = -1
                    FITeditorTests.Answering(DialogResult.OK, Sub() Click(form, "btnDelete1"))
                    Assert.All(files, Sub(f) Assert.True(IO.File.Exists(f)))
                    ' Nothing was deleted, so every file is still there and the list still holds
                    ' three entries.
                    Assert.Equal(3, list.Items.Count)
                    list.SelectedIndex = -1
                    MainWindowTests.Invoke(form, "fList_SelectedIndexChanged", list, EventArgs.Empty)
                    list.SelectedIndex = -1
                    Click(form, "btnBwd1")
                    Assert.Equal(files(2), CStr(list.SelectedItem))
                    ' Up with no selection picks the last file, and the engine loads it.
                    WaitForOut(outFile, out.Length, "load """ & files(2) & """")

                    ' Once the engine has ended, the window still closes.
                    engine.Kill()
                    Assert.True(engine.WaitForExit(5000))
                    form.Close()
                    ' Closing a shown, non-modal form disposes it, so IsDisposed shows the close
                    ' went through.
                    Assert.True(form.IsDisposed, "the window stayed open")
                Finally
                    form.Dispose()
                    If engine IsNot Nothing AndAlso Not engine.HasExited Then engine.Kill()
                End Try
            End Sub)
    End Sub
End Class
