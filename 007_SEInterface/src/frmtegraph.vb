' Draws the tearray values as a red line graph with labelled axes, sharing the form's layout with
' a text box, a bar and a reset button stacked in the bottom 155 pixels. Load and SizeChanged
' compute the same control bounds from the form size. Paint reads the shared tearray, tearraysize
' and tearraycount each time it runs. SizeChanged and MouseDown call Invalidate so the graph is
' redrawn. Closing hides the form instead of disposing it and clears gfrmtegraphOpened, which Load
' sets.
Option Explicit On
Public Class frmtegraph
    Private ComponentxOffset As Integer = 5
    ''' <summary>
    ''' Height reserved for the controls: text 110, bar 10 at +110, button 20 at +130, ending at
    ''' 150.
    ''' </summary>
    Private ComponentyBottomOffset As Integer = 155
    ''' <summary>
    ''' Extra gap between the graph's horizontal axis and the controls below it.
    ''' </summary>
    Private GraphyBottomOffset As Integer = 20
    Private crosshairs As System.Drawing.Rectangle
    Private redPen As New System.Drawing.Pen(System.Drawing.Color.Red)
    Private blackPen As New System.Drawing.Pen(System.Drawing.Color.Black)
    Private Sub frmtegraph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = Color.White
        SetDesktopLocation(gWin_OGL_width, frmSEInterface.Height - 1)
        Me.Width = gWin_work_area_width - gWin_OGL_width
        Me.Height = gWin_work_area_height - frmSEInterface.Height + 1 - gWin_output_height
        total_energy_text.SetBounds(ComponentxOffset, Me.Height - ComponentyBottomOffset, Me.Width - ComponentxOffset - ComponentxOffset, 110)
        total_energy_bar.SetBounds(ComponentxOffset, Me.Height - ComponentyBottomOffset + 110, Me.Width - ComponentxOffset - ComponentxOffset, 10)
        btn_TEReset.SetBounds(ComponentxOffset, Me.Height - ComponentyBottomOffset + 130, 75, 20)
        total_energy_text.Location = New Point(ComponentxOffset, Me.Height - ComponentyBottomOffset)
        total_energy_bar.Location = New Point(ComponentxOffset, Me.Height - ComponentyBottomOffset + 110)
        btn_TEReset.Location = New Point(ComponentxOffset, Me.Height - ComponentyBottomOffset + 130)
        ' The flag is cleared again in Closing.
        gfrmtegraphOpened = True
    End Sub

    Private Sub frmtegraph_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gfrmtegraphOpened = False
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub frmtegraph_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim ArraySize As Double = tearraysize
        ' Min and max start from the first element, so the scan finds the true extremes even when
        ' all values share a sign.
        Dim ArrayMinValue As Double = tearray(0)
        Dim ArrayMaxValue As Double = tearray(0)
        Dim ArrayDifference As Double = 0.0
        Dim xOffset As Double = 0.0

        Dim Font As System.Drawing.Font
        Dim Font2 As System.Drawing.Font
        Dim Y As Single = 1.25
        Dim strmessage As String = "Constant at "
        Dim myBrush As New SolidBrush(Color.Black)
        Font2 = New System.Drawing.Font("Times New Roman", 16, FontStyle.Regular)
        Font = New System.Drawing.Font("Times New Roman", 11, FontStyle.Regular)
        Dim i As Integer
        For i = 0 To tearraysize - 1
            If tearray(i) < ArrayMinValue Then
                ArrayMinValue = tearray(i)
            ElseIf tearray(i) > ArrayMaxValue Then
                ArrayMaxValue = tearray(i)
            End If
        Next i
        ArrayDifference = ArrayMaxValue - ArrayMinValue
        ' A zero range covers both a single point and all-equal points, which also keeps the later
        ' divisions from being by zero.
        If ArrayDifference = 0 Then
            If tearraysize > 0 Then
                e.Graphics.DrawString(strmessage & ArrayMaxValue.ToString("e2"), Font, Brushes.Black, 0, 0)
            Else
                e.Graphics.DrawString("No Data", Font, Brushes.Black, 0, 0)
            End If
        Else
            ' Horizontal axis length in pixels; for example a 400-wide form gives 323, so the axis
            ' runs from x=45 to 369.
            xOffset = Me.Size.Width - 12 - 65 'vary as needed
            Dim j, k As Integer
            ' j and k are the mantissa lengths in "e2" text: 12345 gives "1.23e+004" (4
            ' characters), and -12345 gives "-1.23e+004" (5).
            j = 4 'for normal positve numbers
            k = 4 'for negative points
            If (ArrayMaxValue) < 0 Then
                j = 5 ' negative data means we need more space
                k = 5
            ElseIf ArrayMinValue < 0 Then
                k = 5
            End If
            ' Remove(0, j) keeps only the exponent part, "e+004", drawn just below the mantissa.
            e.Graphics.DrawString(ArrayMaxValue.ToString("e2").Remove(0, j), Font, Brushes.Black, 0, 26)
            e.Graphics.DrawString(ArrayMinValue.ToString("e2").Remove(0, k), Font, Brushes.Black, 0, Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 12)

            ' Remove(j) keeps the mantissa, "1.23", drawn above its exponent.
            e.Graphics.DrawString(ArrayMaxValue.ToString("e2").Remove(j), Font, Brushes.Black, 0, 15)
            e.Graphics.DrawString(ArrayMinValue.ToString("e2").Remove(k), Font, Brushes.Black, 0, Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 23)
            e.Graphics.DrawString("0", Font, Brushes.Black, 42, Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset)
            ' The right end of the x axis is labelled with tearraycount, and the origin with 0.
            e.Graphics.DrawString(tearraycount.ToString, Font, Brushes.Black, xOffset + 1, Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset)
            e.Graphics.DrawLine(blackPen, 45, 5, 42, 12) 'draw top arrow
            e.Graphics.DrawLine(blackPen, 45, 5, 48, 12)
            ' The y axis runs from y=5 down to two pixels above the x axis baseline.
            e.Graphics.DrawLine(blackPen, 45, 5, 45, Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 2) 'draw vertical lines
            ' The baseline sits at Height - 175 - 1, just above the reserved control area.
            e.Graphics.DrawLine(blackPen, 45, Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 1, CSng(46 + xOffset), Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 1) 'draw horizonal lines
            e.Graphics.DrawLine(blackPen, CSng(46 + xOffset - 7), Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 4, CSng(46 + xOffset), Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 1)
            e.Graphics.DrawLine(blackPen, CSng(46 + xOffset - 7), Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset + 2, CSng(46 + xOffset), Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 1)
            Dim validy, validy2 As Double
            Dim validx, validx2 As Double
            For i = 0 To tearraysize - 2
                ' Normalised 0..1 height: the minimum maps to the baseline and the maximum to
                ' y=15.
                validy = (tearray(i) - ArrayMinValue) / ArrayDifference ' normalize the values
                validy2 = (tearray(i + 1) - ArrayMinValue) / ArrayDifference
                ' Points are spread evenly so the last one lands at 46 + xOffset; for example, 5
                ' points on a 323-pixel axis are 80.75 apart.
                validx = 46 + (i) * xOffset / (tearraysize - 1)
                validx2 = 46 + (i + 1) * xOffset / (tearraysize - 1)
                ' The pixel y is the baseline minus the normalised value times the usable height,
                ' so larger values sit higher on screen.
                e.Graphics.DrawLine(redPen, CSng(validx), CSng(Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 2 - validy * (Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 2 - 15)), CSng(validx2), CSng(Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 2 - validy2 * (Me.Size.Height - ComponentyBottomOffset - GraphyBottomOffset - 2 - 15)))
            Next
        End If
    End Sub

    Private Sub frmtegraph_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Same layout as Load; the text box and bar stretch to the form width minus 5 pixels on
        ' each side.
        total_energy_text.SetBounds(ComponentxOffset, Me.Height - ComponentyBottomOffset, Me.Width - ComponentxOffset - ComponentxOffset, 110)
        total_energy_bar.SetBounds(ComponentxOffset, Me.Height - ComponentyBottomOffset + 110, Me.Width - ComponentxOffset - ComponentxOffset, 10)
        btn_TEReset.SetBounds(ComponentxOffset, Me.Height - ComponentyBottomOffset + 130, 75, 20)
        Me.Invalidate()
    End Sub

    Private Sub frmtegraph_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Clicking the form forces a repaint, picking up any new tearray data.
        Me.Invalidate()

    End Sub

    Private Sub btn_TEReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TEReset.Click
        ' The reset work is done by Total_Energy_Reset; this handler only forwards the click.
        Total_Energy_Reset()
    End Sub
End Class
