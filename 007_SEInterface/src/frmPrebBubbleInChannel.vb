Imports System.IO

''' <summary>
''' Bubble in a channel with a feature on its floor; gfrmPrebBubbleInTriangFeature loads the
''' triangular feature, gfrmPrebBubbleInRectFeature the rectangular one.
''' </summary>
Public Class frmPrebBubbleInChannel

    Private Sub frmPrebBubbleInChannel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not frmSEInterface.tsbBuildMode.Enabled Then frmSEInterface.tsbBuildMode.Enabled = True
        If Me Is gfrmPrebBubbleInTriangFeature Then
            Text = "Bubble in Channel with Triangular Feature"
        Else
            Text = "Bubble in Channel with Rectangular Feature"
        End If
    End Sub

    Private Sub frmPrebBubbleInChannel_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gfrmPrebBubbleInTriangFeatureOpened = False
        gfrmPrebBubbleInRectFeatureOpened = False
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        gParNameValAcq = False
        If Me Is gfrmPrebBubbleInTriangFeature Then
            gOriginalFilename = bwdpath & "prebuilt\bubble_in_channel\triangular_feature.fe"
        Else
            gOriginalFilename = bwdpath & "prebuilt\bubble_in_channel\rectangular_feature.fe"
        End If
        If File.Exists(gOriginalFilename) Then
            LoadFEDMP(gOriginalFilename, True)
        Else
            show_message("Cannot find file " & gOriginalFilename, Text)
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        show_help(0, gPrebuiltBubbleInChannelID, sender, e)
    End Sub
End Class
