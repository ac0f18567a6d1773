''' <summary>
''' Plots up to 2001 (x, y) pairs as hollow red squares on scaled, gridded axes, redrawing
''' everything from the public arrays on each Paint. Callers fill x and y, set xysize to the number
''' of valid entries and then invalidate the form; resizing or clicking the form also forces a
''' repaint. Paint finds the data's extent, writes the y min and max as split scientific-notation
''' labels, and maps each point linearly into the plot rectangle. A user close hides the form
''' instead of disposing it, so the arrays survive; VarOpened is set on first load and cleared by
''' that close.
''' </summary>
Public Class frm2DGraphingVar
    ''' <summary>
    ''' Side length in pixels of each plotted square marker; Paint draws each edge gfxsize/2 either
    ''' side of the point.
    ''' </summary>
    Public gfxsize As Single = 9
    ''' <summary>
    ''' Fixed buffers of 2001 entries each (indices 0 to 2000); Paint reads only the first xysize of
    ''' them, so xysize must not exceed 2001.
    ''' </summary>
    Public x(2000) As Double, y(2000) As Double
    ''' <summary>
    ''' Number of valid points in x and y; 0 makes Paint show the no-data message.
    ''' </summary>
    Public xysize As Integer = 0
    Public count As Integer = 0, Updatefrequency As Integer = 1, Skipsize As Integer = 1
    Public ended As Boolean = True
    Public VarOpened As Boolean = False

    Dim crosshairs As New Rectangle(0, 0, 20, 20)
    Dim colorPen As New Pen(Color.Red)
    Dim blackPen As New Pen(Color.Black)
    Dim TickPen As New Pen(Color.Gray)

    Private Sub frm2DGraphingVar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.White
        Me.DoubleBuffered = True
        VarOpened = True
    End Sub

    Private Sub frm2DGraphingVar_FormClosingx(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close is intercepted; any other close reason lets the form close normally.
        If e.CloseReason <> CloseReason.UserClosing Then Return
        VarOpened = False
        e.Cancel = True
        Me.Hide()

    End Sub

    Private Sub frm2DGraphingVar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim i As Integer, screenx As Single, screeny As Single
        ' Extremes start from element 0 and are widened by the loop below; with xysize 0 or 1 the
        ' loop never runs and both ranges stay zero.
        Dim maxx As Double = x(0), minx As Double = x(0), rangex As Double = 0.0
        Dim maxy As Double = y(0), miny As Double = y(0), rangey As Double = 0.0
        Dim Variablefont As New Font("Times New Roman", 11, FontStyle.Regular)
        Dim VariableBrush As New SolidBrush(Color.Black)
        Dim Maintitle As New Font("Times New Roman", 16, FontStyle.Regular)


        Dim TopMargin As Integer = 43
        Dim TxtTitle As String = "Constant at "

        Dim ScreenXStart As Single = 45
        Dim ScreenYStart As Single = 5

        ' Right edge of the plot area, i.e. width minus 31; a 400-pixel-wide form gives 369.
        Dim ScreenXEnd As Single = 46.0 + Me.Size.Width - 12 - 65
        ' Bottom of the plot area, where the x axis lies; a 300-pixel-high form gives 256.
        Dim ScreenYEnd As Single = Me.Size.Height - TopMargin - 1

        For i = 1 To xysize - 1
            ' ElseIf is enough because a value below the current minimum cannot also exceed the
            ' current maximum.
            If x(i) < minx Then
                minx = x(i)
            ElseIf x(i) > maxx Then
                maxx = x(i)
            End If
            If y(i) < miny Then
                miny = y(i)
            ElseIf y(i) > maxy Then
                maxy = y(i)
            End If
        Next
        rangex = maxx - minx
        rangey = maxy - miny
        ' Both ranges zero means no data or identical points, so no scale can be built and only a
        ' text message is drawn.
        If rangex = 0.0 And rangey = 0.0 Then
            If xysize > 0 Then
                e.Graphics.DrawString("Constant Data: " + x(0).ToString + ", " + y(0).ToString, Variablefont, System.Drawing.Brushes.Black, 0, 0)
            Else
                e.Graphics.DrawString("No Data", Variablefont, System.Drawing.Brushes.Black, 0, 0)
            End If
        Else
            ' Determine Scalar led Zeros.
            Dim Point2LeadZeros As Integer = 4
            ' Formatting with "e2" yields a mantissa such as "1.23" followed by an exponent such
            ' as "e+003"; these counts are the mantissa length, one more when a minus sign
            ' precedes it. A negative maxy implies a negative miny.
            Dim Point1LeadZeros As Integer = 4
            If maxy < 0 Then
                Point1LeadZeros = 5
                Point2LeadZeros = 5
            ElseIf miny < 0 Then
                Point2LeadZeros = 5
            End If

            ' Y-Axis Points
            e.Graphics.DrawString(maxy.ToString("e2").Remove(0, Point1LeadZeros), Variablefont, System.Drawing.Brushes.Black, 0, 26)
            ' Each y label is split: the mantissa (kept by Remove(n)) is drawn 11 pixels above its
            ' exponent (left by Remove(0, n)) so both fit the left margin. For example -1234.5
            ' formats as "-1.23e+003", giving "-1.23" above "e+003".
            e.Graphics.DrawString(miny.ToString("e2").Remove(0, Point2LeadZeros), Variablefont, System.Drawing.Brushes.Black, 0, Me.Size.Height - TopMargin - 12)


            e.Graphics.DrawString(maxy.ToString("e2").Remove(Point1LeadZeros), Variablefont, System.Drawing.Brushes.Black, 0, 15)
            e.Graphics.DrawString(miny.ToString("e2").Remove(Point2LeadZeros), Variablefont, System.Drawing.Brushes.Black, 0, Me.Size.Height - TopMargin - 23)

            ' X-Axis Points
            e.Graphics.DrawString(minx.ToString("e2"), Variablefont, System.Drawing.Brushes.Black, 42, CInt(ScreenYEnd))
            ' Right-aligns the maximum x label by estimating about 8 pixels per character.
            e.Graphics.DrawString(maxx.ToString("e2"), Variablefont, System.Drawing.Brushes.Black, ScreenXEnd - (maxx.ToString("e2").Length * 8), CInt(ScreenYEnd))


            'Print Axis
            e.Graphics.DrawLine(blackPen, 45, 5, 42, 12)
            ' With the line above, these short diagonals from (45, 5) form the arrowhead at the
            ' top of the y axis.
            e.Graphics.DrawLine(blackPen, 45, 5, 48, 12)
            e.Graphics.DrawLine(blackPen, 45, 5, 45, ScreenYEnd - 1)
            e.Graphics.DrawLine(blackPen, 45, ScreenYEnd, ScreenXEnd, ScreenYEnd)

            ' Height - TopMargin - 4 and + 2 equal ScreenYEnd - 3 and + 3, so these two lines make
            ' the arrowhead at the right end of the x axis.
            e.Graphics.DrawLine(blackPen, ScreenXEnd - 7, Me.Size.Height - TopMargin - 4, ScreenXEnd, ScreenYEnd)
            e.Graphics.DrawLine(blackPen, ScreenXEnd - 7, Me.Size.Height - TopMargin + 2, ScreenXEnd, ScreenYEnd)

            'Tick markings
            Dim InAxisNewMarker As Single = ScreenXStart - 3
            Dim InAxisNewMarker2 As Single = ScreenXStart + 3
            Dim InAxisOriginal As Single = ScreenYEnd - 3
            Dim InAxisOriginal2 As Single = ScreenYEnd + 3

            ' Gray grid lines at a quarter, half, three quarters and the full width of the plot,
            ' matching the black ticks drawn on the axes below.
            e.Graphics.DrawLine(TickPen, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.25F), ScreenYStart, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.25F), ScreenYEnd - 1)
            e.Graphics.DrawLine(TickPen, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.5F), ScreenYStart, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.5F), ScreenYEnd - 1)
            e.Graphics.DrawLine(TickPen, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.75F), ScreenYStart, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.75F), ScreenYEnd - 1)
            e.Graphics.DrawLine(TickPen, ScreenXEnd, ScreenYStart, ScreenXEnd, ScreenYEnd - 1)

            ' ScreenYEnd - 5 equals the plot height because ScreenYStart is 5, so these lines
            ' split the height into quarters.
            e.Graphics.DrawLine(TickPen, ScreenXStart, ScreenYStart + ((ScreenYEnd - 5) * 0.25F), ScreenXEnd, ScreenYStart + ((ScreenYEnd - 5) * 0.25F))
            e.Graphics.DrawLine(TickPen, ScreenXStart, ScreenYStart + ((ScreenYEnd - 5) * 0.5F), ScreenXEnd, ScreenYStart + ((ScreenYEnd - 5) * 0.5F))
            e.Graphics.DrawLine(TickPen, ScreenXStart, ScreenYStart + ((ScreenYEnd - 5) * 0.75F), ScreenXEnd, ScreenYStart + ((ScreenYEnd - 5) * 0.75F))
            e.Graphics.DrawLine(TickPen, ScreenXStart, ScreenYStart, ScreenXEnd, ScreenYStart)


            ' Short black ticks 3 pixels either side of each axis at the same fractions as the
            ' grid.
            e.Graphics.DrawLine(blackPen, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.25F), InAxisOriginal, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.25F), InAxisOriginal2)
            e.Graphics.DrawLine(blackPen, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.5F), InAxisOriginal, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.5F), InAxisOriginal2)
            e.Graphics.DrawLine(blackPen, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.75F), InAxisOriginal, ScreenXStart + ((ScreenXEnd - ScreenXStart) * 0.75F), InAxisOriginal2)


            e.Graphics.DrawLine(blackPen, InAxisNewMarker, ScreenYStart + ((ScreenYEnd - 5) * 0.25F), InAxisNewMarker2, ScreenYStart + ((ScreenYEnd - 5) * 0.25F))
            e.Graphics.DrawLine(blackPen, InAxisNewMarker, ScreenYStart + ((ScreenYEnd - 5) * 0.5F), InAxisNewMarker2, ScreenYStart + ((ScreenYEnd - 5) * 0.5F))
            e.Graphics.DrawLine(blackPen, InAxisNewMarker, ScreenYStart + ((ScreenYEnd - 5) * 0.75F), InAxisNewMarker2, ScreenYStart + ((ScreenYEnd - 5) * 0.75F))


            For i = 0 To xysize - 1
                ' Linear map into the plot box; an axis with zero range puts every point at its
                ' middle. y is inverted so maxy is at the top: with miny 0, maxy 10, y 2.5 and
                ' ScreenYEnd 256, screeny = 5 + 251 * 0.75 = 193.25.
                screenx = ScreenXStart + ((ScreenXEnd - ScreenXStart) * If(rangex = 0.0, 0.5, (x(i) - minx) / rangex))
                screeny = ScreenYStart + ((ScreenYEnd - ScreenYStart) * If(rangey = 0.0, 0.5, (maxy - y(i)) / rangey))

                ' Four edges of a hollow square centred on the point; with the default gfxsize of
                ' 9 each edge runs 4.5 pixels either side.
                e.Graphics.DrawLine(Pens.Red, screenx - gfxsize / 2, screeny + gfxsize / 2, screenx + gfxsize / 2, screeny + gfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, screenx - gfxsize / 2, screeny - gfxsize / 2, screenx + gfxsize / 2, screeny - gfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, screenx - gfxsize / 2, screeny - gfxsize / 2, screenx - gfxsize / 2, screeny + gfxsize / 2)
                e.Graphics.DrawLine(Pens.Red, screenx + gfxsize / 2, screeny - gfxsize / 2, screenx + gfxsize / 2, screeny + gfxsize / 2)

            Next

        End If
        ' The fonts and brush are created on every paint, so they are released here to free their
        ' GDI resources.
        Variablefont.Dispose()
        VariableBrush.Dispose()
        Maintitle.Dispose()
    End Sub

    ''' <summary>
    ''' Repaint on resize because the plot box is derived from the form size.
    ''' </summary>
    Private Sub frm2DGraphingVar_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' A click forces a redraw, picking up any new contents of the arrays.
    ''' </summary>
    Private Sub frm2DGraphingVar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        Me.Invalidate()
    End Sub


    ''' <summary>
    ''' Also handles FormClosing with the same user-close rule, without touching VarOpened.
    ''' </summary>
    Private Sub frm2DGraphingVar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Return
        e.Cancel = True
        Me.Hide()
    End Sub
End Class
