' Writes sidewall contact-angle parameters to the FILE_NAME input file, and shows or hides the
' numbered side and vertex input rows. The two spin-box handlers pass the chosen count to
' textbox_stats, which keeps visible each row whose zero-based index is below that count.
' txtbox_getxt appends one parameter block per row, and txtbox_getValue parses a row's coordinate
' pair. Both skip rows whose index exceeds counter, and FILE_NAME must be set on load before any
' append.
Option Explicit On
Option Compare Binary
Option Strict On

Imports System.IO

Partial Public Class Plugin
    Inherits System.Windows.Forms.Form

    ' shared code
    Private Sub txtbox_getxt(ByVal txtbox As TextBox, ByVal tb_ind As Integer, ByVal counter As Integer)

        ' counter is inclusive: with counter 4, tb_ind 4 still writes and tb_ind 5 writes nothing.
        If tb_ind <= counter Then
            ' AppendText creates FILE_NAME if it is missing and adds to its end; the Using block
            ' closes the writer so each call's lines are flushed.
            Using sw As StreamWriter = File.AppendText(FILE_NAME)
                ' The box text goes in verbatim, so an empty or non-numeric entry reaches the file
                ' as is.
                sw.WriteLine("PARAMETER ca_sidewall_" + tb_ind.ToString + " = " + txtbox.Text)
                ' Converts degrees to radians for cos; for example, an angle of 60 gives a tension
                ' of -cos(pi/3) = -0.5.
                sw.WriteLine("#define sidewall_tension_" + tb_ind.ToString + "  (-cos(ca_sidewall_" + tb_ind.ToString + "*pi/180))")
                sw.WriteLine("")
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Parses a row's two text values into x and y by reference; rows past counter return at once
    ''' and leave both untouched.
    ''' </summary>
    Private Sub txtbox_getValue(ByRef x As Double, ByRef y As Double, ByVal txt1 As String, ByVal txt2 As String, _
                                ByVal tb_ind As Integer, ByVal counter As Integer)
        Try
            If tb_ind > counter Then
                Exit Sub
            End If

            ' Parsing follows the current culture, and x is assigned before txt2 is parsed, so if
            ' only txt2 fails, x already holds the new value.
            x = Convert.ToDouble(txt1)
            y = Convert.ToDouble(txt2)
        Catch
            ' On a failed parse the user is told and the method returns without raising, so the
            ' caller carries on with whatever x and y hold.
            MessageBox.Show("Please enter valid numbers.")

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Shows the label and both boxes when side_num exceeds the zero-based tb_ind; for example,
    ''' side_num 3 shows indices 0 to 2 and hides 3 onward.
    ''' </summary>
    Private Sub textbox_stats(ByVal txtlab As Label, ByVal txtbox1 As TextBox, ByVal txtbox2 As TextBox, _
                              ByVal side_num As Integer, ByVal tb_ind As Integer)
        If side_num > tb_ind Then
            txtlab.Visible = True
            txtbox1.Visible = True
            txtbox2.Visible = True
        Else
            txtlab.Visible = False
            txtbox1.Visible = False
            txtbox2.Visible = False
        End If

    End Sub

    Private Sub nudSideNumber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudSideNumber.ValueChanged
        ' Convert.ToInt16 rounds the spin-box Decimal to a whole number before it is widened to
        ' Integer.
        Dim side_num As Integer = Convert.ToInt16(nudSideNumber.Value)

        ' set textboxes visible
        textbox_stats(labSide_1, tbSideCA_1, tbSideCA_1, side_num, 0)
        ' Side rows have a single box, so that TextBox is passed as both boxes and is simply set
        ' twice.
        textbox_stats(labSide_2, tbSideCA_2, tbSideCA_2, side_num, 1)
        textbox_stats(labSide_3, tbSideCA_3, tbSideCA_3, side_num, 2)
        textbox_stats(labSide_4, tbSideCA_4, tbSideCA_4, side_num, 3)
        textbox_stats(labSide_5, tbSideCA_5, tbSideCA_5, side_num, 4)
        textbox_stats(labSide_6, tbSideCA_6, tbSideCA_6, side_num, 5)
        textbox_stats(labSide_7, tbSideCA_7, tbSideCA_7, side_num, 6)
        textbox_stats(labSide_8, tbSideCA_8, tbSideCA_8, side_num, 7)
        textbox_stats(labSide_9, tbSideCA_9, tbSideCA_9, side_num, 8)
        textbox_stats(labSide_10, tbSideCA_10, tbSideCA_10, side_num, 9)
        textbox_stats(labSide_11, tbSideCA_11, tbSideCA_11, side_num, 10)
        textbox_stats(labSide_12, tbSideCA_12, tbSideCA_12, side_num, 11)
        textbox_stats(labSide_13, tbSideCA_13, tbSideCA_13, side_num, 12)
        textbox_stats(labSide_14, tbSideCA_14, tbSideCA_14, side_num, 13)
        textbox_stats(labSide_15, tbSideCA_15, tbSideCA_15, side_num, 14)
    End Sub

    ''' <summary>
    ''' The free-surface center field applies only in bubble mode, so it is hidden whenever the
    ''' radio button is cleared.
    ''' </summary>
    Private Sub rbBubbleMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbBubbleMode.CheckedChanged
        If rbBubbleMode.Checked Then
            labFSCenter.Visible = True
            tbFSCenter.Visible = True
        Else
            labFSCenter.Visible = False
            tbFSCenter.Visible = False
        End If
    End Sub

    Private Sub nudIRSideNumber_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIRSideNumber.ValueChanged
        ' One count drives both the vertex rows and the side rows, so N sides show N vertex
        ' coordinate pairs and N side angles, up to 15 of each.
        Dim side_num As Integer = Convert.ToInt16(nudIRSideNumber.Value)

        ' set vertex textboxes visible
        textbox_stats(labIRVer_01, tbIRx01, tbIRy01, side_num, 0)
        textbox_stats(labIRVer_02, tbIRx02, tbIRy02, side_num, 1)
        textbox_stats(labIRVer_03, tbIRx03, tbIRy03, side_num, 2)
        textbox_stats(labIRVer_04, tbIRx04, tbIRy04, side_num, 3)
        textbox_stats(labIRVer_05, tbIRx05, tbIRy05, side_num, 4)
        textbox_stats(labIRVer_06, tbIRx06, tbIRy06, side_num, 5)
        textbox_stats(labIRVer_07, tbIRx07, tbIRy07, side_num, 6)
        textbox_stats(labIRVer_08, tbIRx08, tbIRy08, side_num, 7)
        textbox_stats(labIRVer_09, tbIRx09, tbIRy09, side_num, 8)
        textbox_stats(labIRVer_10, tbIRx10, tbIRy10, side_num, 9)
        textbox_stats(labIRVer_11, tbIRx11, tbIRy11, side_num, 10)
        textbox_stats(labIRVer_12, tbIRx12, tbIRy12, side_num, 11)
        textbox_stats(labIRVer_13, tbIRx13, tbIRy13, side_num, 12)
        textbox_stats(labIRVer_14, tbIRx14, tbIRy14, side_num, 13)
        textbox_stats(labIRVer_15, tbIRx15, tbIRy15, side_num, 14)

        ' set side textboxes visible
        textbox_stats(labIRSide_01, tbIRSideCA_01, tbIRSideCA_01, side_num, 0)
        textbox_stats(labIRSide_02, tbIRSideCA_02, tbIRSideCA_02, side_num, 1)
        textbox_stats(labIRSide_03, tbIRSideCA_03, tbIRSideCA_03, side_num, 2)
        textbox_stats(labIRSide_04, tbIRSideCA_04, tbIRSideCA_04, side_num, 3)
        textbox_stats(labIRSide_05, tbIRSideCA_05, tbIRSideCA_05, side_num, 4)
        textbox_stats(labIRSide_06, tbIRSideCA_06, tbIRSideCA_06, side_num, 5)
        textbox_stats(labIRSide_07, tbIRSideCA_07, tbIRSideCA_07, side_num, 6)
        textbox_stats(labIRSide_08, tbIRSideCA_08, tbIRSideCA_08, side_num, 7)
        textbox_stats(labIRSide_09, tbIRSideCA_09, tbIRSideCA_09, side_num, 8)
        textbox_stats(labIRSide_10, tbIRSideCA_10, tbIRSideCA_10, side_num, 9)
        textbox_stats(labIRSide_11, tbIRSideCA_11, tbIRSideCA_11, side_num, 10)
        textbox_stats(labIRSide_12, tbIRSideCA_12, tbIRSideCA_12, side_num, 11)
        textbox_stats(labIRSide_13, tbIRSideCA_13, tbIRSideCA_13, side_num, 12)
        textbox_stats(labIRSide_14, tbIRSideCA_14, tbIRSideCA_14, side_num, 13)
        textbox_stats(labIRSide_15, tbIRSideCA_15, tbIRSideCA_15, side_num, 14)
    End Sub
End Class
