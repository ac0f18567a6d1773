''' <summary>
''' Wall-bound drops (prebuilt geometry 12): the general prebuilt window with its own file and help.
''' </summary>
Public Class frmPrebuiltTheDrops
    Inherits frmPrebuiltGeneral

    Public Sub New()
        Name = "frmPrebuiltTheDrops"
        Text = "The Drops"
        labNotes.Text = "Create loads drops sitting on walls. Their parameters and scripts then appear in the Build control panel, where Reload applies changed values."
    End Sub

    Protected Overrides Function geom_file() As String
        Return "prebuilt\the_drops\the_drops.fe"
    End Function

    Protected Overrides Function help_topic() As Integer
        Return gPrebuiltTheDropsID
    End Function
End Class
