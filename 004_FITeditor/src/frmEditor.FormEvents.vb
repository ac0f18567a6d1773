' Builds and manages the editor's tabs, keeping each tab's page, text box, highlight flag and
' changed flag at the same index in parallel arrays, with TopPage holding the highest index in
' use. Load sets up index 0, gives it a monospace font and fills up to five recent-file menu
' entries from a history file. Each new-tab click claims the next index and wires the same
' handlers, so every tab reacts to keys, clicks and edits the same way.
Imports System.IO

Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    Private Sub frmEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HighlightColor = Color.Red
        HighlightColor_1 = Color.Orange

        Dim fnt As Font
        Dim ff As FontFamily
        Dim screenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width
        Dim screenHeight As Integer = Screen.PrimaryScreen.WorkingArea.Height

        ' Same path with forward slashes, for example "C:\work\" becomes "C:/work/".
        fwdpath = bwdpath.Replace("\", "/")
        HighlightKeywordsToolStripMenuItem.Checked = False
        HighlightFlags(0) = False

        ' Index 0 is the first tab; the new-tab handler builds later indexes the same way and
        ' counts up from here.
        TabPages(0) = New TabPage
        RichTextEdits(0) = New RichTextBox
        RichTextEdits(0).Dock = DockStyle.Fill
        RichTextEdits(0).AcceptsTab = True
        RichTextEdits(0).WordWrap = False
        AddHandler RichTextEdits(0).DoubleClick, AddressOf RichTextEdit_DoubleClick
        AddHandler RichTextEdits(0).KeyDown, AddressOf myKeydown
        AddHandler RichTextEdits(0).TextChanged, AddressOf myTextChanged
        AddHandler RichTextEdits(0).KeyUp, AddressOf myKeyup
        AddHandler RichTextEdits(0).MouseClick, AddressOf myClick
        TabPages(0).Text = "<new>"
        TabPages(0).Controls.Add(RichTextEdits(0))
        TopPage = 0
        TabControl2.Controls.Add(TabPages(TopPage))
        TabControl2.SelectedIndex = 0
        ' SelectedIndex was just set to 0, so this clears the changed flag of the first tab.
        changed(TabControl2.SelectedIndex) = False
        ff = FontFamily.GenericMonospace
        ' GraphicsUnit.Pixel means FontSize is read as pixels, not points.
        fnt = New Font(ff, FontSize, FontStyle.Regular, GraphicsUnit.Pixel)
        RichTextEdits(0).Font = fnt
        OpenFileDialog1.FileName = ""
        IgnoreChanges = False
        ' bwdpath is joined directly to a relative part, so it must end with a backslash for this
        ' to form a valid path.
        openedfilehistory = bwdpath & "communication\history\openedfilehistory.txt"
        Try
            If File.Exists(openedfilehistory) Then
                Using sr As StreamReader = New StreamReader(openedfilehistory)
                    mnuShortcut1a.Text = sr.ReadLine()
                    mnuShortcut2.Text = sr.ReadLine()
                    mnuShortcut3.Text = sr.ReadLine()
                    mnuShortcut4.Text = sr.ReadLine()
                    mnuShortcut5.Text = sr.ReadLine()
                    ' The checks are nested, so an entry is shown only if it and every entry above
                    ' it are longer than three characters; if line two is only two characters
                    ' long, entries two to five are left as they were, even when line three is
                    ' long.
                    If (mnuShortcut1a.Text.Length > 3) Then
                        mnuShortcut1a.Visible = True
                        If (mnuShortcut2.Text.Length > 3) Then
                            mnuShortcut2.Visible = True
                            If (mnuShortcut3.Text.Length > 3) Then
                                mnuShortcut3.Visible = True
                                If (mnuShortcut4.Text.Length > 3) Then
                                    mnuShortcut4.Visible = True
                                    If (mnuShortcut5.Text.Length > 3) Then
                                        mnuShortcut5.Visible = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                    sr.Close()

                End Using
            End If
        Catch ex As Exception
            ' Any failure reading the history file is only reported, and the form keeps the state
            ' set above.
            MessageBox.Show("File " & openedfilehistory & " could not be loaded.", "Recoverable Error")
        End Try



    End Sub
    Private Sub ListBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' Only file-drop data gets an effect; anything else keeps the default effect, so the drop
        ' is refused.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files As String()
        End If
    End Sub
    Private Sub frmEditor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click, NewToolStripMenuItem.Click
        ' Indexes run from 0 to 15, so at most sixteen tabs exist, and once TopPage reaches 15 the
        ' click does nothing.
        If TopPage < 15 Then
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
            HighlightFlags(TopPage) = False
            ' A new tab starts unhighlighted, so the menu check is cleared to match it.
            HighlightKeywordsToolStripMenuItem.Checked = False

            TabPages(TopPage).Text = "<new>"
            TabPages(TopPage).Controls.Add(RichTextEdits(TopPage))
            TabControl2.Controls.Add(TabPages(TopPage))
            TabControl2.SelectedTab = TabPages(TopPage)

            ' Overrides the False set above so the new tab follows the current word-wrap menu
            ' setting.
            RichTextEdits(TopPage).WordWrap = WordWrapToolStripMenuItem.Checked

            RichTextEdits(TopPage).Focus()

            ' Save is disabled while the selected tab is this new, empty one.
            SaveToolStripMenuItem.Enabled = False


            changed(TopPage) = False
        End If
    End Sub
End Class
