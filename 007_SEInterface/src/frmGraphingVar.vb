''' <summary>
''' Plots the first VarArraysize values of VarArray, filled by other code through the public fields,
''' as a red line scaled between their minimum and maximum, with labelled axes. Each Paint rescans
''' the data; resizing or clicking the form forces a Paint. When every value is equal it prints the
''' constant instead, and with no data it prints "No Data". A user close only hides the form and
''' clears VarOpened, so the same instance can be shown again.
''' </summary>
Public Class frmGraphingVar
    ''' <summary>
    ''' Holds 2001 slots, but Paint reads only indices 0 to VarArraysize - 1.
    ''' </summary>
    Public VarArray(2000) As Double
    Public VarArraysize As Integer = 0
    ''' <summary>
    ''' Drawn as the label at the right end of the x axis; Paint uses it for nothing else.
    ''' </summary>
    Public VarArraycount As Integer = 0
    Public VarUpdatefrequency As Integer = 1
    Public VarSkipsize As Integer = 1
    Public VarOpened As Boolean = False
    Dim crosshairs As New System.Drawing.Rectangle(0, 0, 20, 20)
    Dim colorPen As New Pen(Color.Red)
    Dim blackPen As New Pen(Color.Black)

    Private Sub frmGraphingVar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.BackColor = Color.White
        ' Double buffering keeps the full repaint that Invalidate triggers from flickering.
        Me.DoubleBuffered = True
        VarOpened = True
    End Sub

    ''' <summary>
    ''' VarOpened is set True on Load and cleared here when the user closes the plot, which is only
    ''' hidden. A close for any other reason (the graphing window closing, exit, shutdown) is not
    ''' held up here.
    ''' </summary>
    Private Sub frmGraphingVar_FormClosingx(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Return
        VarOpened = False
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub frmGraphingVar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'Draws the graph

        Dim i As Integer
        Dim y1 As Double
        Dim y2 As Double
        Dim x1 As Double
        Dim x2 As Double

        Dim endpos As Double
        ' Both extremes start at VarArray(0), so with VarArraysize = 0 they match, deltay is 0,
        ' and "No Data" is drawn.
        Dim miny As Double = VarArray(0)
        Dim maxy As Double = VarArray(0)
        Dim deltay As Double

        Dim xwidth As Double = 0
        Dim ywidth As Double = 0

        Dim MyFont As New Font("Times New Roman", 11, FontStyle.Regular)
        Dim ScaleBrush As New SolidBrush(Color.Black)
        Dim ConstFont As New Font("Times New Roman", 16, FontStyle.Regular)
        Dim heightofaxis As Integer = 43
        Dim ConstText As String = "Constant at "
        endpos = Me.Size.Width - 12
        xwidth = endpos - 65

        '' Finds max and min values used to generate initial ranges
        For i = 0 To VarArraysize - 1
            If VarArray(i) < miny Then
                miny = VarArray(i)
            ElseIf VarArray(i) > maxy Then
                maxy = VarArray(i)
            End If
        Next i
        deltay = maxy - miny

        ' A zero range would divide by zero when scaling y, so equal values get a text message
        ' instead of a line.
        If deltay = 0 Then
            If VarArraysize > 0 Then
                e.Graphics.DrawString(ConstText & maxy.ToString("e2"), MyFont, Brushes.Black, 0, 0)
            Else
                e.Graphics.DrawString("No Data", MyFont, Brushes.Black, 0, 0)
            End If
        Else

            '''''''''''''''''''' Draw axis '''''''''''''''''''''
            Dim negativespacing As Integer = 4
            Dim negativespacing2 As Integer = 4
            ' Each label is split into mantissa and exponent: -1.23e+004 has a five-character
            ' mantissa, so Remove(0, 5) leaves "e+004" and Remove(5) leaves "-1.23". A negative
            ' maxy implies a negative miny, so both widths become 5.
            If maxy < 0 Then
                negativespacing = 5
                negativespacing2 = 5
            ElseIf miny < 0 Then
                negativespacing = 5
            End If

            e.Graphics.DrawString(maxy.ToString("e2").Remove(0, negativespacing2), MyFont, Brushes.Black, 0, 26)
            e.Graphics.DrawString(miny.ToString("e2").Remove(0, negativespacing), MyFont, Brushes.Black, 0, Me.Size.Height - heightofaxis - 12)
            ' The mantissa is drawn 11 pixels above its exponent, stacking the two parts of each
            ' label.
            e.Graphics.DrawString(maxy.ToString("e2").Remove(negativespacing2), MyFont, Brushes.Black, 0, 15)
            e.Graphics.DrawString(miny.ToString("e2").Remove(negativespacing), MyFont, Brushes.Black, 0, Me.Size.Height - heightofaxis - 23)
            e.Graphics.DrawString("0", MyFont, Brushes.Black, 42, Me.Size.Height - heightofaxis)
            e.Graphics.DrawString(VarArraycount.ToString, MyFont, Brushes.Black, xwidth + 1, Me.Size.Height - heightofaxis) 'draw point 0 and end point

            'y axis
            e.Graphics.DrawLine(blackPen, 45, 5, 42, 12)
            e.Graphics.DrawLine(blackPen, 45, 5, 48, 12) 'draw looks like arrow at top
            e.Graphics.DrawLine(blackPen, 45, 5, 45, Me.Size.Height - heightofaxis - 2) 'draw line along y axis down to where constant text is drawn
            e.Graphics.DrawLine(blackPen, 45, Me.Size.Height - heightofaxis - 1, CSng(46 + xwidth), Me.Size.Height - heightofaxis - 1) 'draw x axis
            e.Graphics.DrawLine(blackPen, CSng(46 + xwidth - 7), Me.Size.Height - heightofaxis - 4, CSng(46 + xwidth), Me.Size.Height - heightofaxis - 1) 'draw arrow
            e.Graphics.DrawLine(blackPen, CSng(46 + xwidth - 7), Me.Size.Height - heightofaxis + 2, CSng(46 + xwidth), Me.Size.Height - heightofaxis - 1) 'draw arrow

            For i = 0 To VarArraysize - 2
                y1 = (VarArray(i) - miny) / deltay
                y2 = (VarArray(i + 1) - miny) / deltay

                ' Points are spaced evenly from x = 46 to 46 + xwidth; with 3 points and xwidth =
                ' 200 they fall at 46, 146 and 246. A nonzero deltay needs two distinct values, so
                ' VarArraysize - 1 is at least 1.
                x1 = 46 + i * (xwidth) / (VarArraysize - 1)
                x2 = 46 + (i + 1) * (xwidth) / (VarArraysize - 1)
                ' A normalised y of 0 maps to the bottom of the axis and 1 maps to 15 pixels from
                ' the top, so the line fills the height between them.
                e.Graphics.DrawLine(colorPen, CSng(x1), CSng(Me.Size.Height - heightofaxis - 2 - y1 * (Me.Size.Height - heightofaxis - 2 - 15)), CSng(x2), CSng(Me.Size.Height - heightofaxis - 2 - y2 * (Me.Size.Height - heightofaxis - 2 - 15)))
            Next i
        End If
    End Sub

    Private Sub frmGraphingVar_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        'Ensures the Graph is reploting properly and constantly updated
        Me.Invalidate()
    End Sub

    Private Sub frmGraphingVar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Runs alongside the other FormClosing handler; on a user close the form is hidden and kept,
    ''' and any other reason lets the close go ahead.
    ''' </summary>
    Private Sub frmGraphingVar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Return
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
