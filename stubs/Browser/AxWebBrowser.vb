' Stand-in for Internet Explorer's WebBrowser ActiveX control (AxSHDocVw.AxWebBrowser), which needs
' COM and Windows. It fetches a page over HTTP but renders no HTML: it paints white and draws the
' loaded document's address.
Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Windows.Forms

Namespace Global.AxSHDocVw

    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Private _document As mshtml.HTMLDocumentClass

        Public Property OcxState As AxHost.State

        Public ReadOnly Property Document As Object
            Get
                Return _document
            End Get
        End Property

        Public Event DownloadComplete As EventHandler

        ' A failed fetch gives a short error page for the address asked for, as the browser does.
        ' DownloadComplete comes once before the new document is in place, as the control raises it,
        ' when Document is still Nothing on the first navigation, and again once it is.
        Public Sub Navigate2(ByVal URL As String)
            Dim address As String = URL
            Dim html As String
            RaiseEvent DownloadComplete(Me, EventArgs.Empty)
            Try
                Using response As WebResponse = WebRequest.Create(URL).GetResponse()
                    Using reader As New StreamReader(response.GetResponseStream())
                        html = reader.ReadToEnd()
                    End Using
                    address = response.ResponseUri.ToString()
                End Using
            Catch ex As Exception
                html = "<html><head><title>Cannot display the page</title></head><body><h1>" &
                    WebUtility.HtmlEncode(URL) & "</h1><p>" & WebUtility.HtmlEncode(ex.Message) & "</p></body></html>"
            End Try
            _document = New mshtml.HTMLDocumentClass(address, html)
            Invalidate()
            RaiseEvent DownloadComplete(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            e.Graphics.Clear(Drawing.Color.White)
            If _document IsNot Nothing Then e.Graphics.DrawString(_document.url, Font, Drawing.Brushes.Black, 4, 4)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
