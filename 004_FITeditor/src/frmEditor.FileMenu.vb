' Handles the File menu of the editor form: new, open, save, save as, and reopening files from the
' recent-files list. Each document occupies one slot of parallel arrays (TabPages, RichTextEdits,
' HighlightFlags, changed, filedate) indexed by TopPage, which rises by one for each opened
' document and is capped at 15. Every opening path builds a tab and RichTextBox, wires the same
' event handlers and loads the file as plain text. It then takes the box's Lines, clears the box,
' sets a monospace font and passes the lines to HighlightDocument. IgnoreChanges is held True
' while a tab is built and loaded. The recent list is five menu items whose text is "&n " plus a
' path; their texts are written to the openedfilehistory file after an open or save.
Imports System.IO

Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

#Region " File Menu "

    'insert new document
    Private Sub FeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewFeToolStripMenuItem.Click
        ' TopPage is the index of the last used slot; the guard means it is at most 15 after the
        ' increment, and at 15 the click does nothing at all.
        If TopPage < 15 Then
            ' IgnoreChanges is shared with the other handlers and stays True from here until the
            ' end of the block, covering every text change made while the tab is built and loaded.
            IgnoreChanges = True
            TopPage += 1
            TabPages(TopPage) = New TabPage
            RichTextEdits(TopPage) = New RichTextBox
            RichTextEdits(TopPage).Dock = DockStyle.Fill
            RichTextEdits(TopPage).AcceptsTab = True
            RichTextEdits(TopPage).WordWrap = False
            ' The same five handlers are attached in every opening path in this file, so behaviour
            ' added to one of them applies to all documents.
            AddHandler RichTextEdits(TopPage).DoubleClick, AddressOf RichTextEdit_DoubleClick
            AddHandler RichTextEdits(TopPage).KeyDown, AddressOf myKeydown
            AddHandler RichTextEdits(TopPage).TextChanged, AddressOf myTextChanged
            AddHandler RichTextEdits(TopPage).KeyUp, AddressOf myKeyup
            AddHandler RichTextEdits(TopPage).MouseClick, AddressOf myClick
            ' A new document starts with highlighting on, and the menu checkmark is set to match
            ' the flag of the tab that is about to be selected.
            HighlightFlags(TopPage) = True
            HighlightKeywordsToolStripMenuItem.Checked = True
            ' "<new>.fe" is one of the two placeholder names that Save_Click and SaveAs_Click test
            ' for, so a first Save on this tab goes through Save As with "new.fe" suggested.
            TabPages(TopPage).Text = "<new>.fe"
            TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
            TabControl2.Controls.Add(TabPages(TopPage))
            TabControl2.SelectedTab = TabPages(TopPage)
            ' WordWrap is forced False above and then overwritten here with the menu state, so the
            ' menu setting is what the new tab ends up with.
            RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked
            Try
                ' bwdpath is concatenated directly with the relative part, so it must end with a
                ' path separator for this path to resolve.
                RichTextEdits(TopPage).LoadFile(bwdpath & "communication\fetemplate.txt", RichTextBoxStreamType.PlainText)
                Dim Lbuf() As String
                ' The template is loaded only to get its lines. The box is then emptied and only
                ' the line array is passed on, so the text the tab finally shows comes from
                ' HighlightDocument.
                Lbuf = RichTextEdits(TopPage).Lines
                RichTextEdits(TopPage).Clear()
                Dim fam As FontFamily = FontFamily.GenericMonospace
                ' GraphicsUnit.Pixel makes FontSize a size in pixels, not points.
                Dim F As New Font(fam, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                RichTextEdits(TopPage).Font = F
                HighlightDocument(Lbuf, TopPage)
                ' Select(0, 0) leaves the caret at the start of the document with nothing
                ' selected.
                RichTextEdits(TopPage).Select(0, 0)
            Catch ex As Exception
                MessageBox.Show("File .\communication\fetemplate.txt could not be loaded.", "Recoverable Error")
                ' On failure the tab is kept but empty, still titled "<new>.fe".
                RichTextEdits(TopPage).Clear()
            End Try
            ' Save is disabled for a fresh document.
            SaveToolStripMenuItem.Enabled = False
            ' The new document counts as unmodified once it has been built, whether or not the
            ' template loaded.
            changed(TopPage) = False
            IgnoreChanges = False
        End If
    End Sub

    ''' <summary>
    ''' Opens a given path without a dialog. It follows the same steps as Open_Click but records no
    ''' filedate and turns on highlighting only for .fe and .cmd files.
    ''' </summary>
    Public Sub file_Load(ByVal fileName As String)
        If TopPage < 15 Then
            IgnoreChanges = True
            TopPage += 1
            TabPages(TopPage) = New TabPage
            RichTextEdits(TopPage) = New RichTextBox
            RichTextEdits(TopPage).Dock = DockStyle.Fill
            RichTextEdits(TopPage).AcceptsTab = True
            RichTextEdits(TopPage).WordWrap = False
            AddHandler RichTextEdits(TopPage).DoubleClick, AddressOf RichTextEdit_DoubleClick
            AddHandler RichTextEdits(TopPage).KeyDown, AddressOf myKeydown
            AddHandler RichTextEdits(TopPage).TextChanged, AddressOf myTextChanged
            AddHandler RichTextEdits(TopPage).KeyUp, AddressOf myKeyup
            AddHandler RichTextEdits(TopPage).MouseClick, AddressOf myClick
            ' Highlighting starts off and is switched on below only if the extension matches.
            HighlightFlags(TopPage) = False
            HighlightKeywordsToolStripMenuItem.Checked = False
            TabPages(TopPage).Text = ""
            TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
            TabControl2.Controls.Add(TabPages(TopPage))
            TabControl2.SelectedTab = TabPages(TopPage)
            RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked

            Try
                Cursor = Cursors.WaitCursor
                ' The box stays hidden while the text is loaded and rebuilt; it is made visible
                ' again after the End If.
                RichTextEdits(TopPage).Visible = False
                RichTextEdits(TopPage).LoadFile(fileName, RichTextBoxStreamType.PlainText)
                ' The tab caption holds the full path, and Save_Click later uses that caption as
                ' the file to write.
                TabControl2.TabPages(TopPage).Text = fileName.ToString()
                ' The file goes into the first recent slot whose text is at most 3 characters long
                ' (empty, or just an "&n " prefix). Nothing checks for duplicates, so the same
                ' path can fill several slots.
                If mnuShortcut1a.Text.Length <= 3 Then
                    mnuShortcut1a.Visible = True
                    mnuShortcut1a.Text = "&1 " & fileName
                ElseIf mnuShortcut2.Text.Length <= 3 Then
                    mnuShortcut2.Visible = True
                    mnuShortcut2.Text = "&2 " & fileName
                ElseIf mnuShortcut3.Text.Length <= 3 Then
                    mnuShortcut3.Visible = True
                    mnuShortcut3.Text = "&3 " & fileName
                ElseIf mnuShortcut4.Text.Length <= 3 Then
                    mnuShortcut4.Visible = True
                    mnuShortcut4.Text = "&4 " & fileName
                ElseIf mnuShortcut5.Text.Length <= 3 Then
                    mnuShortcut5.Visible = True
                    mnuShortcut5.Text = "&5 " & fileName
                Else
                    ' With all five slots full, the entries move up one and the oldest is dropped:
                    ' slots A,B,C,D,E become B,C,D,E,F after opening F. Substring(3) strips the
                    ' three-character "&n " prefix before renumbering.
                    mnuShortcut1a.Text = "&1 " & mnuShortcut2.Text.Substring(3)
                    mnuShortcut2.Text = "&2 " & mnuShortcut3.Text.Substring(3)
                    mnuShortcut3.Text = "&3 " & mnuShortcut4.Text.Substring(3)
                    mnuShortcut4.Text = "&4 " & mnuShortcut5.Text.Substring(3)
                    mnuShortcut5.Text = "&5 " & fileName
                End If
                Dim Lbuf() As String
                Lbuf = RichTextEdits(TopPage).Lines
                RichTextEdits(TopPage).Clear()
                Dim fam As FontFamily = FontFamily.GenericMonospace
                Dim F As New Font(fam, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                RichTextEdits(TopPage).Font = F
                ' EndsWith here is case-sensitive, so "x.FE" does not switch highlighting on.
                If fileName.EndsWith(".fe") Or fileName.EndsWith(".cmd") Then
                    HighlightFlags(TopPage) = True
                    HighlightKeywordsToolStripMenuItem.Checked = True
                End If
                HighlightDocument(Lbuf, TopPage)
                RichTextEdits(TopPage).Select(0, 0)
                ' The history is rewritten only when the file already exists, one line per slot in
                ' order 1 to 5, empty slots included.
                If File.Exists(openedfilehistory) Then
                    Using SW As New StreamWriter(openedfilehistory)
                        SW.WriteLine(mnuShortcut1a.Text)
                        SW.WriteLine(mnuShortcut2.Text)
                        SW.WriteLine(mnuShortcut3.Text)
                        SW.WriteLine(mnuShortcut4.Text)
                        SW.WriteLine(mnuShortcut5.Text)
                        SW.Close()
                    End Using
                End If
            Catch ex As Exception
                ' Any failure in loading, updating the recent list, highlighting or writing the
                ' history ends here, and the new tab is left in place.
                MessageBox.Show("Click ""Ok"" to continue.", "Error encountered opening file.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' SelectedIndex equals TopPage here because the new tab was just selected; this relies
            ' on tab positions matching array slots.
            changed(TabControl2.SelectedIndex) = False
        End If
        ' These lines run even when no tab was added because 15 were already open. In that case
        ' they focus the selected tab.
        IgnoreChanges = False
        Cursor = Cursors.Default
        ' With 15 tabs already open, TopPage names the last tab, so it is that box that gets made
        ' visible.
        RichTextEdits(TopPage).Visible = True
        RichTextEdits(TabControl2.SelectedIndex).Focus()
    End Sub

    'open a new document
    Private Sub Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFileOpen.Click, OpenToolStripMenuItem.Click
        ' updatecheck is cleared for the whole open, dialog included, and restored at the end
        ' whatever the outcome.
        Dim btemp As Boolean
        btemp = updatecheck
        updatecheck = False
        ' AndAlso means the dialog is not shown at all once 15 tabs are open.
        If TopPage < 15 AndAlso OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            IgnoreChanges = True
            TopPage += 1
            TabPages(TopPage) = New TabPage
            RichTextEdits(TopPage) = New RichTextBox
            RichTextEdits(TopPage).Dock = DockStyle.Fill
            RichTextEdits(TopPage).AcceptsTab = True
            RichTextEdits(TopPage).WordWrap = False
            AddHandler RichTextEdits(TopPage).DoubleClick, AddressOf RichTextEdit_DoubleClick
            AddHandler RichTextEdits(TopPage).KeyDown, AddressOf myKeydown
            AddHandler RichTextEdits(TopPage).TextChanged, AddressOf myTextChanged
            AddHandler RichTextEdits(TopPage).KeyUp, AddressOf myKeyup
            AddHandler RichTextEdits(TopPage).MouseClick, AddressOf myClick
            HighlightFlags(TopPage) = False
            HighlightKeywordsToolStripMenuItem.Checked = False
            TabPages(TopPage).Text = ""
            TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
            TabControl2.Controls.Add(TabPages(TopPage))
            TabControl2.SelectedTab = TabPages(TopPage)
            RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked

            Try
                Cursor = Cursors.WaitCursor
                RichTextEdits(TopPage).Visible = False
                RichTextEdits(TopPage).LoadFile(OpenFileDialog1.FileName, RichTextBoxStreamType.PlainText)
                TabControl2.TabPages(TopPage).Text = OpenFileDialog1.FileName()
                ' The file's last write time is stored in filedate for this slot; of the opening
                ' paths in this file, only this one records it.
                filedate(TopPage) = File.GetLastWriteTime(OpenFileDialog1.FileName())
                If mnuShortcut1a.Text.Length <= 3 Then
                    mnuShortcut1a.Visible = True
                    mnuShortcut1a.Text = "&1 " & OpenFileDialog1.FileName
                ElseIf mnuShortcut2.Text.Length <= 3 Then
                    mnuShortcut2.Visible = True
                    mnuShortcut2.Text = "&2 " & OpenFileDialog1.FileName
                ElseIf mnuShortcut3.Text.Length <= 3 Then
                    mnuShortcut3.Visible = True
                    mnuShortcut3.Text = "&3 " & OpenFileDialog1.FileName
                ElseIf mnuShortcut4.Text.Length <= 3 Then
                    mnuShortcut4.Visible = True
                    mnuShortcut4.Text = "&4 " & OpenFileDialog1.FileName
                ElseIf mnuShortcut5.Text.Length <= 3 Then
                    mnuShortcut5.Visible = True
                    mnuShortcut5.Text = "&5 " & OpenFileDialog1.FileName
                Else
                    mnuShortcut1a.Text = "&1 " & mnuShortcut2.Text.Substring(3)
                    mnuShortcut2.Text = "&2 " & mnuShortcut3.Text.Substring(3)
                    mnuShortcut3.Text = "&3 " & mnuShortcut4.Text.Substring(3)
                    mnuShortcut4.Text = "&4 " & mnuShortcut5.Text.Substring(3)
                    mnuShortcut5.Text = "&5 " & OpenFileDialog1.FileName
                End If
                Dim Lbuf() As String
                Lbuf = RichTextEdits(TopPage).Lines
                RichTextEdits(TopPage).Clear()
                Dim fam As FontFamily = FontFamily.GenericMonospace
                Dim F As New Font(fam, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                RichTextEdits(TopPage).Font = F
                ' This path highlights a wider set of extensions than file_Load: .dmp and .ses as
                ' well as .fe and .cmd.
                If OpenFileDialog1.FileName.EndsWith(".fe") OrElse _
                OpenFileDialog1.FileName.EndsWith(".cmd") OrElse OpenFileDialog1.FileName.EndsWith(".dmp") OrElse _
                OpenFileDialog1.FileName.EndsWith(".ses") Then
                    HighlightFlags(TopPage) = True
                    HighlightKeywordsToolStripMenuItem.Checked = True
                End If
                HighlightDocument(Lbuf, TopPage)
                RichTextEdits(TopPage).Select(0, 0)
                If File.Exists(openedfilehistory) Then
                    Using SW As New StreamWriter(openedfilehistory)
                        SW.WriteLine(mnuShortcut1a.Text)
                        SW.WriteLine(mnuShortcut2.Text)
                        SW.WriteLine(mnuShortcut3.Text)
                        SW.WriteLine(mnuShortcut4.Text)
                        SW.WriteLine(mnuShortcut5.Text)
                        SW.Close()
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show("Click ""Ok"" to continue.", "Error encountered opening file.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            changed(TabControl2.SelectedIndex) = False
        End If
        IgnoreChanges = False
        Cursor = Cursors.Default
        ' These lines run even when no file was opened, acting on the last tab's box.
        RichTextEdits(TopPage).Visible = True
        RichTextEdits(TopPage).Focus()
        ' HideSelection False keeps the selection visible when the box loses focus.
        RichTextEdits(TopPage).HideSelection = False
        updatecheck = btemp
    End Sub

    'save an opened document
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFileSave.Click, SaveToolStripMenuItem.Click
        ' A tab still carrying a placeholder name has no real path, so Save hands over to Save As.
        ' Otherwise the tab caption is used as the path.
        If TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>" _
        Or TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>.fe" Then SaveAs_Click(sender, e) : Return
        Try
            ' WriteAllText replaces the whole file with the box's current text.
            File.WriteAllText( _
                TabControl2.TabPages(TabControl2.SelectedIndex).Text, RichTextEdits(TabControl2.SelectedIndex).Text)
            ' The changed flag is cleared only after the write succeeds.
            changed(TabControl2.SelectedIndex) = False
        Catch ex As Exception
            MessageBox.Show("Click ""Ok"" to continue.", "Error encountered saving file.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    'save a document, prompting for file name
    Private Sub SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        ' ViewShift stays True unless the suggested name already ends in .cmd or .fe. It lets
        ' highlighting be switched on when a file is first saved under one of those extensions.
        Dim ViewShift As Boolean = True
        If TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>" Then
            SaveFileDialog1.FileName = "new"
        ElseIf TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>.fe" Then
            SaveFileDialog1.FileName = "new.fe"
        Else
            SaveFileDialog1.FileName = TabControl2.TabPages(TabControl2.SelectedIndex).Text
        End If
        ' FilterIndex is 1-based; the suggested name's extension picks entry 1 (.cmd), 2 (.fe), 3
        ' (.txt) or 4 for anything else.
        If SaveFileDialog1.FileName.EndsWith(".cmd") Then
            SaveFileDialog1.FilterIndex = 1
            ViewShift = False
        ElseIf SaveFileDialog1.FileName.EndsWith(".fe") Then
            SaveFileDialog1.FilterIndex = 2
            ViewShift = False
        ElseIf SaveFileDialog1.FileName.EndsWith(".txt") Then
            SaveFileDialog1.FilterIndex = 3
        Else
            SaveFileDialog1.FilterIndex = 4
        End If
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Copying the saved name into OpenFileDialog1 makes the next Open dialog start with
            ' this file.
            OpenFileDialog1.FileName = SaveFileDialog1.FileName
            ' The tab is renamed before the write, so if the write fails the tab keeps the new
            ' name while changed stays as it was.
            TabControl2.TabPages(TabControl2.SelectedIndex).Text = SaveFileDialog1.FileName
            Try
                File.WriteAllText(SaveFileDialog1.FileName, RichTextEdits(TabControl2.SelectedIndex).Text)
                If SaveFileDialog1.FileName.EndsWith(".fe") OrElse SaveFileDialog1.FileName.EndsWith(".cmd") Then
                    ' Example: notes.txt saved as notes.fe has ViewShift True; if its flag is
                    ' False, the highlight toggle handler is called to turn highlighting on.
                    If ViewShift = True And HighlightFlags(TabControl2.SelectedIndex) = False Then
                        HighlightKeywordsToolStripMenuItem_Click(sender, e)
                    End If
                End If
                changed(TabControl2.SelectedIndex) = False
                ' The recent list is updated exactly as when a file is opened, only after a
                ' successful write.
                If mnuShortcut1a.Text.Length <= 3 Then
                    mnuShortcut1a.Visible = True
                    mnuShortcut1a.Text = "&1 " & SaveFileDialog1.FileName
                ElseIf mnuShortcut2.Text.Length <= 3 Then
                    mnuShortcut2.Visible = True
                    mnuShortcut2.Text = "&2 " & SaveFileDialog1.FileName
                ElseIf mnuShortcut3.Text.Length <= 3 Then
                    mnuShortcut3.Visible = True
                    mnuShortcut3.Text = "&3 " & SaveFileDialog1.FileName
                ElseIf mnuShortcut4.Text.Length <= 3 Then
                    mnuShortcut4.Visible = True
                    mnuShortcut4.Text = "&4 " & SaveFileDialog1.FileName
                ElseIf mnuShortcut5.Text.Length <= 3 Then
                    mnuShortcut5.Visible = True
                    mnuShortcut5.Text = "&5 " & SaveFileDialog1.FileName
                Else
                    mnuShortcut1a.Text = "&1 " & mnuShortcut2.Text.Substring(3)
                    mnuShortcut2.Text = "&2 " & mnuShortcut3.Text.Substring(3)
                    mnuShortcut3.Text = "&3 " & mnuShortcut4.Text.Substring(3)
                    mnuShortcut4.Text = "&4 " & mnuShortcut5.Text.Substring(3)
                    mnuShortcut5.Text = "&5 " & SaveFileDialog1.FileName
                End If
                If File.Exists(openedfilehistory) Then
                    Using SW As New StreamWriter(openedfilehistory)
                        SW.WriteLine(mnuShortcut1a.Text)
                        SW.WriteLine(mnuShortcut2.Text)
                        SW.WriteLine(mnuShortcut3.Text)
                        SW.WriteLine(mnuShortcut4.Text)
                        SW.WriteLine(mnuShortcut5.Text)
                        SW.Close()
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show("Click ""Ok"" to continue.", "Error encountered saving file.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reopens the path held in the first recent slot. A slot of 3 characters or fewer holds no
    ''' path, so the click just returns.
    ''' </summary>
    Private Sub mnuShortcut1a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShortcut1a.Click
        Dim fn As String
        If mnuShortcut1a.Text.Length > 3 Then
            fn = mnuShortcut1a.Text.Substring(3)
        Else
            Return
        End If
        ' Unlike the other opening paths, the cursor, visibility and focus steps sit inside this
        ' guard, so with 15 tabs open only IgnoreChanges is reset.
        If TopPage < 15 Then
            IgnoreChanges = True
            TopPage += 1
            TabPages(TopPage) = New TabPage
            RichTextEdits(TopPage) = New RichTextBox
            RichTextEdits(TopPage).Dock = DockStyle.Fill
            RichTextEdits(TopPage).AcceptsTab = True
            RichTextEdits(TopPage).WordWrap = False
            AddHandler RichTextEdits(TopPage).KeyDown, AddressOf myKeydown
            AddHandler RichTextEdits(TopPage).DoubleClick, AddressOf RichTextEdit_DoubleClick
            AddHandler RichTextEdits(TopPage).TextChanged, AddressOf myTextChanged
            AddHandler RichTextEdits(TopPage).KeyUp, AddressOf myKeyup
            AddHandler RichTextEdits(TopPage).MouseClick, AddressOf myClick
            TabPages(TopPage).Text = ""
            TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
            TabControl2.Controls.Add(TabPages(TopPage))
            TabControl2.SelectedTab = TabPages(TopPage)
            RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked

            Try
                Cursor = Cursors.WaitCursor
                RichTextEdits(TopPage).Visible = False
                ' The caption is set from the stored path only after LoadFile succeeds.
                RichTextEdits(TopPage).LoadFile(fn, RichTextBoxStreamType.PlainText)
                TabControl2.TabPages(TopPage).Text = fn
                Dim Lbuf() As String
                Lbuf = RichTextEdits(TopPage).Lines
                RichTextEdits(TopPage).Clear()
                Dim fam As FontFamily = FontFamily.GenericMonospace
                Dim F As New Font(fam, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                RichTextEdits(TopPage).Font = F
                ' Here the flag and checkmark are set in both branches, after loading, rather than
                ' reset before the Try.
                If fn.EndsWith(".fe") OrElse fn.EndsWith(".cmd") OrElse fn.EndsWith(".dmp") OrElse _
                fn.EndsWith(".ses") Then
                    HighlightFlags(TopPage) = True
                    HighlightKeywordsToolStripMenuItem.Checked = True
                Else
                    HighlightFlags(TopPage) = False
                    HighlightKeywordsToolStripMenuItem.Checked = False
                End If
                ' Reopening from the list does not reorder the recent slots or rewrite the history
                ' file.
                HighlightDocument(Lbuf, TopPage)
                RichTextEdits(TopPage).Select(0, 0)
            Catch ex As Exception
                MessageBox.Show("Click ""Ok"" to continue.", "Error encountered opening file.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Cursor = Cursors.Default
            RichTextEdits(TopPage).Visible = True
            RichTextEdits(TabControl2.SelectedIndex).Focus()
            ' changed is cleared even when loading failed and the tab is empty.
            changed(TabControl2.SelectedIndex) = False
        End If
        IgnoreChanges = False
    End Sub

    ''' <summary>
    ''' Same steps as mnuShortcut1a_Click, but for the path in the second recent slot; the handlers
    ''' are attached in a different order, each to its own event.
    ''' </summary>
    Private Sub mnuShortcut2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShortcut2.Click
        Dim fn As String
        If mnuShortcut2.Text.Length > 3 Then
            fn = mnuShortcut2.Text.Substring(3)
        Else
            Return
        End If
        If TopPage < 15 Then
            IgnoreChanges = True
            TopPage += 1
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
            RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked

            Try
                Cursor = Cursors.WaitCursor
                RichTextEdits(TopPage).Visible = False
                RichTextEdits(TopPage).LoadFile(fn, RichTextBoxStreamType.PlainText)
                TabControl2.TabPages(TopPage).Text = fn
                Dim Lbuf() As String
                Lbuf = RichTextEdits(TopPage).Lines
                RichTextEdits(TopPage).Clear()
                Dim fam As FontFamily = FontFamily.GenericMonospace
                Dim F As New Font(fam, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                RichTextEdits(TopPage).Font = F
                If fn.EndsWith(".fe") OrElse fn.EndsWith(".cmd") OrElse fn.EndsWith(".dmp") OrElse _
                fn.EndsWith(".ses") Then
                    HighlightFlags(TopPage) = True
                    HighlightKeywordsToolStripMenuItem.Checked = True
                Else
                    HighlightFlags(TopPage) = False
                    HighlightKeywordsToolStripMenuItem.Checked = False
                End If
                HighlightDocument(Lbuf, TopPage)
                RichTextEdits(TopPage).Select(0, 0)
            Catch ex As Exception
                MessageBox.Show("Click ""Ok"" to continue.", "Error encountered opening file.", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Cursor = Cursors.Default
            RichTextEdits(TopPage).Visible = True
            RichTextEdits(TabControl2.SelectedIndex).Focus()
            changed(TabControl2.SelectedIndex) = False
        End If
        ' IgnoreChanges is reset outside the guard, so it is False after every click.
        IgnoreChanges = False
    End Sub

#End Region

End Class
