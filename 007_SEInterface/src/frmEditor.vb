' Holds the editor form's fields: two public colors, a FastColoredTextBox marker style, a Boolean
' flag, three integers and a string, each at its type's default until assigned.
Imports FastColoredTextBoxNS

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.CLSCompliant(True)> _
Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Public HighlightColor As Color
    Public HighlightColor_1 As Color

    Private IgnoreChanges As Boolean

    Private SameWordsStyle As MarkerStyle

    Private TopPage As Integer
    Private InitialSelectionLength As Integer
    Private InitialSelectionStart As Integer
    ''' <summary>
    ''' Dim at class level makes this field Private, like the ones above it.
    ''' </summary>
    Dim openedfilehistory As String

End Class
