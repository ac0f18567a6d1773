' Places the prebuilt NC tank form to the right of the OpenGL area and below the main interface,
' then enables toolbar buttons, sets the prebuilt file paths and opens the tank. Closing the
' window only hides it. The Close button also disables and hides the tank colour button.
Imports System
Imports System.ComponentModel


Partial Public Class frmPrebNCTank
    Inherits System.Windows.Forms.Form


    Private Sub frmPrebClosedTanks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The top edge sits one pixel above the main interface's bottom. With a work height of
        ' 1000, an interface height of 100 and an output height of 200, the top is at 99 and the
        ' height is 701, which fills down to the output area.
        Me.SetDesktopLocation(gWin_OGL_width, frmSEInterface.Height - 1)
        Me.Width = gWin_work_area_width - gWin_OGL_width
        Me.Height = gWin_work_area_height - frmSEInterface.Height + 1 - gWin_output_height

        If gfrmSEInterface.tsbTankColor.Enabled = False Then gfrmSEInterface.tsbTankColor.Enabled = True


        If frmSEInterface.tsbBuildMode.Enabled = False Then
            frmSEInterface.tsbBuildMode.Enabled = True
        End If


        FILE_NAME = fwdpath & "prebuilt\cyl_section_ellip_dome_xyz\preb_ringbaf.ses"


        File_Name_Vane = fwdpath & "prebuilt\cyl_section_ellip_dome_xyz\preb_vanes.fe"
        File_Name_Vane_script = fwdpath & "prebuilt\cyl_section_ellip_dome_xyz\preb_vanes_sript.ses"

        ' This is cleared on every load before the tank is opened.
        gSpecialScriptFilename = ""
        Open_Prebuilt_NCTank(sender, e)

    End Sub

    Private Sub frmPrebClosedTanks_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gfrmPrebNCTankOpened = False
        ' Cancelling turns the close into a hide, so the same form instance can be shown again.
        e.Cancel = True
        Me.Hide()
        load_initial = True

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()

        gfrmPrebNCTankOpened = False

        gfrmSEInterface.tsbTankColor.Enabled = False
        gfrmSEInterface.tsbTankColor.Visible = False

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        show_help(0, gPrebuiltNCTankID, sender, e)

    End Sub

End Class
