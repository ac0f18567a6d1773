Imports System.ComponentModel

Public Class frmEditorFind
    ''' <summary>
    ''' Cancelling the close keeps this instance alive, so it can be shown again.
    ''' </summary>
    Private Sub frmEditorFind_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The editor box searched; its ShowFindDialog / ShowReplaceDialog put it in Tag.
    ''' </summary>
    Private ReadOnly Property Editor As FastColoredTextBoxNS.FastColoredTextBox
        Get
            Return CType(Tag, FastColoredTextBoxNS.FastColoredTextBox)
        End Get
    End Property

    ''' <summary>
    ''' Selects the next (or previous) FindText, ignoring case, going round the end of the text.
    ''' </summary>
    Private Function FindFrom(ByVal forward As Boolean) As Boolean
        Dim text As String = Editor.Text
        Dim what As String = FindText.Text
        Dim found As Integer = -1
        If what.Length > 0 Then
            If forward Then
                found = text.IndexOf(what, Editor.SelectionStart + Editor.SelectionLength, StringComparison.OrdinalIgnoreCase)
                If found < 0 Then found = text.IndexOf(what, StringComparison.OrdinalIgnoreCase)
            Else
                If Editor.SelectionStart > 0 Then found = text.LastIndexOf(what, Editor.SelectionStart - 1, StringComparison.OrdinalIgnoreCase)
                If found < 0 Then found = text.LastIndexOf(what, StringComparison.OrdinalIgnoreCase)
            End If
        End If
        If found < 0 Then
            Results.Text = "Not found"
            Return False
        End If
        Results.Text = ""
        Editor.Select(found, what.Length)
        Editor.DoSelectionVisible()
        Return True
    End Function

    Private Sub FindNext_Click(sender As Object, e As EventArgs) Handles FindNext.Click
        FindFrom(True)
    End Sub

    Private Sub FindPrevious_Click(sender As Object, e As EventArgs) Handles FindPrevious.Click
        FindFrom(False)
    End Sub

    ''' <summary>
    ''' Replaces the selection when it is the text searched for, then selects the next one.
    ''' </summary>
    Private Sub Replace_Click(sender As Object, e As EventArgs) Handles Replace.Click
        If FindText.Text.Length > 0 AndAlso String.Equals(Editor.SelectedText, FindText.Text, StringComparison.OrdinalIgnoreCase) Then
            Editor.SelectedText = Replacetext.Text
        End If
        FindFrom(True)
    End Sub

    ''' <summary>
    ''' Replaces every occurrence at once, so one Undo takes them all back.
    ''' </summary>
    Private Sub ReplaceAll_Click(sender As Object, e As EventArgs) Handles ReplaceAll.Click
        If FindText.Text.Length = 0 Then Exit Sub
        Dim what As New System.Text.RegularExpressions.Regex(System.Text.RegularExpressions.Regex.Escape(FindText.Text), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Dim count As Integer = 0
        Dim newText As String = what.Replace(Editor.Text, Function(m As System.Text.RegularExpressions.Match)
                                                              count += 1
                                                              Return Replacetext.Text
                                                          End Function)
        If count > 0 Then
            Editor.SelectAll()
            Editor.SelectedText = newText
        End If
        Results.Text = count & " replaced"
    End Sub
End Class
