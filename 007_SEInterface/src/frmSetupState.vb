' A settings dialog that loads global interface flags into its controls whenever it becomes
' visible and, on Update, writes them back. Update checks the text inputs, rebuilds the gOption
' command-line string, copies each control into its global, and records every setting as "key =
' value" lines in setup_state.txt. It also sends the new working directory and the energy-log flag
' through ProcessCommand. Closing the form only hides it, so one instance keeps its controls
' between uses. The Init flag marks the load step, so change handlers that write globals stay idle
' while controls are being filled.
Imports System.IO
Imports System.ComponentModel
Public Class frmSetupState
    ''' <summary>
    ''' True only while the visibility handler is copying globals into the controls.
    ''' </summary>
    Private Init As Boolean = False
    ''' <summary>
    ''' VisibleChanged also fires on Hide, so the controls are reloaded from the globals on both
    ''' show and hide; edits that were never applied through Update are dropped.
    ''' </summary>
    Private Sub frmSetupState_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown, MyBase.VisibleChanged
        Init = True
        txbWorkDir.Text = gCurrentPath
        txbTEGraphFreq.Text = teupdatefrequency.ToString
        txbInterDelay.Text = gX
        ' The checkbox means quiet, so it shows the inverse of the echo flag; Update inverts it
        ' back.
        cbQuietLoad.Checked = Not gComEchoed
        cbCommandWinOutputShow.Checked = gTxtOutputFlag
        cbDmpAfterCmd.Checked = gDmpHistory
        cbFinalDmp.Checked = gFinalDmp
        cbSave2gv.Checked = gSave2gv
        cbLoadOPScripts.Checked = gAutoload_SEFIT_op_files
        cbInheritOpenGL.Checked = gFixView
        cbTotalEnergyLog.Checked = gTotalEnergyLog
        cbSavete.Checked = gSavete

        Init = False
    End Sub
    Private Sub frmSetupState_Closing(ByVal sender As Object, ByVal e As _
                                   System.ComponentModel.CancelEventArgs) _
                                   Handles MyBase.Closing
        ' Cancelling the close keeps the form and its control values alive, so it can be shown
        ' again later.
        e.Cancel = True
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Both buttons only hide the form; the VisibleChanged reload then resets the controls to the
    ''' current globals.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click, btnClose.Click
        Me.Hide()
    End Sub
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Cleared only after validation, so an early return on bad input leaves the options as they
        ' were.
        Dim teFreq As Integer
        ' TryParse rejects values such as "2.5" or an empty box, so the Convert.ToInt32 call
        ' further down cannot fail.
        If Not Integer.TryParse(txbTEGraphFreq.Text, teFreq) Then
            show_message("Please enter an integer for Total Energy Graph Update!", "Setup State")
            Exit Sub
        End If
        ' IsNumeric accepts any numeric text, for example "2.5", and gX receives that text
        ' unchanged.
        If Not IsNumeric(txbInterDelay.Text) Then
            show_message("Please enter an integer for Interrupt Delay!", "Setup State")
            Exit Sub
        End If
        ' The file name and process count are required only when their option is ticked, because
        ' only then are they added to gOption.
        If cbOptionD.Checked Then
            If tbFilename.Text.Length = 0 Then
                show_message("Please enter a filename for command line options", "Setup State")
                Exit Sub
            End If
        End If
        If cbOptionG.Checked Then
            If tbNProcess.Text.Length = 0 Then
                show_message("Please enter the number of processes for command line options", "Setup State")
                Exit Sub
            End If
        End If

        ' Each ticked option adds a leading space, and its value follows with no space. Ticking A,
        ' D with "run.fe" and G with "4" gives " -a- -frun.fe -p4".
        gOption = ""
        If cbOptionA.Checked Then
            gOption = gOption & " -a-"
        End If
        If cbOptionB.Checked Then
            gOption = gOption & " -d"
        End If
        If cbOptionC.Checked Then
            gOption = gOption & " -e"
        End If
        If cbOptionD.Checked Then
            gOption = gOption & " -f" & tbFilename.Text
        End If
        If cbOptionE.Checked Then
            gOption = gOption & " -i"
        End If
        If cbOptionF.Checked Then
            gOption = gOption & " -m"
        End If
        If cbOptionG.Checked Then
            gOption = gOption & " -p" & tbNProcess.Text
        End If
        If cbOptionH.Checked Then
            gOption = gOption & " -q"
        End If
        If cbOptionI.Checked Then
            gOption = gOption & " -Q"
        End If
        If cbOptionJ.Checked Then
            gOption = gOption & " -w"
        End If
        If cbOptionK.Checked Then
            gOption = gOption & " -x"
        End If
        If cbOptionL.Checked Then
            gOption = gOption & " -y"
        End If
        ' The path is built by plain concatenation, so bwdpath must end with a separator. Using
        ' closes the file even if a later ProcessCommand call throws.
        Using sendState As New StreamWriter(bwdpath & "communication\history\setup_state.txt")
            sendState.WriteLine("work_directory" & " = " & txbWorkDir.Text)

            ' Backslashes become forward slashes, so C:\work\run becomes C:/work/run. The quotes
            ' added by Chr(34) keep paths with spaces as one chdir argument.
            fwdDirName = txbWorkDir.Text.Replace("\", "/")
            gCurrentPath = fwdDirName
            ProcessCommand("chdir " & Chr(34) & gCurrentPath & Chr(34))

            teupdatefrequency = Convert.ToInt32(txbTEGraphFreq.Text)
            sendState.WriteLine("te_update_freq" & " = " & txbTEGraphFreq.Text)
            gX = txbInterDelay.Text
            sendState.WriteLine("gX" & " = " & txbInterDelay.Text)
            ' This marker line separates the value settings above it from the 0/1 flags written
            ' below it.
            sendState.WriteLine("//toggles")
            ' cmd_echo records the echo flag itself, so a ticked Quiet Load box is written as 0.
            If cbQuietLoad.Checked Then
                gComEchoed = False
                sendState.WriteLine("cmd_echo" & " = 0")
            Else
                gComEchoed = True
                sendState.WriteLine("cmd_echo" & " = 1")
            End If
            If cbCommandWinOutputShow.Checked Then
                gTxtOutputFlag = True
                sendState.WriteLine("cmd_win_output = 1")
            Else
                gTxtOutputFlag = False
                sendState.WriteLine("cmd_win_output = 0")
            End If
            If cbDmpAfterCmd.Checked Then
                gDmpHistory = True
                sendState.WriteLine("dmp_aft_cmd = 1")
            Else
                gDmpHistory = False
                sendState.WriteLine("dmp_aft_cmd = 0")
            End If
            If cbFinalDmp.Checked Then
                gFinalDmp = True
                sendState.WriteLine("final_dmp = 1")
            Else
                gFinalDmp = False
                sendState.WriteLine("final_dmp = 0")
            End If
            If cbSave2gv.Checked Then
                gSave2gv = True
                sendState.WriteLine("save_2_gv = 1")
            Else
                gSave2gv = False
                sendState.WriteLine("save_2_gv = 0")
            End If
            If cbLoadOPScripts.Checked Then
                gAutoload_SEFIT_op_files = True
                sendState.WriteLine("autoload_cmd_file = 1")
            Else
                gAutoload_SEFIT_op_files = False
                sendState.WriteLine("autoload_cmd_file = 0")
            End If
            If cbInheritOpenGL.Checked Then
                gFixView = True
                sendState.WriteLine("inherit_ogl_view = 1")
            Else
                gFixView = False
                sendState.WriteLine("inherit_ogl_view = 0")
            End If
            ' Besides the file and the global, the flag is sent as a goEnergyLogIdx assignment
            ' through ProcessCommand, so the command side follows the checkbox.
            If cbTotalEnergyLog.Checked Then
                gTotalEnergyLog = True
                sendState.WriteLine("total_energy_log = 1")
                ProcessCommand("goEnergyLogIdx := 1")
            Else
                gTotalEnergyLog = False
                sendState.WriteLine("total_energy_log = 0")
                ProcessCommand("goEnergyLogIdx := 0")
            End If
            If cbSavete.Checked Then
                gSavete = True
                sendState.WriteLine("save_te = 1")
            Else
                gSavete = False
                sendState.WriteLine("save_te = 0")
            End If
            ' The flags optionA through optionL are written in a fixed order, one "= 1" or "= 0"
            ' line each. For D and G, the file name or process count follows on a line of its own,
            ' so any reader must expect that extra line.
            If cbOptionA.Checked Then
                sendState.WriteLine("optionA = 1")
            Else
                sendState.WriteLine("optionA = 0")
            End If
            If cbOptionB.Checked Then
                sendState.WriteLine("optionB = 1")
            Else
                sendState.WriteLine("optionB = 0")
            End If
            If cbOptionC.Checked Then
                sendState.WriteLine("optionC = 1")
            Else
                sendState.WriteLine("optionC = 0")
            End If
            If cbOptionD.Checked Then
                sendState.WriteLine("optionD = 1")
                sendState.WriteLine(tbFilename.Text)
            Else
                sendState.WriteLine("optionD = 0")
            End If
            If cbOptionE.Checked Then
                sendState.WriteLine("optionE = 1")
            Else
                sendState.WriteLine("optionE = 0")
            End If
            If cbOptionF.Checked Then
                sendState.WriteLine("optionF = 1")
            Else
                sendState.WriteLine("optionF = 0")
            End If
            If cbOptionG.Checked Then
                sendState.WriteLine("optionG = 1")
                sendState.WriteLine(tbNProcess.Text)
            Else
                sendState.WriteLine("optionG = 0")
            End If
            If cbOptionH.Checked Then
                sendState.WriteLine("optionH = 1")
            Else
                sendState.WriteLine("optionH = 0")
            End If
            If cbOptionI.Checked Then
                sendState.WriteLine("optionI = 1")
            Else
                sendState.WriteLine("optionI = 0")
            End If
            If cbOptionJ.Checked Then
                sendState.WriteLine("optionJ = 1")
            Else
                sendState.WriteLine("optionJ = 0")
            End If
            If cbOptionK.Checked Then
                sendState.WriteLine("optionK = 1")
            Else
                sendState.WriteLine("optionK = 0")
            End If
            If cbOptionL.Checked Then
                sendState.WriteLine("optionL = 1")
            Else
                sendState.WriteLine("optionL = 0")
            End If

        End Using
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' Any result other than Cancel is taken as a choice of folder.
        If fbdDir.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' The text box keeps the backslash form. gCurrentPath and the chdir change only on
            ' Update, while the main window's open-file dialog starts in the new folder at once.
            bwdDirName = fbdDir.SelectedPath
            txbWorkDir.Text = bwdDirName
            frmSEInterface.dlgOpenFile.InitialDirectory = bwdDirName
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        show_help(0, gSettingsID, sender, e)
    End Sub

    ''' <summary>
    ''' Hiding the box keeps its text, so it reappears if the option is ticked again.
    ''' </summary>
    Private Sub cbOptionG_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionG.CheckedChanged
        If cbOptionG.Checked Then
            tbNProcess.Visible = True
        Else
            tbNProcess.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as option G: the file name box is visible only while option D is ticked.
    ''' </summary>
    Private Sub cbOptionD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOptionD.CheckedChanged
        If cbOptionD.Checked Then
            tbFilename.Visible = True
        Else
            tbFilename.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other checkboxes, these two write their globals as soon as they change, outside
    ''' the load step, without waiting for Update.
    ''' </summary>
    Private Sub cbSave2gv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSave2gv.CheckedChanged, cbSavete.CheckedChanged
        If Not Init Then
            gSavete = cbSavete.Checked
            gSave2gv = cbSave2gv.Checked
        End If
    End Sub
End Class
