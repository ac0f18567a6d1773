' Shows help as text. Choosing a book in lbMajor reads that book's topic file into lbMinor and the
' parallel pages list. Choosing a topic loads its HTML page, cuts it to start at the anchor and
' shows it with the tags stripped. The two lists must stay index-aligned, because the topic
' handler looks up pages by lbMinor's index. Closing only hides the form.
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Help window. lbMajor picks the book (0 SE-FIT topics, 1 engine manual, 2 tutorials, 3 what's
''' new); each book's topics are listed in gHelpPath "help_topics_&lt;book&gt;.txt" as
''' "title|page.htm#anchor" lines, in the order of the topic IDs. The page is shown as plain text.
''' </summary>
Public Class frmHtmlHelp
    Private pages As New List(Of String)

    Public Sub lbMajor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbMajor.SelectedIndexChanged
        Dim topicFile As String = bwdpath & gHelpPath & "help_topics_" & lbMajor.SelectedIndex.ToString & ".txt"
        lbMinor.Items.Clear()
        pages.Clear()
        ' Both lists are cleared before this check, so a missing file or no selection leaves an
        ' empty topic list instead of stale entries.
        If lbMajor.SelectedIndex < 0 OrElse Not File.Exists(topicFile) Then Exit Sub
        For Each aLine As String In File.ReadAllLines(topicFile)
            ' Lines without a pipe go into neither list, which keeps the two lists aligned.
            If aLine.Contains("|") Then
                lbMinor.Items.Add(aLine.Substring(0, aLine.IndexOf("|")))
                pages.Add(aLine.Substring(aLine.IndexOf("|") + 1).Trim)
            End If
        Next
        ' The index was -1 after Clear, so setting it to 0 fires lbMinor's handler and the first
        ' page shows at once.
        If lbMinor.Items.Count > 0 Then lbMinor.SelectedIndex = 0
    End Sub

    Private Sub lbMinor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lbMinor.SelectedIndexChanged
        If lbMinor.SelectedIndex < 0 Then Exit Sub
        Dim page As String = pages(lbMinor.SelectedIndex)
        Dim anchor As String = ""
        If page.Contains("#") Then
            anchor = page.Substring(page.IndexOf("#") + 1)
            page = page.Substring(0, page.IndexOf("#"))
        End If
        Try
            Dim html As String = File.ReadAllText(bwdpath & gHelpPath & page, System.Text.Encoding.GetEncoding("iso-8859-1"))
            ' Starts at the tag that carries the anchor, e.g. <a name="options">.
            Dim m As Match = Regex.Match(html, "<[^<>]*(name|id)\s*=\s*""?" & Regex.Escape(anchor) & "[""\s>]", RegexOptions.IgnoreCase)
            If anchor <> "" AndAlso m.Success Then html = html.Substring(m.Index)
            ' Order matters here. Script, style and head blocks go first, with their contents.
            ' Block tags then become line feeds, all other tags are dropped, and entities are
            ' decoded. Last, three or more line breaks collapse into one blank line.
            html = Regex.Replace(html, "<(script|style|head)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            html = Regex.Replace(html, "<(br|p|/p|/h\d|h\d|li|tr|/tr|/pre|pre|hr|dt|dd)[^>]*>", vbLf, RegexOptions.IgnoreCase)
            html = Regex.Replace(html, "<[^>]*>", "")
            html = Regex.Replace(System.Net.WebUtility.HtmlDecode(html), "\n\s*\n(\s*\n)+", vbLf & vbLf)
            rtbPage.Text = html.Trim
        Catch ex As Exception
            rtbPage.Text = "Cannot open help page " & bwdpath & gHelpPath & page
        End Try
        Text = "SE-FIT Help - " & lbMinor.SelectedItem.ToString
    End Sub

    Private Sub frmHtmlHelp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gfrmHtmlHelpOpened = False
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
