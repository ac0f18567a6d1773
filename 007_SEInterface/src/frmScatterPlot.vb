' Reads x-y pairs from a whitespace-separated text file and draws each as a cross, scaled to fill
' the form, with the y range labelled at the left and the x range along the bottom. plot replaces
' x and y and records the bounds and point count in fields that Paint reads on every redraw.
' Redraws are triggered by plot, by resizing and by a mouse click. Closing only hides the form, so
' later plot calls reuse it.
Imports System.IO

Public Class frmScatterPlot
    ''' <summary>
    ''' Half-length in pixels of each arm of the cross drawn for a point.
    ''' </summary>
    Public gfxsize As Single = 9
    Dim redPen As New System.Drawing.Pen(System.Drawing.Color.Red)
    Dim blackPen As New System.Drawing.Pen(System.Drawing.Color.Black)
    Dim DataPoints As Integer = 0
    Public x As New List(Of Double)
    Public y As New List(Of Double)
    Dim xmin As Double
    Dim ymin As Double

    Dim xmax As Double
    Dim ymax As Double

    Private Sub frmScatterPlot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = Color.White

    End Sub

    Private Sub frmScatterPlot_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Invalidate()
    End Sub


    Sub Add(ByRef iterated_variable_value As Double, ByRef guess_variable_value As Double)

        ' if you want to plot points as they come
    End Sub


    Sub plot(ByRef filename As String)

        Me.Text = filename
        Dim oneline As String, fields() As String

        If Not File.Exists(Me.Text) Then
            MessageBox.Show("The file could not be read: " & Me.Text)
            Exit Sub
        End If

        Using sr As New System.IO.StreamReader(Me.Text)
            oneline = sr.ReadLine
            ' VB treats an empty string as equal to vbNullString, so an empty file or a blank
            ' first line stops here and leaves any previously loaded points in place.
            If oneline = vbNullString Then
                MessageBox.Show("The file could not be read: ")
                Exit Sub
            End If

            x = New List(Of Double)
            y = New List(Of Double)
            DataPoints = 0
            Do
                ' Each line needs x and y as its first two fields, separated by spaces or tabs;
                ' any later fields are ignored.
                fields = oneline.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                ' Parsing uses the invariant culture, so the decimal separator must be a period. A
                ' line with fewer than two fields, or a field that is not a number, throws out of
                ' plot.
                x.Add(Double.Parse(fields(0), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture))
                y.Add(Double.Parse(fields(1), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture))

                ' The first point seeds all four bounds. After that a value cannot be both below
                ' the minimum and above the maximum, so ElseIf is enough; for example, x values 3,
                ' 1, 5 give xmin 1 and xmax 5.
                If DataPoints = 0 Then
                    xmax = x(0)
                    ymax = y(0)
                    xmin = xmax
                    ymin = ymax
                Else
                    If x(DataPoints) < xmin Then
                        xmin = x(DataPoints)
                    ElseIf x(DataPoints) > xmax Then
                        xmax = x(DataPoints)
                    End If
                    If y(DataPoints) < ymin Then
                        ymin = y(DataPoints)
                    ElseIf y(DataPoints) > ymax Then
                        ymax = y(DataPoints)
                    End If


                End If
                DataPoints += 1
                ' Blank lines between or after the points are skipped.
                Do
                    oneline = sr.ReadLine()
                Loop While oneline IsNot Nothing AndAlso oneline.Trim() = ""
            Loop Until oneline Is Nothing
            sr.Close()
        End Using

        Invalidate()

    End Sub

    Private Sub frmScatterPlot_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

        Invalidate()

    End Sub

    Private Sub frmScatterPlot_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The form is hidden instead of closed.

        e.Cancel = True
        Me.Hide()

    End Sub


    Private Sub frmScatterPlot_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        Dim x1F As Single
        Dim y1F As Single

        Dim myfont As New Font("Times New Roman", 11, FontStyle.Regular)
        Dim fontHeight As Integer = 43
        Dim xpos As Double
        ' The plot's right edge is 46 + xpos, which sits 31 pixels inside the form width; for a
        ' width of 400, xpos is 323 and graphright is 369.
        xpos = Me.Size.Width - 12 - 65
        Dim graphtop As Single
        Dim graphleft As Single
        Dim graphright As Single
        Dim graphbottom As Single


        graphleft = 45
        graphtop = 5
        graphright = CSng(46 + xpos)
        graphbottom = Me.Size.Height - fontHeight - 1

        ' These counts split each "e2" label so the mantissa sits one line above the exponent.
        ' 12300 formats as "1.23e+004", so Remove(4) gives "1.23" and Remove(0, 4) gives "e+004".
        ' A leading minus adds one character, which is why 5 is used.
        Dim ntensig As Integer = 4
        Dim nplustsig As Integer = 4
        ' Since ymin never exceeds ymax, a negative ymax means both labels carry a minus sign;
        ' otherwise only ymin might.
        If ymax < 0 Then
            nplustsig = 5
            ntensig = 5
        ElseIf ymin < 0 Then
            ntensig = 5
        End If

        ' Until plot has read a point, only this text is drawn.
        If DataPoints = 0 Then
            e.Graphics.DrawString("No Data", myfont, Brushes.Black, 0, 0)
        Else

            e.Graphics.DrawString(ymax.ToString("e2").Remove(0, nplustsig), myfont, Brushes.Black, 0, 26)
            e.Graphics.DrawString(ymin.ToString("e2").Remove(0, ntensig), myfont, Brushes.Black, 0, Me.Size.Height - fontHeight - 12)
            e.Graphics.DrawString(ymax.ToString("e2").Remove(nplustsig), myfont, Brushes.Black, 0, 15)
            e.Graphics.DrawString(ymin.ToString("e2").Remove(ntensig), myfont, Brushes.Black, 0, Me.Size.Height - fontHeight - 23)

            e.Graphics.DrawString(xmin.ToString("e2"), myfont, Brushes.Black, 42, Me.Size.Height - fontHeight)
            e.Graphics.DrawString(xmax.ToString("e2"), myfont, Brushes.Black, CSng(xpos + 1), Me.Size.Height - fontHeight)

            ' These two short lines form the arrowhead at the top of the y axis; the pair at the
            ' end of the x axis does the same.
            e.Graphics.DrawLine(blackPen, graphleft, graphtop, 42, 12)
            e.Graphics.DrawLine(blackPen, graphleft, graphtop, 48, 12)

            e.Graphics.DrawLine(blackPen, graphleft, graphtop, graphleft, Me.Size.Height - fontHeight - 2)

            e.Graphics.DrawLine(blackPen, graphleft, Me.Size.Height - fontHeight - 1, CSng(46 + xpos), Me.Size.Height - fontHeight - 1)

            e.Graphics.DrawLine(blackPen, CSng(46 + xpos - 7), Me.Size.Height - fontHeight - 4, CSng(46 + xpos), Me.Size.Height - fontHeight - 1)

            e.Graphics.DrawLine(blackPen, CSng(46 + xpos - 7), Me.Size.Height - fontHeight + 2, CSng(46 + xpos), Me.Size.Height - fontHeight - 1)

            For j As Integer = 0 To x.Count - 1
                ' When every point shares one x value the range is zero, so the points are centred
                ' instead of being divided by zero.
                If xmax = xmin Then
                    x1F = (graphleft + graphright) / 2
                Else
                    x1F = CSng(graphleft + (graphright - graphleft) * (x(j) - xmin) / (xmax - xmin))
                End If
                If ymax = ymin Then
                    y1F = (graphtop + graphbottom) / 2
                Else
                    ' Screen y grows downward, so the offset is measured from ymax; with ymin 0
                    ' and ymax 10, y = 10 lands on graphtop and y = 0 lands on graphbottom.
                    y1F = CSng(graphtop + (graphbottom - graphtop) * (ymax - y(j)) / (ymax - ymin))
                End If
                e.Graphics.DrawLine(Pens.DarkRed, x1F - gfxsize, y1F, x1F + gfxsize, y1F)
                e.Graphics.DrawLine(Pens.DarkRed, x1F, y1F - gfxsize, x1F, y1F + gfxsize)
            Next
        End If
        myfont.Dispose()
    End Sub

End Class
