Imports System.IO
Imports FIT_editor
Imports Xunit

' The stand-alone FIT editor (004): its own window, started in the install folder as its
' command starts it, with its menus and buttons clicked as a user clicks them.
Public Class FITeditorTests
    ''' <summary>
    ''' The process id keeps test runs in separate processes from writing the same files.
    ''' </summary>
    Private Shared ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "sefit-fiteditor-" & Process.GetCurrentProcess().Id.ToString())

    ''' <summary>
    ''' The named member must be a ToolStripItem (menu item or toolbar button); the 100 ms pump lets
    ''' timers and queued events run before the caller checks the result.
    ''' </summary>
    Private Shared Sub Click(form As Form, item As String)
        CType(UiThread.Member(form, item), ToolStripItem).PerformClick()
        UiThread.Pump(100)
    End Sub

    ''' <summary>
    ''' FindText and ReplaceText are toolbar text boxes, so setting Text only fills them; nothing is
    ''' searched until a button is clicked.
    ''' </summary>
    Private Shared Sub SetText(form As Form, item As String, text As String)
        CType(UiThread.Member(form, item), ToolStripTextBox).Text = text
    End Sub

    ''' <summary>Answers each message box that opens while work runs; gives their captions.</summary>
    Friend Shared Function Answering(answer As DialogResult, work As Action) As List(Of String)
        ' Captions are collected in the order the boxes appear; an empty list means no box opened.
        Dim asked As New List(Of String)
        ' This is a Forms timer (it has Tick and Interval), so Tick runs on the UI thread while a
        ' modal message box pumps messages, which is what lets it reach the box.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' Copied with ToList because answering a box closes it and changes
                               ' Application.OpenForms during the loop.
                               For Each f As Form In Application.OpenForms.OfType(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       asked.Add(f.Text)
                                       ' Setting DialogResult on a modal form closes it and
                                       ' returns that value to the code that showed it.
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            work()
        Finally
            t.Stop()
        End Try
        Return asked
    End Function

    ''' <summary>
    ''' Selects one character to read its colour, so it moves the selection; callers set the
    ''' selection again before any step that depends on it.
    ''' </summary>
    Private Shared Function ColourAt(box As RichTextBox, position As Integer) As Integer
        box.Select(position, 1)
        Return box.SelectionColor.ToArgb()
    End Function

    ''' <summary>
    ''' A new form for each test, apart from the program's global editor; the 200 ms pump lets its
    ''' load handlers and timers finish.
    ''' </summary>
    Private Shared Function OpenEditor() As frmEditor
        Dim ed As New frmEditor()
        ed.Show()
        UiThread.Pump(200)
        Return ed
    End Function

    ''' <summary>
    ''' Overwrites any file of the same name; CreateDirectory does nothing if the folder already
    ''' exists.
    ''' </summary>
    Private Shared Function MakeFile(name As String, text As String) As String
        Directory.CreateDirectory(Work)
        Dim file As String = Path.Combine(Work, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    <Fact>
    Public Sub Job_NewFeOpenFindReplaceCloseWithSave()
        UiThread.Run(
            Sub()
                ' The history file is read relative to the current directory, where the editor
                ' writes it after file_Load.
                Dim history As String = Path.Combine(Environment.CurrentDirectory, "communication", "history", "openedfilehistory.txt")
                Dim ed As frmEditor = OpenEditor()
                Try
                    Click(ed, "NewFeToolStripMenuItem")
                    ' The template goes to box 1, after the box at index 0 that the form opens
                    ' with; the loaded file below goes to box 2.
                    Dim template As RichTextBox = ed.RichTextEdits(1)
                    Assert.StartsWith("// New Surface Evolver datafile", template.Text)
                    Assert.Equal(Color.Red.ToArgb(), ColourAt(template, template.Text.IndexOf("vertices")))

                    Dim file As String = MakeFile("drop.fe", "// drop" & vbLf & "parameter radius = 1.5" & vbLf & "print ""radius""" & vbLf & "refine" & vbLf)
                    ed.file_Load(file)
                    Dim box As RichTextBox = ed.RichTextEdits(2)
                    Assert.Equal(file, CType(UiThread.Member(ed, "TabControl2"), TabControl).SelectedTab.Text)
                    Assert.Equal(Color.Green.ToArgb(), ColourAt(box, 0))
                    Assert.Equal(Color.Red.ToArgb(), ColourAt(box, box.Text.IndexOf("parameter")))
                    Assert.Equal(Color.Maroon.ToArgb(), ColourAt(box, box.Text.IndexOf("""radius""")))
                    ' The five recent-file items; the loaded path must be in one that is Available
                    ' and whose text ends with a space and the path.
                    Dim recent = {"mnuShortcut1a", "mnuShortcut2", "mnuShortcut3", "mnuShortcut4", "mnuShortcut5"}.Select(Function(n) CType(UiThread.Member(ed, n), ToolStripItem))
                    Assert.Contains(recent, Function(m) m.Text.EndsWith(" " & file) AndAlso m.Available)
                    Assert.Contains(file, IO.File.ReadAllText(history))

                    ' With the caret at 0, Find stops at "radius" in the parameter line; the next
                    ' Find lands one past the opening quote of "radius", and Find previous goes
                    ' back.
                    box.Select(0, 0)
                    SetText(ed, "FindText", "radius")
                    Click(ed, "btnFind")
                    Assert.Equal(box.Text.IndexOf("radius"), box.SelectionStart)
                    Click(ed, "btnFind")
                    Assert.Equal(box.Text.IndexOf("""radius""") + 1, box.SelectionStart)
                    Click(ed, "btnFindPrevious")
                    Assert.Equal(box.Text.IndexOf("radius"), box.SelectionStart)
                    SetText(ed, "ReplaceText", "r0")
                    ' Only the selected match is replaced, so the quoted "radius" on the print
                    ' line is unchanged.
                    Click(ed, "btnReplace")
                    Assert.StartsWith("// drop" & vbLf & "parameter r0 = 1.5" & vbLf & "print ""radius""", box.Text)
                    ' Replace all ignores case: "R" removes every r, e.g. "// drop" becomes "//
                    ' dqop" and "parameter r0" becomes "paqameteq q0".
                    SetText(ed, "FindText", "R")
                    SetText(ed, "ReplaceText", "q")
                    Click(ed, "ReplaceAllToolStripMenuItem")
                    Assert.DoesNotContain("r", box.Text.ToLower())

                    Dim edited As String = box.Text
                    ' Yes to the one save prompt writes the box to the file and closes the tab,
                    ' leaving the first tab and the template.
                    Dim asked As List(Of String) = Answering(DialogResult.Yes, Sub() Click(ed, "tsbCloseTab"))
                    Assert.Single(asked)
                    Assert.Equal(2, CType(UiThread.Member(ed, "TabControl2"), TabControl).TabCount)
                    Assert.Equal(edited, IO.File.ReadAllText(file))
                    Assert.StartsWith("// dqop" & vbLf & "paqameteq q0", edited)
                Finally
                    ed.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Highlight_KeepsTheTextAndColoursWholeWordsCommentsAndStrings()
        UiThread.Run(
            Sub()
                Dim ed As frmEditor = OpenEditor()
                Try
                    ' Cases: a comment holding braces and a backslash, a capitalised keyword, a
                    ' keyword as the prefix of a longer word, "//" inside a string, and a keyword
                    ' after a tab and a non-ASCII letter; the empty last entry gives a trailing
                    ' line feed.
                    Dim lines As String() = {"// {vertices} \ x", "Vertices", "verticesX = ""edges // no""", vbTab & "ü edges", ""}
                    Dim text As String = String.Join(vbLf, lines)
                    Dim box As RichTextBox = ed.RichTextEdits(0)
                    ' HighlightFlags(0) turns colouring on for box 0; HighlightDocument writes the
                    ' lines joined by line feeds either way, as the text asserts after both calls
                    ' show.
                    ed.HighlightFlags(0) = True
                    ed.HighlightDocument(lines, 0)
                    Assert.Equal(text, box.Text)
                    Assert.Equal(Color.Green.ToArgb(), ColourAt(box, text.IndexOf("\")))
                    Assert.Equal(Color.Red.ToArgb(), ColourAt(box, text.IndexOf("Vertices")))
                    Assert.Equal(Color.Black.ToArgb(), ColourAt(box, text.IndexOf("verticesX")))
                    Assert.Equal(Color.Maroon.ToArgb(), ColourAt(box, text.IndexOf("// no")))
                    Assert.Equal(Color.Red.ToArgb(), ColourAt(box, text.LastIndexOf("edges")))
                    ed.HighlightFlags(0) = False
                    ed.HighlightDocument(lines, 0)
                    Assert.Equal(text, box.Text)
                    Assert.Equal(Color.Black.ToArgb(), ColourAt(box, text.IndexOf("Vertices")))
                Finally
                    ed.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Close_AsksOnlyForAnEditedTab()
        UiThread.Run(
            Sub()
                Dim ed As frmEditor = OpenEditor()
                Try
                    Dim tabs As TabControl = CType(UiThread.Member(ed, "TabControl2"), TabControl)
                    Dim file As String = MakeFile("close.fe", "vertices" & vbLf & "1 0 0 0")
                    ed.file_Load(file)
                    ' An unedited tab closes with no prompt, leaving only the first tab.
                    Assert.Empty(Answering(DialogResult.Cancel, Sub() Click(ed, "tsbCloseTab")))
                    Assert.Equal(1, tabs.TabCount)

                    ed.file_Load(file)
                    ' Typing into the loaded box marks it edited, so each later close asks once:
                    ' Cancel keeps the tab, No closes it and leaves the file as written.
                    ed.RichTextEdits(1).SelectedText = "// edited" & vbLf
                    Assert.Single(Answering(DialogResult.Cancel, Sub() Click(ed, "CloseToolStripMenuItem")))
                    Assert.Equal(2, tabs.TabCount)
                    Assert.Single(Answering(DialogResult.No, Sub() Click(ed, "tsbCloseTab")))
                    Assert.Equal(1, tabs.TabCount)
                    Assert.Equal("vertices" & vbLf & "1 0 0 0", IO.File.ReadAllText(file))

                    ' Closing a middle tab moves the later tabs' highlight flags down with them.
                    ed.file_Load(file)
                    ' Tabs are now the first tab, close.fe at 1 and close.txt at 2; closing index
                    ' 1 asks nothing, and the flag then at 1 is close.txt's, which is expected to
                    ' be false.
                    ed.file_Load(MakeFile("close.txt", "x"))
                    tabs.SelectedIndex = 1
                    Assert.Empty(Answering(DialogResult.Cancel, Sub() Click(ed, "tsbCloseTab")))
                    Assert.False(ed.HighlightFlags(1))
                    ' With all 16 tabs open a recent file opens nothing, and the edits still ask to be saved.
                    While tabs.TabCount < 16
                        ed.file_Load(file)
                    End While
                    ed.RichTextEdits(15).SelectedText = "// edited" & vbLf
                    ' With 16 tabs open, a recent-file shortcut adds no tab, and closing the tab
                    ' still prompts for the edit made in box 15.
                    Click(ed, "mnuShortcut1a")
                    Assert.Equal(16, tabs.TabCount)
                    Assert.Single(Answering(DialogResult.Cancel, Sub() Click(ed, "tsbCloseTab")))
                Finally
                    ed.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub FindAndReplace_StopAtTheEndsIgnoreCaseAndReplaceEachMatchOnce()
        UiThread.Run(
            Sub()
                Dim ed As frmEditor = OpenEditor()
                Try
                    ' Matches start at 0, 3 and 6; a fourth Find stays at 6, so Find stops at the
                    ' end rather than going round, and three Find previous steps go 6, 3, 0.
                    ed.file_Load(MakeFile("find.txt", "Ab ab" & vbLf & "AB"))
                    Dim box As RichTextBox = ed.RichTextEdits(1)
                    SetText(ed, "FindText", "ab")
                    Dim starts As New List(Of Integer)
                    For i As Integer = 1 To 4
                        Click(ed, "btnFind")
                        starts.Add(box.SelectionStart)
                    Next
                    Assert.Equal({0, 3, 6, 6}, starts)
                    Assert.Equal("AB", box.SelectedText)
                    Click(ed, "btnFindPrevious")
                    Click(ed, "btnFindPrevious")
                    Click(ed, "btnFindPrevious")
                    Assert.Equal(0, box.SelectionStart)

                    ' An empty selection at 1 is not a match, so Replace changes nothing and
                    ' selects the next match, at 3.
                    box.Select(1, 0)
                    SetText(ed, "ReplaceText", "x")
                    Click(ed, "btnReplace")
                    Assert.Equal("Ab ab" & vbLf & "AB", box.Text)
                    Assert.Equal(3, box.SelectionStart)

                    ' The replacement holds the search text, yet each of the three matches is
                    ' replaced once: "ab" becomes "abab" and the new text is not searched again.
                    SetText(ed, "ReplaceText", "abab")
                    Click(ed, "btnReplaceAll")
                    Assert.Equal("abab abab" & vbLf & "abab", box.Text)
                Finally
                    ed.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub CommentAndUncomment_ChangeExactlyTheSelectedLines()
        UiThread.Run(
            Sub()
                Dim ed As frmEditor = OpenEditor()
                Try
                    Dim text As String = "line1" & vbLf & "line2" & vbLf & "line3" & vbLf & "line4" & vbLf & "line5" & vbLf & "line6"
                    Dim commented As String = text.Replace("line3", "//line3").Replace("line4", "//line4").Replace("line5", "//line5")
                    Dim file As String = MakeFile("lines.txt", text)
                    ed.file_Load(file)
                    Dim box As RichTextBox = ed.RichTextEdits(1)
                    ' Lines 3-5 as Shift+Down selects them, up to the start of line 6.
                    box.Select(text.IndexOf("line3"), text.IndexOf("line6") - text.IndexOf("line3"))
                    Click(ed, "tsbCommentSelection")
                    Assert.Equal(commented, box.Text)
                    Click(ed, "tsbUncommentSelection")
                    Assert.Equal(text, box.Text)
                    ' Undo right after unCom or Com gives back the text before it (as saved); a second Undo
                    ' leaves it so.
                    Click(ed, "UndoToolStripMenuItem")
                    Assert.Equal(commented, box.Text)
                    Click(ed, "UndoToolStripMenuItem")
                    Assert.Equal(commented, box.Text)
                    ' Lines 3-5 selected upwards, by a drag from the middle of line 5 to the start of line 3.
                    UiThread.Drag(box, commented.IndexOf("ne5"), commented.IndexOf("//line3"))
                    Click(ed, "tsbUncommentSelection")
                    Assert.Equal(text, box.Text)
                    UiThread.Drag(box, text.IndexOf("ne5"), text.IndexOf("line3"))
                    Click(ed, "tsbCommentSelection")
                    Assert.Equal(commented, box.Text)
                    ' Two Undos after comment leave the text as before comment, so the save writes
                    ' the original six lines.
                    Click(ed, "UndoToolStripMenuItem")
                    Click(ed, "UndoToolStripMenuItem")
                    Click(ed, "SaveToolStripMenuItem")
                    Assert.Equal(text, IO.File.ReadAllText(file))
                    ' Select All with the caret at the end, as after typing a new line there.
                    box.Select(text.Length, 0)
                    ' The trailing line feed makes an empty last line; Select All takes it in, yet
                    ' it gets no comment marks, as the expected text shows.
                    box.SelectedText = vbLf
                    Click(ed, "SelectAllToolStripMenuItem")
                    Click(ed, "tsmnuComment")
                    Assert.Equal("//" & text.Replace(vbLf, vbLf & "//") & vbLf, box.Text)
                    Click(ed, "tsmnuUncomment")
                    Assert.Equal(text & vbLf, box.Text)
                Finally
                    ed.Dispose()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub Save_WithWordWrapOnWritesTheLinesAsTyped()
        UiThread.Run(
            Sub()
                Dim ed As frmEditor = OpenEditor()
                Try
                    Dim file As String = MakeFile("wrap.fe", "vertices")
                    ed.file_Load(file)
                    ' Word wrap is on, so the long comment spans several screen lines, which the
                    ' GetLineFromCharIndex check confirms.
                    Click(ed, "WordWrapToolStripMenuItem")
                    Dim box As RichTextBox = ed.RichTextEdits(1)
                    Dim comment As String = "// " & String.Join(" ", Enumerable.Repeat("a long comment the screen wraps", 12))
                    box.Select(0, 0)
                    box.SelectedText = comment & vbLf
                    Assert.True(box.GetLineFromCharIndex(comment.Length) > 0)
                    ' The save writes the typed lines, with no breaks where the screen wraps.
                    Click(ed, "SaveToolStripMenuItem")
                    Assert.Equal(comment & vbLf & "vertices", IO.File.ReadAllText(file))
                    ' Inserted at the caret, just after the first comment's line feed; Yes at the
                    ' close prompt saves it with the same rule.
                    box.SelectedText = "1 0 0 0 " & comment & vbLf
                    Assert.Single(Answering(DialogResult.Yes, Sub() Click(ed, "tsbCloseTab")))
                    Assert.Equal(comment & vbLf & "1 0 0 0 " & comment & vbLf & "vertices", IO.File.ReadAllText(file))
                Finally
                    ed.Dispose()
                End Try
            End Sub)
    End Sub
End Class
