''' <summary>
''' Keeps two parallel lists of x and y values with running minimum and maximum bounds, and draws
''' them as a scatter plot of small red squares scaled to those bounds. Callers append points
''' through Add, which widens the bounds and invalidates the form so the Paint handler redraws
''' everything. Reset empties the lists and sets the window title from ylabel and xlabel. Painting
''' recomputes the plot area from the current form size every time, so resizing or clicking just
''' forces a full redraw. Closing the window only hides it, so the instance keeps its data for later
''' showing.
''' </summary>
Public Class frmCVSscatterplot
    ''' <summary>
    ''' Side length in pixels of each square marker; Paint draws the square centred on the point,
    ''' reaching half this value on each side.
    ''' </summary>
    Public gfxsize As Single = 9

    Private redPen As New System.Drawing.Pen(System.Drawing.Color.Red)
    Private blackPen As New System.Drawing.Pen(System.Drawing.Color.Black)
    Private DataPoints As Integer = 0

    ''' <summary>
    ''' Parallel lists where index i of x and index i of y form one point, so both must grow
    ''' together as Add does.
    ''' </summary>
    Public x As New System.Collections.Generic.List(Of Double)
    Public y As New System.Collections.Generic.List(Of Double)

    ''' <summary>
    ''' Running bounds over the current points, read by Paint for both scaling and axis labels; they
    ''' mean something only while x is non-empty.
    ''' </summary>
    Private xmin As Double
    Private ymin As Double
    Private xmax As Double
    Private ymax As Double

    Public xlabel As String
    Public ylabel As String

    Private Sub frmScatterPlot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub frmScatterPlot_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Me.Invalidate()
    End Sub

    Sub Add(ByRef xnew As Double, ByRef ynew As Double)
        x.Add(xnew)
        y.Add(ynew)
        ' The first point after a Reset seeds all four bounds, which replaces any bounds left from
        ' an earlier data set.
        If x.Count = 1 Then
            xmax = x(0)
            ymax = y(0)
            xmin = xmax
            ymin = ymax
        Else
            Dim l As Integer = x.Count - 1
            If x(l) < xmin Then
                xmin = x(l)
            ElseIf x(l) > xmax Then
                xmax = x(l)
            End If
            If y(l) < ymin Then
                ymin = y(l)
            ElseIf y(l) > ymax Then
                ymax = y(l)
            End If
        End If
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The bounds are left as they are; Paint shows No Data while the lists are empty, and the next
    ''' Add reseeds them.
    ''' </summary>
    Sub Reset()
        x.Clear()
        y.Clear()
        Me.Text = ylabel & " vs. " & xlabel
    End Sub

    Private Sub frmScatterPlot_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.Invalidate()
    End Sub

    Private Sub frmScatterPlot_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close and hiding the form keeps this instance and its lists alive, so it
        ' can be shown again.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub frmScatterPlot_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim fnt As New System.Drawing.Font("Times New Roman", 11, FontStyle.Regular)
        Dim marginb As Integer = 60
        ' The plot area runs in x from 45 to 46 + marginr and in y from 5 down to the form height
        ' minus 61; a 400 by 300 form gives width 388, marginr 323, xright 369 and ytop 239.
        Dim width As Double = Me.Size.Width - 12
        Dim marginr As Single = width - 65
        Dim xleft As Single = 45
        Dim yleft As Single = 5
        Dim xright As Single = 46 + marginr
        Dim ytop As Single = Me.Size.Height - marginb - 1
        Dim yVsteps As Integer = 4
        Dim xVsteps As Integer = 4
        If ymax < 0 Then
            xVsteps = 5
            yVsteps = 5
        ElseIf ymin < 0 Then
            yVsteps = 5
        End If

        Dim i As Integer
        Dim xval As Single
        Dim yval As Single

        If x.Count = 0 Then
            e.Graphics.DrawString("No Data", fnt, Brushes.Black, 0, 0)
        Else
            e.Graphics.DrawString(ymax.ToString("f3"), fnt, Brushes.Black, 0, 15)
            e.Graphics.DrawString(ymin.ToString("f3"), fnt, Brushes.Black, 0, (Me.Size.Height - marginb - 23))

            e.Graphics.DrawString(xmin.ToString("f2"), fnt, Brushes.Black, 42, (Me.Size.Height - marginb))
            e.Graphics.DrawString(xmax.ToString("f2"), fnt, Brushes.Black, (marginr + 1), (Me.Size.Height - marginb))

            e.Graphics.DrawLine(blackPen, 45, 5, 42, 12)
            e.Graphics.DrawLine(blackPen, 45, 5, 48, 12)
            e.Graphics.DrawLine(blackPen, 45, 5, 45, (Me.Size.Height - marginb - 2))
            e.Graphics.DrawLine(blackPen, 45, (Me.Size.Height - marginb - 1), (46 + marginr), (Me.Size.Height - marginb - 1))
            e.Graphics.DrawLine(blackPen, (46 + marginr - 7), (Me.Size.Height - marginb - 4), (46 + marginr), (Me.Size.Height - marginb - 1))
            e.Graphics.DrawLine(blackPen, (46 + marginr - 7), (Me.Size.Height - marginb + 2), (46 + marginr), (Me.Size.Height - marginb - 1))

            For i = 0 To x.Count - 1
                ' When every x value is equal the range is zero, so the point is centred on that
                ' axis instead of dividing by zero; the same holds for y below.
                If xmax = xmin Then
                    xval = (xleft + xright) / 2
                Else
                    ' Linear mapping into the plot area: in the 400-wide example, a point halfway
                    ' between xmin and xmax lands at 45 + 324 × 0.5 = 207.
                    xval = xleft + (xright - xleft) * (x(i) - xmin) / (xmax - xmin)
                End If
                If ymax = ymin Then
                    yval = (yleft + ytop) / 2
                Else
                    ' Screen y grows downward, so the subtraction from ymax puts ymax at the top
                    ' (yleft) and ymin at the bottom (ytop).
                    yval = yleft + (ytop - yleft) * (ymax - y(i)) / (ymax - ymin)
                End If
                e.Graphics.DrawLine(Pens.Red, xval - gfxsize / 2, yval + gfxsize / 2, xval + gfxsize / 2, yval + gfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, xval - gfxsize / 2, yval - gfxsize / 2, xval + gfxsize / 2, yval - gfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, xval - gfxsize / 2, yval - gfxsize / 2, xval - gfxsize / 2, yval + gfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, xval + gfxsize / 2, yval - gfxsize / 2, xval + gfxsize / 2, yval + gfxsize / 2)
            Next
        End If
        fnt.Dispose()
    End Sub
End Class
