''' <summary>
''' Lets the user pick a prebuilt geometry. Each button does one of three things: it calls a
''' prebuilt_* routine, it switches the utility window to a numbered display mode and stores the
''' same number in gUtility_win_prebuilt_geom_id, or it clears gParNameValAcq and loads a stored .fe
''' file under bwdpath through LoadFEDMP. Every handler with a body ends by hiding the form. The
''' Closing handler also turns a close into a hide, so one instance keeps its state and can be shown
''' again. At load time, each button on the third tab gets its tooltip from its own Tag.
''' </summary>
Public Class frmPrebGeoms
    Private Sub frmPrebGeoms_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myButton As Windows.Forms.Button
        ' Because the loop variable is a Button, every control placed directly on TabPage3 must be
        ' a Button. Each of them also needs a non-null Tag, since Tag.ToString is called without a
        ' check.
        For Each myButton In Me.TabPage3.Controls
            ToolTip2.SetToolTip(myButton, myButton.Tag.ToString)
        Next
    End Sub

    Private Sub frmPrebGeoms_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = True 'this cancels the close event.
        Me.Hide() 'hide the form instead
    End Sub

    Private Sub btnNPrism_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNPrism.Click
        ' The display mode and the stored id are set to the same number, 6 here and 12 for the
        ' drops, so the utility window and the shared id agree on which geometry is active.
        utility_win_display_mode(6)
        gUtility_win_prebuilt_geom_id = 6
        Me.Hide()

    End Sub

    Private Sub btnBubbleInwedge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBubbleInWedge.Click
        Call prebuilt_bubble_in_wedge()
        Me.Hide()


    End Sub

    Private Sub btnCylWVane_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCylWVane.Click
    End Sub

    Private Sub btnCCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCCC.Click
        ' The click's own sender and e are forwarded to prebuilt_ACCC, as they are for the
        ' triangle, cones and capillary routines below.
        Call prebuilt_ACCC(sender, e)
        Me.Hide()
    End Sub

    Public Sub btnVPR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVPR.Click
        ' Every file-loading handler here uses the same three steps: reset the flag, store the
        ' path in the shared gOriginalFilename, then pass that path to LoadFEDMP with True.
        ' bwdpath is joined with no separator, so it must end in a backslash.
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\vane_partit_rect\vane_partit_rect.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()
    End Sub

    Private Sub btnGraduatedCylinder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraduatedCylinder.Click
        Call prebuilt_graduated_cylinder_ice_cone_section()
        Me.Hide()
    End Sub

    Private Sub btnCylinderWVanes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCylinderWVanes.Click
        Call prebuilt_cylinder_populated_with_vanes()
        Me.Hide()
    End Sub

    Private Sub btnDrops_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrops.Click
        ' The drops window is shown first, and this form hides itself last, which leaves
        ' gfrmPrebuiltTheDrops in front.
        gfrmPrebuiltTheDrops.Show()

        utility_win_display_mode(12)
        gUtility_win_prebuilt_geom_id = 12
        Me.Hide()
    End Sub

    Private Sub btnOpenStar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenStar.Click
        Call prebuilt_open_star_vane_array()
        Me.Hide()

    End Sub

    Private Sub btnDropChannel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropChannel.Click
        Call prebuilt_drop_in_channel()
        Me.Hide()

    End Sub

    Private Sub btnBubbleTriangFeature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBubbleTriangFeature.Click
        Call prebuilt_bubble_in_triangle_feature(sender, e)
        Me.Hide()

    End Sub

    ''' <summary>
    ''' The Handles clause ties this handler to btnSurfaceInCones, so clicks on that button reach
    ''' prebuilt_surface_in_cones.
    ''' </summary>
    Private Sub btnBubbleRectangFeature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSurfaceInCones.Click
        Call prebuilt_surface_in_cones(sender, e)
        Me.Hide()
    End Sub

    Private Sub btnCurvedCapillary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCurvedCapillary.Click
        Call prebuilt_curved_capillary(sender, e)
        Me.Hide()
    End Sub

    Private Sub btnQuad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnQuad.Click
        gParNameValAcq = False
        ' Same reset, store and load steps as btnVPR; only the subfolder and file name under
        ' prebuilt differ.
        gOriginalFilename = bwdpath & "prebuilt\drametor_quad\quad_m.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btnCatenoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCatenoid.Click
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\drametor_catenoid\catman.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btn2bubbles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2bubbles.Click
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\drametor_2_bubbles\bubble2.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btn3n2bubbles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3n2bubbles.Click
        gParNameValAcq = False
        ' This file sits in its own folder with a one-character name, so the folder part of the
        ' path is what tells it apart from the four-around-two file.
        gOriginalFilename = bwdpath & "prebuilt\drametor_3_around_2_bubbles\3.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btn4n2bubbles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn4n2bubbles.Click
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\drametor_4_around_2_bubbles\4.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btnBridge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBridge.Click
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\drametor_bridge\bridge.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btnRingBlob_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRingBlob.Click
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\drametor_ring_blob\ringblob.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btnTankBaseExposed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTankBaseExposed.Click
        gParNameValAcq = False
        ' Because the path is kept in gOriginalFilename before loading, any later code that reads
        ' that global sees this tank file as the current one.
        gOriginalFilename = bwdpath & "prebuilt\drametor_cylindrical_tank\tankex.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btnStringFlower_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStringFlower.Click
        gParNameValAcq = False
        gOriginalFilename = bwdpath & "prebuilt\drametor_flower\flower.fe"
        Call LoadFEDMP(gOriginalFilename, True)
        Me.Hide()

    End Sub

    Private Sub btnChannelNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChannelNet.Click
        ' channel_net is reached on the My.Forms default instance of frmSEInterface, so it works
        ' on that shared form rather than on a new copy.
        Call My.Forms.frmSEInterface.channel_net(sender, e)
        Me.Hide()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenWedgeChannel.Click
    End Sub
End Class
