''' <summary>
''' Fills the about box's labels on load, combining fixed program, affiliation, version and
''' web-address text with the global gSEFITVersion string, and closes the dialog from its button.
''' </summary>
Public Class frmAboutFIT
    Private Sub frmAboutFIT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' vbNewLine separators put each item on its own line of the label.
        lblAboutSE.Text = "Surface Evolver" + vbNewLine + _
                          "Example Author, Example University" + vbNewLine + _
                          "Version 2.70a" + vbNewLine + _
                          "August 27, 2013"
        lblURL.Text = "http://evolver.example/evolver.html"
        lblAboutSEFIT.Text = "SE-FIT: Surface Evolver - Fluid Interface Tool" + vbNewLine + _
            "Example Institute" + vbNewLine + _
            gSEFITVersion + vbNewLine
        lblURLSEFIT.Text = "http://sefit.example/"

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub lblAbout_Click(sender As Object, e As EventArgs) Handles lblAboutSEFIT.Click

    End Sub

    Private Sub lblURLSEFIT_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblURLSEFIT.LinkClicked

    End Sub
End Class
