''' <summary>
''' Gives buttons that send one-key commands to the external process held in gSEProcess. Each button
''' handler follows the same pattern: ProcessCommand("s"), then one character written straight to
''' gSEProcess through SendCommand, then ProcessCommand("q"). Only the character differs from button
''' to button. The background colour button instead builds a full "set background" command line and
''' passes it to ProcessCommand. Closing the window only hides it and clears the shared
''' gtbGraphicsOpened flag, so the same form instance can be shown again.
''' </summary>
Public Class tbGraphics

    Private Sub tbGraphics_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
    End Sub

    ''' <summary>
    ''' Despite its name, this handles Closing. Setting e.Cancel and calling Hide keeps the form and
    ''' its controls alive. Clearing gtbGraphicsOpened lets other code know the window is no longer
    ''' showing.
    ''' </summary>
    Private Sub tbGraphics_FormClosed(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gtbGraphicsOpened = False
        e.Cancel = True
        Hide()

    End Sub

    ''' <summary>
    ''' MouseDown is used rather than Click so the handler can tell which mouse button was pressed.
    ''' A left press sends "set background white", and a right press asks for a colour number. With
    ''' any other button str stays empty, and ProcessCommand still receives "".
    ''' </summary>
    Private Sub btnBackgroundColor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBackgroundColor.MouseDown
        Dim str As String

        Dim answer As String = ""
        str = ""
        If e.Button = Windows.Forms.MouseButtons.Left Then
            str = "set background white"
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            answer = InputBox("Color =? 0(Black) 1(Blue) 2(Green) 3(Cyan)          " & _
                                  "4(Red) 5(Magenta) 6(Brown) 7(LightGray)             " & _
                                  "8(DarkGray) 9(LightBlue) 10(LightGreen)             " & _
                                  "11(LightCyan) 12(LightRed) 13(LightMagenta) 14(Yellow) 15(White)", _
                                  "Graphic Window Background Color", "")

            ' A blank reply returns without sending anything, and so does Cancel, because InputBox
            ' returns "" for it. IsNumeric is the only check on the value, so it is appended
            ' exactly as typed. For example, "4" becomes "set background 4", and a value outside
            ' 0-15 is not rejected here.
            If answer.Trim() <> "" Then
                If Not IsNumeric(answer) Then
                    show_message("Please input the number for the background color", "Background Color")
                    Return
                Else
                    str = "set background " & answer
                End If
            Else
                Return
            End If
        End If

        ProcessCommand(str)

    End Sub

    ''' <summary>
    ''' The key is sent with SendCommand between the "s" and "q" calls rather than through
    ''' ProcessCommand. Every toolbar handler below keeps this same three-step order.
    ''' </summary>
    Private Sub btnTipUp_Click(sender As Object, e As EventArgs) Handles btnTipUp.Click

        ProcessCommand("s")
        SendCommand("u", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnTipDown_Click(sender As Object, e As EventArgs) Handles btnTipDown.Click

        ProcessCommand("s")
        SendCommand("d", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnRotateLeft_Click(sender As Object, e As EventArgs) Handles btnRotateLeft.Click

        ProcessCommand("s")
        SendCommand("l", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnRoatateRight_Click(sender As Object, e As EventArgs) Handles btnRoatateRight.Click

        ProcessCommand("s")
        SendCommand("r", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnRotateClockwise_Click(sender As Object, e As EventArgs) Handles btnRotateClockwise.Click

        ProcessCommand("s")
        SendCommand("c", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnRotateCClockwise_Click(sender As Object, e As EventArgs) Handles btnRotateCClockwise.Click

        ProcessCommand("s")
        ' Keys are case-sensitive: upper-case "C" is sent here, while the clockwise handler sends
        ' lower-case "c".
        SendCommand("C", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnZoomIn_Click(sender As Object, e As EventArgs) Handles btnZoomIn.Click

        ProcessCommand("s")
        SendCommand("z", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnShrink_Click(sender As Object, e As EventArgs) Handles btnShrink.Click

        ProcessCommand("s")
        ' The same letter "s" is also passed to ProcessCommand just before this line. Here it goes
        ' to the process directly as the shrink key.
        SendCommand("s", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click

        ProcessCommand("s")
        ' Upper-case "R" is the reset key, distinct from the lower-case "r" sent by the
        ' rotate-right handler.
        SendCommand("R", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnShowEdge_Click(sender As Object, e As EventArgs) Handles btnShowEdge.Click

        ProcessCommand("s")
        SendCommand("e", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnHideSurf_Click(sender As Object, e As EventArgs) Handles btnHideSurf.Click

        ProcessCommand("s")
        SendCommand("H", gSEProcess)
        ProcessCommand("q")
    End Sub


    Private Sub btnBoundDox_Click(sender As Object, e As EventArgs) Handles btnBoundDox.Click

        ProcessCommand("s")
        SendCommand("b", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnTorusSurf_Click(sender As Object, e As EventArgs) Handles btnTorusSurf.Click

        ProcessCommand("s")
        SendCommand("t", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub btnFacetOnConstr_Click(sender As Object, e As EventArgs) _
                Handles btnFacetOnConstr.Click

        ProcessCommand("s")
        SendCommand("w", gSEProcess)
        ProcessCommand("q")

    End Sub

    Private Sub btnFacetOnBond_Click(sender As Object, e As EventArgs) Handles btnFacetOnBond.Click


        ProcessCommand("s")
        SendCommand("B", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub ConvConcEdge_Click(sender As Object, e As EventArgs) Handles ConvConcEdge.Click

        ProcessCommand("s")
        SendCommand("v", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub IncColorNum_Click(sender As Object, e As EventArgs) Handles IncColorNum.Click

        ProcessCommand("s")
        SendCommand("+", gSEProcess)
        ProcessCommand("q")
    End Sub

    Private Sub DecColorNum_Click(sender As Object, e As EventArgs) Handles DecColorNum.Click

        ProcessCommand("s")
        SendCommand("-", gSEProcess)
        ProcessCommand("q")
    End Sub

    ''' <summary>
    ''' Left empty because the MouseDown handler does this button's work, covering right presses
    ''' too, which Click does not report.
    ''' </summary>
    Private Sub btnBackgroundColor_Click(sender As Object, e As EventArgs) Handles btnBackgroundColor.Click


    End Sub
End Class
