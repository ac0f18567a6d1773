' Edit-menu, toolbar and tab handlers for the editor form. They act on the selected tab through
' per-tab collections (RichTextEdits, TabPages, changed, HighlightFlags) indexed from 0 to
' TopPage, the index of the last open tab, which is -1 when no tab is open, so most handlers
' return early when it is negative. Closing a tab shifts the later tabs' contents down one slot,
' removes the last page and then rewrites the opened-file history. addmenu keeps a five-slot
' most-recently-used list in menu item texts and saves it to a text file. The comment, font,
' highlighting and load handlers save shared flags such as IgnoreChanges, updatecheck and
' gLoadReadState before their work and restore them afterwards.
#Region "Imports"

Imports System.IO
Imports FastColoredTextBoxNS

#End Region

Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

#Region "Data Members"

#End Region

#Region "Event Procedures"

    '------------------------------------------------------------------------------
    Private Sub CloseTab()
        ' updatecheck is switched off for the whole close, and its earlier value is restored on
        ' every exit path, including the early returns for a cancelled save dialog or a declined
        ' failed save.
        Dim orignial_update As Boolean = updatecheck
        updatecheck = False
        If TopPage < 0 Then updatecheck = orignial_update : Return
        Dim i As Integer
        ' Only a tab flagged in changed prompts for saving; answering No skips the save, and the
        ' tab is still closed.
        If changed(TabControl2.SelectedIndex) Then
            If MessageBox.Show("Do you want to save """ & TabControl2.TabPages(TabControl2.SelectedIndex).Text & """?", "Editor File Save", _
                        MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            Else
                ' Untitled tabs carry the caption "<new>" or "<new>.fe", and each uses a different
                ' save-dialog filter index. The chosen path replaces the caption because the write
                ' below uses the caption as the file path, and cancelling the dialog aborts the
                ' close and leaves the tab open.
                If TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>" Then
                    SaveFileDialog1.FileName = "new"
                    SaveFileDialog1.FilterIndex = 6
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        TabControl2.TabPages(TabControl2.SelectedIndex).Text = SaveFileDialog1.FileName
                    Else
                        updatecheck = orignial_update
                        Return
                    End If
                ElseIf TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>.fe" Then
                    SaveFileDialog1.FileName = "new"
                    SaveFileDialog1.FilterIndex = 1
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        TabControl2.TabPages(TabControl2.SelectedIndex).Text = SaveFileDialog1.FileName
                    Else
                        updatecheck = orignial_update
                        Return
                    End If
                End If
                ' The editor text is written to whatever path the tab caption holds, so the
                ' caption of a saved tab doubles as its file name.
                Try
                    File.WriteAllText(TabControl2.TabPages(TabControl2.SelectedIndex).Text, RichTextEdits(TabControl2.SelectedIndex).Text)
                Catch ex As Exception 'error writing to file
                    ' On a write failure, No (the default button) aborts the close so the user can
                    ' save under another name; Yes falls through and closes the tab without
                    ' saving.
                    If MessageBox.Show("Click ""Yes"" to close the file without saving changes or ""No"" to save as some other filename.", "Error encountered saving file. Abandon changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        updatecheck = orignial_update
                        Return
                    End If
                End Try
            End If
        End If
        ' Snapshot of changed flags 0 to 15, taken before the shift below so that each flag can
        ' still be read from its old index after the shift starts overwriting slots.
        Dim saved_change(16) As Boolean
        Dim j As Integer = 0
        For j = 0 To 15 Step 1
            saved_change(j) = changed(j)
        Next
        i = TabControl2.SelectedIndex
        j = i
        ' With more than one tab open, the closed tab's slot is filled by moving every later tab
        ' down by one, and the page actually removed is the last one, so the tabs before the
        ' closed one keep their indices.
        If TopPage > 0 Then
            ' Takes the highlight flag of the tab that will be shown after the close: the previous
            ' tab when the last tab is closed, otherwise the next tab, which slides into this
            ' slot.
            If i = TopPage Then
                HighlightKeywordsToolStripMenuItem.Checked = HighlightFlags(i - 1)
            Else
                HighlightKeywordsToolStripMenuItem.Checked = HighlightFlags(i + 1)
            End If
            'moving everything down one spot after the closed tab's old spot
            i = TabControl2.SelectedIndex
            ' Example: with TopPage 3 and index 1 closed, slot 1 takes slot 2's text, selection,
            ' caption, tooltip and flag, slot 2 takes slot 3's, then slot 3 is removed and TopPage
            ' becomes 2.
            While i < TopPage
                RichTextEdits(i).Text = RichTextEdits(i + 1).Text
                RichTextEdits(i).SelectionStart = RichTextEdits(i + 1).SelectionStart
                RichTextEdits(i).SelectionLength = RichTextEdits(i + 1).SelectionLength
                TabPages(i).Text = TabPages(i + 1).Text
                TabControl2.TabPages(i).ToolTipText = TabControl2.TabPages(i + 1).ToolTipText
                HighlightFlags(i) = HighlightFlags(i + 1)
                i += 1
            End While
            TabPages(TopPage).Controls.Remove(RichTextEdits(TopPage))
            TabControl2.Controls.Remove(TabPages(TopPage))
            TopPage -= 1
            ' changed is shifted the same way from the snapshot; in the example, changed(1) gets
            ' old changed(2) and changed(2) gets old changed(3).
            While j < TopPage + 1
                changed(j) = saved_change(j + 1)
                j += 1
            End While
            ' The form title follows the tooltip of the tab now selected.
            Text = TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText
        Else
            ' Closing the only tab empties the editor and leaves TopPage at -1.
            TabPages(TopPage).Controls.Remove(RichTextEdits(TopPage))
            TabControl2.Controls.Remove(TabPages(TopPage))
            TopPage -= 1
        End If
        ' Update_openedfilehistory does nothing while initializing is True, so it is cleared just
        ' for this call; afterwards it is set True whatever its earlier value was.
        initializing = False
        Update_openedfilehistory()
        initializing = True
        updatecheck = orignial_update
    End Sub
    ''' <summary>
    ''' Moves fileName to the top of a five-slot recent-files list held in the texts of
    ''' mnuShortcut1a to mnuShortcut5. Each text is a three-character access-key prefix ("&amp;1 "
    ''' to "&amp;5 ") plus a path, so Substring(3) yields the path, and a text of length 3 or less
    ''' counts as an empty slot. Entries above the first free slot move down one place; when all
    ''' five are full the fifth falls off. Matching uses Contains, so a name found inside an
    ''' existing entry counts as already present.
    ''' </summary>
    Sub addmenu(ByRef fileName As String)
        Dim temp As String
        ' If the first slot already contains the name, nothing changes and the shortcut file is
        ' not rewritten.
        If Not mnuShortcut1a.Text.Contains(fileName) Then
            If mnuShortcut1a.Text.Length <= 3 Then
                mnuShortcut1a.Visible = True
                mnuShortcut1a.Text = ("&1 " & fileName)
            ElseIf mnuShortcut2.Text.Length <= 3 Then
                mnuShortcut2.Visible = True
                mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                mnuShortcut1a.Text = ("&1 " & fileName)

            ElseIf mnuShortcut3.Text.Length <= 3 Then
                If Not mnuShortcut2.Text.Contains(fileName) Then
                    mnuShortcut3.Visible = True
                    mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                    mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                    mnuShortcut1a.Text = ("&1 " & fileName)
                Else
                    temp = mnuShortcut2.Text.Substring(3)
                    mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                    mnuShortcut1a.Text = ("&1 " & temp)
                End If
            ElseIf mnuShortcut4.Text.Length <= 3 Then
                If Not mnuShortcut2.Text.Contains(fileName) Then
                    If Not mnuShortcut3.Text.Contains(fileName) Then
                        mnuShortcut4.Visible = True
                        mnuShortcut4.Text = ("&4 " & mnuShortcut3.Text.Substring(3))
                        mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                        mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                        mnuShortcut1a.Text = ("&1 " & fileName)
                    Else
                        ' Example: slots [a, b, c] with fileName c gives temp = c, slot 3 gets b,
                        ' slot 2 gets a and slot 1 gets c, resulting in [c, a, b].
                        temp = mnuShortcut3.Text.Substring(3)
                        mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                        mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                        mnuShortcut1a.Text = ("&1 " & temp)
                    End If
                Else
                    temp = mnuShortcut2.Text.Substring(3)
                    mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                    mnuShortcut1a.Text = ("&1 " & temp)
                End If
            ElseIf mnuShortcut5.Text.Length <= 3 Then
                If Not mnuShortcut2.Text.Contains(fileName) Then
                    If Not mnuShortcut3.Text.Contains(fileName) Then
                        If Not mnuShortcut4.Text.Contains(fileName) Then
                            mnuShortcut5.Visible = True
                            mnuShortcut5.Text = ("&5 " & mnuShortcut4.Text.Substring(3))
                            mnuShortcut4.Text = ("&4 " & mnuShortcut3.Text.Substring(3))
                            mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                            mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                            mnuShortcut1a.Text = ("&1 " & fileName)
                        Else
                            temp = mnuShortcut4.Text.Substring(3)
                            mnuShortcut4.Text = ("&4 " & mnuShortcut3.Text.Substring(3))
                            mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                            mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                            mnuShortcut1a.Text = ("&1 " & temp)
                        End If
                    Else
                        temp = mnuShortcut3.Text.Substring(3)
                        mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                        mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                        mnuShortcut1a.Text = ("&1 " & temp)
                    End If
                Else
                    temp = mnuShortcut2.Text.Substring(3)
                    mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                    mnuShortcut1a.Text = ("&1 " & temp)
                End If
            Else 'deletes the last shortcut then adds the firstcut
                ' List full: a match in slots 2 to 5 is rotated to the top and nothing is lost;
                ' only a name not yet listed pushes the fifth entry out.
                If (mnuShortcut2.Text.Contains(fileName) Or mnuShortcut3.Text.Contains(fileName) Or mnuShortcut4.Text.Contains(fileName) Or mnuShortcut5.Text.Contains(fileName)) Then
                    If (mnuShortcut2.Text.Contains(fileName)) Then
                        temp = mnuShortcut2.Text.Substring(3)
                        mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                        mnuShortcut1a.Text = ("&1 " & temp)
                    ElseIf (mnuShortcut3.Text.Contains(fileName)) Then
                        temp = mnuShortcut3.Text.Substring(3)
                        mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                        mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                        mnuShortcut1a.Text = ("&1 " & temp)
                    ElseIf (mnuShortcut4.Text.Contains(fileName)) Then
                        temp = mnuShortcut4.Text.Substring(3)
                        mnuShortcut4.Text = ("&4 " & mnuShortcut3.Text.Substring(3))
                        mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                        mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                        mnuShortcut1a.Text = ("&1 " & temp)
                    ElseIf (mnuShortcut5.Text.Contains(fileName)) Then
                        temp = mnuShortcut5.Text.Substring(3)
                        mnuShortcut5.Text = ("&5 " & mnuShortcut4.Text.Substring(3))
                        mnuShortcut4.Text = ("&4 " & mnuShortcut3.Text.Substring(3))
                        mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                        mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                        mnuShortcut1a.Text = ("&1 " & temp)
                    End If
                Else
                    mnuShortcut5.Text = ("&5 " & mnuShortcut4.Text.Substring(3))
                    mnuShortcut4.Text = ("&4 " & mnuShortcut3.Text.Substring(3))
                    mnuShortcut3.Text = ("&3 " & mnuShortcut2.Text.Substring(3))
                    mnuShortcut2.Text = ("&2 " & mnuShortcut1a.Text.Substring(3))
                    mnuShortcut1a.Text = ("&1 " & fileName)
                End If
            End If
            ' The five slot texts of gfrmEditor, prefixes included, replace
            ' Last_editor_shortcuts.txt under bwdpath, one per line; this runs only when the name
            ' was not already in slot 1.
            If File.Exists(bwdpath & "communication\history\Last_editor_shortcuts.txt") Then
                File.Delete(bwdpath & "communication\history\Last_editor_shortcuts.txt")
            End If
            Using sw As StreamWriter = New StreamWriter(bwdpath & "communication\history\Last_editor_shortcuts.txt")
                sw.WriteLine(gfrmEditor.mnuShortcut1a.Text)
                sw.WriteLine(gfrmEditor.mnuShortcut2.Text)
                sw.WriteLine(gfrmEditor.mnuShortcut3.Text)
                sw.WriteLine(gfrmEditor.mnuShortcut4.Text)
                sw.WriteLine(gfrmEditor.mnuShortcut5.Text)
                sw.Close()
            End Using
        End If
    End Sub
    'subroutine to update the oppend file history
    Private Sub Update_openedfilehistory()
        ' Skipped during initialization; CloseTab clears initializing around its call so the
        ' history does get written there.
        If initializing Then
            Exit Sub
        End If
        ' The history file is recreated with the tooltip of each open tab from 0 to TopPage, one
        ' per line in tab order; with no tabs a single empty line is written.
        If File.Exists(Me.openedfilehistory) Then
            File.Delete(Me.openedfilehistory)
        End If
        Using streamwrite As StreamWriter = New StreamWriter(Me.openedfilehistory)
            If Me.TopPage = -1 Then
                streamwrite.WriteLine("")
            Else
                Dim i As Integer
                For i = 0 To Me.TopPage Step 1
                    streamwrite.WriteLine(TabControl2.TabPages(i).ToolTipText)
                Next i
            End If
            streamwrite.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Undo and Redo are also bound to toolbar buttons; like the other edit handlers here, they act
    ''' on the selected tab's editor and do nothing when no tab is open.
    ''' </summary>
    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click, tsbUndo.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        RichTextEdits(TabControl2.SelectedIndex).Undo()
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click, tsbRedo.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        RichTextEdits(TabControl2.SelectedIndex).Redo()
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        RichTextEdits(TabControl2.SelectedIndex).Cut()
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        RichTextEdits(TabControl2.SelectedIndex).Copy()
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        RichTextEdits(TabControl2.SelectedIndex).Paste()
    End Sub

    '------------------------------------------------------------------------------
    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        RichTextEdits(TabControl2.SelectedIndex).SelectAll()
    End Sub

    '-------------------------------------------------------------------------------
    Private Sub WordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        Dim i As Integer
        ' The item's current Checked state goes to every open editor, so all tabs share one
        ' word-wrap setting.
        For i = 0 To TopPage
            RichTextEdits(i).WordWrap = WordWrapToolStripMenuItem.Checked
        Next

    End Sub
#Region "Commenting / Uncommenting"
    ''' <summary>
    ''' Puts "//" before each line of the selection, or before the text from the caret onward when
    ''' nothing is selected, then reselects the changed block. The marker goes at the selection
    ''' start and at the start of each later line, so a selection beginning mid-line gets its first
    ''' marker mid-line.
    ''' </summary>
    Private Sub CommentSelection()
        If TopPage < 0 Then
            Exit Sub
        End If
        Dim lines() As String
        Dim i As Integer

        Dim originalSelectionStart As Integer
        Dim originalSelectionLength As Integer

        ' Normalize orders the selection so SelectionStart is its beginning even when the user
        ' selected backwards.
        RichTextEdits(TabControl2.SelectedIndex).Selection.Normalize()

        ' At the very end of the text there is no character to inspect, so nothing is done; this
        ' also keeps the Text(selectionEnd - 1) lookup below in range.
        If RichTextEdits(TabControl2.SelectedIndex).SelectionStart = RichTextEdits(TabControl2.SelectedIndex).Text.Length Then
            Exit Sub 'I don't feel like special-casing this end-of-document case.
        End If

        originalSelectionStart = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        originalSelectionLength = RichTextEdits(TabControl2.SelectedIndex).SelectionLength

        Dim tmpSelectionStart As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        If tmpSelectionStart <> originalSelectionStart Then
            RichTextEdits(TabControl2.SelectedIndex).SelectionStart = tmpSelectionStart
            RichTextEdits(TabControl2.SelectedIndex).SelectionLength = originalSelectionLength + originalSelectionStart - tmpSelectionStart
        End If

        Dim selectionEnd As Integer

        ' With an empty selection the end is taken one past the caret, so the caret's own
        ' character decides whether the line is extended.
        If RichTextEdits(TabControl2.SelectedIndex).SelectionLength > 0 Then
            selectionEnd = RichTextEdits(TabControl2.SelectedIndex).SelectionLength + RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        Else
            selectionEnd = 1 + RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        End If

        If (selectionEnd > 0) Then
            ' Unless the selection already ends just after a line feed, its end moves forward to
            ' the next line feed or the end of text, stopping before the feed. Example: in
            ' "ab\ncd\nef" with start 1 and end 4, Text(3) is 'c', so the end moves to 5 and the
            ' selected text becomes "b\ncd".
            If (RichTextEdits(TabControl2.SelectedIndex).Text(selectionEnd - 1) <> ControlChars.Lf) Then
                'If we're not at end-of-file, increase the selection to include the ending newline.
                While selectionEnd < RichTextEdits(TabControl2.SelectedIndex).Text.Length AndAlso RichTextEdits(TabControl2.SelectedIndex).Text(selectionEnd) <> ControlChars.Lf
                    selectionEnd += 1
                End While
            End If
        End If

        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = selectionEnd - RichTextEdits(TabControl2.SelectedIndex).SelectionStart

        ' Splitting on line feed alone leaves any carriage return attached to the end of its
        ' piece, so it passes through unchanged.
        lines = RichTextEdits(TabControl2.SelectedIndex).SelectedText.Split(ControlChars.Lf)

        Dim newText As String = ""


        ' Continuing the example, ["b", "cd"] becomes "//b\n//cd". An empty last piece, which
        ' appears when the selection ends with a line feed, gets no marker, so the next line is
        ' left alone.
        For i = 0 To lines.Length - 1
            If i = lines.Length - 1 Then
                'Don't append a newline at the end-of-document!
                If lines(i).Length > 0 Then
                    newText &= "//" & lines(i)
                End If
            Else
                newText &= "//" & lines(i) & ControlChars.Lf
            End If
        Next

        ' The extended range is replaced in one assignment, then reselected from its start across
        ' the length of the new text.
        RichTextEdits(TabControl2.SelectedIndex).SelectedText = newText

        RichTextEdits(TabControl2.SelectedIndex).SelectionStart = tmpSelectionStart
        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = newText.Length
    End Sub

    '----------------------------------------------------------------------------------
    Private Sub tsmnuComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuComment.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        CommentSelection()
    End Sub

    '----------------------------------------------------------------------------------
    Private Sub UncommentSelection()
        ' Removes a leading "//" from each line of the selection; unlike CommentSelection, the
        ' selection is not normalized first.
        If TopPage < 0 Then
            Exit Sub
        End If

        If RichTextEdits(TabControl2.SelectedIndex).SelectionStart = RichTextEdits(TabControl2.SelectedIndex).Text.Length Then
            Exit Sub 'I don't feel like special-casing this end-of-document case.
        End If

        Dim originalSelectionStart As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        Dim originalSelectionLength As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionLength
        Dim tmpSelectionStart As Integer = originalSelectionStart
        Dim selectionEnd As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionLength + RichTextEdits(TabControl2.SelectedIndex).SelectionStart


        ' With no selection, the two characters at the caret are checked: if they are "//" they
        ' are deleted and the method ends. Otherwise the selection is emptied again and the text
        ' from the caret to the end of its line is processed below; at the start of a line the
        ' range stays empty.
        If RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0 Then
            RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 2
            If RichTextEdits(TabControl2.SelectedIndex).SelectedText = "//" Then
                RichTextEdits(TabControl2.SelectedIndex).SelectedText = ""
                Exit Sub
            Else
                RichTextEdits(TabControl2.SelectedIndex).SelectionLength = 0
            End If
        End If

        If (selectionEnd > 0) Then
            If (RichTextEdits(TabControl2.SelectedIndex).Text(selectionEnd - 1) <> ControlChars.Lf) Then
                'If we're not at end-of-file, increase the selection to include the ending newline.
                While selectionEnd < RichTextEdits(TabControl2.SelectedIndex).Text.Length AndAlso RichTextEdits(TabControl2.SelectedIndex).Text(selectionEnd) <> ControlChars.Lf
                    selectionEnd += 1
                End While
            End If
        End If

        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = selectionEnd - RichTextEdits(TabControl2.SelectedIndex).SelectionStart

        Dim lines() As String = RichTextEdits(TabControl2.SelectedIndex).SelectedText.Split(ControlChars.Lf)

        Dim newText As String = ""
        Dim i As Integer
        For i = 0 To lines.Length - 1
            ' Only a marker at the very start of a piece is removed, so "  //x" with leading
            ' spaces keeps it. Example: "//b\ncd" becomes "b\ncd".
            If lines(i).Length >= 2 AndAlso lines(i)(0) = "/"c AndAlso lines(i)(1) = "/"c Then
                newText &= lines(i).Substring(2)
            Else
                newText &= lines(i)
            End If

            ' Line feeds are added back only between pieces, so the line count and any final line
            ' feed are preserved.
            If i < lines.Length - 1 Then
                newText &= ControlChars.Lf
            End If
        Next

        RichTextEdits(TabControl2.SelectedIndex).SelectedText = newText

        RichTextEdits(TabControl2.SelectedIndex).SelectionStart = tmpSelectionStart
        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = newText.Length
    End Sub

    '------------------------------------------------------------------------------------
    Private Sub tsmnuUncomment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuUncomment.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        UncommentSelection()
    End Sub
#End Region

#Region "Find / Replace"
    '------------------------------------------------------------------------------------
    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        ' Search and replace use the FastColoredTextBox built-in dialogs of the selected editor.
        RichTextEdits(TabControl2.SelectedIndex).ShowFindDialog()
    End Sub
    '------------------------------------------------------------------------------------
    Private Sub ReplaceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReplaceToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        RichTextEdits(TabControl2.SelectedIndex).ShowReplaceDialog()
    End Sub
#End Region

    '------------------------------------------------------------------------------------
    Private Sub EditorShortcutsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditorShortcutsToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        ' Each click opens a new, non-modal hotkey window.
        Dim hotkeys As New frmEditorHotkeys()
        hotkeys.Show()
    End Sub

#Region "Keyword Highlighting"
    '--------------------------------------------------------------------------------------
    Private Sub HighlightKeywordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighlightKeywordsToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        ' The menu check is toggled and stored per tab in HighlightFlags, which CloseTab reads
        ' back into the check. IgnoreChanges is forced True while the text is restyled, and its
        ' earlier value is restored afterwards.
        Dim tmp As Boolean
        tmp = IgnoreChanges
        IgnoreChanges = True
        Me.Cursor = Cursors.WaitCursor
        ' The editor stays hidden under a wait cursor while myHighlightVisibleRange restyles it.
        RichTextEdits(TabControl2.SelectedIndex).Visible = False
        HighlightKeywordsToolStripMenuItem.Checked = Not HighlightKeywordsToolStripMenuItem.Checked
        HighlightFlags(TabControl2.SelectedIndex) = HighlightKeywordsToolStripMenuItem.Checked
        myHighlightVisibleRange()
        Me.Cursor = Cursors.Default
        RichTextEdits(TabControl2.SelectedIndex).Visible = True
        IgnoreChanges = tmp
    End Sub

#End Region

#Region "Font sizing"

    Private Sub FontSmall()
        If TopPage < 0 Then
            Exit Sub
        End If
        Dim tmp As Boolean
        tmp = IgnoreChanges
        IgnoreChanges = True

        Dim ff As FontFamily
        Dim f As Font
        Dim i As Integer
        ' Sets FontSize to 11 pixels and gives every open editor a new regular monospace font of
        ' that size; FontMedium and FontLarge do the same with 12 and 14.
        FontSize = 11
        For i = 0 To TopPage
            ff = FontFamily.GenericMonospace
            f = New Font(ff, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
            RichTextEdits(i).Font = f
        Next
        IgnoreChanges = tmp
    End Sub
    ''' <summary>
    ''' Caret and selection are saved before the font change and put back after it, with the editor
    ''' hidden in between, and focus returns to the editor; the medium and large handlers follow the
    ''' same steps.
    ''' </summary>
    Private Sub mnuFontSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFontSmall.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        RichTextEdits(TabControl2.SelectedIndex).Visible = False
        Dim len As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionLength
        Dim start As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        FontSmall()
        Me.Cursor = Cursors.Default
        RichTextEdits(TabControl2.SelectedIndex).SelectionStart = start
        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = len
        RichTextEdits(TabControl2.SelectedIndex).Visible = True
        RichTextEdits(TabControl2.SelectedIndex).Select()
    End Sub

    Private Sub FontMedium()
        If TopPage < 0 Then
            Exit Sub
        End If
        Dim tmp As Boolean
        tmp = IgnoreChanges
        IgnoreChanges = True

        Dim ff As FontFamily
        Dim f As Font
        Dim i As Integer
        FontSize = 12
        For i = 0 To TopPage
            ff = FontFamily.GenericMonospace
            f = New Font(ff, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
            RichTextEdits(i).Font = f
        Next
        IgnoreChanges = tmp
    End Sub

    Private Sub mnuFontMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFontMedium.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        RichTextEdits(TabControl2.SelectedIndex).Visible = False
        Dim len As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionLength
        Dim start As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        FontMedium()
        Me.Cursor = Cursors.Default
        RichTextEdits(TabControl2.SelectedIndex).SelectionStart = start
        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = len
        RichTextEdits(TabControl2.SelectedIndex).Visible = True
        RichTextEdits(TabControl2.SelectedIndex).Select()
    End Sub

    Private Sub FontLarge()
        If TopPage < 0 Then
            Exit Sub
        End If
        Dim tmp As Boolean
        tmp = IgnoreChanges
        IgnoreChanges = True

        Dim ff As FontFamily
        Dim f As Font
        Dim i As Integer
        FontSize = 14
        For i = 0 To TopPage
            ff = FontFamily.GenericMonospace
            f = New Font(ff, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
            RichTextEdits(i).Font = f
        Next
        IgnoreChanges = tmp
    End Sub

    Private Sub mnuFontLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFontLarge.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        RichTextEdits(TabControl2.SelectedIndex).Visible = False
        Dim len As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionLength
        Dim start As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        FontLarge()
        Me.Cursor = Cursors.Default
        RichTextEdits(TabControl2.SelectedIndex).SelectionStart = start
        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = len
        RichTextEdits(TabControl2.SelectedIndex).Visible = True
        RichTextEdits(TabControl2.SelectedIndex).Select()
    End Sub

    ''' <summary>
    ''' Maps the toolbar combo text to a size handler; only "11", "12" and "14" change anything, and
    ''' any other text just refocuses the editor.
    ''' </summary>
    Private Sub tscBoxFontSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tscBoxFontSize.SelectedIndexChanged
        If TopPage < 0 Then
            Exit Sub
        End If
        If tscBoxFontSize.Text = "11" Then
            mnuFontSmall_Click(sender, e)
        ElseIf tscBoxFontSize.Text = "12" Then
            mnuFontMedium_Click(sender, e)
        ElseIf tscBoxFontSize.Text = "14" Then
            mnuFontLarge_Click(sender, e)
        End If
        RichTextEdits(TabControl2.SelectedIndex).Select()
    End Sub

    Private Sub tscBoxFontSize_restore(ByVal sender As Object, ByVal e As EventArgs)
        If TopPage < 0 Then
            Exit Sub
        End If
        ' Puts the combo's caption back to its "Font Size" label.
        tscBoxFontSize.Text = "Font Size"
    End Sub

    Private Sub HighlightKeywordsToolStripMenuItem_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighlightKeywordsToolStripMenuItem.CheckStateChanged
        If TopPage < 0 Then
            Exit Sub
        End If
        ' Refresh is offered only while the keyword-highlighting item is checked.
        RefreshHighlightingToolStripMenuItem.Enabled = HighlightKeywordsToolStripMenuItem.Checked
    End Sub

    Private Sub RefreshHighlightingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshHighlightingToolStripMenuItem.Click
        If TopPage < 0 Then
            Exit Sub
        End If
        Dim tmp As Boolean
        tmp = IgnoreChanges
        IgnoreChanges = True
        Me.Cursor = Cursors.WaitCursor

        myHighlightVisibleRange()
        ' GetFragment("\w") widens the caret position to the surrounding run of word characters,
        ' so a caret inside "foo_1" gives "foo_1". On whitespace the word is empty, and only the
        ' keyword pass above is done.
        Dim r As Range = RichTextEdits(TabControl2.SelectedIndex).Selection.GetFragment("\w")
        Dim word As String = r.Text
        If word.Length = 0 Then
            Me.Cursor = Cursors.Default
            IgnoreChanges = tmp
            Exit Sub
        End If
        ' Because word holds only word characters, it carries no regex metacharacters into the
        ' pattern, and the \b anchors limit matches to whole words; only the visible part of the
        ' text is searched.
        Dim ranges() As Range = RichTextEdits(TabControl2.SelectedIndex).VisibleRange.GetRanges("\b" & word & "\b").ToArray

        ' SameWordsStyle is applied only when the word appears more than once on screen, that is,
        ' at least one match besides the caret's own.
        If ranges.Length > 1 Then
            Dim sameWords As Range
            For Each sameWords In ranges
                sameWords.SetStyle(SameWordsStyle)
            Next
        End If

        Me.Cursor = Cursors.Default
        IgnoreChanges = tmp
    End Sub
#End Region

    ''' <summary>
    ''' Runs the selected tab's file in the Surface Evolver process: .cmd, .ses and .txt files are
    ''' sent as a read command, and .fe and .dmp files go through LoadFEDMP.
    ''' </summary>
    Public Sub tsbLoad_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLoad.Click
        If TopPage < 0 Then
            Exit Sub
        End If

        ' If the process has ended, it is restarted through the main form's Reset handler when
        ' gAutoRestart is set; otherwise the user is told and nothing runs.
        If gSEProcess.HasExited Then
            If gAutoRestart Then
                frmSEInterface.tsbReset_Click(sender, e)
            Else
                Call show_message("Surface Evolver has terminated, please click ""Reset"" button to restart LEvolver.", "Surface Evolver")
                Exit Sub
            End If
        End If

        Dim original_update As Boolean = updatecheck

        ' gLoadReadState stays True and updatecheck stays False for the whole load; both are
        ' restored on every exit below.
        gLoadReadState = True

        updatecheck = False

        Try
            ' The tooltip holds the tab's file path, so a tab never written to disk cannot be run;
            ' any exception while checking the path also ends the load without a message.
            If Not File.Exists(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText) Then
                Call show_message("The file must be saved before running", "Recoverable Error")
                updatecheck = original_update
                gLoadReadState = False
                Exit Sub
            End If
        Catch
            updatecheck = original_update
            gLoadReadState = False
            Exit Sub
        End Try

        If TabControl2.TabPages(TabControl2.SelectedIndex).Text <> "" Then
            Try
                ' The text is saved before running, and the extension is the part of the caption
                ' after its last dot, compared case-insensitively. Example: "cube.FE" splits to
                ' ["cube", "FE"] and takes the fe branch; a caption without a dot is compared
                ' whole, and any other extension is saved but not run.
                save_file()
                Dim temp As String() = TabControl2.TabPages(TabControl2.SelectedIndex).Text.Split(".")
                If temp(temp.Length - 1).ToLower = "cmd" Or temp(temp.Length - 1).ToLower = "ses" Or temp(temp.Length - 1).ToLower = "txt" Then

                    ' DumpCurrent runs first, then a read command with the quoted path and
                    ' backslashes turned into forward slashes, so C:\w\a.cmd becomes read
                    ' "C:/w/a.cmd".
                    DumpCurrent()
                    Dim str As String = "read """ & TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText & """"
                    ProcessCommand(str.Replace("\", "/"))

                ElseIf temp(temp.Length - 1).ToLower = "fe" Then

                    ' gOriginalFilename is set before get_dir_name runs, and the same path is
                    ' passed to LoadFEDMP with True; .dmp files below take the identical steps.
                    Dim s As String = TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText
                    gOriginalFilename = s

                    get_dir_name()

                    LoadFEDMP(gOriginalFilename, True)

                ElseIf temp(temp.Length - 1).ToLower = "dmp" Then
                    Dim s As String = TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText
                    gOriginalFilename = s

                    get_dir_name()

                    LoadFEDMP(gOriginalFilename, True)

                End If
            Catch
                ' Any exception from saving or loading is reported as recoverable, and the flags
                ' are still restored after it.
                Call show_message("Running this file caused an .NET exception error." & vbCrLf & _
                      "You may need to restart Surface Evolver or SE-FIT", "Recoverable Error")
            End Try
        Else
            MessageBox.Show("You must first save the file before running it.", "Warning")
        End If

        updatecheck = original_update

        gLoadReadState = False

    End Sub

#End Region

End Class
