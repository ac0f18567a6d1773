Partial Public Class frmPrebuiltTemplate
    Inherits System.Windows.Forms.Form

End Class
