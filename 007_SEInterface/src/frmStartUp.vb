''' <summary>
''' A start-up menu that hides itself and forwards each button to another part of the program. The
''' buttons open a file, load a prebuilt model through FindPlugins, import geometry, or open the
''' help window. Closing only hides the form, so the same instance can be shown again.
''' </summary>
Public Class frmStartUp

    Private Sub frmStartUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub frmStartUp_close(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True ' don't dispose, we reuse this form
        Hide()
    End Sub

    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
        Me.Hide()
        ' Reuses the main form's menu handler, passing on this button's sender and event
        ' arguments.
        frmSEInterface.mnuLoadDF_Click(sender, e)
    End Sub

    Private Sub btnLoadPrebuilt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadPrebuilt.Click
        Me.Hide()
        Call FindPlugins()
    End Sub

    Private Sub btnImportGeom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportGeom.Click
        Me.Hide()
        frmSEInterface.mnuImportSTL_Click(sender, e)
    End Sub

    Private Sub btnTutorials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTutorials.Click
        Me.Hide()
        gfrmHtmlHelp.Show()
        gfrmHtmlHelp.lbMajor.SelectedIndex = 2
        ' WinForms raises SelectedIndexChanged only when the index actually changes, so the direct
        ' call makes the page load even if index 2 was already selected.
        gfrmHtmlHelp.lbMajor_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub btnWhatIsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWhatIsNew.Click
        Me.Hide()
        gfrmHtmlHelp.Show()
        gfrmHtmlHelp.lbMajor.SelectedIndex = 3
        gfrmHtmlHelp.lbMajor_SelectedIndexChanged(sender, e)
    End Sub

End Class
