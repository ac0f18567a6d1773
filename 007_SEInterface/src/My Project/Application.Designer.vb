Namespace My
    ''' <summary>The program's start: the main window frmSEInterface (its default instance) is the main form.</summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SE_Interface.My.Forms.frmSEInterface
        End Sub
    End Class
End Namespace
