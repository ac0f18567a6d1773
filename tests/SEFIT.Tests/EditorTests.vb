Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports SE_Interface
Imports Xunit

' Every test's window work runs on the one UI thread (UiThread below), so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The main program's text editor: gfrmEditor, opened as the program opens it
' (utility_win_display_mode(2)), on the FastColoredTextBox stand-in; its menus and buttons are
' clicked as a user clicks them.
Public Class EditorTests
    Private Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "sefit-editor-" & Process.GetCurrentProcess().Id.ToString())

    ''' <summary>The program's editor window (Module1.gfrmEditor).</summary>
    Private Shared ReadOnly Property Editor As frmEditor
        Get
            Return CType(UiThread.Module1.GetField("gfrmEditor").GetValue(Nothing), frmEditor)
        End Get
    End Property

    ''' <summary>Opens a file in the program's editor and gives the box of its tab.</summary>
    Private Shared Function OpenInEditor(name As String, text As String) As FastColoredTextBoxNS.FastColoredTextBox
        Directory.CreateDirectory(Path.Combine(Work, "communication", "history"))
        UiThread.Module1.GetField("bwdpath").SetValue(Nothing, Work & "/")
        Dim file As String = Path.Combine(Work, name)
        IO.File.WriteAllText(file, text)
        UiThread.Module1.GetMethod("utility_win_display_mode").Invoke(Nothing, New Object() {2})
        Editor.file_Load(file)
        UiThread.Pump(400)
        For i As Integer = 0 To 16
            If Editor.TabPages(i) IsNot Nothing AndAlso Editor.TabPages(i).ToolTipText = file Then Return Editor.RichTextEdits(i)
        Next
        Throw New InvalidOperationException("no tab for " & file)
    End Function

    Private Shared Sub Click(form As Object, item As String)
        Dim member As Object = UiThread.Member(form, item)
        If TypeOf member Is ToolStripItem Then CType(member, ToolStripItem).PerformClick() Else CType(member, Button).PerformClick()
        UiThread.Pump(300)
    End Sub

    Private Shared Function ColourAt(tb As RichTextBox, position As Integer) As Integer
        tb.Select(position, 1)
        Return tb.SelectionColor.ToArgb()
    End Function

    <Fact>
    Public Sub OpenHighlightFindCommentUndoSave()
        UiThread.Run(
            Sub()
                Dim tb = OpenInEditor("edited.ses", "// sweep" & vbCrLf & "parameter x = 3" & vbCrLf & "pause" & vbCrLf)
                Dim file As String = Path.Combine(Work, "edited.ses")
                Assert.Equal("// sweep" & vbLf & "parameter x = 3" & vbLf & "pause" & vbLf, tb.Text)
                ' .ses files are highlighted: comments green, engine keywords in their colours.
                Assert.Equal(Color.Green.ToArgb(), ColourAt(tb, 3))
                Assert.Equal(Color.Red.ToArgb(), ColourAt(tb, 9))
                Assert.Equal(Color.Blue.ToArgb(), ColourAt(tb, 25))

                Click(Editor, "FindToolStripMenuItem")
                Dim find As Form = FastColoredTextBoxNS.FastColoredTextBox.FindReplaceDialog
                Assert.True(find.Visible)
                CType(UiThread.Member(find, "FindText"), TextBox).Text = "PAUSE"
                tb.Select(0, 0)
                Click(find, "FindNext")
                Assert.Equal(25, tb.SelectionStart)
                Assert.Equal("pause", tb.SelectedText)

                tb.Select(9, 3)
                Click(Editor, "tsmnuComment")
                Assert.Equal("// sweep" & vbLf & "//parameter x = 3" & vbLf & "pause" & vbLf, tb.Text)
                Click(Editor, "UndoToolStripMenuItem")
                Assert.Equal("// sweep" & vbLf & "parameter x = 3" & vbLf & "pause" & vbLf, tb.Text)

                tb.Select(tb.Text.Length, 0)
                tb.SelectedText = "q" & vbCrLf
                Click(Editor, "SaveToolStripMenuItem")
                Assert.Equal("// sweep" & vbLf & "parameter x = 3" & vbLf & "pause" & vbLf & "q" & vbLf, IO.File.ReadAllText(file))

                ' With every tab closed, a file no longer there gives its message and opens nothing.
                FITeditorTests.Answering(DialogResult.No, Sub() Click(Editor, "CloseAllFilesToolStripMenuItem"))
                Assert.Single(FITeditorTests.Answering(DialogResult.OK, Sub() Editor.file_Load(Path.Combine(Work, "gone.ses"))))
                Assert.Equal(0, CType(UiThread.Member(Editor, "TabControl2"), TabControl).TabCount)
            End Sub)
    End Sub

    <Fact>
    Public Sub FindReplaceAndIndentRules()
        UiThread.Run(
            Sub()
                Dim tb = OpenInEditor("rules.ses", "pause" & vbLf & "  Pause 2" & vbLf & vbTab & "x" & vbLf)
                Click(Editor, "ReplaceToolStripMenuItem")
                Dim find As Form = FastColoredTextBoxNS.FastColoredTextBox.FindReplaceDialog
                CType(UiThread.Member(find, "FindText"), TextBox).Text = "pause"
                CType(UiThread.Member(find, "Replacetext"), TextBox).Text = "wait"

                ' Find ignores case and goes round both ends of the text.
                tb.Select(3, 0)
                Click(find, "FindNext")
                Assert.Equal(8, tb.SelectionStart)
                Click(find, "FindNext")
                Assert.Equal(0, tb.SelectionStart)
                Click(find, "FindPrevious")
                Assert.Equal(8, tb.SelectionStart)
                CType(UiThread.Member(find, "FindText"), TextBox).Text = "none"
                Click(find, "FindNext")
                Assert.Equal("Not found", CType(UiThread.Member(find, "Results"), Label).Text)
                CType(UiThread.Member(find, "FindText"), TextBox).Text = "pause"

                ' Replace changes only a selection that is the text searched for, then selects the next.
                tb.Select(1, 2)
                Click(find, "Replace")
                Assert.Equal("pause" & vbLf & "  Pause 2" & vbLf & vbTab & "x" & vbLf, tb.Text)
                Assert.Equal(8, tb.SelectionStart)
                Click(find, "Replace")
                Assert.Equal("pause" & vbLf & "  wait 2" & vbLf & vbTab & "x" & vbLf, tb.Text)
                Assert.Equal(0, tb.SelectionStart)

                ' Replace all takes every one at once, and one Undo brings them all back.
                CType(UiThread.Member(find, "Replacetext"), TextBox).Text = "$0"
                CType(UiThread.Member(find, "FindText"), TextBox).Text = "A"
                Click(find, "ReplaceAll")
                Assert.Equal("p$0use" & vbLf & "  w$0it 2" & vbLf & vbTab & "x" & vbLf, tb.Text)
                Assert.Equal("2 replaced", CType(UiThread.Member(find, "Results"), Label).Text)
                Click(Editor, "UndoToolStripMenuItem")
                Assert.Equal("pause" & vbLf & "  wait 2" & vbLf & vbTab & "x" & vbLf, tb.Text)
                find.Hide()

                ' Indent adds four spaces to each selected line (the caret's line without a
                ' selection); unindent takes off up to four spaces or one tab.
                tb.Select(2, 8)
                Click(Editor, "tsbIndentAdd")
                Assert.Equal("    pause" & vbLf & "      wait 2" & vbLf & vbTab & "x" & vbLf, tb.Text)
                tb.Select(tb.Text.Length - 2, 0)
                Click(Editor, "tsbIndentAdd")
                Assert.Equal("    pause" & vbLf & "      wait 2" & vbLf & "    " & vbTab & "x" & vbLf, tb.Text)
                tb.Select(0, tb.Text.Length)
                Click(Editor, "tsbIndentRemove")
                Assert.Equal("pause" & vbLf & "  wait 2" & vbLf & vbTab & "x" & vbLf, tb.Text)
                Click(Editor, "tsbIndentRemove")
                Assert.Equal("pause" & vbLf & "wait 2" & vbLf & "x" & vbLf, tb.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TwoLineSelectionAndKeywordEnter()
        UiThread.Run(
            Sub()
                Const text As String = "print 1" & vbLf & "r" & vbLf & "g 15" & vbLf & "print 2" & vbLf & "q" & vbLf
                Dim tb = OpenInEditor("lines.ses", text)
                ' Lines 2 and 3 selected as Home, Shift+Down twice selects them (their line breaks included).
                tb.Select(8, 7)
                Click(Editor, "tsbCommentSelection")
                Assert.Equal("print 1" & vbLf & "//r" & vbLf & "//g 15" & vbLf & "print 2" & vbLf & "q" & vbLf, tb.Text)
                Click(Editor, "tsbUncommentSelection")
                Assert.Equal(text, tb.Text)
                ' The same lines selected upwards, by a drag from the middle of line 3 to the start of line 2.
                UiThread.Drag(tb, 12, 8)
                Click(Editor, "tsbCommentSelection")
                Assert.Equal("print 1" & vbLf & "//r" & vbLf & "//g 15" & vbLf & "print 2" & vbLf & "q" & vbLf, tb.Text)
                UiThread.Drag(tb, 14, 8)
                Click(Editor, "tsbUncommentSelection")
                Assert.Equal(text, tb.Text)
                tb.Select(8, 7)
                Click(Editor, "tsbIndentAdd")
                Assert.Equal("print 1" & vbLf & "    r" & vbLf & "    g 15" & vbLf & "print 2" & vbLf & "q" & vbLf, tb.Text)
                Click(Editor, "tsbIndentRemove")
                Assert.Equal(text, tb.Text)
                tb.Select(8, 7)
                Click(Editor, "FindToolStripMenuItem")
                Dim find As Form = FastColoredTextBoxNS.FastColoredTextBox.FindReplaceDialog
                CType(UiThread.Member(find, "FindText"), TextBox).Text = "print"
                Click(find, "FindNext")
                Assert.Equal(15, tb.SelectionStart)
                find.Hide()

                ' Enter in the keyword list puts the chosen word in place of the one typed.
                ' Enter is given to the list the keyword menu focuses, as a key press reaches it.
                tb.Select(tb.Text.Length, 0)
                tb.SelectedText = "print total_e"
                Click(Editor, "KeywordsToolStripMenuItem")
                Dim menus = CType(GetType(frmEditor).GetField("popupMenu", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Editor), ToolStripDropDown())
                Dim list As Control = CType(menus(Array.IndexOf(Editor.RichTextEdits, tb)).Items(0), ToolStripControlHost).Control
                Dim enter As Message = Message.Create(list.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
                list.PreProcessMessage(enter)
                UiThread.Pump(300)
                Assert.Equal(text & "print total_energy", tb.Text)

                ' Escape closes the list and gives the keys back to the text (on the hidden list the next Enter chose the word).
                tb.SelectedText = vbLf & "pri"
                Click(Editor, "KeywordsToolStripMenuItem")
                list.PreProcessMessage(Message.Create(list.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero))
                UiThread.Pump(300)
                Assert.True(tb.Focused)
                Assert.Equal(text & "print total_energy" & vbLf & "pri", tb.Text)
            End Sub)
    End Sub
End Class

''' <summary>
''' One thread with a message loop for the program's windows: the editor's delayed events run on
''' its Forms timers, so every test's window work runs here and pumps this loop.
''' </summary>
Friend Module UiThread
    Private marshal As Control
    ''' <summary>The program's globals (Friend there).</summary>
    Public ReadOnly Module1 As Type = GetType(frmEditor).Assembly.GetType("SE_Interface.Module1")

    Public Sub Run(work As Action)
        SyncLock GetType(UiThread)
            If marshal Is Nothing Then
                Dim started As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        marshal = New Control()
                                        marshal.CreateControl()
                                        started.Set()
                                        Application.Run()
                                    End Sub)
                t.IsBackground = True
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                started.WaitOne()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        marshal.Invoke(Sub()
                           Try
                               work()
                           Catch ex As Exception
                               failure = ex
                           End Try
                       End Sub)
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Public Sub Pump(ms As Integer)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While clock.ElapsedMilliseconds < ms
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Drags the mouse in a box from one character to another, as a user selects text.</summary>
    Public Sub Drag(box As TextBoxBase, fromChar As Integer, toChar As Integer)
        ' A press soon after the last one is a double click to Mono's text box.
        Pump(SystemInformation.DoubleClickTime)
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each m In {(&H201, 1, fromChar), (&H200, 1, toChar), (&H202, 0, toChar)}
            Dim p As Point = box.GetPositionFromCharIndex(m.Item3)
            wndProc.Invoke(box, New Object() {Message.Create(box.Handle, m.Item1, New IntPtr(m.Item2), New IntPtr((p.Y + 3) << 16 Or (p.X + 1)))})
        Next
        Pump(100)
    End Sub

    ''' <summary>A form's control or menu item (Friend in the program) by its name.</summary>
    Public Function Member(form As Object, name As String) As Object
        Return form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(form)
    End Function
End Module
