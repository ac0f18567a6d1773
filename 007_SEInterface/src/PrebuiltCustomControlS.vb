''' <summary>
''' Unlike PrebuiltCustomControl, this has no slider and does not filter typed text.
''' </summary>
Public Class PrebuiltCustomControlS
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub
End Class
