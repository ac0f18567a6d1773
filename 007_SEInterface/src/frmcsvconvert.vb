' Converts a chosen CSV file into a minimal HTML page. Each line becomes a text line ending in a
' BR tag, and any comma-separated field that mentions .dmp or .png becomes a hyperlink to itself.
' The page is built up in TextBox1, shown in WebBrowser1, and can then be saved next to the source
' as an .htm file. Closing the window only hides it.
Imports System.ComponentModel
Public Class frmcsvconvert
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        OpenFileDialog1.FileName = "*.csv"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBox1.Clear() 'remove previous text

            'begin outputting html code
            TextBox1.AppendText("<!DOCTYPE html>" & vbCrLf)
            TextBox1.AppendText("<html>" & vbCrLf)
            TextBox1.AppendText("<body>" & vbCrLf)
            TextBox1.AppendText("<font face=""courier new"">" & vbCrLf)

            'get text
            Dim newline As String
            Using reader As New System.IO.StreamReader(OpenFileDialog1.FileName)
                Dim commaSplit() As String
                Dim dum As Integer
                ' Peek returns -1 once no characters remain, so the loop reads every line of the
                ' file.
                While reader.Peek() > -1
                    newline = reader.ReadLine
                    'add links to dmp and png files
                    If newline.Contains(".dmp") Or newline.Contains(".png") Then
                        ' Fields are split on every comma with no quote handling. For example,
                        ' run1, out.png becomes run1, <a href="out.png">out.png</a>, because only
                        ' the matching field is trimmed and wrapped, and Join puts a comma and
                        ' space back between the fields.
                        commaSplit = Split(newline, ",")
                        For dum = 0 To commaSplit.Length - 1
                            If commaSplit(dum).Contains(".dmp") Then
                                commaSplit(dum) = "<a href=""" & commaSplit(dum).Trim & """>" & commaSplit(dum).Trim & "</a>"
                            ElseIf commaSplit(dum).Contains(".png") Then
                                commaSplit(dum) = "<a href=""" & commaSplit(dum).Trim & """>" & commaSplit(dum).Trim & "</a>"
                            End If
                        Next dum
                        newline = Join(commaSplit, ", ")
                    End If
                    TextBox1.AppendText(newline & "<BR>" & vbCrLf)
                End While
            End Using
            TextBox1.AppendText("</font>" & vbCrLf)
            TextBox1.AppendText("</body>" & vbCrLf)
            TextBox1.AppendText("</html>" & vbCrLf)
            WebBrowser1.DocumentText = TextBox1.Text 'show text
            ' Drops the last four characters, so results.csv gives results and the suggested save
            ' name results.htm.
            newline = OpenFileDialog1.FileName.Substring(0, OpenFileDialog1.FileName.Length - 4) 'replace .csv with .htm
            SaveFileDialog1.FileName = newline & ".htm"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Using writer As New System.IO.StreamWriter(SaveFileDialog1.FileName)
                    writer.Write(TextBox1.Text)
                    writer.Flush()
                End Using
            End If
        End If
    End Sub

    Private Sub btnQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuit.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Despite its name, this handles Closing: the close is cancelled and the form is hidden, so it
    ''' can be shown again.
    ''' </summary>
    Private Sub frmcsvconvert_Load(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

End Class
