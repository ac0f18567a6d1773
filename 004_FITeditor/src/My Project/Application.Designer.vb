Namespace My
    ''' <summary>The program's start: the editor window is its main form.</summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FIT_editor.My.Forms.frmEditor
        End Sub
    End Class
End Namespace
