' Stand-in for the MSHTML document (COM interop mshtml.HTMLDocumentClass) that AxWebBrowser hands
' on: only the address it was loaded from and the markup received.
Namespace Global.mshtml

    Public Class HTMLDocumentClass

        Public Sub New(ByVal address As String, ByVal markup As String)
            url = address
            documentElement = New HTMLHtmlElementClass(markup)
        End Sub

        Public ReadOnly Property url As String

        Public ReadOnly Property documentElement As HTMLHtmlElementClass

    End Class

    Public Class HTMLHtmlElementClass

        Public Sub New(ByVal markup As String)
            outerHTML = markup
        End Sub

        Public ReadOnly Property outerHTML As String

    End Class

End Namespace
