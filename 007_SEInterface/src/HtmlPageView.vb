''' <summary>
''' Stand-in for the page view of the csv converter (a WebBrowser in the designer): Mono has no
''' browser engine behind WebBrowser, so the page is shown as its HTML text.
''' </summary>
Public Class HtmlPageView
    Inherits TextBox

    Public Sub New()
        Multiline = True
        [ReadOnly] = True
        ScrollBars = ScrollBars.Both
    End Sub

    Public Property DocumentText As String
        Get
            Return Text
        End Get
        Set(ByVal value As String)
            Text = value
        End Set
    End Property
End Class
