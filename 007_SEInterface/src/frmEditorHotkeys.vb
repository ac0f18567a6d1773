''' <summary>
''' Shows a rich text box whose whole text becomes bulleted items on load; the selection is then
''' collapsed so nothing stays highlighted, and an Escape key-down, on either the form or the text
''' box, closes the form.
''' </summary>
Public Class frmEditorHotkeys

    Private Sub frmEditorHotkeys_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.Escape Then Me.Close()
    End Sub

    Private Sub RichTextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RichTextBox1.KeyDown
        If e.KeyValue = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmEditorHotkeys_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        RichTextBox1.SelectAll()
        RichTextBox1.SelectionBullet = True
        RichTextBox1.SelectionLength = 0
    End Sub

End Class
