''' <summary>
''' Bubble in a channel with a feature on its floor; gfrmPrebBubbleInTriangFeature loads the
''' triangular feature, gfrmPrebBubbleInRectFeature the rectangular one.
''' </summary>
Public Class frmPrebBubbleInChannel
    Inherits frmPrebuiltGeneral

    Public Sub New()
        Name = "frmPrebBubbleInChannel"
        labNotes.Text = "Create loads the bubble in a channel with a feature on its floor. Its parameters and scripts then appear in the Build control panel, where Reload applies changed values."
    End Sub

    Private Sub frmPrebBubbleInChannel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The title is chosen by object identity, not by any setting, so any instance other than
        ' the one held in gfrmPrebBubbleInTriangFeature, including a freshly created one, gets the
        ' rectangular title.
        If Me Is gfrmPrebBubbleInTriangFeature Then
            Text = "Bubble in Channel with Triangular Feature"
        Else
            Text = "Bubble in Channel with Rectangular Feature"
        End If
    End Sub

    Protected Overrides Function geom_file() As String
        ' This uses the same identity test as the Load handler, so the title and the geometry file
        ' always agree for an instance.
        If Me Is gfrmPrebBubbleInTriangFeature Then Return "prebuilt\bubble_in_channel\triangular_feature.fe"
        Return "prebuilt\bubble_in_channel\rectangular_feature.fe"
    End Function

    Protected Overrides Function help_topic() As Integer
        Return gPrebuiltBubbleInChannelID
    End Function
End Class
