' Toolbar, menu and editor-event handlers for the tabbed editor form, each acting on the editor of
' the selected tab through RichTextEdits(TabControl2.SelectedIndex); most return at once while
' TopPage is below zero. The per-tab arrays HighlightFlags, changed, filedate and filedate2 share
' the index of the editors and tab pages, so any reordering must move them together. Delayed text
' and visible-range events funnel into myHighlightVisibleRange, which restyles a window of lines
' around the view and ends in UpdateInfo. The initializing and TabChanged flags decide whether a
' text change marks the tab as modified, and the insert commands share the gfrmSimpleList picker
' dialog.
Imports System.Text.RegularExpressions
Imports FastColoredTextBoxNS
Imports System.IO

Partial Public Class frmEditor
    Inherits Form


#Disable Warning BC42105
#Disable Warning BC42106
#Disable Warning BC42353




#Enable Warning BC42105
#Enable Warning BC42106
#Enable Warning BC42353

    ''' <summary>
    ''' Finds the nearest line that starts with the word "pause" above the selection; if there is
    ''' none it wraps and takes the last such line below the selection, so repeated clicks cycle
    ''' upward through the document.
    ''' </summary>
    Private Sub tsbPreviousPause_Click_1(sender As Object, e As EventArgs) Handles tsbPreviousPause.Click
        If (TopPage < 0) Then Exit Sub
        Try
            'search backward
            Dim reg As String = "^pause\b"
            Dim options As RegexOptions = RegexOptions.IgnoreCase
            Dim tb As FastColoredTextBox = Me.RichTextEdits(TabControl2.SelectedIndex)
            ' Work on a clone so that normalizing and moving its ends leaves the live selection
            ' alone; MyCursor keeps the untouched original to restore when nothing is found.
            Dim r As Range = tb.Selection.Clone
            Dim MyCursor As Range = New Range(tb, r.Start, r.End)
            r.Normalize()
            Dim start As Place = r.Start
            r.Start = New Place(0, 0)
            ' The first pass covers the text from the document start up to the selection start.
            r.End = start
            Dim found As IEnumerable(Of Range) = r.GetRangesByLines(reg, options)

            Dim q As Range
            ' The loop only tests whether any match exists; found.Last is the match closest to the
            ' cursor, which is the previous one.
            For Each q In r.GetRangesByLines(reg, options)
                tb.Selection = found.Last
                tb.DoSelectionVisible()
                tb.Invalidate()
                Exit Sub
            Next

            'Search from the bottom

            r.Start = start
            ' End place of the document: the column after the last character of the last line.
            r.End = New Place(tb.GetLineLength(tb.LinesCount - 1), tb.LinesCount - 1)
            found = r.GetRangesByLines(reg, options)
            ' Wrap-around pass from the selection start to the document end; taking Last picks the
            ' lowest match, so the search continues upward from the bottom.
            For Each q In r.GetRangesByLines(reg, options)
                tb.Selection = found.Last
                tb.DoSelectionVisible()
                tb.Invalidate()
                Exit Sub
            Next
            ' No match in either pass: report it and put back the selection saved before the
            ' search.
            MessageBox.Show("""pause"" not found")
            tb.Selection = MyCursor
            tb.DoSelectionVisible()
            tb.Invalidate()
        Catch ex As Exception
            MessageBox.Show("Error searching for ""pause""")
        End Try
    End Sub

    ''' <summary>
    ''' Finds the first line after the selection that starts with the word "pause"; failing that, it
    ''' retries once from the top of the document before reporting that none exists.
    ''' </summary>
    Private Sub tsbNextPause_Click_1(sender As Object, e As EventArgs) Handles tsbNextPause.Click
        If (TopPage < 0) Then Exit Sub
        Try
            'search forward
            Dim reg As String = "^pause\b"
            Dim options As RegexOptions = RegexOptions.IgnoreCase
            Dim r As Range = RichTextEdits(TabControl2.SelectedIndex).Selection.Clone
            r.Normalize()

            Dim MyCursor As Range = New Range(RichTextEdits(TabControl2.SelectedIndex), r.Start, r.End)
            Dim start As Place = r.Start
            ' Searching starts at the selection end, so a match that is already selected is
            ' skipped and the next one is found.
            r.Start = r.End
            r.End = New Place(RichTextEdits(TabControl2.SelectedIndex).GetLineLength(RichTextEdits(TabControl2.SelectedIndex).LinesCount - 1), RichTextEdits(TabControl2.SelectedIndex).LinesCount - 1)
            For Each mRange In r.GetRangesByLines(reg, options)
                RichTextEdits(TabControl2.SelectedIndex).Selection = mRange
                RichTextEdits(TabControl2.SelectedIndex).DoSelectionVisible()
                RichTextEdits(TabControl2.SelectedIndex).Invalidate()
                Exit Sub
            Next

            ' The wrap-around retry runs only when the selection start lies after Place.Empty;
            ' otherwise the first pass has already covered the whole document.
            If (r.Start >= start And start > Place.Empty) Then
                ' This changes the live selection so that r can be rebuilt from the top; if the
                ' retry also fails, the restore below puts the original selection back.
                RichTextEdits(TabControl2.SelectedIndex).Selection.Start = New Place(0, 0)
                r = RichTextEdits(TabControl2.SelectedIndex).Selection.Clone
                r.Normalize()
                start = r.Start
                r.Start = r.End
                r.End = New Place(RichTextEdits(TabControl2.SelectedIndex).GetLineLength(RichTextEdits(TabControl2.SelectedIndex).LinesCount - 1), RichTextEdits(TabControl2.SelectedIndex).LinesCount - 1)
                For Each mRange In r.GetRangesByLines(reg, options)
                    RichTextEdits(TabControl2.SelectedIndex).Selection = mRange
                    RichTextEdits(TabControl2.SelectedIndex).DoSelectionVisible()
                    RichTextEdits(TabControl2.SelectedIndex).Invalidate()
                    Exit Sub
                Next
            End If
            MessageBox.Show("""pause"" not found")
            ' MyCursor was built before the retry changed the selection, so this restores what the
            ' user had.
            RichTextEdits(TabControl2.SelectedIndex).Selection = MyCursor
            RichTextEdits(TabControl2.SelectedIndex).DoSelectionVisible()
            RichTextEdits(TabControl2.SelectedIndex).Invalidate()
        Catch ex As Exception
            MessageBox.Show("Error searching for ""pause""")
        End Try
    End Sub

    Private Sub tsbCommentSelection_Click(sender As Object, e As EventArgs) Handles tsbCommentSelection.Click
        If (TopPage < 0) Then Exit Sub
        CommentSelection()
    End Sub

    Private Sub tsbUncommentSelection_Click(sender As Object, e As EventArgs) Handles tsbUncommentSelection.Click
        If (TopPage < 0) Then Exit Sub
        UncommentSelection()
    End Sub

    ''' <summary>
    ''' Indent commands work on the lines of the current selection in the active editor.
    ''' </summary>
    Private Sub tsbIndentAdd_Click(sender As Object, e As EventArgs) Handles tsbIndentAdd.Click
        If (TopPage < 0) Then Exit Sub
        RichTextEdits(TabControl2.SelectedIndex).IncreaseIndent()
    End Sub

    Private Sub tsbIndentRemove_Click(sender As Object, e As EventArgs) Handles tsbIndentRemove.Click
        If (TopPage < 0) Then Exit Sub
        RichTextEdits(TabControl2.SelectedIndex).DecreaseIndent()
    End Sub

    ''' <summary>
    ''' Swaps the selected tab with the one to its right by exchanging contents instead of moving
    ''' controls.
    ''' </summary>
    Private Sub tsbMoveTabToTheRight_Click(sender As Object, e As EventArgs) Handles tsbMoveTabToTheRight.Click
        Dim i As Integer = TabControl2.SelectedIndex
        ' Nothing moves from the last tab; the guard keeps i + 1 at most TopPage, the highest slot
        ' this swap touches.
        If (TopPage < 0 OrElse i >= TopPage) Then Exit Sub
        ' As in CloseTab the editors and pages keep their slots: the contents of tab i and tab i + 1
        ' are swapped, and the moved file stays selected.
        Dim text As String = RichTextEdits(i).Text
        ' Read before the Text assignments below, because replacing an editor's text would reset
        ' its caret.
        Dim selStart As Integer = RichTextEdits(i).SelectionStart
        RichTextEdits(i).Text = RichTextEdits(i + 1).Text
        RichTextEdits(i).SelectionStart = RichTextEdits(i + 1).SelectionStart
        RichTextEdits(i + 1).Text = text
        RichTextEdits(i + 1).SelectionStart = selStart
        Dim title As String = TabPages(i).Text
        TabPages(i).Text = TabPages(i + 1).Text
        TabPages(i + 1).Text = title
        Dim tip As String = TabPages(i).ToolTipText
        TabPages(i).ToolTipText = TabPages(i + 1).ToolTipText
        TabPages(i + 1).ToolTipText = tip
        ' Each per-tab array must be swapped with the text, or the highlight, modified and
        ' file-date state would stay with the wrong file.
        Dim flag As Boolean = HighlightFlags(i)
        HighlightFlags(i) = HighlightFlags(i + 1)
        HighlightFlags(i + 1) = flag
        flag = changed(i)
        changed(i) = changed(i + 1)
        changed(i + 1) = flag
        Dim d As DateTime = filedate(i)
        filedate(i) = filedate(i + 1)
        filedate(i + 1) = d
        d = filedate2(i)
        filedate2(i) = filedate2(i + 1)
        filedate2(i + 1) = d
        ' Changing the index raises TabControl2_SelectedIndexChanged, which refreshes the title,
        ' save button and highlight menu check for the moved file.
        TabControl2.SelectedIndex = i + 1
        myHighlightVisibleRange()
        ' The history keeps the new tab order; the flag is handled as in CloseTab.
        initializing = False
        Update_openedfilehistory()
        ' Leaving initializing True makes myTextChangedDelayed ignore the delayed text events
        ' caused by the Text swaps above, so the swapped changed flags are not overwritten.
        initializing = True
    End Sub


    ''' <summary>
    ''' Brings the window state in line with the newly selected tab: focus, highlight check mark,
    ''' title (the tab tooltip holds the file path) and save button.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
        If (TopPage < 0 OrElse TabControl2.SelectedIndex < 0) Then Exit Sub
        RichTextEdits(TabControl2.SelectedIndex).Focus()
        Me.HighlightKeywordsToolStripMenuItem.Checked = HighlightFlags(TabControl2.SelectedIndex)
        Me.Text = TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText
        tsbFileSave.Enabled = changed(TabControl2.SelectedIndex)
        ' Tells myTextChangedDelayed that the next whole-document change comes from the switch and
        ' is not an edit.
        TabChanged = True
    End Sub

    ''' <summary>
    ''' Prints the active editor with FastColoredTextBox's print dialog, using the file path from
    ''' the tab tooltip as the title.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem.Click, PrintToolStripButton.Click
        If (TopPage < 0) Then Exit Sub
        If (RichTextEdits(TabControl2.SelectedIndex) IsNot Nothing) Then
            Dim s As New PrintDialogSettings()
            s.Title = TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText
            s.Header = "&b&w&b"
            s.Footer = "&b&p"
            RichTextEdits(TabControl2.SelectedIndex).Print(s)
        End If
    End Sub

    ''' <summary>
    ''' Points the main window's file list at the folder of the file open in the active tab and
    ''' reloads that list.
    ''' </summary>
    Private Sub btnExplore_Click(sender As Object, e As EventArgs) Handles btnExplore.Click
        If (TopPage < 0) Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' GetDirectoryName strips the file name from the tooltip path, leaving its folder.
        gCurrentPath = Path.GetDirectoryName(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)
        frmSEInterface.tsComboBoxPath_Append(gCurrentPath)
        frmSEInterface.tsMenuDmp.Checked = True
        frmSEInterface.tsMenuFe.Checked = True
        frmSEInterface.LoadListView()
        utility_win_display_mode(1)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Offers the constraints defined in the active document and inserts the chosen one's name at
    ''' the caret.
    ''' </summary>
    Private Sub InsertConstraintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertConstraintToolStripMenuItem.Click
        Dim s As String
        Dim words() As String
        Dim constraintparam As Boolean = False
        gfrmSimpleList.constraintmode = True
        gfrmSimpleList.ListBox1.Items.Clear()
        ' A line starting with "constraint" opens a block; the following lines whose first word
        ' ends in ':' are listed indented, and the first other line closes the block.
        For Each s In RichTextEdits(TabControl2.SelectedIndex).Lines
            If s.StartsWith("constraint") Then
                constraintparam = True
                ' Split(Nothing) splits on whitespace; a bare "constraint" line still opens a
                ' block but is not itself listed.
                words = s.Split(Nothing)
                If (words.Length > 1) Then
                    gfrmSimpleList.ListBox1.Items.Add(s)
                End If
            Else
                If (constraintparam) Then
                    words = s.Split(Nothing)

                    Try
                        ' A line starting with whitespace yields an empty first word and closes
                        ' the block, e.g. "  formula: x" splits to "", "", "formula:", "x".
                        If (words.Length > 0) AndAlso (words(0).Length > 0) AndAlso (words(0)(words(0).Length - 1) = ":"c) Then
                            gfrmSimpleList.ListBox1.Items.Add("    " & s)
                        Else
                            constraintparam = False
                        End If
                    Catch ex As Exception
                        constraintparam = False
                    End Try
                End If
            End If
        Next s
        ' Preset to Cancel so that closing the dialog any other way inserts nothing.
        gfrmSimpleList.myDialogResult = DialogResult.Cancel
        If (gfrmSimpleList.ListBox1.Items.Count > 0) Then
            gfrmSimpleList.ListBox1.SelectedIndex = 0
            gfrmSimpleList.ShowDialog()
            If (gfrmSimpleList.myDialogResult = DialogResult.OK) Then
                Dim start As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
                Dim selectedText As String
                Dim constraint As Boolean = False
                Dim excludeconstraint As Boolean = True
                ' Reads the 10 characters before the caret to see whether the user has already
                ' typed the keyword; with fewer than 10 characters the check is skipped and the
                ' full "constraint name " text is inserted.
                If (RichTextEdits(TabControl2.SelectedIndex).SelectionStart >= 10) Then
                    RichTextEdits(TabControl2.SelectedIndex).SelectionStart -= 10
                    RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 10
                    selectedText = RichTextEdits(TabControl2.SelectedIndex).SelectedText
                    ' An exact "constraint" means the caret sits right after the keyword; the
                    ' other three forms mean a space, two spaces or a tab already follow it.
                    If (selectedText = "constraint" Or selectedText = "onstraint " Or selectedText = "nstraint  " Or selectedText = "onstraint" & Chr(9)) Then
                        constraint = True
                        If (selectedText = "constraint") Then excludeconstraint = False
                    End If
                    ' The temporary selection used to read the text is dropped; the caret returns
                    ' to where it was.
                    RichTextEdits(TabControl2.SelectedIndex).SelectionStart = start
                End If
                RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
                ' For a listed "constraint 3 ..." line, words(0) is "constraint" and words(1) is
                ' "3"; before "constraint" with no gap, " 3 " is inserted, after "constraint " it
                ' is "3 ", elsewhere "constraint 3 ".
                words = gfrmSimpleList.ListBox1.Items(gfrmSimpleList.ListBox1.SelectedIndex).ToString().Split(New Char() {})
                If (words.Length > 1) Then
                    If (constraint) Then
                        If (excludeconstraint) Then
                            RichTextEdits(TabControl2.SelectedIndex).SelectedText = words(1) & " "
                        Else
                            RichTextEdits(TabControl2.SelectedIndex).SelectedText = " " & words(1) & " "
                        End If
                    Else
                        RichTextEdits(TabControl2.SelectedIndex).SelectedText = words(0) & " " & words(1) & " "
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the shared picker with a fixed list of color names and inserts the chosen name at the
    ''' caret without replacing selected text.
    ''' </summary>
    Private Sub InsertColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertColorToolStripMenuItem.Click
        ' constraintmode tells the shared dialog which list it is showing.
        gfrmSimpleList.constraintmode = False
        gfrmSimpleList.ListBox1.Items.Clear()
        gfrmSimpleList.ListBox1.Items.Add("CLEAR")
        gfrmSimpleList.ListBox1.Items.Add("BLACK")
        gfrmSimpleList.ListBox1.Items.Add("BLUE")
        gfrmSimpleList.ListBox1.Items.Add("GREEN")
        gfrmSimpleList.ListBox1.Items.Add("CYAN")
        gfrmSimpleList.ListBox1.Items.Add("RED")
        gfrmSimpleList.ListBox1.Items.Add("MAGENTA")
        gfrmSimpleList.ListBox1.Items.Add("BROWN")
        gfrmSimpleList.ListBox1.Items.Add("LIGHTGRAY")
        gfrmSimpleList.ListBox1.Items.Add("DARKGRAY")
        gfrmSimpleList.ListBox1.Items.Add("LIGHTBLUE")
        gfrmSimpleList.ListBox1.Items.Add("LIGHTGREEN")
        gfrmSimpleList.ListBox1.Items.Add("LIGHTCYAN")
        gfrmSimpleList.ListBox1.Items.Add("LIGHTRED")
        gfrmSimpleList.ListBox1.Items.Add("LIGHTMAGENTA")
        gfrmSimpleList.ListBox1.Items.Add("YELLOW")
        gfrmSimpleList.ListBox1.Items.Add("WHITE")
        gfrmSimpleList.myDialogResult = DialogResult.Cancel
        gfrmSimpleList.ListBox1.SelectedIndex = 0
        gfrmSimpleList.ShowDialog()
        If (gfrmSimpleList.myDialogResult = DialogResult.OK) Then
            RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
            RichTextEdits(TabControl2.SelectedIndex).SelectedText = gfrmSimpleList.ListBox1.Items(gfrmSimpleList.ListBox1.SelectedIndex).ToString()
        End If
    End Sub

    Private Sub myVisibleRangeChangedDelayed(sender As Object, e As EventArgs)
        If (TopPage < 0) Then Exit Sub
        myHighlightVisibleRange()
    End Sub

    ''' <summary>
    ''' Delayed text-change handler: refreshes highlighting and marks the active tab modified, but
    ''' does nothing while initializing is True.
    ''' </summary>
    Private Sub myTextChangedDelayed(sender As Object, e As TextChangedEventArgs)
        If (TopPage < 0) Then Exit Sub
        If (Not initializing) Then
            If (TabChanged) Then
                TabChanged = False
                Dim LineLength As Integer = RichTextEdits(TabControl2.SelectedIndex).LinesCount - 1
                ' Just after a tab switch, a change spanning from (0,0) to column 0 of the last
                ' line is treated as loading, not editing; e.g. with 50 lines, a range ending at
                ' (0,49) is skipped.
                If (e.ChangedRange.Start.iChar = 0 AndAlso e.ChangedRange.[End].iChar = 0 AndAlso e.ChangedRange.Start.iLine = 0 AndAlso e.ChangedRange.[End].iLine = LineLength) Then
                    Exit Sub
                End If
            End If
            myHighlightVisibleRange()
            ' Marking the tab modified here is what TabControl2_SelectedIndexChanged later reads
            ' to enable the save button.
            changed(TabControl2.SelectedIndex) = True
            tsbFileSave.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Restyles a window of up to 2000 lines above and below the visible lines of the active
    ''' editor, rebuilding the comment, string and keyword styles and the folding markers, then
    ''' refreshes the caret position display.
    ''' </summary>
    Private Sub myHighlightVisibleRange()
        If (TopPage < 0) Then Exit Sub

        ' Static keeps one instance of each style across calls and tabs, so ClearStyle below
        ' removes the styles that an earlier call applied.
        Static GreenStyle As TextStyle = New TextStyle(Brushes.Green, Nothing, FontStyle.Italic)
        Static OrangeStyle As TextStyle = New TextStyle(Brushes.Orange, Nothing, FontStyle.Regular)
        Static BlueStyle As TextStyle = New TextStyle(Brushes.Blue, Nothing, FontStyle.Regular)
        Static RedStyle As TextStyle = New TextStyle(Brushes.Red, Nothing, FontStyle.Regular)
        Static MaroonStyle As TextStyle = New TextStyle(Brushes.Maroon, Nothing, FontStyle.Regular)
        Dim iFirstVisibleLineNumber As Integer
        Dim iLastVisibleLineNumber As Integer
        Dim r As Range

        ' get first visible line number 
        iFirstVisibleLineNumber = Math.Max(0, RichTextEdits(TabControl2.SelectedIndex).VisibleRange.Start.iLine - 2000)
        iLastVisibleLineNumber = Math.Min(RichTextEdits(TabControl2.SelectedIndex).LinesCount - 1, RichTextEdits(TabControl2.SelectedIndex).VisibleRange.[End].iLine + 2000)

        r = New Range(RichTextEdits(TabControl2.SelectedIndex), 0, iFirstVisibleLineNumber, RichTextEdits(TabControl2.SelectedIndex).GetLineLength(iLastVisibleLineNumber), iLastVisibleLineNumber)
        ' Each keyword array becomes one alternation of whole words, "\bk0\b|\bk1\b|..."; element
        ' 0 seeds it, so each array needs at least one entry, and keywords enter the pattern as
        ' regex text.
        Dim cyankeywords As String = "\b" & Me.cyankeywords(0) & "\b"
        Dim bluekeywords As String = "\b" & Me.bluekeywords(0) & "\b"
        Dim orangekeywords As String = "\b" & Me.orangekeywords(0) & "\b"
        Dim i As Integer
        For i = 1 To Me.cyankeywords.Length - 1
            cyankeywords += "|" & "\b" & Me.cyankeywords(i) & "\b"
        Next i
        For i = 1 To Me.bluekeywords.Length - 1
            bluekeywords += "|" & "\b" & Me.bluekeywords(i) & "\b"
        Next i
        For i = 1 To Me.orangekeywords.Length - 1
            orangekeywords += "|" & "\b" & Me.orangekeywords(i) & "\b"
        Next i
        ' Styles and markers are cleared first so that a tab whose highlight flag is off ends up
        ' plain and a rerun does not stack markers.
        r.ClearFoldingMarkers()
        r.ClearStyle({GreenStyle, OrangeStyle, BlueStyle, RedStyle, MaroonStyle})
        If (HighlightFlags(TabControl2.SelectedIndex)) Then
            ' comment highlighting
            r.SetStyle(GreenStyle, "//.*\n", RegexOptions.Compiled Or RegexOptions.Multiline)
            ' Singleline lets .*? run across line breaks, so a block comment spanning lines is
            ' colored as one range.
            r.SetStyle(GreenStyle, "(/" & "\*.*?\*/)", RegexOptions.Compiled Or RegexOptions.Singleline)

            ' strings highlighting
            r.SetStyle(MaroonStyle, """""|"".*?[^\\]""")

            ' keyword highlighting
            r.SetStyle(RedStyle, cyankeywords, RegexOptions.IgnoreCase)
            r.SetStyle(BlueStyle, bluekeywords, RegexOptions.IgnoreCase)
            r.SetStyle(OrangeStyle, orangekeywords, RegexOptions.IgnoreCase)

            ' set folding markers
            r.SetFoldingMarkers("^edges\b|^faces\b|^bodies\b|^vertices\b", "^[ \r\t]*\n", RegexOptions.Multiline)
            r.SetFoldingMarkers("{", "}")
        End If
        UpdateInfo()
    End Sub

    ''' <summary>
    ''' Shows the caret column and line, 1-based, from the selection start.
    ''' </summary>
    Public Sub UpdateInfo()
        If (TopPage < 0) Then Exit Sub

        InfoCol.Text = (RichTextEdits(TabControl2.SelectedIndex).Selection.Start.iChar + 1).ToString
        InfoLine.Text = (RichTextEdits(TabControl2.SelectedIndex).Selection.Start.iLine + 1).ToString
    End Sub

    ''' <summary>
    ''' Delayed selection handler: updates the position display and highlights every other
    ''' occurrence of the word at the caret.
    ''' </summary>
    Private Sub mySelectionChangedDelayed(sender As Object, e As EventArgs)
        If (TopPage < 0) Then Exit Sub
        UpdateInfo()
        'highlight same words
        RichTextEdits(TabControl2.SelectedIndex).VisibleRange.ClearStyle({SameWordsStyle})
        ' GetFragment extends from the selection start over adjacent word characters, so the caret
        ' inside "vertex" yields "vertex"; off a word the text is empty and the earlier highlights
        ' stay cleared.
        Dim r As Range = RichTextEdits(TabControl2.SelectedIndex).Selection.GetFragment("\w")
        Dim text As String = r.Text
        If text.Length = 0 Then
            Exit Sub
        End If
        Dim iFirstVisibleLineNumber As Integer = Math.Max(0, RichTextEdits(TabControl2.SelectedIndex).VisibleRange.Start.iLine - 2000)
        Dim iLastVisibleLineNumber As Integer = Math.Min(RichTextEdits(TabControl2.SelectedIndex).LinesCount - 1, RichTextEdits(TabControl2.SelectedIndex).VisibleRange.[End].iLine + 2000)
        Dim range As Range = New Range(RichTextEdits(TabControl2.SelectedIndex), 0, iFirstVisibleLineNumber, RichTextEdits(TabControl2.SelectedIndex).GetLineLength(iLastVisibleLineNumber), iLastVisibleLineNumber)
        'find ranges for same words
        Dim ranges() As Range = range.GetRanges("\b" & text & "\b").ToArray()
        ' A single hit is the word itself, so highlighting starts only from two occurrences.
        If ranges.Length > 1 Then
            For Each r In ranges
                r.SetStyle(SameWordsStyle)
            Next r
        End If
    End Sub

    ''' <summary>
    ''' Any key press in an editor clears initializing, after which text changes mark the tab as
    ''' modified.
    ''' </summary>
    Private Sub myKeyDown(sender As Object, e As KeyEventArgs)
        If (TopPage < 0) Then Exit Sub
        initializing = False
    End Sub

    Private Sub KeywordsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KeywordsToolStripMenuItem.Click
        If (TopPage < 0) Then Exit Sub
        ' Each tab has its own keyword popup menu, shown for the active editor.
        popupMenu(TabControl2.SelectedIndex).Show(True)
    End Sub

    ''' <summary>
    ''' Inserts the lines of a template file from the lib folder under bwdpath at the caret, ending
    ''' each line with CRLF; if the file is missing nothing happens.
    ''' </summary>
    Private Sub Block_1_Click(sender As Object, e As EventArgs) Handles tsQuantityXmc.Click
        If (TopPage < 0) Then Exit Sub
        If File.Exists(bwdpath & "lib\editor_block_1_xmc.ses") Then
            Try
                RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
                Using mystream As New StreamReader(bwdpath & "lib\editor_block_1_xmc.ses")
                    Do While Not mystream.EndOfStream
                        ' Lines are inserted one by one, so a read error partway leaves the lines
                        ' already inserted in the editor.
                        RichTextEdits(TabControl2.SelectedIndex).SelectedText = mystream.ReadLine() & vbCrLf
                    Loop
                End Using
            Catch ex As Exception
                MessageBox.Show("File .\lib\editor_block_1_xmc.ses could not be loaded." _
                   , "Recoverable Error" _
                   )
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same template insertion as Block_1_Click, using the second block file.
    ''' </summary>
    Private Sub Block_2_Click(sender As Object, e As EventArgs) Handles tsQuantityYmc.Click
        If (TopPage < 0) Then Exit Sub
        If File.Exists(bwdpath & "lib\editor_block_2_ymc.ses") Then
            Try
                RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
                Using mystream As New StreamReader(bwdpath & "lib\editor_block_2_ymc.ses")
                    Do While Not mystream.EndOfStream
                        RichTextEdits(TabControl2.SelectedIndex).SelectedText = mystream.ReadLine() & vbCrLf
                    Loop
                End Using
            Catch ex As Exception
                MessageBox.Show("File .\lib\editor_block_2_ymc.ses could not be loaded." _
                   , "Recoverable Error" _
                   )
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same template insertion as Block_1_Click, using the third block file.
    ''' </summary>
    Private Sub Block_3_Click(sender As Object, e As EventArgs) Handles tsQuantityZmc.Click
        If (TopPage < 0) Then Exit Sub
        If File.Exists(bwdpath & "lib\editor_block_3_zmc.ses") Then
            Try
                RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
                Using mystream As New StreamReader(bwdpath & "lib\editor_block_3_zmc.ses")
                    Do While Not mystream.EndOfStream
                        RichTextEdits(TabControl2.SelectedIndex).SelectedText = mystream.ReadLine() & vbCrLf
                    Loop
                End Using
            Catch ex As Exception
                MessageBox.Show("File .\lib\editor_block_3_zmc.ses could not be loaded." _
                   , "Recoverable Error" _
                   )
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same template insertion as Block_1_Click, using the gravitational block file.
    ''' </summary>
    Private Sub Block_4_gravitational_Click(sender As Object, e As EventArgs) Handles tsQuantityGravitational.Click
        If (TopPage < 0) Then Exit Sub
        If File.Exists(bwdpath & "lib\editor_block_4_grav.ses") Then
            Try
                RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
                Using mystream As New StreamReader(bwdpath & "lib\editor_block_4_grav.ses")
                    Do While Not mystream.EndOfStream
                        RichTextEdits(TabControl2.SelectedIndex).SelectedText = mystream.ReadLine() & vbCrLf
                    Loop
                End Using
            Catch ex As Exception
                MessageBox.Show("File .\lib\editor_block_4_grav.ses could not be loaded." _
                   , "Recoverable Error" _
                   )
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Inserts the bare "quantity" keyword line instead of reading a template file.
    ''' </summary>
    Private Sub Block_5_Click(sender As Object, e As EventArgs) Handles tsQuantity.Click
        'only one block here
        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
        RichTextEdits(TabControl2.SelectedIndex).SelectedText = "quantity" & vbCrLf
    End Sub

    ''' <summary>
    ''' Same template insertion as Block_1_Click, using the constraint block file.
    ''' </summary>
    Private Sub tsConstraint_Click(sender As Object, e As EventArgs) Handles tsConstraint.Click
        If (TopPage < 0) Then Exit Sub
        If File.Exists(bwdpath & "lib\editor_block_5_constraint.ses") Then
            Try
                RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
                Using mystream As New StreamReader(bwdpath & "lib\editor_block_5_constraint.ses")
                    Do While Not mystream.EndOfStream
                        RichTextEdits(TabControl2.SelectedIndex).SelectedText = mystream.ReadLine() & vbCrLf
                    Loop
                End Using
            Catch ex As Exception
                MessageBox.Show("File .\lib\editor_block_5_constraint.ses could not be loaded." _
                   , "Recoverable Error" _
                   )
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the help contents for the text editor through the shared help routine.
    ''' </summary>
    Private Sub tsmHelpContents_Click(sender As Object, e As EventArgs) Handles tsmHelpContents.Click
        show_help(0, gTextEditorID, sender, e)
    End Sub
End Class
