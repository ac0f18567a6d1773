''' <summary>
''' Gives a panel for viewing and changing parameters of the process held in gSEProcess. On load it
''' fills the screen area right of gWin_OGL_width and below frmSEInterface, and closing only hides
''' it. Picking a plist line splits it into words and puts a name and value into txtName and
''' txtValue. Pressing Enter in txtValue or clicking btnParUpdate sends that pair back as a
''' "name:=value" command, with extra command sequences for some names, and then calls
''' parameterUpdate. btnStatsUpdate sends a batch of print commands whose output sits between two
''' marker lines.
''' </summary>
Public Class frmParameters

    Private Sub frmParameters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The top edge is one pixel above the bottom of frmSEInterface, so the two forms overlap
        ' by a pixel. The height is trimmed by gWin_output_height to leave the output area below
        ' free.
        gfrmParameters.SetDesktopLocation(gWin_OGL_width, frmSEInterface.Height - 1)
        gfrmParameters.Width = gWin_work_area_width - gWin_OGL_width
        gfrmParameters.Height = gWin_work_area_height - frmSEInterface.Height + 1 - gWin_output_height

        ' For example, a work area of 1000, a main form height of 101 and an output height of 200
        ' give 300 here. plist then gets 546 and each list box gets 618, all 22 pixels narrower
        ' than the form.
        Dim space_for_menu_toolbar_status As Integer = frmSEInterface.Height - 1 + gWin_output_height
        gfrmParameters.plist.Height = gWin_work_area_height - (space_for_menu_toolbar_status) - 154
        gfrmParameters.plist.Width = gWin_work_area_width - gWin_OGL_width - 22
        gfrmParameters.ListBox1.Height = gWin_work_area_height - (space_for_menu_toolbar_status + 82)
        gfrmParameters.ListBox1.Width = gWin_work_area_width - gWin_OGL_width - 22
        gfrmParameters.ListBox2.Height = gWin_work_area_height - (space_for_menu_toolbar_status + 82)
        gfrmParameters.ListBox2.Width = gWin_work_area_width - gWin_OGL_width - 22
        gfrmParameters.lboxStats.Height = gWin_work_area_height - (space_for_menu_toolbar_status + 82)
        gfrmParameters.lboxStats.Width = gWin_work_area_width - gWin_OGL_width - 22
    End Sub

    Private Sub frmParameters_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Cancelling and hiding keeps this instance and its contents, so it can be shown again.
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub frmParameters_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub plist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles plist.SelectedIndexChanged
        Dim S As String
        ' There are slots 0 to 100, and unfilled ones stay Nothing. VB string comparison treats
        ' Nothing as "", so the tests below work on short lines.
        Dim words(100) As String
        Dim i As Integer = 0
        Dim j As Integer
        Dim nword As Integer = 0

        If plist.SelectedItem Is Nothing Then Return
        S = plist.SelectedItem.ToString().TrimEnd()
        While (i < S.Length)
            If (S.Chars(i) <= " ") Then
                i = i + 1
            Else
                ' Each word first takes the rest of the line and is cut to j characters once a
                ' following space is found. The last word needs no cut because the line was
                ' trimmed, and nword is not advanced for it.
                words(nword) = S.Substring(i)
                j = 0
                Do
                    i = i + 1
                    j = j + 1
                Loop While (i < S.Length AndAlso S.Chars(i) > " ")
                If (i < S.Length) Then
                    words(nword) = Microsoft.VisualBasic.Left(words(nword), j)
                    nword = nword + 1
                End If
            End If
        End While
        ' Item 0 and lines whose first word is "Variables:" or whose third word is "report." are
        ' ignored. Otherwise the first word is dropped, so "3 gravity 9.800" gives name "gravity"
        ' and value "9.8".
        If (words(2) <> "report." And words(0) <> "Variables:" And (plist.SelectedIndex <> 0)) Then
            If (plist.SelectedIndex <> 1) Then
                If (words(2) <> "") Then
                    txtValue.Text = words(2)
                    txtName.Text = words(1)
                End If
            Else
                ' Item 1 always names body[1].target and takes its value from the second word. A
                ' value containing "--" is shown as "n/a", which both send paths refuse to send.
                txtName.Text = "body[1].target"
                If (words(1).Contains("--")) Then
                    txtValue.Text = "n/a"
                Else
                    txtValue.Text = words(1)
                End If
            End If

            ' Trailing zeros are dropped only after a decimal point and with no exponent, and a bare
            ' point goes too: "2.500" gives "2.5", "3.00" gives "3", "100" and "2.50e-10" are unchanged.
            Do While (txtValue.Text.Length > 0 AndAlso txtValue.Text(txtValue.Text.Length - 1) = "0" And txtValue.Text.Contains(".") AndAlso Not txtValue.Text.ToUpper().Contains("E"))
                txtValue.Text = txtValue.Text.Substring(0, txtValue.Text.Length - 1)
                If (txtValue.Text(txtValue.Text.Length - 1) = ".") Then
                    txtValue.Text = txtValue.Text.Substring(0, txtValue.Text.Length - 1)
                End If
            Loop
        End If
    End Sub

    Private Sub txtValue_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtValue.KeyDown
        If e.KeyCode = Keys.Enter And txtValue.Text <> "n/a" Then
            ' Only "n/a" is blocked here, while btnParUpdate also rejects empty text. Unlike the
            ' button's general case, no "recalc" follows the assignment.
            If (txtName.Text = "fill_fraction") Then
                fill_fraction_inc_run(txtValue.Text)
            Else
                SendCommand(txtName.Text + ":=" + txtValue.Text, gSEProcess)
            End If

            parameterUpdate()
        End If
    End Sub

    Private Sub btnParUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParUpdate.Click
        If (txtValue.Text <> "n/a" And txtValue.Text <> "") Then
            If (txtName.Text = "fill_fraction") Then
                ' The old value is captured before the assignment and the new one after it, so
                ' both are set in the process before fill_fraction_inc_run is started.
                SendCommand("fill_fraction_old := fill_fraction", gSEProcess)
                SendCommand(txtName.Text + ":=" + txtValue.Text, gSEProcess)
                SendCommand("fill_fraction_new := fill_fraction", gSEProcess)
                ProcessCommand("fill_fraction_inc_run")
            ElseIf (txtName.Text = "bond") Then
                SendCommand(txtName.Text + ":=" + txtValue.Text, gSEProcess)
                ' The sent command calls bond_component only if the process reports that name as
                ' defined.
                SendCommand("if is_defined(""bond_component"") == 1 then {bond_component (bond)}", gSEProcess)
            ElseIf (txtName.Text = "contact_angle_tank_wall") Then
                ' This follows the same old/assign/new order as fill_fraction before
                ' contact_angle_inc_run is started.
                SendCommand("contact_angle_old := contact_angle_tank_wall", gSEProcess)
                SendCommand(txtName.Text + ":=" + txtValue.Text, gSEProcess)
                SendCommand("contact_angle_new := contact_angle_tank_wall", gSEProcess)
                ProcessCommand("contact_angle_inc_run")
            Else
                SendCommand(txtName.Text + ":=" + txtValue.Text, gSEProcess)
                SendCommand("recalc", gSEProcess)
            End If
        End If
        ' The refresh runs even when nothing was sent.
        parameterUpdate()
    End Sub

    Private Sub btnHistUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHistUpdate.Click
        histogramUpdate()
    End Sub

    Private Sub btnStatsUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStatsUpdate.Click
        ' The begin and end marker lines are sent first and last, so they bracket all the stats
        ' lines printed in between.
        SendCommand("printf ""levolver_begin_get_stats\n""", gSEProcess)
        SendCommand("i", gSEProcess)
        SendCommand("printf ""\n""", gSEProcess)
        SendCommand("printf ""  Non-Fixed Vertices : %d\n"", count(vertex where not fixed, id)", gSEProcess)
        SendCommand("printf ""     Non-Fixed Edges : %d\n"", count(edge where not fixed, id)", gSEProcess)
        SendCommand("printf ""    Non-Fixed Facets : %d\n"", count(facet where not fixed, id)", gSEProcess)
        SendCommand("printf ""Non-Fixed facet Area : %f\n"", sum(facet where not fixed, area)", gSEProcess)
        SendCommand("printf ""\n""", gSEProcess)
        SendCommand("printf ""\n""", gSEProcess)
        SendCommand("print ""Geometric limits of vertices that are not fixed""", gSEProcess)
        SendCommand("printf ""Maximum x : %f\t Minimum x : %f\n"", max(vertex where not fixed, x), min(vertex where not fixed, x)", gSEProcess)
        SendCommand("printf ""Maximum y : %f\t Minimum y : %f\n"", max(vertex where not fixed, y), min(vertex where not fixed, y)", gSEProcess)
        SendCommand("printf ""Maximum z : %f\t Minimum z : %f\n"", max(vertex where not fixed, z), min(vertex where not fixed, z)", gSEProcess)
        SendCommand("printf ""\n""", gSEProcess)
        SendCommand("v", gSEProcess)
        SendCommand("printf ""\n""", gSEProcess)
        SendCommand("printf ""Error : %f\n"", error", gSEProcess)
        SendCommand("printf ""Edge Length Threshold : %f\n"", length_threshold_max", gSEProcess)
        SendCommand("printf ""SE-FIT version : %s\n"", SEFITVersion", gSEProcess)
        SendCommand("printf ""levolver_end_get_stats\n""", gSEProcess)

    End Sub
End Class
