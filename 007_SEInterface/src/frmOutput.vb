' Provides a console-style panel for the external process: it shows output text, accepts typed
' commands and keeps a clickable command history, while button handlers build command strings from
' clicks and small input prompts. Commands go either through ProcessCommand or straight to the
' process through SendCommand with gSEProcess. State lives in module-level globals: gCommandArray
' seeds the history on load, ghistoryindex drives Up/Down recall, gOutputFormOpened tracks whether
' the panel is showing, and gOutputContent keeps the output text across a close. Closing only
' hides the form, so the same instance and its controls are reused when it is shown again.
Option Explicit On
Option Compare Binary
Option Strict On

Partial Public Class frmOutput

    ''' <summary>
    ''' Rebuilds the history list with a header item at index 0, so real commands start at index 1;
    ''' the Up/Down keys and double-click rely on this by never treating index 0 as a command.
    ''' </summary>
    Private Sub frmOutput_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' load output text
        Try
            txtOutput.Clear()

            txtUserInput.Clear()

            ' load command history
            lstCommandHistory.Items.Clear()
            lstCommandHistory.Items.Add("Command History:")

            ' add commands
            If Not IsNothing(gCommandArray) Then
                ' gCommandArray is read from index 1, so slot 0 is skipped; an upper bound of 3
                ' adds elements 1, 2 and 3, while an upper bound of 0 adds nothing.
                If gCommandArray.GetUpperBound(0) >= 1 Then
                    For i = 1 To gCommandArray.GetUpperBound(0)
                        AddToCommandHistory(gCommandArray(i), lstCommandHistory)
                    Next
                End If
                gOutputFormOpened = True
            End If

            ' otherwise, it's clear
        Catch ex As Exception
            ' Any load error is only shown in a message box, and the positioning below still runs.
            MessageBox.Show(ex.ToString)
        End Try

        ' set position
        gOutForm.SetDesktopLocation(gWin_OGL_width, gWin_work_area_height - gWin_output_height)
        ' Places the panel to the right of the OpenGL area, along the bottom of the work area. For
        ' example, a work area 1600 wide and 900 high, an OGL width of 1000 and an output height
        ' of 300 give location (1000, 600) and size 600 by 300.
        gOutForm.Width = gWin_work_area_width - gWin_OGL_width
        gOutForm.Height = gWin_output_height
        gOutputFormOpened = True
    End Sub

    Private Sub frmOutput_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
    End Sub

    ''' <summary>
    ''' Cancelling the close and hiding keeps the instance alive. Only non-empty text is saved, so
    ''' an empty box leaves the previously saved gOutputContent unchanged.
    ''' </summary>
    Private Sub frmOutput_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' make sure content gets saved before closing
        If txtOutput.Text <> "" Then gOutputContent = txtOutput.Text
        gOutputFormOpened = False
        e.Cancel = True
        Me.Hide()
    End Sub

    ' this is only for user input
    Private Sub txtUserInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUserInput.KeyDown
        Dim userComm As String = ""
        ' execute command upon hitting enter
        If e.KeyCode = Keys.Enter Then
            ' Enter trims the typed text, hands it to ProcessCommand, then empties the input box
            ' for the next command.
            userComm = txtUserInput.Text.Trim
            ProcessCommand(userComm)
            txtUserInput.Text = ""
        ElseIf e.KeyCode = Keys.Up Then
            ' Up moves back through the history but never below 1, so the header is never
            ' recalled. For example, an index of 3 becomes 2, and an index of 1 stays at 1.
            If (ghistoryindex > 1) Then ghistoryindex -= 1
            txtUserInput.Text = lstCommandHistory.Items(ghistoryindex).ToString
        ElseIf e.KeyCode = Keys.Down Then
            ghistoryindex += 1
            ' Down is clamped to the last entry, Count - 1. With only the header present, Count is
            ' 1, so the index clamps to 0 and the check below leaves the input text unchanged.
            If (ghistoryindex > lstCommandHistory.Items.Count - 1) Then ghistoryindex = lstCommandHistory.Items.Count - 1
            If (ghistoryindex > 0) Then txtUserInput.Text = lstCommandHistory.Items(ghistoryindex).ToString
        End If
    End Sub

    ' implementation for command history
    Private Sub lstCommandHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCommandHistory.DoubleClick
        ' Index 0 is the header, so only real entries are run again. gComRepeated is raised before
        ' the item text is handed to ProcessCommand.
        If lstCommandHistory.SelectedIndex > 0 Then
            gComRepeated = True
            ProcessCommand(lstCommandHistory.SelectedItem.ToString)
        End If
    End Sub

    ' copy
    Private Sub tsbOutputCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The clipboard is cleared first, so it ends up empty if neither box has a selection. If
        ' both boxes have selections, the input box copy runs last and replaces the output copy.
        Clipboard.Clear()
        If txtOutput.SelectionLength > 0 Then txtOutput.Copy()

        If txtUserInput.SelectionLength > 0 Then txtUserInput.Copy()
    End Sub

    ' paste
    Private Sub tsbOutputPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim iData As IDataObject = Clipboard.GetDataObject()

        ' Pastes into the input box only when the clipboard holds text.
        If (iData.GetDataPresent(DataFormats.Text)) Then
            txtUserInput.Paste()
        End If
    End Sub

    Private Sub txtOutput_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOutput.MouseEnter
    End Sub

    Private Sub lstCommandHistory_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstCommandHistory.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the list reuses the double-click path, including its header check.
            lstCommandHistory_DoubleClick(sender, e)
        End If
    End Sub

    Private Sub btnAdjVolOrPre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' print target attribute of body[1]
        body1targetflag = True
        ' body1targetflag is set before the request for body[1].target is sent.
        SendCommand("print body[1].target", gSEProcess)
    End Sub

    ' show volume output
    Private Sub btnShowVolInfo_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendCommand("v", gSEProcess)
    End Sub

    ' print information
    Private Sub btnPrintInfo_MouseClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim vcount As Integer = 0

        ' Sends two requests in order: the "i" command, then a count of vertices that are not
        ' fixed.
        SendCommand("i", gSEProcess)
        SendCommand("print count(vertex where not fixed, id)", gSEProcess)
    End Sub

    ' Refine and LR parameter adjustment
    Private Sub btnRefine_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim refine_time As String = ""
        Dim refine_time_ans As String = ""
        Dim lr_ans As String = ""

        ' left click
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click goes through ProcessCommand. A right click raises lrRequestFlag and
            ' sends the edge-length histogram directly with SendCommand.
            ProcessCommand("r")
            ' right click
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            lrRequestFlag = True
            ' print out histogram
            SendCommand("histogram(edge where not fixed, length)", gSEProcess)
        End If
    End Sub

    ' eliminate obtuse edges
    Private Sub btnElimEdge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendCommand("t", gSEProcess)
    End Sub

    ' toggle conjugate gradient
    Private Sub btnTogConjGrad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendCommand("U", gSEProcess)
    End Sub

    ' flip edges to equiangulate
    Private Sub btnEquiangulation_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim flip_time_ans As String = ""
        Dim flip_command As String = ""

        ' A left click sends "u". A right click prompts for a count (default "1"), and entering 3
        ' gives "u 3"; blank or non-numeric answers abort. Any other button leaves flip_command as
        ' "" and passes that to ProcessCommand.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            flip_command = "u"
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            flip_time_ans = InputBox("How many time(s)?", "Equiangulation", "1", 250, 250)
            If flip_time_ans.Trim <> "" Then
                If IsNumeric(flip_time_ans) Then
                    flip_command = "u " + flip_time_ans
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ProcessCommand(flip_command)
    End Sub

    ' average vertices
    Private Sub btnVertexAveraging_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim averaging_time_ans As String = ""
        Dim averaging_command As String = ""

        ' Unlike the equiangulation button, every non-left button opens the prompt here, so
        ' entering 4 produces "V 4".
        If e.Button = Windows.Forms.MouseButtons.Left Then
            averaging_command = "V"
        Else
            averaging_time_ans = InputBox("How many times?", "Vertex Averaging", "1", 250, 250)
            If averaging_time_ans.Trim <> "" Then
                If IsNumeric(averaging_time_ans) Then
                    averaging_command = "V " + averaging_time_ans
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ProcessCommand(averaging_command)
    End Sub

    ' M command, choose model
    Private Sub btnModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim model_ans As String = ""

        ' get model type
        model_ans = InputBox("Model type = ? 1 for LINEAR, 2 for QUADRATIC, > 2 for Lagrange", "Model Type", "2", 250, 250)
        ' Only checks that the answer is numeric, with no range check. For example, the default
        ' answer sends "M 2".
        If model_ans.Trim <> "" Then
            If IsNumeric(model_ans) Then
                SendCommand("M " + model_ans, gSEProcess)
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If
    End Sub

    ' batch commands different ways
    Private Sub tbBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Delegates to the main form's load-commands handler, passing this button's sender and
        ' event arguments through.
        frmSEInterface.mnuLoadCommands_Click(sender, e)
    End Sub

    ' general command input
    Private Sub btnGeneralCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim command_ans As String = ""

        command_ans = InputBox("Command = ?", "Command Input", "help", 250, 250)

        If command_ans.Trim <> "" Then
            ' A purely numeric answer is rejected; any other non-blank text is sent untrimmed as a
            ' raw command.
            If IsNumeric(command_ans) Then
                Exit Sub
            End If
            SendCommand(command_ans, gSEProcess)
        Else
            Exit Sub
        End If
    End Sub

    ' histogram
    Private Sub btnHistogram_Click(sender As System.Object, e As System.EventArgs)
        histogramUpdate()
    End Sub

    ' transform expressions
    Private Sub btnTransformExpr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ' toggle transformations
    Private Sub btnTransformToggle_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ' go multiple steps
    Private Sub btnGo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim go_time_ans As String = ""
        Dim go_command As String = ""

        ' A left click sends "g". A right click prompts for a step count with default 5, giving "g
        ' 5". Blank or non-numeric answers abort, and other buttons pass "".
        If e.Button = Windows.Forms.MouseButtons.Left Then
            go_command = "g"
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            go_time_ans = InputBox("How many step(s)?", "Go Command", "5", 250, 250)
            If go_time_ans.Trim <> "" Then
                If IsNumeric(go_time_ans) Then
                    go_command = "g " + go_time_ans
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ProcessCommand(go_command)
    End Sub

    ' define go_ten_times
    Private Sub btnGoTen_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Exit Sub
    End Sub

    Private Sub btnGoGo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim go_go_time_ans As String = ""
        Dim go_go_time_unit As Integer = 0

        ' A left click runs go_vug bare. Any other button prompts for a step count, so entering 5
        ' runs "go_vug 5".
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ProcessCommand("go_vug")
        Else
            go_go_time_ans = InputBox("How many step(s)?", "go_vug Command", "5", 250, 250)
            If go_go_time_ans.Trim <> "" Then
                If IsNumeric(go_go_time_ans) Then
                    ProcessCommand("go_vug " + go_go_time_ans)
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If


    End Sub

    Private Sub tbCrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs script_converg through ProcessCommand, then sets converg_idx to 3 directly on the
        ' process.
        ProcessCommand("script_converg")

        SendCommand("converg_idx:=3", gSEProcess)


    End Sub

    ' Hessian study
    Private Sub btnHessian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendCommand("hessian", gSEProcess)
    End Sub

    ' eigendirection study
    Private Sub btnEigenStudy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendCommand("eigenprobe 0", gSEProcess)
    End Sub

    ' saddle
    Private Sub btnSaddle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SendCommand("saddle", gSEProcess)
    End Sub

    ' print
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim print_ans As String = ""

        print_ans = InputBox("Print ?", "Print detail information", "", 250, 250)
        If print_ans.Trim <> "" Then
            ' A purely numeric answer is rejected; other text is sent with a "print " prefix, and
            ' the default answer is empty.
            If IsNumeric(print_ans) Then
                Exit Sub
            End If
            SendCommand("print " + print_ans, gSEProcess)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub btnList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' gList remembers the last list argument and is offered as the prompt default. For
        ' example, after entering "edges" the command "list edges" is sent, and the next prompt
        ' starts with "edges". A blank answer restores gListResponse and keeps the old gList.
        gListResponse = gList

        gListResponse = InputBox("List ?", "List information", gListResponse, 250, 250)

        If gListResponse.Trim <> "" Then
            gList = gListResponse
        Else
            gListResponse = gList
            Exit Sub
        End If

        SendCommand("list " + gList, gSEProcess)
    End Sub

    Private Sub Interrupt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim scomm As Char

        scomm = Chr(48)
        ' Writes a single character to FITBRsw and flushes straight away, so it is not held in the
        ' writer's buffer.
        FITBRsw.Write(scomm)
        FITBRsw.Flush()

    End Sub

    Private Sub txtOutput_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtOutput.KeyPress
        ' Leaving Handled as False lets the text box process the key normally.
        e.Handled = False
    End Sub
End Class
