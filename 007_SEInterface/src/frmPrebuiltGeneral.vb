' Chooses a geometry file and help topic according to which shared form instance is running, then
' loads that file into the engine when Create is pressed. Closing only hides the window, so each
' instance stays alive and keeps matching its global reference.
Imports System.IO

''' <summary>
''' One window class for six prebuilt geometries; each global instance (gfrmOpenStarUnit,
''' gfrmPrebDropInChannel, gfrmBubbleInWedge, gfrmCatenoid, gfrmGraduatedCylinderWithVane,
''' gfrmCylinderWithVanes) loads its own data file; frmPrebuiltTheDrops and frmPrebBubbleInChannel
''' derive from it with their own file and help topic.
''' </summary>
Public Class frmPrebuiltGeneral

    ''' <summary>
    ''' Instances are matched by reference, so any instance not matched above, the
    ''' cylinder-with-vanes one included, gets the last file.
    ''' </summary>
    Protected Overridable Function geom_file() As String
        If Me Is gfrmOpenStarUnit Then Return "prebuilt\open_star_unit\open_star_unit.fe"
        If Me Is gfrmPrebDropInChannel Then Return "prebuilt\drop_in_channel\drop_in_channel.fe"
        If Me Is gfrmBubbleInWedge Then Return "prebuilt\bubble_in_wedge\bubble_in_wedge.fe"
        If Me Is gfrmCatenoid Then Return "prebuilt\drametor_catenoid\catman.fe"
        If Me Is gfrmGraduatedCylinderWithVane Then Return "prebuilt\graduated_cylinder\graduated_cylinder.fe"
        Return "prebuilt\cylinder_with_vanes\cylinder_with_vanes.fe"
    End Function

    Private Sub frmPrebuiltGeneral_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If Not frmSEInterface.tsbBuildMode.Enabled Then frmSEInterface.tsbBuildMode.Enabled = True
    End Sub

    Private Sub frmPrebuiltGeneral_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        gParNameValAcq = False
        ' The relative path is joined to bwdpath, the startup directory ending in a backslash.
        gOriginalFilename = bwdpath & geom_file()
        ' If the file is absent, the message uses the window caption as its title and nothing
        ' loads.
        If File.Exists(gOriginalFilename) Then
            LoadFEDMP(gOriginalFilename, True)
        Else
            show_message("Cannot find file " & gOriginalFilename, Text)
        End If
    End Sub

    Protected Overridable Function help_topic() As Integer
        If Me Is gfrmOpenStarUnit Then Return gPrebuiltOpenStarID
        ' Both vane-cylinder instances share one help topic, and every other unmatched instance
        ' falls back to the general one.
        If Me Is gfrmGraduatedCylinderWithVane Or Me Is gfrmCylinderWithVanes Then Return gPrebuiltCylindersID
        Return gPrebuiltGeometryID
    End Function

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        show_help(0, help_topic(), sender, e)
    End Sub
End Class
