' Runs the menu and toolbar actions of a tabbed plain-text editor whose open documents live in
' parallel arrays indexed by tab position: TabPages, RichTextEdits, HighlightFlags and changed,
' with TopPage holding the index of the last open tab. Text is never left as loaded. It is taken
' out as Lines, the box is cleared and given a monospace font of FontSize pixels, and
' HighlightDocument writes the lines back under that tab's highlight flag. Opening appends a tab
' at TopPage+1. Closing copies each later tab's contents down one slot and removes only the last
' page, so a box's array index always matches its tab's index in TabControl2. IgnoreChanges is
' raised while text is rewritten programmatically. Comment and uncomment record the text before
' and after the edit so Undo can restore it.
Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The menu text holds a three-character prefix before the path, so only text longer than three
    ''' characters is treated as a file, and Substring(3) strips the prefix. A tab is added only
    ''' while TopPage is below 15, which makes 15 the highest index this opens. At that cap the
    ''' click does nothing.
    ''' </summary>
    Private Sub mnuShortcut3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShortcut3.Click
        If (mnuShortcut3.Text.Length > 3) Then
            Dim FileName As String = mnuShortcut3.Text.Substring(3)
            If TopPage < 15 Then
                IgnoreChanges = True
                TopPage = TopPage + 1
                ' Slot TopPage of the TabPages and RichTextEdits arrays receives the new page and
                ' box. The page is appended to TabControl2, so its tab index equals TopPage, which
                ' is what every handler relies on when it indexes RichTextEdits with
                ' TabControl2.SelectedIndex.
                TabPages(TopPage) = New TabPage
                RichTextEdits(TopPage) = New RichTextBox
                RichTextEdits(TopPage).Dock = DockStyle.Fill
                RichTextEdits(TopPage).AcceptsTab = True
                RichTextEdits(TopPage).WordWrap = False
                AddHandler RichTextEdits(TopPage).DoubleClick, AddressOf RichTextEdit_DoubleClick
                AddHandler RichTextEdits(TopPage).TextChanged, AddressOf myTextChanged
                AddHandler RichTextEdits(TopPage).KeyUp, AddressOf myKeyup
                AddHandler RichTextEdits(TopPage).KeyDown, AddressOf myKeydown
                AddHandler RichTextEdits(TopPage).MouseClick, AddressOf myClick
                TabPages(TopPage).Text = ""
                TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
                TabControl2.Controls.Add(TabPages(TopPage))
                TabControl2.SelectedTab = TabPages(TopPage)
                ' WordWrap is forced off above and only now taken from the menu item, so the new
                ' box follows the same setting that WordWrapToolStripMenuItem_Click applies to the
                ' other boxes.
                RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked

                Dim myLines() As String
                Try
                    Me.Cursor = Cursors.WaitCursor     ' load file
                    RichTextEdits(TopPage).Visible = False
                    ' The file is loaded into the box only to be split into Lines. The box is then
                    ' cleared, the font is set, and HighlightDocument rebuilds the text. The box
                    ' stays hidden until the rebuild is over.
                    RichTextEdits(TopPage).LoadFile(FileName, RichTextBoxStreamType.PlainText)
                    TabControl2.TabPages(TopPage).Text = FileName
                    myLines = RichTextEdits(TopPage).Lines
                    RichTextEdits(TopPage).Clear()

                    Dim myFontFamily As FontFamily
                    Dim myFont As Font
                    myFontFamily = FontFamily.GenericMonospace
                    myFont = New Font(myFontFamily, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                    RichTextEdits(TopPage).Font = myFont

                    ' EndsWith is case-sensitive here, so a name ending in ".FE" opens with
                    ' highlighting off. The menu check is set together with the flag because it
                    ' always shows the flag of the selected tab.
                    If FileName.EndsWith(".fe") OrElse FileName.EndsWith(".cmd") OrElse FileName.EndsWith(".dmp") OrElse FileName.EndsWith(".ses") Then      ' should highlighting be turned on by default?
                        HighlightFlags(TopPage) = True
                        HighlightKeywordsToolStripMenuItem.Checked = True
                    Else
                        HighlightFlags(TopPage) = False
                        HighlightKeywordsToolStripMenuItem.Checked = False
                    End If

                    HighlightDocument(myLines, TopPage)
                    RichTextEdits(TopPage).Select(0, 0)
                Catch ex As Exception
                    ' The new tab stays open after any failure. If LoadFile itself threw, its
                    ' title is still blank. The exception's own message is not shown.
                    MessageBox.Show("Click ""Ok"" to continue.", "Error encountered opening file.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                ' These steps run whether or not the load succeeded. The box is shown and focused,
                ' and the tab's changed flag is cleared so the loaded text does not count as an
                ' edit. SelectedIndex equals TopPage here because the new page was selected above.
                Me.Cursor = Cursors.Default
                RichTextEdits(TopPage).Visible = True
                RichTextEdits(TabControl2.SelectedIndex).Focus()
                IgnoreChanges = False
                changed(TabControl2.SelectedIndex) = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as mnuShortcut3_Click, with mnuShortcut4 supplying the path. The three
    ''' shortcut handlers differ only in that menu item, so a change to one belongs in all three.
    ''' </summary>
    Private Sub mnuShortcut4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShortcut4.Click
        If (mnuShortcut4.Text.Length > 3) Then
            Dim FileName As String = mnuShortcut4.Text.Substring(3)
            If TopPage < 15 Then
                IgnoreChanges = True
                TopPage = TopPage + 1
                TabPages(TopPage) = New TabPage
                RichTextEdits(TopPage) = New RichTextBox
                RichTextEdits(TopPage).Dock = DockStyle.Fill
                RichTextEdits(TopPage).AcceptsTab = True
                RichTextEdits(TopPage).WordWrap = False
                AddHandler RichTextEdits(TopPage).DoubleClick, AddressOf RichTextEdit_DoubleClick
                AddHandler RichTextEdits(TopPage).TextChanged, AddressOf myTextChanged
                AddHandler RichTextEdits(TopPage).KeyDown, AddressOf myKeydown
                AddHandler RichTextEdits(TopPage).KeyUp, AddressOf myKeyup
                AddHandler RichTextEdits(TopPage).MouseClick, AddressOf myClick
                TabPages(TopPage).Text = ""
                TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
                TabControl2.Controls.Add(TabPages(TopPage))
                TabControl2.SelectedTab = TabPages(TopPage)
                RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked

                Dim myLines() As String
                Try
                    Me.Cursor = Cursors.WaitCursor     ' load file
                    RichTextEdits(TopPage).Visible = False
                    RichTextEdits(TopPage).LoadFile(FileName, RichTextBoxStreamType.PlainText)
                    TabControl2.TabPages(TopPage).Text = FileName
                    myLines = RichTextEdits(TopPage).Lines
                    RichTextEdits(TopPage).Clear()

                    Dim myFontFamily As FontFamily
                    Dim myFont As Font
                    myFontFamily = FontFamily.GenericMonospace
                    myFont = New Font(myFontFamily, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                    RichTextEdits(TopPage).Font = myFont

                    If FileName.EndsWith(".fe") OrElse FileName.EndsWith(".cmd") OrElse FileName.EndsWith(".dmp") OrElse FileName.EndsWith(".ses") Then      ' should highlighting be turned on by default?
                        HighlightFlags(TopPage) = True
                        HighlightKeywordsToolStripMenuItem.Checked = True
                    Else
                        HighlightFlags(TopPage) = False
                        HighlightKeywordsToolStripMenuItem.Checked = False
                    End If
                    HighlightDocument(myLines, TopPage)
                    RichTextEdits(TopPage).Select(0, 0)
                Catch ex As Exception
                    MessageBox.Show("Click ""Ok"" to continue.", "Error encountered opening file.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                Me.Cursor = Cursors.Default
                RichTextEdits(TopPage).Visible = True
                RichTextEdits(TabControl2.SelectedIndex).Focus()
                IgnoreChanges = False
                changed(TabControl2.SelectedIndex) = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same sequence as mnuShortcut3_Click, with the path taken from mnuShortcut5.
    ''' </summary>
    Private Sub mnuShortcut5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShortcut5.Click
        If (mnuShortcut5.Text.Length > 3) Then
            Dim FileName As String = mnuShortcut5.Text.Substring(3)
            If TopPage < 15 Then
                IgnoreChanges = True
                TopPage = TopPage + 1
                TabPages(TopPage) = New TabPage
                RichTextEdits(TopPage) = New RichTextBox
                RichTextEdits(TopPage).Dock = DockStyle.Fill
                RichTextEdits(TopPage).AcceptsTab = True
                RichTextEdits(TopPage).WordWrap = False
                AddHandler RichTextEdits(TopPage).DoubleClick, AddressOf RichTextEdit_DoubleClick
                AddHandler RichTextEdits(TopPage).TextChanged, AddressOf myTextChanged
                AddHandler RichTextEdits(TopPage).KeyDown, AddressOf myKeydown
                AddHandler RichTextEdits(TopPage).KeyUp, AddressOf myKeyup
                AddHandler RichTextEdits(TopPage).MouseClick, AddressOf myClick
                TabPages(TopPage).Text = ""
                TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
                TabControl2.Controls.Add(TabPages(TopPage))
                TabControl2.SelectedTab = TabPages(TopPage)
                RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked

                Dim myLines() As String
                Try
                    Me.Cursor = Cursors.WaitCursor     ' load file
                    RichTextEdits(TopPage).Visible = False
                    RichTextEdits(TopPage).LoadFile(FileName, RichTextBoxStreamType.PlainText)
                    TabControl2.TabPages(TopPage).Text = FileName
                    myLines = RichTextEdits(TopPage).Lines
                    RichTextEdits(TopPage).Clear()

                    Dim myFontFamily As FontFamily
                    Dim myFont As Font
                    myFontFamily = FontFamily.GenericMonospace
                    myFont = New Font(myFontFamily, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                    RichTextEdits(TopPage).Font = myFont

                    If FileName.EndsWith(".fe") OrElse FileName.EndsWith(".cmd") OrElse FileName.EndsWith(".dmp") OrElse FileName.EndsWith(".ses") Then      ' should highlighting be turned on by default?
                        HighlightFlags(TopPage) = True
                        HighlightKeywordsToolStripMenuItem.Checked = True
                    Else
                        HighlightFlags(TopPage) = False
                        HighlightKeywordsToolStripMenuItem.Checked = False
                    End If
                    HighlightDocument(myLines, TopPage)
                    RichTextEdits(TopPage).Select(0, 0)
                Catch ex As Exception
                    MessageBox.Show("Click ""Ok"" to continue.", "Error encountered opening file.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                Me.Cursor = Cursors.Default
                RichTextEdits(TopPage).Visible = True
                RichTextEdits(TabControl2.SelectedIndex).Focus()
                IgnoreChanges = False
                changed(TabControl2.SelectedIndex) = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' IgnoreChanges is held True for the whole close, because CloseTab rewrites Rtf and clears
    ''' boxes that are wired to myTextChanged.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click, tsbCloseTab.Click
        IgnoreChanges = True
        CloseTab()
        IgnoreChanges = False
    End Sub
    ''' <summary>
    ''' Closes the selected tab after an optional save. The save prompt can cancel the close, and so
    ''' can a cancelled save dialog or a failed write. The tab's contents are then removed by
    ''' shifting every later tab down one index, or, when only tab 0 exists, by resetting it to an
    ''' empty "&lt;new&gt;" document.
    ''' </summary>
    Private Sub CloseTab()
        Dim response As DialogResult
        Dim inPlace As Integer = TabControl2.SelectedIndex
        ' And binds tighter than Or, so the prompt appears only when the tab is marked changed and
        ' is not an empty tab titled "<new>". An untouched tab, or an empty untitled one, closes
        ' without asking.
        If Not (Not changed(TabControl2.SelectedIndex) Or RichTextEdits(TabControl2.SelectedIndex).Text.Length = 0 And TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>") Then
            response = MessageBox.Show("Save Changes?", Application.ProductName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If response = DialogResult.Cancel Then
                Exit Sub
            ElseIf response = DialogResult.Yes Then
                ' The two untitled forms, "<new>" and "<new>.fe", first get a save dialog that
                ' preselects filter 4 or filter 2. The chosen path becomes the tab title.
                ' Cancelling the dialog leaves the tab open. Any other title is used directly as
                ' the path to write.
                If TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>" Then
                    SaveFileDialog1.FileName = "new"
                    SaveFileDialog1.FilterIndex = 4
                    If Not SaveFileDialog1.ShowDialog = DialogResult.OK Then
                        Exit Sub
                    End If
                    TabControl2.TabPages(TabControl2.SelectedIndex).Text = SaveFileDialog1.FileName
                ElseIf TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>.fe" Then
                    SaveFileDialog1.FileName = "new"
                    SaveFileDialog1.FilterIndex = 2
                    If Not SaveFileDialog1.ShowDialog = DialogResult.OK Then
                        Exit Sub
                    End If
                    TabControl2.TabPages(TabControl2.SelectedIndex).Text = SaveFileDialog1.FileName
                End If
                Try
                    ' The box's plain text is written to the path held in the tab title, replacing
                    ' any existing file of that name.
                    IO.File.WriteAllText(TabControl2.TabPages(TabControl2.SelectedIndex).Text, RichTextEdits(TabControl2.SelectedIndex).Text)  ' save file
                Catch ex As Exception
                    ' No is the default button and returns from CloseTab with the tab still open.
                    ' Yes continues the close without saving.
                    If MessageBox.Show("Click ""Yes"" to close the file without saving changes or ""No"" to save as some other filename.", "Error encountered saving file. Abandon changes?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                End Try
            End If
        End If

        ' save all highlighting flags before deleting one

        Dim newplace(16) As Boolean
        Dim i As Integer = 0

        For i = 0 To 15        ' save array
            newplace = changed
        Next

        ' i keeps the closed tab's index for the changed-flag shift below, because inPlace is
        ' advanced by the move loop.
        i = inPlace
        ' With more than one tab, the menu check is first set to the flag of the tab that will be
        ' visible at this index afterwards. That is the previous tab when the last one closes, and
        ' the next tab otherwise, since the next tab moves into this slot.
        If TopPage > 0 Then
            ' 15 files, so we need to move the flags down one
            'closing the last one in array or a random one?
            If inPlace = TopPage Then
                ' closing last one in array
                HighlightKeywordsToolStripMenuItem.Checked = HighlightFlags(inPlace - 1)
            Else
                ' closing random one in middle
                HighlightKeywordsToolStripMenuItem.Checked = HighlightFlags(inPlace + 1)
            End If
            ' Each later tab's Rtf, which carries its colours, moves down one slot together with
            ' its selection, title and highlight flag. The box objects stay in place and only the
            ' last page is removed. Example: with tabs 0 to 3 open, closing 1 copies 2 into 1 and
            ' 3 into 2, removes page 3, and leaves TopPage at 2.
            While inPlace < TopPage                ' move everything down
                RichTextEdits(inPlace).Rtf = RichTextEdits(inPlace + 1).Rtf
                RichTextEdits(inPlace).SelectionStart = RichTextEdits(inPlace + 1).SelectionStart
                RichTextEdits(inPlace).SelectionLength = RichTextEdits(inPlace + 1).SelectionLength
                TabPages(inPlace).Text = TabPages(inPlace + 1).Text
                HighlightFlags(inPlace) = HighlightFlags(inPlace + 1)
                inPlace = inPlace + 1
            End While
            TabPages(TopPage).Controls.Remove(RichTextEdits(TopPage))
            TabControl2.Controls.Remove(TabPages(TopPage))
            TopPage = TopPage - 1             'reduce # of pages

            ' The changed flags shift down in step with the contents, starting at the closed
            ' index. In the example above, changed(1) takes the old changed(2) and changed(2)
            ' takes the old changed(3). Each slot is read before it is overwritten.
            While i < TopPage + 1
                changed(i) = newplace(i + 1)
                i = i + 1
            End While

        Else                             ' only one tab is open
            ' The last remaining tab is never removed. It becomes an empty untitled document with
            ' highlighting off, the current font size and no pending change.
            TabPages(0).Text = "<new>"
            RichTextEdits(0).Clear()
            HighlightFlags(TopPage) = False
            HighlightKeywordsToolStripMenuItem.Checked = False
            Dim myFontFamily As FontFamily
            Dim myFont As Font
            myFontFamily = FontFamily.GenericMonospace
            myFont = New Font(myFontFamily, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
            RichTextEdits(0).Font = myFont
            changed(0) = False
        End If
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        ' Right after Com / unCom the text before it comes back, highlighted as when loaded (Mono's
        ' own undo damages that change, so its record is dropped too).
        If RichTextEdits(TabControl2.SelectedIndex).Text.Equals(textAfterComment) Then
            ' Exact equality with the text recorded after the last Com or unCom means nothing has
            ' been typed since then. Any later edit makes the texts differ, so the box's own Undo
            ' runs instead.
            RichTextEdits(TabControl2.SelectedIndex).Text = textBeforeComment
            ' The restored text is re-coloured from its lines, split on Chr(10), the same
            ' separator the comment routines use.
            HighlightDocument(textBeforeComment.Split(Chr(10)), TabControl2.SelectedIndex)
            RichTextEdits(TabControl2.SelectedIndex).ClearUndo()
        Else
            RichTextEdits(TabControl2.SelectedIndex).Undo()
        End If
    End Sub

    Private Sub RedoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RedoToolStripMenuItem.Click
        RichTextEdits(TabControl2.SelectedIndex).Redo()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        RichTextEdits(TabControl2.SelectedIndex).Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        RichTextEdits(TabControl2.SelectedIndex).Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        RichTextEdits(TabControl2.SelectedIndex).Paste()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        RichTextEdits(TabControl2.SelectedIndex).Select(0, RichTextEdits(TabControl2.SelectedIndex).TextLength)
    End Sub

    Private Sub WordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapToolStripMenuItem.Click
        Dim i As Integer
        ' Applies the checked state to every open box, indices 0 through TopPage.
        For i = 0 To TopPage
            RichTextEdits(i).WordWrap = WordWrapToolStripMenuItem.Checked
        Next
    End Sub

#Region "commenting"

    ''' <summary>The text before and after the last Com or unCom, for Undo.</summary>
    Private textBeforeComment, textAfterComment As String

    ''' <summary>
    ''' Prefixes "//" to every line touched by the selection, or to the caret's line when nothing is
    ''' selected. The result is coloured green and left selected, and the text before and after the
    ''' change is stored for UndoToolStripMenuItem_Click.
    ''' </summary>
    Private Sub CommentSelection()
        ' A caret at the very end of the text has no line content after it, so nothing is changed
        ' and the Undo record is left as it was.
        If RichTextEdits(TabControl2.SelectedIndex).SelectionStart = RichTextEdits(TabControl2.SelectedIndex).Text.Length Then
            Exit Sub
        End If
        Dim SStart, SEnd, origSLength, i As Integer
        ' Recorded before the selection is moved or the text is changed, so Undo restores exactly
        ' what was there.
        textBeforeComment = RichTextEdits(TabControl2.SelectedIndex).Text
        SStart = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        origSLength = RichTextEdits(TabControl2.SelectedIndex).SelectedText.Length
        ' The start is pulled back to the first character of its own line while the end stays
        ' fixed. Example: start 10, length 5, line start 6 gives start 6, length 9, so the end is
        ' still 15.
        Dim firstlineloc As Integer = RichTextEdits(TabControl2.SelectedIndex).GetFirstCharIndexFromLine(RichTextEdits(TabControl2.SelectedIndex).GetLineFromCharIndex(SStart))
        If firstlineloc <> SStart Then
            RichTextEdits(TabControl2.SelectedIndex).SelectionStart = firstlineloc
            RichTextEdits(TabControl2.SelectedIndex).SelectionLength = origSLength + SStart - firstlineloc
        End If
        ' An empty selection is widened to one character, so the extension below starts inside the
        ' caret's line. Once the start has been pulled back, the length is usually already above
        ' zero.
        If RichTextEdits(TabControl2.SelectedIndex).SelectionLength > 0 Then
            SEnd = RichTextEdits(TabControl2.SelectedIndex).SelectedText.Length + RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        Else
            SEnd = 1 + RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        End If
        ' The end is pushed forward to the next Chr(10), or to the end of the text, unless it
        ' already sits just after one. Example: in "ab" & Chr(10) & "cd" & Chr(10) & "ef" with the
        ' caret at 4, the selection becomes start 3, length 1. SEnd goes from 4 to 5, where the
        ' line break stops it, so only "cd" is selected.
        If SEnd > 0 AndAlso RichTextEdits(TabControl2.SelectedIndex).Text(SEnd - 1) <> Chr(10) Then
            While SEnd < RichTextEdits(TabControl2.SelectedIndex).Text.Length AndAlso RichTextEdits(TabControl2.SelectedIndex).Text(SEnd) <> Chr(10)
                SEnd = SEnd + 1
            End While
        End If
        ' The old selection is dropped first; Mono sets a new one over it wrongly. Select sets both
        ' ends: Mono counts a length alone from the anchor, the end of a selection made upwards.
        RichTextEdits(TabControl2.SelectedIndex).DeselectAll()
        RichTextEdits(TabControl2.SelectedIndex).Select(firstlineloc, SEnd - firstlineloc)
        Dim myString As String = RichTextEdits(TabControl2.SelectedIndex).SelectedText
        ' Every piece gets "//" and its line break back. The last piece gets no break, and an
        ' empty last piece gets no prefix. Continuing the example, "cd" becomes "//cd". A caret on
        ' an empty line turns Chr(10) into "//" & Chr(10).
        Dim words() As String = myString.Split(Chr(10))
        Dim newString As String = ""
        For i = 0 To words.Length - 1
            If i = words.Length - 1 Then
                If words(i).Length > 0 Then newString = newString & "//" & words(i)
            Else
                newString = newString & "//" & words(i) & Chr(10)
            End If
        Next
        ' Setting the colour before replacing SelectedText makes the inserted text take that
        ' colour.
        RichTextEdits(TabControl2.SelectedIndex).SelectionColor = Color.Green
        RichTextEdits(TabControl2.SelectedIndex).SelectedText = newString
        RichTextEdits(TabControl2.SelectedIndex).SelectionStart = firstlineloc
        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = newString.Length
        ' Undo compares the whole text against this value to decide whether to restore
        ' textBeforeComment.
        textAfterComment = RichTextEdits(TabControl2.SelectedIndex).Text
    End Sub

    Private Sub tsmnuComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuComment.Click
        CommentSelection()
    End Sub

    ''' <summary>
    ''' Removes one leading "//" from each line in the selection, widened to whole lines as in
    ''' CommentSelection. The result is recoloured black and re-selected, and the Undo record is
    ''' stored the same way.
    ''' </summary>
    Private Sub UncommentSelection()
        If RichTextEdits(TabControl2.SelectedIndex).SelectionStart = RichTextEdits(TabControl2.SelectedIndex).Text.Length Then
            Exit Sub
        End If
        Dim SStart, SEnd, origSLength, i As Integer
        textBeforeComment = RichTextEdits(TabControl2.SelectedIndex).Text
        SStart = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        origSLength = RichTextEdits(TabControl2.SelectedIndex).SelectedText.Length
        Dim firstlineloc As Integer = RichTextEdits(TabControl2.SelectedIndex).GetFirstCharIndexFromLine(RichTextEdits(TabControl2.SelectedIndex).GetLineFromCharIndex(SStart))
        If firstlineloc <> SStart Then
            RichTextEdits(TabControl2.SelectedIndex).SelectionStart = firstlineloc
            RichTextEdits(TabControl2.SelectedIndex).SelectionLength = origSLength + SStart - firstlineloc
        End If
        ' Unlike CommentSelection, the end here comes from the selection alone, with no
        ' one-character widening.
        SEnd = RichTextEdits(TabControl2.SelectedIndex).SelectedText.Length + RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        If SEnd > 0 AndAlso RichTextEdits(TabControl2.SelectedIndex).Text(SEnd - 1) <> Chr(10) Then
            While SEnd < RichTextEdits(TabControl2.SelectedIndex).Text.Length AndAlso RichTextEdits(TabControl2.SelectedIndex).Text(SEnd) <> Chr(10)
                SEnd = SEnd + 1
            End While
        End If
        RichTextEdits(TabControl2.SelectedIndex).DeselectAll()
        RichTextEdits(TabControl2.SelectedIndex).Select(firstlineloc, SEnd - firstlineloc)
        Dim myString As String = RichTextEdits(TabControl2.SelectedIndex).SelectedText
        Dim words() As String = myString.Split(Chr(10))
        Dim newString As String = ""
        For i = 0 To words.Length - 1
            ' Only a "//" in the first two columns is removed, and only once per line. "////x"
            ' becomes "//x", while "  //x" and "x" stay unchanged.
            If words(i).Length >= 2 AndAlso words(i)(0) = "/"c AndAlso words(i)(1) = "/"c Then
                newString = newString & words(i).Substring(2)
            Else
                newString = newString & words(i)
            End If
            If i < words.Length - 1 Then
                newString = newString & Chr(10)
            End If
        Next
        ' The uncommented lines are set to black whatever HighlightDocument would give them.
        RichTextEdits(TabControl2.SelectedIndex).SelectionColor = Color.Black
        RichTextEdits(TabControl2.SelectedIndex).SelectedText = newString
        RichTextEdits(TabControl2.SelectedIndex).SelectionStart = firstlineloc
        RichTextEdits(TabControl2.SelectedIndex).SelectionLength = newString.Length
        textAfterComment = RichTextEdits(TabControl2.SelectedIndex).Text
    End Sub

    Private Sub tsmnuUncomment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuUncomment.Click
        UncommentSelection()
    End Sub

#End Region

    ''' <summary>
    ''' Toggles highlighting for the selected tab only. The text is rebuilt through
    ''' HighlightDocument under the new flag, and the selection is put back afterwards.
    ''' </summary>
    Private Sub HighlightKeywordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HighlightKeywordsToolStripMenuItem.Click
        HighlightKeywordsToolStripMenuItem.Checked = Not (HighlightKeywordsToolStripMenuItem.Checked)
        HighlightFlags(TabControl2.SelectedIndex) = HighlightKeywordsToolStripMenuItem.Checked
        ' The selection is saved by position because Clear discards it. Select restores the same
        ' start and length on the rebuilt text.
        Dim start As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        Dim len As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionLength
        Dim myLines() As String = RichTextEdits(TabControl2.SelectedIndex).Lines
        RichTextEdits(TabControl2.SelectedIndex).Clear()

        Dim myFontFamily As FontFamily
        Dim myFont As Font
        myFontFamily = FontFamily.GenericMonospace
        myFont = New Font(myFontFamily, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
        RichTextEdits(TabControl2.SelectedIndex).Font = myFont

        HighlightDocument(myLines, TabControl2.SelectedIndex)
        RichTextEdits(TabControl2.SelectedIndex).Select(start, len)
    End Sub

    ''' <summary>
    ''' Sets FontSize to 11 pixels. Each open box then gets the new font and is rebuilt from its
    ''' lines through HighlightDocument, using the same steps as a load.
    ''' </summary>
    Private Sub FontSmall()
        FontSize = 11
        Dim i As Integer
        Dim myLines() As String

        For i = 0 To TopPage
            Dim myFontFamily As FontFamily
            Dim myFont As Font
            myFontFamily = FontFamily.GenericMonospace
            myFont = New Font(myFontFamily, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
            RichTextEdits(i).Font = myFont
            myLines = RichTextEdits(i).Lines
            RichTextEdits(i).Clear()
            HighlightDocument(myLines, i)
        Next
    End Sub

    Private Sub mnuFontSmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFontSmall.Click
        FontSmall()
    End Sub

    ''' <summary>
    ''' Same as FontSmall with FontSize 12.
    ''' </summary>
    Private Sub FontMedium()
        FontSize = 12
        Dim i As Integer
        Dim myLines() As String

        For i = 0 To TopPage
            Dim myFontFamily As FontFamily
            Dim myFont As Font
            myFontFamily = FontFamily.GenericMonospace
            myFont = New Font(myFontFamily, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
            RichTextEdits(i).Font = myFont
            myLines = RichTextEdits(i).Lines
            RichTextEdits(i).Clear()
            HighlightDocument(myLines, i)
        Next
    End Sub

    Private Sub mnuFontMedium_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFontMedium.Click
        FontMedium()
    End Sub

    ''' <summary>
    ''' Same as FontSmall with FontSize 14.
    ''' </summary>
    Private Sub FontLarge()
        FontSize = 14
        Dim i As Integer
        Dim myLines() As String

        For i = 0 To TopPage
            Dim myFontFamily As FontFamily
            Dim myFont As Font
            myFontFamily = FontFamily.GenericMonospace
            myFont = New Font(myFontFamily, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
            RichTextEdits(i).Font = myFont
            myLines = RichTextEdits(i).Lines
            RichTextEdits(i).Clear()
            HighlightDocument(myLines, i)
        Next
    End Sub

    Private Sub mnuFontLarge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFontLarge.Click
        FontLarge()
    End Sub

    Private Sub tscBoxFontSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscBoxFontSize.SelectedIndexChanged
        ' Only the exact texts "11", "12" and "14" change the size. Any other selection just moves
        ' the caret.
        If tscBoxFontSize.Text = "11" Then
            FontSmall()
        ElseIf tscBoxFontSize.Text = "12" Then
            FontMedium()
        ElseIf tscBoxFontSize.Text = "14" Then
            FontLarge()
        End If
        ' Places the caret at the start of the last tab's box, TopPage, whichever tab is selected.
        RichTextEdits(TopPage).Select(0, 0)
    End Sub

    Private Sub tscBoxFontSize_restore(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscBoxFontSize.LostFocus
        ' Puts the prompt text back once the box loses focus.
        tscBoxFontSize.Text = "Font Size"
    End Sub

    Private Sub tsbLoad_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLoad.Click

    End Sub

    Private Sub EditorWinSize()

    End Sub

    Private Sub tsbUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tsbRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tsbPreviousPause_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPreviousPause.Click
        ' Searches backwards, ignoring case, from just before the caret to the start of the text,
        ' and moves the caret to the start of the nearest "pause". Example: caret at 20 with
        ' "pause" at 10 moves the caret to 10. The next click searches only up to 9, so it finds
        ' an earlier match.
        If RichTextEdits(TabControl2.SelectedIndex).SelectionStart > 4 Then
            Dim found As Integer = RichTextEdits(TabControl2.SelectedIndex).Find("pause", 0, RichTextEdits(TabControl2.SelectedIndex).SelectionStart - 1, RichTextBoxFinds.Reverse Or RichTextBoxFinds.NoHighlight)
            If found <> -1 Then
                RichTextEdits(TabControl2.SelectedIndex).Select(found, 0)
            End If
        End If
    End Sub

    Private Sub tsbNextPause_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNextPause.Click
        ' Searches forwards, ignoring case, from one past the caret, so a "pause" starting at the
        ' caret is skipped and repeated clicks advance. Nothing is searched when the caret is
        ' within the last five characters.
        If RichTextEdits(TabControl2.SelectedIndex).SelectionStart < RichTextEdits(TabControl2.SelectedIndex).Text.Length - 5 Then
            Dim found As Integer = RichTextEdits(TabControl2.SelectedIndex).Find("pause", RichTextEdits(TabControl2.SelectedIndex).SelectionStart + 1, RichTextBoxFinds.NoHighlight)
            If found <> -1 Then
                RichTextEdits(TabControl2.SelectedIndex).Select(found, 0)
            End If
        End If
    End Sub

    Private Sub tsbCommentSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCommentSelection.Click
        CommentSelection()
    End Sub

    Private Sub tsbUncommentSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbUncommentSelection.Click
        UncommentSelection()
    End Sub

    ''' <summary>
    ''' Searches the selected tab from the selection start and returns True when the text is found,
    ''' or False when there is no match. The search does not wrap back to the start of the text.
    ''' </summary>
    Public Function FindNext(ByVal text As String) As Boolean
        Dim search As Integer = RichTextEdits(TabControl2.SelectedIndex).SelectionStart
        ' With text selected, the search starts one character later, so the current match is not
        ' found again.
        If RichTextEdits(TabControl2.SelectedIndex).SelectionLength > 0 Then
            search = search + 1
        End If
        Dim newPoint As Integer = RichTextEdits(TabControl2.SelectedIndex).Find(text, search, RichTextBoxFinds.None)
        If newPoint >= 0 Then
            RichTextEdits(TabControl2.SelectedIndex).SelectionStart = newPoint
            RichTextEdits(TabControl2.SelectedIndex).Update()
            Return True
        End If
        Return False
    End Function

End Class
