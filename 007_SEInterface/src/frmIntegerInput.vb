Public Class frmIntegerInput
End Class
