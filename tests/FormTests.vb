' The forms as the program builds them, shown, against an HttpListener that they reach at 127.0.0.1
' (frmQuote as its proxy) and that answers each request through Answer (Nothing gives 404).
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit creates a new instance for each test, so every test gets its own listener on a fresh port.
''' Each test sets Answer to choose the replies, and Dispose clears any proxy a test installed.
''' Tests run one at a time because they share WebRequest.DefaultWebProxy.
''' </summary>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly listener As New HttpListener()
    Private ReadOnly port As Integer
    ''' <summary>
    ''' Until a test assigns its own function, every request gets a 404.
    ''' </summary>
    Private Answer As Func(Of Uri, String) = Function(url) Nothing

    Public Sub New()
        ' Binding to port 0 lets the system pick a free port, which is read and then released so
        ' that HttpListener can bind it.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        listener.Prefixes.Add("http://+:" & port & "/")
        listener.Start()
        ' Serve runs on a pool thread so requests are answered while the test thread is blocked in
        ' a click or a pump loop.
        Threading.Tasks.Task.Run(AddressOf Serve)
    End Sub

    Private Sub Serve()
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                ' Closing the listener in Dispose makes GetContext throw HttpListenerException,
                ' which ends this thread.
                context = listener.GetContext()
            Catch ex As HttpListenerException
                Return
            End Try
            ' Answer is read again on each request, so reassigning it partway through a test
            ' changes only later replies.
            Dim body As String = Answer(context.Request.Url)
            If body Is Nothing Then
                context.Response.StatusCode = 404
            Else
                Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(body)
                context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            End If
            context.Response.Close()
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Cleared so that later tests make direct requests instead of going to this closed
        ' listener.
        WebRequest.DefaultWebProxy = Nothing
        listener.Close()
    End Sub

    ' Pumps messages, so that frmQuote's Timer ticks, until done or five seconds have passed.
    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(5)
        ' If the deadline passes first, the loop just returns and the test's following Assert
        ' reports the failure.
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    <Fact>
    Public Sub GetShowsThePageMarkupAndAddress()
        Dim page As String = "<html><body><h1>Week 15</h1></body></html>"
        Answer = Function(url) If(url.AbsolutePath = "/", page, Nothing)
        Using form As New Week1502.frmMain()
            form.Show()
            form.txtURL.Text = "http://127.0.0.1:" & port
            ' The first Get on a new window, when DownloadComplete comes before any document is in place.
            form.btnGet.PerformClick()
            Assert.Equal(page, form.txtHTML.Text)
            ' The address comes back from the response URI, which adds the trailing slash.
            Assert.Equal("http://127.0.0.1:" & port & "/", form.txtURL.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BrowserAndHtmlBringTheirPaneToTheFront()
        Using form As New Week1502.frmMain()
            form.Show()
            ' A lower child index means the control is nearer the front of the z-order.
            Assert.True(form.Controls.GetChildIndex(form.txtHTML) < form.Controls.GetChildIndex(form.axBrowser))
            form.rdoBrowser.PerformClick()
            Assert.True(form.Controls.GetChildIndex(form.axBrowser) < form.Controls.GetChildIndex(form.txtHTML))
            form.rdoHTML.PerformClick()
            Assert.True(form.Controls.GetChildIndex(form.txtHTML) < form.Controls.GetChildIndex(form.axBrowser))
        End Using
    End Sub

    <Fact>
    Public Sub MonitorShowsTheReformattedQuoteAndKeepsTryingAfterAnError()
        ' The reply only comes for the trimmed symbol ABC with fields nl, so the padded input must
        ' be trimmed before the request is sent.
        Answer = Function(url) If(url.AbsolutePath = "/d/quotes.csv" AndAlso url.Query = "?s=ABC&f=nl", """ABC Inc"",<b>12.5</b>", Nothing)
        ' Sending requests through the listener as a proxy gives it the full absolute URL, so any
        ' host in the form's address still arrives here.
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
        Using form As New Week1502.frmQuote()
            form.Show()
            form.txtSymbol.Text = " ABC "
            form.btnMonitor.PerformClick()
            PumpUntil(Function() form.lblResult.Text <> "Monitor is OFF")
            Assert.Equal("ABC Inc :  12.5 ", form.lblResult.Text)
            Assert.Equal("Stop", form.btnMonitor.Text)
            ' From here every request gets a 404, which must show the error text while the timer
            ' stays enabled.
            Answer = Function(url) Nothing
            PumpUntil(Function() form.lblResult.Text = "Quote not available")
            Assert.Equal("Quote not available", form.lblResult.Text)
            Assert.True(form.Timer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub StopAndANewSymbolEachTurnTheMonitorOff()
        Using form As New Week1502.frmQuote()
            form.Show()
            ' The loop runs twice: first turning the monitor off with a second click, then by
            ' editing the symbol.
            For Each turnOff As Action In {Sub() form.btnMonitor.PerformClick(), Sub() form.txtSymbol.Text = "XYZ"}
                form.btnMonitor.PerformClick()
                Assert.True(form.Timer.Enabled)
                turnOff()
                Assert.Equal("Monitor is OFF", form.lblResult.Text)
                Assert.Equal("Monitor", form.btnMonitor.Text)
                Assert.False(form.Timer.Enabled)
            Next
        End Using
    End Sub

End Class
