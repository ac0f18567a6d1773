' Lets the user pick a mesh convergence level for a parameter sweep and writes the matching
' one-line command to the file named by PSFdirectory joined with sesFileName. Callers set those
' two fields before showing the form. Closing only hides it, so the same instance and its
' radio-button choice carry over between uses.
Imports System.ComponentModel

Public Class frmPSSetup
    Public myDialogResult As DialogResult
    Public PSFdirectory As String = ""
    Public sesFileName As String = ""

    Private Sub frmRuntimeDmp_close(ByVal sender As System.Object, ByVal e As CancelEventArgs) Handles Me.Closing
        'In the Closing event, the 'e' argument is set to 'false' (cancel = false ) by default.  
        'Here the 'e' argument is set 'true' (cancel = true), meaning do not close the form; it is hidden instead.

        e.Cancel = True

        Hide()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Hide()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' Only the rough and fine choices update gPSMeshSetting and gMeshResolutionStringF; the
        ' other choices keep their earlier values, yet the combined string below is still rebuilt
        ' from them.
        If rbRoughMesh.Checked Then
            gPSMeshSetting = 1

            gMeshResolutionStringF = "rough convergence; "
        ElseIf rbFineMesh.Checked Then
            gPSMeshSetting = 2

            gMeshResolutionStringF = "fine convergence; "
        End If

        gFineMeshSettingString = gResolutionIdxStringF & gMeshResolutionStringF

        Try

            ' The path is plain concatenation, so PSFdirectory must already end with a separator.
            ' An existing file is overwritten, and if no button is checked it is left empty.
            Using sw As New IO.StreamWriter(PSFdirectory & sesFileName)
                If rbRoughMesh.Checked Then
                    sw.WriteLine("ps_conv_run_rough")
                ElseIf rbMedMesh.Checked Then
                    sw.WriteLine("ps_conv_run_medium")
                ElseIf rbFineMesh.Checked Then
                    sw.WriteLine("ps_conv_run_fine")
                ElseIf rbVeryFineMesh.Checked Then
                    sw.WriteLine("ps_conv_run_vfine")
                ElseIf rbUserSpecMesh.Checked Then
                    sw.WriteLine("ps_conv_run_current")
                End If
            End Using

        Catch ex As Exception
            show_message("Error in generating file '" & PSFdirectory & sesFileName & "'", "Parameter Sweeping Function")
        End Try

        ' Close raises Closing, which cancels and hides, and this happens even after a write
        ' error.
        Close()
    End Sub

End Class
