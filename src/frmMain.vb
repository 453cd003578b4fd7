Partial Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtURL.Text = "http://college.example"
    End Sub

    Private Sub btnGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGet.Click
        axBrowser.Navigate2(txtURL.Text)
    End Sub

    ''' <summary>
    ''' Both panes share one rectangle, so sending one back shows the other. HTML starts checked and
    ''' axBrowser is added to Controls last, which leaves it behind.
    ''' </summary>
    Private Sub rdoHTML_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoHTML.CheckedChanged
        axBrowser.SendToBack()
    End Sub

    Private Sub rdoBrowser_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoBrowser.CheckedChanged
        txtHTML.SendToBack()
    End Sub

    Private Sub axBrowser_DownloadComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles axBrowser.DownloadComplete
        Dim doc As mshtml.HTMLDocumentClass

        ' The control also raises this before a document is in place, or for a document that isn't HTML.
        doc = TryCast(axBrowser.Document, mshtml.HTMLDocumentClass)
        If doc Is Nothing Then Exit Sub
        ' This is the parsed document serialised again, not the raw bytes received.
        txtHTML.Text = doc.documentElement.outerHTML
        txtURL.Text = doc.url
    End Sub
End Class
