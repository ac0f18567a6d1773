' Lets the user set the four plane coefficients a, b, c and d for either clip view or slice view,
' with the global flags gClipViewMode and gSliceViewMode choosing which one. Commands go to the
' external process through SendCommand. When the form is shown, the last coefficients are reloaded
' from a history text file kept for each mode. The view-on button copies the text boxes into that
' mode's global coefficients, calls clip_slice_view and writes the values back to the file. The
' trackbar resends a, b and c and moves d across the model's vertex range along one axis.
Imports System.IO

Public Class frmClipViewSetup

    ''' <summary>
    ''' Shown is raised only on a form's first display, so the file is read once per instance;
    ''' because closing only hides the form, later displays keep whatever the text boxes hold.
    ''' </summary>
    Public Sub frmClipViewSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        get_clipSliceView_settings()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewOn.Click

        ' gLoadReadState is held True only while clip_slice_view runs; if that call throws, the
        ' flag stays True and the save below is skipped.
        gLoadReadState = True
        gClipSliceViewOn = True

        ' The text is stored unchecked, unlike the trackbar path. If neither mode flag is set,
        ' nothing is copied, but clip_slice_view is still called.
        If gClipViewMode Then
            clip_coeff_1 = tbCoefA.Text
            clip_coeff_2 = tbCoefB.Text
            clip_coeff_3 = tbCoefC.Text
            clip_coeff_4 = tbCoefD.Text
        ElseIf gSliceViewMode Then
            slice_coeff_1 = tbCoefA.Text
            slice_coeff_2 = tbCoefB.Text
            slice_coeff_3 = tbCoefC.Text
            slice_coeff_4 = tbCoefD.Text
        End If
        clip_slice_view()
        gLoadReadState = False

        ' Saving after applying means the file holds the coefficients that were last sent.
        save_clipSliceView_settings()
    End Sub


    Private Sub btnViewOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewOff.Click

        gClipSliceViewOn = False
        If gClipViewMode Then
            ' Only the view is switched off; the coefficients and the history file are left as
            ' they are.
            SendCommand("clip_view off", gSEProcess)
        ElseIf gSliceViewMode Then
            SendCommand("slice_view off", gSEProcess)
        End If
    End Sub

    Private Sub frmClipViewSetup_Load(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing, Me.Closing

        ' Cancelling the close and hiding keeps this instance and its field values alive for the
        ' next Show.
        e.Cancel = True
        Me.Hide()
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Me.Hide()
    End Sub

    Private Sub btnCloseLostFocus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.LostFocus
        ' Opacity is lowered when focus leaves the close button, and nothing in this form raises
        ' it again.
        Me.AllowTransparency = True
        Me.Opacity = 0.5
    End Sub
    Private Sub save_clipSliceView_settings()

        If gClipViewMode Then
            ' The writer overwrites the file with one value per line in the order a, b, c, d,
            ' which is the order the loader reads them back.
            Using sw As StreamWriter = New StreamWriter(bwdpath & "communication\history\clip_view_settings.txt")
                sw.WriteLine(tbCoefA.Text.ToString)
                sw.WriteLine(tbCoefB.Text.ToString)
                sw.WriteLine(tbCoefC.Text.ToString)
                sw.WriteLine(tbCoefD.Text.ToString)
            End Using
        ElseIf gSliceViewMode Then
            Using sw As StreamWriter = New StreamWriter(bwdpath & "communication\history\slice_view_settings.txt")
                sw.WriteLine(tbCoefA.Text.ToString)
                sw.WriteLine(tbCoefB.Text.ToString)
                sw.WriteLine(tbCoefC.Text.ToString)
                sw.WriteLine(tbCoefD.Text.ToString)
            End Using
        End If
    End Sub

    Private Sub get_clipSliceView_settings()
        If gClipViewMode Then
            If File.Exists(bwdpath & "communication\history\clip_view_settings.txt") Then
                Try
                    Using sr As StreamReader = New StreamReader(bwdpath & "communication\history\clip_view_settings.txt")
                        ' An empty file leaves the text boxes unchanged. A file with fewer than
                        ' four lines makes ReadLine return Nothing, which blanks the remaining
                        ' boxes.
                        If sr.Peek() < 0 Then Exit Sub
                        tbCoefA.Text = sr.ReadLine
                        tbCoefB.Text = sr.ReadLine
                        tbCoefC.Text = sr.ReadLine
                        tbCoefD.Text = sr.ReadLine
                    End Using
                Catch ex As Exception
                    ' Any open or read failure is rethrown as a new exception that names the path,
                    ' and the original exception is dropped.
                    Throw New System.Exception("Cannot read file " & bwdpath & "communication\history\clip_view_settings.txt")

                End Try
            End If
        ElseIf gSliceViewMode Then
            If File.Exists(bwdpath & "communication\history\slice_view_settings.txt") Then
                Try
                    Using sr As StreamReader = New StreamReader(bwdpath & "communication\history\slice_view_settings.txt")
                        If sr.Peek() < 0 Then Exit Sub
                        tbCoefA.Text = sr.ReadLine
                        tbCoefB.Text = sr.ReadLine
                        tbCoefC.Text = sr.ReadLine
                        tbCoefD.Text = sr.ReadLine
                    End Using
                Catch ex As Exception
                    Throw New System.Exception("Cannot read file " & bwdpath & "communication\history\slice_view_settings.txt")
                End Try

            End If
        End If

    End Sub


    Private Sub trackBarD_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBarD.Scroll

        Try
            ' The checks run in order a to d and stop at the first non-numeric value, so no
            ' command is sent unless all four parse.
            If Not IsNumeric(tbCoefA.Text) Then

                show_message("Please input a numerical value for a", "Clip/slice view setup")
                Exit Sub
            End If

            If Not IsNumeric(tbCoefB.Text) Then
                show_message("Please input a numerical value for b", "Clip/slice view setup")
                Exit Sub
            End If

            If Not IsNumeric(tbCoefC.Text) Then
                show_message("Please input a numerical value for c", "Clip/slice view setup")
                Exit Sub
            End If

            If Not IsNumeric(tbCoefD.Text) Then
                show_message("Please input a numerical value for d", "Clip/slice view setup")
                Exit Sub
            End If


            If gClipViewMode Then
                ' Only a, b and c come from the text boxes; d is computed from the trackbar below,
                ' and tbCoefD is never sent here.
                SendCommand("clip_coeff[1][1] := " & tbCoefA.Text, gSEProcess)
                SendCommand("clip_coeff[1][2] := " & tbCoefB.Text, gSEProcess)
                SendCommand("clip_coeff[1][3] := " & tbCoefC.Text, gSEProcess)
            ElseIf gSliceViewMode Then
                SendCommand("slice_coeff[1] := " & tbCoefA.Text, gSEProcess)
                SendCommand("slice_coeff[2] := " & tbCoefB.Text, gSEProcess)
                SendCommand("slice_coeff[3] := " & tbCoefC.Text, gSEProcess)
            End If

            ' The string is compared to 0 through implicit conversion, so "0.0" also counts as
            ' zero. The first nonzero value among a, b and c picks the axis: with x from -5 to 5
            ' and a trackbar value of 3, d = -5 + 3*10/10 = -2.
            If tbCoefA.Text <> 0 Then
                ' d is changed only while the view is on, and it is left alone if a, b and c are
                ' all zero.
                If gClipSliceViewOn Then
                    If gClipViewMode Then
                        SendCommand("clip_coeff[1][4] := min(vertex,x) + " & trackBarD.Value.ToString & "*(max(vertex,x)-min(vertex,x))/10", gSEProcess)
                    ElseIf gSliceViewMode Then
                        SendCommand("slice_coeff[4] := min(vertex,x) + " & trackBarD.Value.ToString & "*(max(vertex,x)-min(vertex,x))/10", gSEProcess)
                    End If
                End If
            ElseIf tbCoefB.Text <> 0 Then
                If gClipSliceViewOn Then
                    If gClipViewMode Then
                        SendCommand("clip_coeff[1][4] := min(vertex,y) + " & trackBarD.Value.ToString & "*(max(vertex,y)-min(vertex,y))/10", gSEProcess)
                    ElseIf gSliceViewMode Then
                        SendCommand("slice_coeff[4] := min(vertex,y) + " & trackBarD.Value.ToString & "*(max(vertex,y)-min(vertex,y))/10", gSEProcess)
                    End If
                End If
            ElseIf tbCoefC.Text <> 0 Then
                If gClipSliceViewOn Then
                    If gClipViewMode Then
                        SendCommand("clip_coeff[1][4] := min(vertex,z) + " & trackBarD.Value.ToString & "*(max(vertex,z)-min(vertex,z))/10", gSEProcess)
                    ElseIf gSliceViewMode Then
                        SendCommand("slice_coeff[4] := min(vertex,z) + " & trackBarD.Value.ToString & "*(max(vertex,z)-min(vertex,z))/10", gSEProcess)
                    End If
                End If
            End If

            ' Reissuing the view command makes the process use the coefficients that were just
            ' set.
            If gClipViewMode Then
                SendCommand("clip_view", gSEProcess)
            ElseIf gSliceViewMode Then
                SendCommand("slice_view", gSEProcess)
            End If
        Catch ex As Exception

            ' Failures from SendCommand are shown to the user rather than passed on to the caller.
            show_message(ex.Message, "Clip/slice view setup")
            Exit Sub
        End Try

    End Sub
End Class
