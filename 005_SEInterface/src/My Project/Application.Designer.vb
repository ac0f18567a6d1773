Namespace My
    ''' <summary>The program's start: the viewer window is its main form.</summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SE_Interface.My.Forms.frmSEViewer
        End Sub
    End Class
End Namespace
