''' <summary>
''' Form class declared here with no members of its own.
''' </summary>
Public Class frmIntegerInput
    Inherits System.Windows.Forms.Form
End Class
