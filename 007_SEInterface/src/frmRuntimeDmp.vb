' Collects dump settings for a convergence run and, on Run, sends them as commands to the
' gSEProcess session before calling ConvergenceRun. The form derives an output name from
' gLastFEDMP and makes a timestamped folder under fwdpath's work directory. It then applies the
' chosen mesh setting and turns dumping back off once the run returns. Closing only hides the
' form.
Imports System.ComponentModel

Public Class frmRuntimeDmp

    Private Sub frmRuntimeDmp_close(sender As Object, e As CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Hide()
    End Sub

    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        Me.Hide()

        ' Fallback name, used when gLastFEDMP is empty.
        Dim outFilename As String = gSessionID + "_inputFile"
        If (gLastFEDMP.Length > 0) Then
            outFilename = gLastFEDMP
            ' A dot counts as an extension only if it follows the last slash. So "C:\run.v2\model"
            ' is left whole, while "C:\runs\model.fe" becomes "C:\runs\model".
            If gLastFEDMP.LastIndexOf("."c) > Math.Max(gLastFEDMP.LastIndexOf("\"c), gLastFEDMP.LastIndexOf("/"c)) Then
                outFilename = outFilename.Substring(0, gLastFEDMP.LastIndexOf("."c)) ' Remove the extension from the string
            End If
            ' Separators are made uniform so that one search for "/" can strip the folder part.
            ' "C:/runs/model" ends as "model".
            If outFilename.Contains("\") Then
                outFilename = outFilename.Replace("\", "/")
            End If
            If outFilename.Contains("/") Then
                Dim startIndex As Integer = (outFilename.LastIndexOf("/"c)) + 1
                outFilename = outFilename.Substring(startIndex, outFilename.Length - startIndex)
            End If
        End If

        ' The session gets forward slashes, while MkDir gets backslashes.
        Dim dumppath As String = fwdpath + "work\".Replace("\", "/") + "Convergence_Run" + "_" + Now.ToString("yyyyMMdd_HHmmss") + "/"
        MkDir(dumppath.Replace("/", "\"))
        SendCommand("dumppath := """ + dumppath + """", gSEProcess)

        SendCommand("output_file_name := """ + outFilename + """", gSEProcess)

        ' Dumping is set to 2 here for the run and reset to 0 after ConvergenceRun returns.
        SendCommand("do_dump_inx := 2", gSEProcess)

        ' The box text goes into the command unchecked.
        SendCommand("do_dump_interval := " + tbDMPFreq.Text, gSEProcess)

        If rbRoughMesh.Checked = True Then
            ' The session reads the settings file only when sefit_op_files_upload_idx is 1. The
            ' next command then applies the setting.
            SendCommand("if sefit_op_files_upload_idx == 1 then {read """ + fwdpath + "lib/mesh_rough_conv_setting.ses" + """}", gSEProcess)
            SendCommand("rough_mesh_conv_setting", gSEProcess)
        ElseIf rbMedMesh.Checked = True Then
            SendCommand("if sefit_op_files_upload_idx == 1 then {read """ + fwdpath + "lib/mesh_medium_conv_setting.ses" + """}", gSEProcess)
            SendCommand("medium_mesh_conv_setting", gSEProcess)
        ElseIf rbFineMesh.Checked = True Then
            SendCommand("if sefit_op_files_upload_idx == 1 then {read """ + fwdpath + "lib/mesh_fine_conv_setting.ses" + """}", gSEProcess)
            SendCommand("fine_mesh_conv_setting", gSEProcess)
        ElseIf rbVeryFineMesh.Checked = True Then
            SendCommand("if sefit_op_files_upload_idx == 1 then {read """ + fwdpath + "lib/mesh_very_fine_conv_setting.ses" + """}", gSEProcess)
            SendCommand("very_fine_mesh_conv_setting", gSEProcess)
        ElseIf rbUserSpecMesh.Checked = True Then
            ' Threshold, maximum and old maximum all start at the longest edge that is not fixed.
            SendCommand("length_threshold := max(edge where not fixed, length)", gSEProcess)
            SendCommand("length_threshold_max := length_threshold", gSEProcess)
            SendCommand("length_threshold_max_old := length_threshold_max", gSEProcess)
        End If

        parameterUpdate()
        histogramUpdate()
        utility_win_display_mode(4)
        ConvergenceRun()

        SendCommand("do_dump_inx := 0", gSEProcess)
    End Sub
End Class
