Partial Public Class frmNPrism
    Inherits System.Windows.Forms.Form

    Private Sub frmNPrism_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form sits right of the OpenGL area and one pixel above the main window's bottom
        ' edge, so the two windows overlap by one pixel.
        SetDesktopLocation(gWin_OGL_width, frmSEInterface.Height - 1)
        ' The form fills the work area width not taken by the OpenGL area.
        Me.Width = gWin_work_area_width - gWin_OGL_width
        ' The +1 matches the one-pixel overlap at the top, so the bottom lands just above the
        ' output area. Example: work area 1000, main window 100, output 200 gives 1000 - 100 + 1 -
        ' 200 = 701.
        Me.Height = gWin_work_area_height - frmSEInterface.Height + 1 - gWin_output_height

        If frmSEInterface.tsbBuildMode.Enabled = False Then frmSEInterface.tsbBuildMode.Enabled = True

        ' bwdpath is joined with no separator, so it must end with a backslash.
        FILE_NAME = bwdpath & "prebuilt\NPrism\prism.fe"
        FILE_FREESURF = bwdpath & "prebuilt\NPrism\prism_freesurf.ses"

        gSpecialScriptFilename = ""

    End Sub


End Class
