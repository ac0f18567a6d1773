Imports System.IO

''' <summary>
''' Wall-bound drops (prebuilt geometry 12).
''' </summary>
Public Class frmPrebuiltTheDrops

    Private Sub frmPrebuiltTheDrops_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not frmSEInterface.tsbBuildMode.Enabled Then frmSEInterface.tsbBuildMode.Enabled = True
    End Sub

    Private Sub frmPrebuiltTheDrops_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        gfrmPrebuiltTheDropsOpened = False
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\the_drops\the_drops.fe"
        If File.Exists(gOriginalFilename) Then
            LoadFEDMP(gOriginalFilename, True)
        Else
            show_message("Cannot find file " & gOriginalFilename, Text)
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        show_help(0, gPrebuiltTheDropsID, sender, e)
    End Sub
End Class
