' Handles the editor's text boxes: it tracks unsaved edits and the caret's line and column,
' rebuilds a box's content as RTF with syntax colours, and runs find, find-previous, replace and
' replace-all. Every handler works on the RichTextEdits entry at TabControl2.SelectedIndex, while
' HighlightDocument takes an explicit index. HighlightDocument splits the text into tokens and
' picks their styles, and RtfText escapes each run of text it is given. The IgnoreChanges flag is
' shared with myTextChanged so that the code's own rewrites of a box are not counted as edits.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    Private Sub RichTextEdit_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The box itself selects the word under the pointer.
    End Sub

    Private Sub myTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Loading, highlighting and closing set IgnoreChanges, so only edits mark the tab unsaved.
        If Not IgnoreChanges Then
            ' The changed array is indexed by tab, the same index used for RichTextEdits, so each
            ' tab keeps its own unsaved flag.
            changed(TabControl2.SelectedIndex) = True
            tsbFileSave.Enabled = True
            SaveToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub myKeydown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub

    Private Sub myKeyup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Line and column of the caret, both counted from 1.
        Dim line As Integer = RichTextEdits(TabControl2.SelectedIndex).GetLineFromCharIndex(RichTextEdits(TabControl2.SelectedIndex).SelectionStart)
        InfoLine.Text = (line + 1).ToString
        ' The column is the caret's offset from the first character of its line plus 1; for
        ' example, a caret at index 12 on a line starting at index 10 shows column 3.
        InfoCol.Text = (RichTextEdits(TabControl2.SelectedIndex).SelectionStart - RichTextEdits(TabControl2.SelectedIndex).GetFirstCharIndexFromLine(line) + 1).ToString
    End Sub

    Private Sub myClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' myKeyup never reads its KeyEventArgs, so passing Nothing is enough to refresh the line
        ' and column after a click.
        myKeyup(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Rebuilds box idx from lines with one Rtf assignment. When HighlightFlags(idx) is set,
    ''' comments are green italic, strings maroon, and the cyan, blue and orange keyword lists
    ''' HighlightColor, blue and HighlightColor_1 (whole words, any case).
    ''' </summary>
    Public Sub HighlightDocument(ByVal lines() As String, ByVal idx As Integer)
        ' The previous value is restored at the end rather than cleared, so a caller that had
        ' already set IgnoreChanges keeps it.
        Dim oldIgnore As Boolean = IgnoreChanges
        IgnoreChanges = True
        Dim text As String = String.Join(vbLf, lines)
        Dim rtf As New StringBuilder()
        ' Colour table entry 0 is the empty default before the first semicolon, so the loop below
        ' fills \cf1 to \cf6 in order: black, green, maroon, HighlightColor, blue,
        ' HighlightColor_1.
        rtf.Append("{\rtf1\ansi\deff0{\fonttbl{\f0\fmodern " & RichTextEdits(idx).Font.Name & ";}}{\colortbl;")
        For Each c As Color In New Color() {Color.Black, Color.Green, Color.Maroon, HighlightColor, Color.Blue, HighlightColor_1}
            rtf.Append("\red" & c.R & "\green" & c.G & "\blue" & c.B & ";")
        Next
        ' \fs counts half points, so a 10 pt font gives \fs20, and \cf1 makes black the default
        ' text colour.
        rtf.Append("}\f0\fs" & CInt(RichTextEdits(idx).Font.SizeInPoints * 2) & "\cf1 ")
        Dim pos As Integer = 0
        If HighlightFlags(idx) Then
            ' Lookups ignore case, and a word found in more than one list keeps the colour of the
            ' first list that added it: cyan, then blue, then orange.
            Dim keywords As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each word As String In cyankeywords
                If Not keywords.ContainsKey(word) Then keywords.Add(word, "\cf4 ")
            Next
            For Each word As String In bluekeywords
                If Not keywords.ContainsKey(word) Then keywords.Add(word, "\cf5 ")
            Next
            For Each word As String In orangekeywords
                If Not keywords.ContainsKey(word) Then keywords.Add(word, "\cf6 ")
            Next
            ' At each position the alternatives are tried left to right and matches never overlap,
            ' so quotes or words inside a comment stay part of the comment. Singleline lets block
            ' comments span lines, while line comments and strings stop at a line feed, and
            ' identifiers may carry a leading #.
            For Each m As Match In Regex.Matches(text, "//[^\n]*|/\*.*?\*/|""(?:[^""\\\n]|\\.)*""|#?\b[A-Za-z_]\w*", RegexOptions.Singleline)
                Dim style As String = ""
                If m.Value.StartsWith("/") Then
                    style = "\cf2\i "
                ElseIf m.Value.StartsWith("""") Then
                    style = "\cf3 "
                ElseIf keywords.ContainsKey(m.Value) Then
                    style = keywords(m.Value)
                End If
                ' pos marks the end of the last styled token, and unstyled matches stay in the gap
                ' that is later written as plain text. For int x = "a"; with int cyan, int gets
                ' \cf4 and pos becomes 3, x is skipped, the gap " x = " comes before the \cf3
                ' string, and ";" is written after the loop.
                If style <> "" Then
                    RtfText(rtf, text.Substring(pos, m.Index - pos))
                    rtf.Append(style)
                    RtfText(rtf, m.Value)
                    ' Colour and italics are reset after every styled token so the next gap is
                    ' plain.
                    rtf.Append("\cf1\i0 ")
                    pos = m.Index + m.Length
                End If
            Next
        End If
        RtfText(rtf, text.Substring(pos))
        rtf.Append("}")
        RichTextEdits(idx).Rtf = rtf.ToString
        IgnoreChanges = oldIgnore
    End Sub

    Private Sub RtfText(ByVal rtf As StringBuilder, ByVal s As String)
        For Each ch As Char In s
            Select Case ch
                ' Backslash and braces are RTF control characters and must be escaped to appear
                ' literally.
                Case "\"c, "{"c, "}"c
                    rtf.Append("\" & ch)
                Case ChrW(10)
                    rtf.Append("\par ")
                ' Carriage returns are dropped because line feeds already produce \par.
                Case ChrW(13)
                Case ChrW(9)
                    rtf.Append("\tab ")
                Case Else
                    If AscW(ch) > 127 Then
                        rtf.Append("\u" & AscW(ch) & "?")
                    Else
                        rtf.Append(ch)
                    End If
            End Select
        Next
    End Sub

    Private Sub frmEditor_LoadFindBoxes(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Mono sizes a tool strip text box by its box's preferred width, which is 0 there.
        FindText.TextBox.MinimumSize = New Size(100, 0)
        ReplaceText.TextBox.MinimumSize = New Size(100, 0)
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click, FindToolStripMenuItem.Click
        ' The match is selected so that the next call starts past it.
        If FindText.Text.Length > 0 AndAlso FindNext(FindText.Text) Then
            RichTextEdits(TabControl2.SelectedIndex).SelectionLength = FindText.Text.Length
        End If
    End Sub

    Private Sub btnFindPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFindPrevious.Click
        ' The reverse search ends at the caret, so the current match is skipped.
        If FindText.Text.Length > 0 AndAlso RichTextEdits(TabControl2.SelectedIndex).SelectionStart >= FindText.Text.Length Then
            Dim found As Integer = RichTextEdits(TabControl2.SelectedIndex).Find(FindText.Text, 0, RichTextEdits(TabControl2.SelectedIndex).SelectionStart, RichTextBoxFinds.Reverse)
            If found <> -1 Then
                RichTextEdits(TabControl2.SelectedIndex).Select(found, FindText.Text.Length)
            End If
        End If
    End Sub

    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click, ReplaceToolStripMenuItem.Click
        ' A selected match is replaced and the next one found; otherwise the next one is found.
        If FindText.Text.Length > 0 AndAlso String.Compare(RichTextEdits(TabControl2.SelectedIndex).SelectedText, FindText.Text, True) = 0 Then
            RichTextEdits(TabControl2.SelectedIndex).SelectedText = ReplaceText.Text
        End If
        btnFind_Click(sender, e)
    End Sub

    Private Sub btnReplaceAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplaceAll.Click, ReplaceAllToolStripMenuItem.Click
        If FindText.Text.Length = 0 Then Exit Sub
        ' RichTextBoxFinds.None searches without matching case.
        Dim found As Integer = RichTextEdits(TabControl2.SelectedIndex).Find(FindText.Text, 0, RichTextBoxFinds.None)
        While found <> -1
            RichTextEdits(TabControl2.SelectedIndex).Select(found, FindText.Text.Length)
            RichTextEdits(TabControl2.SelectedIndex).SelectedText = ReplaceText.Text
            ' The search resumes after the inserted text so that a replacement containing FindText
            ' is not matched again. For example, replacing a with bb in aXa gives bbXa and resumes
            ' at 2; the next pass gives bbXbb, and the loop stops at 5, the text length.
            found = found + ReplaceText.Text.Length
            If found >= RichTextEdits(TabControl2.SelectedIndex).TextLength Then Exit While
            found = RichTextEdits(TabControl2.SelectedIndex).Find(FindText.Text, found, RichTextBoxFinds.None)
        End While
    End Sub

End Class
