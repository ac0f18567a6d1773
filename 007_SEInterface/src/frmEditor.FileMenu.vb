' Handles the editor's file work, holding up to 16 files in tabs that each contain a
' FastColoredTextBox. It opens files, creates new ones from templates, saves, asks about unsaved
' changes on close, and reopens the files listed in a history file the first time the form loads.
' The New, Open, recent-file shortcut and startup paths all end in file_Load, which either selects
' a tab that already has the path or builds a new tab at index TopPage + 1. TopPage is the index
' of the last tab (−1 when none are open) and indexes the parallel arrays RichTextEdits, changed,
' filedate, filedate2, HighlightFlags and popupMenu in tab order. Most entry points save
' updatecheck, set it False, and restore it at the end, and they raise IgnoreChanges while they
' change text themselves.
Option Strict On
Imports System.IO
Imports FastColoredTextBoxNS
Imports System.ComponentModel

Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the form on its first call only: the highlight colours, a 17-slot mySelectedText
    ''' array (indices 0 to 16) filled with empty strings, and the marker style. It then reopens
    ''' each file named in the history file.
    ''' </summary>
    Public Sub do_once()
        ' A Static local keeps its value between calls on this form instance, so later Load events
        ' skip the whole body.
        Static runonce As Boolean = False
        Dim ii As Integer
        If Not runonce Then
            runonce = True
            HighlightColor = Color.Red
            HighlightColor_1 = Color.Orange
            ReDim mySelectedText(16)
            For ii = 0 To 16
                mySelectedText(ii) = ""
            Next
            EditorWinSize()
            SameWordsStyle = New MarkerStyle(New SolidBrush(Color.FromArgb(70, Color.Gray)))
            HighlightKeywordsToolStripMenuItem.Checked = False
            TopPage = -1
            OpenFileDialog1.FileName = ""
            IgnoreChanges = False
            ' bwdpath is joined by plain concatenation, so it has to end with a backslash for this
            ' path to be valid.
            openedfilehistory = bwdpath & "communication\history\openedfilehistory.txt"
            OpenFileDialog1.InitialDirectory = bwdDirName
            If System.IO.File.Exists(openedfilehistory) Then
                Using sr As New StreamReader(openedfilehistory)
                    While Not sr.EndOfStream
                        Dim inLine As String = sr.ReadLine()
                        ' Lines of one character or less (for example blank lines) are skipped.
                        ' Paths that no longer exist are also skipped without a message, unlike
                        ' file_Load, which reports a missing file.
                        If inLine.Length > 1 Then
                            If IO.File.Exists(inLine) Then
                                ' Each listed file goes through file_Load with doUpdate True, so
                                ' it gets a tab until the 16-tab limit is reached.
                                file_Load(inLine, True)
                            End If
                        End If
                    End While
                End Using
            End If
        End If
    End Sub
    Private Sub frmEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        do_once()
    End Sub

    Private Sub EditorWinSize()
    End Sub
    ''' <summary>
    ''' Cancelling the close and hiding the form keeps the instance alive, so its tabs, arrays and
    ''' unsaved text survive until the form is shown again.
    ''' </summary>
    Private Sub frmEditor_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
        gfrmEditorOpened = False
    End Sub
    Private Sub frmEditor_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Each deactivation sets updateflag. Nothing in these handlers clears it.
        updateflag = True
    End Sub
    ''' <summary>
    ''' Walks tabs 0 to TopPage and asks Yes/No for each tab whose changed flag is set. Untitled
    ''' tabs ("&lt;new&gt;" or "&lt;new&gt;.fe") go through the Save dialog, and every other tab is
    ''' written back to the path held in its ToolTipText. updatecheck is set False here and is not
    ''' restored.
    ''' </summary>
    Public Sub myFormClosing()
        If TopPage < 0 Then Exit Sub
        updatecheck = False
        For i = 0 To TopPage
            If changed(i) Then
                ' The flag is cleared before the question. Answering No, or a failed write, still
                ' leaves the tab unmarked, so a later close does not ask about it again.
                changed(i) = False
                Dim dummytext As String
                ' An untitled tab has no saved path yet, so its title is shown in the question
                ' instead of its ToolTipText.
                If TabControl2.TabPages(i).Text = "<new>" Or TabControl2.TabPages(i).Text = "<new>.fe" Then
                    dummytext = TabControl2.TabPages(i).Text
                Else
                    dummytext = TabControl2.TabPages(i).ToolTipText
                End If
                If MessageBox.Show("Do you want to save " & ControlChars.Quote & dummytext & ControlChars.Quote & "?", "Editor File Save", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    RichTextEdits(i).Focus()
                    TabControl2.TabPages(i).Focus()
                    TabControl2.TabPages(i).Select()
                    If TabControl2.TabPages(i).Text = "<new>" Or TabControl2.TabPages(i).Text = "<new>.fe" Then
                        If TabControl2.TabPages(i).Text = "<new>" Then
                            ' The default name follows the title, so "<new>" offers "new" and
                            ' "<new>.fe" offers "new.fe".
                            SaveFileDialog1.FileName = "new"
                        ElseIf TabControl2.TabPages(i).Text = "<new>.fe" Then
                            SaveFileDialog1.FileName = "new.fe"
                        End If
                        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Dim ii As Integer
                            Dim dupname As Boolean = False
                            For ii = 0 To TopPage
                                ' If another tab already holds the chosen path, nothing is written
                                ' and a message is shown. This tab then keeps its "<new>" title, so
                                ' the path stays held by one tab only.
                                If i <> ii AndAlso TabControl2.TabPages(ii).ToolTipText = SaveFileDialog1.FileName Then
                                    show_message("This file is already open in the editor", "Error")
                                    dupname = True
                                    Exit For
                                End If
                            Next
                            Try
                                ' Takes the text after the last backslash, for example
                                ' "C:\work\a.fe" gives "a.fe". With no backslash, LastIndexOf
                                ' returns −1 and the whole name is kept.
                                Dim shortname As String = SaveFileDialog1.FileName.Substring(SaveFileDialog1.FileName.LastIndexOf("\"c) + 1)
                                If Not dupname Then
                                    File.WriteAllText(SaveFileDialog1.FileName, RichTextEdits(i).Text)
                                    TabControl2.TabPages(i).Text = shortname
                                    TabControl2.TabPages(i).ToolTipText = SaveFileDialog1.FileName
                                    addmenu(SaveFileDialog1.FileName)
                                    tsbFileSave.Enabled = False
                                    Update_openedfilehistory()
                                    ' filedate and filedate2 both receive the write time of the
                                    ' file just written, so they hold the same stamp after every
                                    ' save in this file.
                                    filedate(i) = System.IO.File.GetLastWriteTime(SaveFileDialog1.FileName)
                                    filedate2(i) = System.IO.File.GetLastWriteTime(SaveFileDialog1.FileName)
                                End If
                            Catch ex As Exception
                                MessageBox.Show("Click " & ControlChars.Quote & "Ok" & ControlChars.Quote & " to continue.", "Error encountered saving file.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Try
                        End If

                    Else
                        Try
                            ' Saved tabs write to the path in ToolTipText. This branch's error
                            ' message also includes the exception text.
                            File.WriteAllText(TabControl2.TabPages(i).ToolTipText, RichTextEdits(i).Text)
                            Update_openedfilehistory()
                            filedate(i) = System.IO.File.GetLastWriteTime(TabControl2.TabPages(i).ToolTipText)
                            filedate2(i) = System.IO.File.GetLastWriteTime(TabControl2.TabPages(i).ToolTipText)
                        Catch ex As Exception
                            MessageBox.Show("Click " & ControlChars.Quote & "Ok" & ControlChars.Quote & " to continue." & ControlChars.NewLine + ex.ToString, "Error encountered saving file.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub frmEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        myFormClosing()
    End Sub
    ''' <summary>
    ''' Asks for the target path first, then loads a template through file_Load, which opens it in a
    ''' new tab. It renames that tab to the chosen path and writes the template text there at once,
    ''' so the new file exists on disk as soon as it is created. FilterIndex 1 picks template_fe.fe,
    ''' 3 picks template_ses.ses, and any other index only shows a message. Nothing happens once 16
    ''' tabs are open.
    ''' </summary>
    Private Sub NewFileFromTemplate()
        If TopPage >= 15 Then
            Exit Sub
        End If
        initializing = True
        IgnoreChanges = True
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            GoTo Creation_Done
        End If
        If SaveFileDialog1.FileName.Length > 0 Then
            Dim ip As Integer = TopPage + 1
            ' ip > 0 means at least one tab exists. Choosing a path that an open tab already holds
            ' stops here, before any template is loaded.
            If ip > 0 Then
                Dim ix As Integer
                For ix = 0 To TopPage
                    If TabControl2.TabPages(ix).ToolTipText = SaveFileDialog1.FileName Then
                        MessageBox.Show("Click " & ControlChars.Quote & "Ok" & ControlChars.Quote & " to continue.", "File already open in editor.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        initializing = False
                        IgnoreChanges = False
                        Exit Sub
                    End If
                Next
            End If
            ' file_Load raises TopPage only when it builds a new tab. If the template is missing,
            ' the tab limit is hit, the filter has no template, or the template path is already
            ' open (file_Load then just selects it), TopPage stays at oldTop and nothing is
            ' written.
            Dim oldTop As Integer = TopPage
            Try
                Try
                    If SaveFileDialog1.FilterIndex = 1 Then
                        file_Load(bwdpath & "lib\template_fe.fe", False)
                    ElseIf SaveFileDialog1.FilterIndex = 3 Then
                        file_Load(bwdpath & "lib\template_ses.ses", False)
                    Else
                        MessageBox.Show("No template found.", "Recoverable Error")
                    End If
                Catch ex As Exception
                    Dim saveupdate As Boolean = updatecheck
                    updatecheck = False
                    If SaveFileDialog1.FilterIndex = 1 Then
                        MessageBox.Show("File .\lib\template_fe.fe could not be loaded.", "Recoverable Error")
                    ElseIf SaveFileDialog1.FilterIndex = 3 Then
                        MessageBox.Show("File .\lib\template_ses.ses could not be loaded.", "Recoverable Error")
                    Else
                        MessageBox.Show("File template could not be loaded.", "Recoverable Error")
                    End If
                    ' Clears the last tab's text while updatecheck is held off. The TopPage =
                    ' oldTop test below still decides whether creation goes on.
                    RichTextEdits(TopPage).Clear()
                    updatecheck = saveupdate
                End Try
                If TopPage = oldTop Then GoTo Creation_Done
                Dim indx As Integer = SaveFileDialog1.FileName.LastIndexOf("\"c)
                Dim shortname As String = SaveFileDialog1.FileName.Substring(indx + 1)
                OpenFileDialog1.FileName = shortname
                ' file_Load made the new tab the selected one, so SelectedIndex equals TopPage
                ' here.
                TabControl2.TabPages(TabControl2.SelectedIndex).Text = shortname
                TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText = SaveFileDialog1.FileName
                Text = TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText
                File.WriteAllText(SaveFileDialog1.FileName, RichTextEdits(TabControl2.SelectedIndex).Text)
                filedate(TabControl2.SelectedIndex) = System.IO.File.GetLastWriteTime(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)
                filedate2(TabControl2.SelectedIndex) = System.IO.File.GetLastWriteTime(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)
                ' Highlighting is switched on for the new file whatever extension the user chose.
                HighlightKeywordsToolStripMenuItem.Checked = True
                RefreshHighlightingToolStripMenuItem.Enabled = True
                HighlightFlags(TabControl2.SelectedIndex) = HighlightKeywordsToolStripMenuItem.Checked
                myHighlightVisibleRange()
                changed(TabControl2.SelectedIndex) = False
                addmenu(SaveFileDialog1.FileName)
                tsbFileSave.Enabled = False
                ' Update_openedfilehistory runs with initializing False, and initializing is set
                ' True again straight after.
                initializing = False
                Update_openedfilehistory()
                initializing = True
            Catch ex As Exception
                MessageBox.Show("Click " & ControlChars.Quote & "Ok" & ControlChars.Quote & " to continue.", "Error encountered creating file " & SaveFileDialog1.FileName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Any failure after the tab exists, such as the write to the chosen path, closes
                ' that tab again.
                CloseTab()
            End Try
        End If
Creation_Done:
        IgnoreChanges = False
    End Sub
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smNewSES.Click, tsbNewSES.Click
        SaveFileDialog1.FileName = "new.ses"
        IgnoreChanges = True
        ' FilterIndex 3 makes NewFileFromTemplate load template_ses.ses.
        SaveFileDialog1.FilterIndex = 3
        SaveFileDialog1.FilterIndex = 3
        SaveFileDialog1.FileName = "new.ses"
        NewFileFromTemplate()
    End Sub
    Private Sub FeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles smNewFe.Click, tsbNewFE.Click
        ' FilterIndex 1 makes NewFileFromTemplate load template_fe.fe.
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.FileName = "new.fe"
        NewFileFromTemplate()
    End Sub
    ''' <summary>
    ''' If a tab already holds fileName, that tab is selected and its save-button and highlight
    ''' states are restored. Otherwise a missing file gets an error and sets needUpdate, and a full
    ''' set of 16 tabs returns silently. In every other case a new tab is built, filled, highlighted
    ''' and given an autocomplete menu. doUpdate decides whether the history is written. Every path
    ''' leaves through EXIT_SUB, which restores updatecheck.
    ''' </summary>
    Public Sub file_Load(ByVal fileName As String, Optional ByVal doUpdate As Boolean = True)
        Dim saveupdatecheck = updatecheck
        updatecheck = False
        Dim found As Boolean = False
        Dim indx As Integer = 0
        ' The match is an exact string compare, so "C:\a.fe" and "c:\a.fe" are treated as
        ' different files.
        While Not found AndAlso indx <= TopPage
            If fileName = TabControl2.TabPages(indx).ToolTipText Then
                found = True
                TabControl2.SelectedIndex = indx
                RichTextEdits(indx).Focus()
                tsbFileSave.Enabled = changed(indx)
                HighlightKeywordsToolStripMenuItem.Checked = HighlightFlags(indx)
            Else
                indx += 1
            End If
        End While
        If Not found Then
            If Not File.Exists(fileName) Then
                MessageBox.Show("Cannot find file " & ControlChars.Quote & fileName & ControlChars.Quote, "Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                needUpdate = True
                GoTo EXIT_SUB
            End If
            ' Tabs occupy indices 0 to 15, so 16 files at most.
            If TopPage >= 15 Then
                GoTo EXIT_SUB
            End If
        End If
        If found Then GoTo EXIT_SUB
        IgnoreChanges = True
        ' The new tab is appended at the end of TabControl2, so its tab index and its slot in
        ' every parallel array are both the new TopPage.
        TopPage += 1
        TabPages(TopPage) = New TabPage
        RichTextEdits(TopPage) = New FastColoredTextBox
        RichTextEdits(TopPage).LeftBracket = "("c
        RichTextEdits(TopPage).RightBracket = ")"c
        RichTextEdits(TopPage).LeftBracket2 = "{"c
        RichTextEdits(TopPage).RightBracket2 = "}"c
        RichTextEdits(TopPage).Dock = System.Windows.Forms.DockStyle.Fill
        RichTextEdits(TopPage).AcceptsTab = True
        RichTextEdits(TopPage).WordWrap = False
        RichTextEdits(TopPage).Language = Language.Custom
        RichTextEdits(TopPage).CommentPrefix = "//"
        ' These handlers use the editor's delayed events, which fire after typing, scrolling or
        ' selecting pauses rather than on every change.
        AddHandler RichTextEdits(TopPage).TextChangedDelayed, AddressOf myTextChangedDelayed
        AddHandler RichTextEdits(TopPage).VisibleRangeChangedDelayed, AddressOf myVisibleRangeChangedDelayed
        AddHandler RichTextEdits(TopPage).KeyDown, AddressOf myKeyDown
        AddHandler RichTextEdits(TopPage).SelectionChangedDelayed, AddressOf mySelectionChangedDelayed
        HighlightFlags(TopPage) = False
        HighlightKeywordsToolStripMenuItem.Checked = False
        TabPages(TopPage).Text = ""
        TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
        TabControl2.Controls.Add(TabPages(TopPage))
        TabControl2.SelectedTab = TabPages(TopPage)
        RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked
        ' Only the first tab builds the keyword list: the blue, cyan and orange lists are merged
        ' and sorted, then turned into AutocompleteItems, which every tab's menu shares.
        If TopPage = 0 Then
            RichTextEdits(0).Select()
            allkeywords.Clear()
            For Each kw In bluekeywords
                allkeywords.Add(kw)
            Next
            For Each kw In cyankeywords
                allkeywords.Add(kw)
            Next
            For Each kw In orangekeywords
                allkeywords.Add(kw)
            Next
            allkeywords.Sort()
            For Each kw In allkeywords
                AutocompleteItems.Add(New AutocompleteItem(kw))
            Next
        End If
        Dim indexofchar As Integer
        Dim shortname As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The editor stays hidden while its text is loaded and styled, and EXIT_SUB shows it
            ' again.
            RichTextEdits(TopPage).Visible = False
            RichTextEdits(TopPage).Text = File.ReadAllText(fileName)
            indexofchar = fileName.LastIndexOf("\"c)
            shortname = fileName.Substring(indexofchar + 1)
            TabControl2.TabPages(TopPage).Text = shortname
            TabControl2.TabPages(TopPage).ToolTipText = fileName
            filedate(TopPage) = System.IO.File.GetLastWriteTime(fileName.ToString)
            filedate2(TopPage) = System.IO.File.GetLastWriteTime(fileName.ToString)
            addmenu(fileName)
            Dim fn As FontFamily = FontFamily.GenericMonospace
            ' The font size is taken as pixels, not points.
            Dim ft As New Font(fn, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
            RichTextEdits(TopPage).Font = ft
            ' EndsWith is case-sensitive here, so "A.FE" does not switch highlighting on.
            If fileName.EndsWith(".fe") Or fileName.EndsWith(".cmd") Or fileName.EndsWith(".dmp") Or fileName.EndsWith(".ses") Then
                HighlightFlags(TopPage) = True
                HighlightKeywordsToolStripMenuItem.Checked = True
            End If
            ' Styles the whole text once through the full Range, then myHighlightVisibleRange
            ' handles the visible part.
            RichTextEdits(TopPage).OnTextChanged()
            RichTextEdits(TopPage).OnSyntaxHighlight(New TextChangedEventArgs(RichTextEdits(TopPage).Range))
            myHighlightVisibleRange()
            Text = fileName
            tsbFileSave.Enabled = False
            ' Startup reloading and template creation pass False here, and each does its own
            ' history write or none.
            If doUpdate Then
                Update_openedfilehistory()
            End If
        Catch ex As Exception
            MessageBox.Show("Error encountered opening " & ControlChars.Quote & fileName & ControlChars.Quote, "Error.", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Each tab gets its own autocomplete menu bound to its editor, all fed from the shared
        ' AutocompleteItems.
        popupMenu(TopPage) = New AutocompleteMenu(RichTextEdits(TopPage))
        popupMenu(TopPage).Items.SetAutocompleteItems(AutocompleteItems)
        changed(TabControl2.SelectedIndex) = False
' The shared exit for the already-open, missing-file, tab-limit and normal paths.
EXIT_SUB:
        IgnoreChanges = False
        Me.Cursor = Cursors.Default
        ' The guard avoids indexing the arrays when no tab exists, for example when a missing file
        ' is asked for with nothing open.
        If TopPage >= 0 Then
            RichTextEdits(TopPage).Visible = True
            RichTextEdits(TabControl2.SelectedIndex).Focus()
        End If
        updatecheck = saveupdatecheck
    End Sub
    ''' <summary>
    ''' The dialog starts in the current tab's folder. After a file is loaded, the history file is
    ''' rebuilt with every tab's path, one per line, in tab order. Any exception is reduced to a
    ''' single message, and updatecheck is restored either way.
    ''' </summary>
    Public Sub Open_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click, tsbFileOpen.Click
        Dim saveupdatecheck As Boolean = updatecheck
        Try
            initializing = True
            updatecheck = False
            OpenFileDialog1.FileName = ""
            If TopPage >= 0 Then OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)
            ' With 16 tabs open the dialog is not shown at all.
            If TopPage < 15 AndAlso OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                file_Load(OpenFileDialog1.FileName)
                ' The next Open starts in the folder the user just picked from.
                OpenFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                If File.Exists(openedfilehistory) Then
                    File.Delete(openedfilehistory)
                End If
                Using sw As New StreamWriter(openedfilehistory)
                    For indx As Integer = 0 To TopPage
                        sw.WriteLine(TabControl2.TabPages(indx).ToolTipText)
                    Next
                    sw.Close()
                End Using
            End If
        Catch exit0 As Exception
            show_message("Opening this file caused an .NET exception error." & vbNewLine & "You may need to restart Surface Evolver or SE-FIT", "Recoverable Error")
        End Try
        updatecheck = saveupdatecheck
    End Sub
    ''' <summary>
    ''' Writes the selected tab to its stored path. If the write throws, the lines after it are
    ''' skipped, so the changed flag and save button stay as they were and the caller handles the
    ''' error.
    ''' </summary>
    Private Sub save_file()
        File.WriteAllText(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText, Me.RichTextEdits(TabControl2.SelectedIndex).Text)
        filedate(TabControl2.SelectedIndex) = System.IO.File.GetLastWriteTime(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)
        filedate2(TabControl2.SelectedIndex) = System.IO.File.GetLastWriteTime(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)

        changed(TabControl2.SelectedIndex) = False
        tsbFileSave.Enabled = False
    End Sub
    Private Sub Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveToolStripMenuItem.Click, tsbFileSave.Click
        If TopPage < 0 Then Exit Sub
        Dim savepreference As Boolean = updatecheck
        updatecheck = False
        ' Untitled tabs have no path to write to, so they go to Save As.
        If TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>" Or TabControl2.TabPages(TabControl2.SelectedIndex).Text = "<new>.fe" Then
            SaveAs_Click(sender, e)
        Else
            Try
                save_file()
            Catch ex As Exception
                MessageBox.Show("Click " & ControlChars.Quote & "Ok" & ControlChars.Quote & " to continue.", "Error encountered saving file.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        updatecheck = savepreference
    End Sub
    ''' <summary>
    ''' Preselects the dialog filter from the current title's extension: .fe is 1, .dmp is 2, .ses
    ''' is 3, .cmd is 4, .txt is 5, and anything else is 6. For example, a tab "notes.txt" keeps
    ''' HighlightFlag True, and saving it as "notes.fe" turns highlighting on if it was off. A tab
    ''' already named ".fe" sets the flag False, so its highlight state is left alone.
    ''' </summary>
    Private Sub SaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim indexofchar As Integer
        Dim shortname As String = ""
        Dim HighlightFlag As Boolean
        Dim saveupdatecheck As Boolean = updatecheck
        If TopPage < 0 Then Exit Sub
        updatecheck = False
        HighlightFlag = True
        SaveFileDialog1.FileName = TabControl2.TabPages(TabControl2.SelectedIndex).Text
        If SaveFileDialog1.FileName.EndsWith(".cmd") Then
            SaveFileDialog1.FilterIndex = 4
            HighlightFlag = False
        ElseIf SaveFileDialog1.FileName.EndsWith(".ses") Then
            SaveFileDialog1.FilterIndex = 3
            HighlightFlag = False
        ElseIf SaveFileDialog1.FileName.EndsWith(".dmp") Then
            SaveFileDialog1.FilterIndex = 2
            HighlightFlag = False
        ElseIf SaveFileDialog1.FileName.EndsWith(".fe") Then
            SaveFileDialog1.FilterIndex = 1
            HighlightFlag = False
        ElseIf SaveFileDialog1.FileName.EndsWith(".txt") Then
            SaveFileDialog1.FilterIndex = 5
        Else
            SaveFileDialog1.FilterIndex = 6
        End If
        ' Tabs that have a stored path open the dialog in that folder.
        If TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText.Length > 0 Then SaveFileDialog1.InitialDirectory = System.IO.Path.GetDirectoryName(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim ii As Integer
            For ii = 0 To TopPage
                ' Only other tabs are checked, so saving a tab onto its own path is allowed.
                ' updatecheck is restored before the early exit.
                If TabControl2.SelectedIndex <> ii Then
                    If TabControl2.TabPages(ii).ToolTipText = SaveFileDialog1.FileName Then
                        show_message("This file is already open in the editor", "Error")
                        updatecheck = saveupdatecheck
                        Exit Sub
                    End If
                End If
            Next

            indexofchar = SaveFileDialog1.FileName.LastIndexOf("\"c)
            shortname = SaveFileDialog1.FileName.Substring(indexofchar + 1)
            OpenFileDialog1.FileName = shortname
            ' The tab's title, path and window caption change before the write below, so they hold
            ' the new path even if that write throws.
            TabControl2.TabPages(TabControl2.SelectedIndex).Text = shortname
            TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText = SaveFileDialog1.FileName
            Text = TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText
            Try
                File.WriteAllText(SaveFileDialog1.FileName, RichTextEdits(TabControl2.SelectedIndex).Text)
                filedate(TabControl2.SelectedIndex) = System.IO.File.GetLastWriteTime(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)
                filedate2(TabControl2.SelectedIndex) = System.IO.File.GetLastWriteTime(TabControl2.TabPages(TabControl2.SelectedIndex).ToolTipText)
                ' EndsWith is case-sensitive, so only lower-case extensions count here.
                If SaveFileDialog1.FileName.EndsWith(".fe") Or SaveFileDialog1.FileName.EndsWith(".cmd") Or SaveFileDialog1.FileName.EndsWith(".ses") Or SaveFileDialog1.FileName.EndsWith(".dmp") Then
                    If HighlightFlag = True Then
                        If HighlightFlags(TabControl2.SelectedIndex) = False Then
                            HighlightKeywordsToolStripMenuItem.Checked = True
                            RefreshHighlightingToolStripMenuItem.Enabled = True
                            HighlightFlags(TabControl2.SelectedIndex) = HighlightKeywordsToolStripMenuItem.Checked
                            myHighlightVisibleRange()
                        End If
                    End If
                End If
                changed(TabControl2.SelectedIndex) = False

                addmenu(SaveFileDialog1.FileName)
                tsbFileSave.Enabled = False
                Update_openedfilehistory()
            Catch ex As Exception
                MessageBox.Show("Click " & ControlChars.Quote & "Ok" & ControlChars.Quote & " to continue.", "Error encountered saving file.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
        updatecheck = saveupdatecheck
    End Sub

    ''' <summary>
    ''' Each recent-file menu text carries a three-character prefix before the path, and
    ''' Substring(3) drops it, so "abcC:\a.fe" gives "C:\a.fe". The history is then rebuilt without
    ''' untitled tabs.
    ''' </summary>
    Private Sub mnuShortcut1a_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuShortcut1a.Click, mnuShortcut2.Click, mnuShortcut3.Click, mnuShortcut4.Click, mnuShortcut5.Click
        Dim shortcutnumber As Integer
        Dim shortcutname As String
        initializing = True
        shortcutnumber = 1
        shortcutname = ""
        ' The length check always reads the first shortcut, whichever item was clicked. A text of
        ' three characters or fewer means no path, so the handler returns.
        If mnuShortcut1a.Text.Length <= 3 Then Exit Sub
        If sender.Equals(mnuShortcut1a) = True Then
            shortcutnumber = 1
            shortcutname = mnuShortcut1a.Text.Substring(3)
        ElseIf sender.Equals(mnuShortcut2) = True Then
            shortcutnumber = 2
            shortcutname = mnuShortcut2.Text.Substring(3)
        ElseIf sender.Equals(mnuShortcut3) = True Then
            shortcutnumber = 3
            shortcutname = mnuShortcut3.Text.Substring(3)
        ElseIf sender.Equals(mnuShortcut4) = True Then
            shortcutnumber = 4
            shortcutname = mnuShortcut4.Text.Substring(3)
        ElseIf sender.Equals(mnuShortcut5) = True Then
            shortcutnumber = 5
            shortcutname = mnuShortcut5.Text.Substring(3)
        End If
        file_Load(shortcutname)
        If File.Exists(openedfilehistory) Then File.Delete(openedfilehistory)
        Using sw As New StreamWriter(openedfilehistory)
            For indx As Integer = 0 To TopPage
                ' Tabs whose title contains "<new>" have no real path, so they are left out of the
                ' history.
                If Not TabControl2.TabPages(indx).Text.Contains("<new>") Then sw.WriteLine(TabControl2.TabPages(indx).ToolTipText)
            Next
            sw.Close()
        End Using
    End Sub
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click, tsbCloseTab.Click
        If TopPage < 0 Then Exit Sub
        ' IgnoreChanges stays raised while CloseTab changes the tab set.
        IgnoreChanges = True
        CloseTab()
        IgnoreChanges = False
    End Sub
    Private Sub CloseAllFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllFilesToolStripMenuItem.Click
        IgnoreChanges = True
        ' The loop ends only when TopPage drops below zero, so each CloseTab call has to lower it.
        Do Until TopPage < 0
            CloseTab()
        Loop
        IgnoreChanges = False
    End Sub
End Class
