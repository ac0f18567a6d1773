Imports System.Text.RegularExpressions

Public Class PrebuiltCustomControl
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Handles both range boxes. Setting Text re-enters this handler, but the cleaned text no
    ''' longer matches, so it stops after one pass.
    ''' </summary>
    Private Sub Value_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarMin.TextChanged, TrackBarMax.TextChanged
        Dim reT As Regex = New Regex("[^-eE0-9.,; ]")  'removes anything except numbers, dots, comas, semicolons, spaces, and minus signs (also 'e' for exp format)
        Dim cPos As Integer
        If sender Is TrackBarMin Then
            If reT.IsMatch(TrackBarMin.Text) Then
                ' The caret steps back one place for the character just typed and rejected. For
                ' example, "1a" with the caret at 2 becomes "1" with the caret at 1.
                cPos = TrackBarMin.SelectionStart - 1
                TrackBarMin.Text = reT.Replace(TrackBarMin.Text, "") 'Sanitize
                ' SelectionStart cannot be negative.
                If cPos < 0 Then
                    cPos = 0
                End If
                TrackBarMin.SelectionStart = cPos
            End If
        Else
            If reT.IsMatch(TrackBarMax.Text) Then
                cPos = TrackBarMax.SelectionStart - 1
                TrackBarMax.Text = reT.Replace(TrackBarMax.Text, "") 'Sanitize
                If cPos < 0 Then
                    cPos = 0
                End If
                TrackBarMax.SelectionStart = cPos
            End If
        End If
    End Sub
End Class
