' On load, points FILE_NAME and FILE_FREESURF at the prism.fe and prism_freesurf.ses files in
' bwdpath's prebuilt\NPrism folder.
Partial Public Class Plugin
    Inherits System.Windows.Forms.Form

    Private Sub frmNPrism_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FILE_NAME = bwdpath & "prebuilt\NPrism\prism.fe"
        FILE_FREESURF = bwdpath & "prebuilt\NPrism\prism_freesurf.ses"

    End Sub


End Class
