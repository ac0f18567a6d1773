' Fits this drop form into the work area beside the OpenGL window and below the main interface,
' and points the shared path and script filenames at the prebuilt solid and liquid drop files;
' closing hides the form instead of disposing it and brings back the graph and parameter windows.
Partial Public Class frmPrebSurfDrop
    Inherits System.Windows.Forms.Form

    Private Sub frmPrebSurfDrop_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetDesktopLocation(gWin_OGL_width, frmSEInterface.Height - 1)
        Width = gWin_work_area_width - gWin_OGL_width
        ' The +1 matches the one-pixel overlap with the main form set above.
        Height = gWin_work_area_height - frmSEInterface.Height + 1 - gWin_output_height

        If frmSEInterface.tsbBuildMode.Enabled = False Then
            frmSEInterface.tsbBuildMode.Enabled = True
        End If

        ' Runs both handlers once so their effects match the initial text.
        tbNumberSolidDrop_TextChanged(sender, e)
        tbNumberLiquidDrop_TextChanged(sender, e)
        gSpecialScriptFilename = ""
        gCurrentPath = fwdpath + "prebuilt" + "/solid_liquid_drops"
        ' Chr(34) quotes the path so spaces survive in the command.
        SendCommand("chdir " + Chr(34) + gCurrentPath + Chr(34), gSEProcess)

        FE_FILE_NAME = fwdpath + "prebuilt\solid_liquid_drops\preb_solid_drop.fe"
        FILE_NAME = fwdpath + "prebuilt\solid_liquid_drops\preb_solid_drop.ses"
        FILE_NAME_1 = fwdpath + "prebuilt\solid_liquid_drops\preb_liquid_drop.ses"
    End Sub


    Private Sub frmPrebSurfDrop_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gfrmPrebSurfDropOpened = False
        gfrmtegraph.Visible = True
        gfrmtegraphOpened = True
        gfrmParameters.Visible = True
        gfrmParametersOpened = True
        ' Cancelling the close keeps this instance alive for reuse.
        e.Cancel = True
        Me.Hide()
        load_initial = True
    End Sub

End Class
