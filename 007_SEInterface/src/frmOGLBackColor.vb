' Builds display commands from button clicks and sends them to the external process in gSEProcess:
' background color, edge colors, facet colors, custom RGB colors from a color picker, and facet
' opacity. Each handler assembles a command string and passes it to SendCommand or ProcessCommand;
' nothing is drawn or stored on the form itself. The shared flags gHiddenEdgeShow and
' gHiddenFaceShow decide whether a command adds an ehide != 1 or fhide != 1 condition, so elements
' whose hide attribute is 1 are left out when the show option is off. The All, Fixed and Unfixed
' radio buttons choose which facets, or which edges for the no-color and custom-color buttons, a
' command applies to. Closing only hides the form, so the same instance and its radio settings
' remain for the next time it is shown.
Imports System.ComponentModel

Public Class frmOGLBackColor
    
    ''' <summary>
    ''' The close is turned into a hide so the form instance survives, and gfrmOGLBackColorOpened is
    ''' cleared first so the global flag no longer reports the window as open.
    ''' </summary>
    Private Sub frmOGLBackColor_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        gfrmOGLBackColorOpened = False
        ' Setting Cancel stops the form from being disposed, and Hide then only makes it
        ' invisible.
        e.Cancel = True
        Me.Hide()
    End Sub
    
    ''' <summary>
    ''' Each background button sends "set background" plus one color word and reads no radio button
    ''' or shared flag; the color word is the only difference between these handlers, so a new color
    ''' needs only a new button and a handler of this shape.
    ''' </summary>
    Private Sub btnBlack_Click(sender As System.Object, e As System.EventArgs) Handles btnBlack.Click
        Call SendCommand("set background black", gSEProcess)
    End Sub

    Private Sub btnBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlue.Click
        Call SendCommand("set background blue", gSEProcess)
    End Sub

    Private Sub btnGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGreen.Click
        Call SendCommand("set background green", gSEProcess)
    End Sub


    Private Sub btnCyan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCyan.Click
        Call SendCommand("set background cyan", gSEProcess)
    End Sub

    Private Sub btnRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRed.Click
        Call SendCommand("set background red", gSEProcess)
    End Sub

    Private Sub btnMagenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMagenta.Click
        Call SendCommand("set background magenta", gSEProcess)
    End Sub

    Private Sub btnBrown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrown.Click
        Call SendCommand("set background brown", gSEProcess)
    End Sub

    Private Sub btnLGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLGray.Click
        ' The L and D in the button names become the words light and dark in the color that is
        ' sent, e.g. btnLGray sends lightgray.
        Call SendCommand("set background lightgray", gSEProcess)
    End Sub

    Private Sub btnDGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDGray.Click
        Call SendCommand("set background darkgray", gSEProcess)
    End Sub

    Private Sub btnLBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLBlue.Click
        Call SendCommand("set background lightblue", gSEProcess)
    End Sub

    Private Sub btnLGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLGreen.Click
        Call SendCommand("set background lightgreen", gSEProcess)
    End Sub

    Private Sub btnLCyan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLCyan.Click
        Call SendCommand("set background lightcyan", gSEProcess)
    End Sub

    Private Sub btnLRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLRed.Click
        Call SendCommand("set background lightred", gSEProcess)
    End Sub

    Private Sub btnLMagenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLMagenta.Click
        Call SendCommand("set background lightmagenta", gSEProcess)
    End Sub

    Private Sub btnYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYellow.Click
        Call SendCommand("set background yellow", gSEProcess)
    End Sub

    Private Sub btnWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWhite.Click
        Call SendCommand("set background white", gSEProcess)
    End Sub

    ''' <summary>
    ''' If the two buttons share a group, checking one unchecks the other and both CheckedChanged
    ''' events fire; each handler computes the same value for gHiddenEdgeShow, so the order in which
    ''' they run does not matter.
    ''' </summary>
    Private Sub rbHEShow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbHEShow.CheckedChanged

        If (rbHEShow.Checked = True) Then
            gHiddenEdgeShow = True
        Else
            gHiddenEdgeShow = False
        End If
    End Sub

    Private Sub rbHENoShow_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbHENoShow.CheckedChanged
        If (rbHENoShow.Checked = True) Then
            gHiddenEdgeShow = False
        Else
            gHiddenEdgeShow = True
        End If
    End Sub

    ''' <summary>
    ''' Named edge colors always apply only to edges that are not fixed, whatever rbEAll, rbEFixed
    ''' or rbEUnfixed shows; only the no-color and custom-color buttons read those radios. With
    ''' gHiddenEdgeShow False, the extra ehide != 1 condition leaves edges whose ehide is 1
    ''' untouched.
    ''' </summary>
    Private Sub btnERed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnERed.Click

        ' The flag is read at click time, so toggling rbHEShow affects only later clicks and does
        ' not change colors that were already sent.
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color red where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color red where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnELRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnELRed.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color lightred where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color lightred where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnEBrown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEBrown.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color brown where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color brown where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnEYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEYellow.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color yellow where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color yellow where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnEGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEGreen.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color green where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color green where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnELGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnELGreen.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color lightgreen where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color lightgreen where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnECyan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnECyan.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color cyan where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color cyan where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnELCyan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnELCyan.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color lightcyan where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color lightcyan where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnEBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEBlue.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color blue where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color blue where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnELBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnELBlue.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color lightblue where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color lightblue where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnEMagenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEMagenta.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color magenta where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color magenta where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnELMagenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnELMagenta.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color lightmagenta where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color lightmagenta where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnEBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEBlack.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color black where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color black where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnEDGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEDGray.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color darkgray where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color darkgray where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    Private Sub btnELGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnELGray.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color lightgray where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color lightgray where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    ''' <summary>
    ''' With the flag False this sends "set edge color white where not fixed &amp;&amp; ehide != 1";
    ''' the &amp;&amp; joins the two conditions inside the command text.
    ''' </summary>
    Private Sub btnEWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEWhite.Click
        If gHiddenEdgeShow = True Then
            Call SendCommand("set edge color white where not fixed", gSEProcess)
        Else
            Call SendCommand("set edge color white where not fixed && ehide != 1", gSEProcess)
        End If
    End Sub

    ''' <summary>
    ''' Three scopes and two hidden modes give six possible commands. The If blocks are independent
    ''' rather than ElseIf, so each checked radio sends its own command, and if none of the three is
    ''' checked nothing is sent. The where clause comes after the color value here, whereas
    ''' set_color puts it before.
    ''' </summary>
    Private Sub btnENoColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnENoColor.Click

        If gHiddenEdgeShow = True Then

            ' With gHiddenEdgeShow True and rbEAll checked there is no where clause at all, so -1
            ' goes to every edge, fixed or not.
            If rbEAll.Checked = True Then
                Call SendCommand("set edge color -1", gSEProcess)
            End If
            If rbEFixed.Checked = True Then
                Call SendCommand("set edge color -1 where fixed", gSEProcess)
            End If
            If rbEUnfixed.Checked = True Then
                Call SendCommand("set edge color -1 where not fixed", gSEProcess)
            End If
        Else

            ' In hidden mode even the All option gets a where clause, so edges with ehide equal to
            ' 1 keep their current color.
            If rbEAll.Checked = True Then
                Call SendCommand("set edge color -1 where ehide != 1", gSEProcess)
            End If
            If rbEFixed.Checked = True Then
                Call SendCommand("set edge color -1 where fixed && ehide != 1", gSEProcess)
            End If
            If rbEUnfixed.Checked = True Then
                Call SendCommand("set edge color -1 where not fixed && ehide != 1", gSEProcess)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Lets the user pick any color and writes its red, green and blue parts into the three
    ''' elements of a real edge attribute; only R, G and B reach the commands.
    ''' </summary>
    Private Sub btnEMoreColor_Click(sender As System.Object, e As System.EventArgs) Handles btnEMoreColor.Click

        Dim dr As DialogResult
        Dim MyColor As Color
        Dim cA, cR, cG, cB As Integer

        ' ShowDialog blocks until the picker closes, and any result other than OK leaves the
        ' handler before any command is sent, so cancelling changes nothing.
        dr = ColorDialog.ShowDialog

        If dr = Windows.Forms.DialogResult.OK Then
            MyColor = ColorDialog.Color
            cA = ColorDialog.Color.A
            cR = ColorDialog.Color.R
            cG = ColorDialog.Color.G
            cB = ColorDialog.Color.B
        Else
            Exit Sub
        End If

        ' The attribute is defined before the set commands that write its elements. These commands
        ' go through ProcessCommand and add no ehide condition, because gHiddenEdgeShow is not
        ' read in this handler.
        Call ProcessCommand("define edge attribute ergb real[3]")
        If rbEAll.Checked = True Then
            ' Each 0–255 channel is scaled to 0–1: 255 becomes 1, 0 becomes 0 and 128 becomes
            ' about 0.502. InvariantCulture keeps a period as the decimal separator, so a comma
            ' locale does not put "0,502" into the command.
            Call ProcessCommand("set edge ergb[1] " & (cR / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set edge ergb[2] " & (cG / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set edge ergb[3] " & (cB / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        End If
        If rbEFixed.Checked = True Then
            Call ProcessCommand("set edge where fixed ergb[1] " & (cR / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set edge where fixed ergb[2] " & (cG / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set edge where fixed ergb[3] " & (cB / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        End If
        If rbEUnfixed.Checked = True Then
            Call ProcessCommand("set edge where not fixed ergb[1] " & (cR / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set edge where not fixed ergb[2] " & (cG / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set edge where not fixed ergb[3] " & (cB / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        End If
        ' Sent after every OK from the picker, even if no scope radio was checked and so no ergb
        ' values were written.
        Call ProcessCommand("rgb_colors on")
    End Sub

    ''' <summary>
    ''' Each facet color button passes only its color word to set_color, which adds the scope and
    ''' the hidden-facet condition.
    ''' </summary>
    Private Sub btnFRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFRed.Click

        Call set_color("red")

    End Sub
    Private Sub btnFLRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFLRed.Click

        Call set_color("lightred")

    End Sub


    Private Sub btnFBrown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFBrown.Click

        Call set_color("brown")

    End Sub


    Private Sub btnFYellow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFYellow.Click

        Call set_color("yellow")

    End Sub

    Private Sub btnFGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFGreen.Click

        Call set_color("green")

    End Sub

    Private Sub btnFLGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFLGreen.Click

        Call set_color("lightgreen")

    End Sub

    Private Sub btnFCyan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFCyan.Click

        Call set_color("cyan")

    End Sub

    Private Sub btnFLCyan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFLCyan.Click

        Call set_color("lightcyan")

    End Sub


    Private Sub btnFBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFBlue.Click

        Call set_color("blue")

    End Sub

    Private Sub btnFLBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFLBlue.Click

        Call set_color("lightblue")

    End Sub

    Private Sub btnFMagenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFMagenta.Click

        Call set_color("magenta")

    End Sub

    Private Sub btnFLMagenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFLMagenta.Click

        Call set_color("lightmagenta")

    End Sub


    Private Sub btnFBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFBlack.Click

        Call set_color("black")

    End Sub

    Private Sub btnFDGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFDGray.Click

        Call set_color("darkgray")

    End Sub

    Private Sub btnFLGray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFLGray.Click

        Call set_color("lightgray")

    End Sub

    Private Sub btnFWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFWhite.Click

        Call set_color("white")

    End Sub

    ''' <summary>
    ''' Builds one facet color command from color_s, the current gHiddenFaceShow flag and the
    ''' rbFAll, rbFFixed and rbFunFixed radios. color_s is inserted verbatim with no checking, and
    ''' the where clause goes between "facet" and "color".
    ''' </summary>
    Private Sub set_color(ByVal color_s As String)

        ' When the flag is True no fhide condition is added; for example "blue" with rbFFixed
        ' checked gives "set facet where fixed color blue".
        If gHiddenFaceShow = True Then
            If rbFAll.Checked = True Then
                Call SendCommand("set facet color " & color_s, gSEProcess)
            End If
            If rbFFixed.Checked = True Then
                Call SendCommand("set facet where fixed color " & color_s, gSEProcess)
            End If
            If rbFunFixed.Checked = True Then
                Call SendCommand("set facet where not fixed color " & color_s, gSEProcess)
            End If
        Else
            ' When the flag is False every variant gains fhide != 1, so "red" with rbFAll gives
            ' "set facet where fhide != 1 color red", and facets with fhide equal to 1 keep their
            ' color.
            If rbFAll.Checked = True Then
                Call SendCommand("set facet where fhide != 1 color " & color_s, gSEProcess)
            End If
            If rbFFixed.Checked = True Then
                Call SendCommand("set facet where fixed && fhide != 1 color " & color_s, gSEProcess)
            End If
            If rbFunFixed.Checked = True Then
                Call SendCommand("set facet where not fixed && fhide != 1 color " & color_s, gSEProcess)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Uses the same scope and hidden-facet choice as set_color, but places the where clause after
    ''' "color -1", as the edge no-color handler does, e.g. "set facet color -1 where not fixed
    ''' &amp;&amp; fhide != 1".
    ''' </summary>
    Private Sub btnFNoColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFNoColor.Click


        If gHiddenFaceShow = True Then
            If rbFAll.Checked = True Then
                Call SendCommand("set facet color -1", gSEProcess)
            End If
            If rbFFixed.Checked = True Then
                Call SendCommand("set facet color -1 where fixed", gSEProcess)
            End If
            If rbFunFixed.Checked = True Then
                Call SendCommand("set facet color -1 where not fixed", gSEProcess)
            End If
        Else
            If rbFAll.Checked = True Then
                Call SendCommand("set facet color -1 where fhide != 1", gSEProcess)
            End If
            If rbFFixed.Checked = True Then
                Call SendCommand("set facet color -1 where fixed && fhide != 1", gSEProcess)
            End If
            If rbFunFixed.Checked = True Then
                Call SendCommand("set facet color -1 where not fixed && fhide != 1", gSEProcess)
            End If
        End If
    End Sub

    Private Sub clbEdgeColor_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Follows the same flow as the custom edge color: cancelling exits early, the channels are
    ''' divided by 255.0 and formatted with the invariant culture, and rgb_colors on is sent last.
    ''' gHiddenFaceShow is not read, so no fhide condition is added.
    ''' </summary>
    Private Sub btnFMoreColor_Click(sender As System.Object, e As System.EventArgs) Handles btnFMoreColor.Click

        Dim dr As DialogResult
        Dim MyColor As Color
        Dim cA, cR, cG, cB As Integer

        dr = ColorDialog.ShowDialog
        If dr = Windows.Forms.DialogResult.OK Then
            MyColor = ColorDialog.Color
            cA = ColorDialog.Color.A
            cR = ColorDialog.Color.R
            cG = ColorDialog.Color.G
            cB = ColorDialog.Color.B
        Else
            Exit Sub
        End If
        ' Both frgb and fbrgb are defined here, but this handler writes only the frgb elements.
        Call ProcessCommand("define facet attribute frgb real[3]")
        Call ProcessCommand("define facet attribute fbrgb real[3]")
      
        ' For example, a picked color of R 255, G 0, B 0 with rbFAll checked sends frgb[1] 1,
        ' frgb[2] 0 and frgb[3] 0 for every facet.
        If rbFAll.Checked = True Then
            Call ProcessCommand("set facet frgb[1] " & (cR / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set facet frgb[2] " & (cG / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set facet frgb[3] " & (cB / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        End If
        If rbFFixed.Checked = True Then
            Call ProcessCommand("set facet where fixed frgb[1] " & (cR / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set facet where fixed frgb[2] " & (cG / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set facet where fixed frgb[3] " & (cB / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        End If
        If rbFunFixed.Checked = True Then
            Call ProcessCommand("set facet where not fixed frgb[1] " & (cR / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set facet where not fixed frgb[2] " & (cG / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Call ProcessCommand("set facet where not fixed frgb[3] " & (cB / 255.0).ToString(System.Globalization.CultureInfo.InvariantCulture))
        End If
        Call ProcessCommand("rgb_colors on")
    End Sub

    ''' <summary>
    ''' Applies the text in cbNFixedFaceOpacity as the opacity of the facets chosen by the scope
    ''' radios. The text is appended unchanged with no parsing, so whatever is typed, including
    ''' nothing, goes into the command. gHiddenFaceShow is not read here.
    ''' </summary>
    Private Sub btnOpaque_Click(sender As System.Object, e As System.EventArgs) Handles btnOpaque.Click

        If rbFAll.Checked = True Then
            Call ProcessCommand("set facet opacity " + cbNFixedFaceOpacity.Text)
            ' After each opacity command the same four commands s, e, e and q follow in that
            ' order. The sequence is repeated in all three branches, so any change to it must be
            ' made in each of them.
            Call ProcessCommand("s")
            Call ProcessCommand("e")
            Call ProcessCommand("e")
            Call ProcessCommand("q")
        End If
        If rbFFixed.Checked = True Then
            Call ProcessCommand("set facet where fixed opacity " + cbNFixedFaceOpacity.Text)
            Call ProcessCommand("s")
            Call ProcessCommand("e")
            Call ProcessCommand("e")
            Call ProcessCommand("q")
        End If
        If rbFunFixed.Checked = True Then
            Call ProcessCommand("set facet where not fixed opacity " + cbNFixedFaceOpacity.Text)
            Call ProcessCommand("s")
            Call ProcessCommand("e")
            Call ProcessCommand("e")
            Call ProcessCommand("q")
        End If

    End Sub
End Class
