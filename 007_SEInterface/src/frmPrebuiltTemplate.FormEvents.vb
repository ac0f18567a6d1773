' Sizes this form to fill the work area to the right of the OpenGL width and below frmSEInterface,
' then fills rtBox with the stored notes. Closing is cancelled, so the instance is hidden rather
' than disposed, and every prebuilt-template open flag is cleared.
Imports System.ComponentModel

Partial Public Class frmPrebuiltTemplate
    Inherits System.Windows.Forms.Form

    Public Sub frmPrebuiltTemplate_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        Me.SetDesktopLocation(gWin_OGL_width, frmSEInterface.Height - 1)      'Move the Form
        Me.Width = gWin_work_area_width - gWin_OGL_width          'x-size of Form
        ' The +1 makes up for the top edge being placed one pixel up, at Height - 1.
        Me.Height = gWin_work_area_height - frmSEInterface.Height + 1 - gWin_output_height          'y-size of Form

        If Not frmSEInterface.tsbBuildMode.Enabled Then
            frmSEInterface.tsbBuildMode.Enabled = True
        End If

        tbIntlz()
        rtBox.Clear()
        ' Only the first gNotesSiz entries of gNotes are shown; zero leaves rtBox empty.
        If gNotesSiz > 0 Then
            For i = 0 To gNotesSiz - 1
                rtBox.AppendText(gNotes(i) + ControlChars.NewLine)
            Next
        End If
    End Sub

    'All Closing form event use this code to prevent dispose            
    Private Sub frmPrebuiltTemplate_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        gfrmPrebuiltTemplateACCCOpened = False
        gfrmPrebuiltTemplateVPROpened = False
        gfrmPrebuiltTemplateOpened = False
        gfrmPrebBubbleInTriangFeatureOpened = False
        gfrmPrebBubbleInRectFeatureOpened = False

        ' Cancelling keeps the form alive so it can be shown again after Hide.
        e.Cancel = True
        Me.Hide()
        load_initial = True
    End Sub

End Class
