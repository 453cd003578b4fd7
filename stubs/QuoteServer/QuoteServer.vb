' Stand-in for the public quote server that frmQuote asks for /d/quotes.csv?s=<symbol>&f=<fields>.
' It is reached as an HTTP proxy: it listens on 127.0.0.1 at the port given first on its command line
' and answers from the data file given second (symbol,name,price a line), read again on every request.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module QuoteServer

    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim requestLine() As String = reader.ReadLine().Split(" "c)
                Do While reader.ReadLine() <> ""
                Loop
                Dim body As String = Nothing
                If requestLine(0) = "GET" Then body = Answer(New Uri(New Uri("http://localhost/"), requestLine(1)), args(1))
                Dim reply() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 " & If(body Is Nothing, "404 Not Found", "200 OK") & vbCrLf &
                    "Content-Type: text/plain" & vbCrLf & "Content-Length: " & Len(body) & vbCrLf & vbCrLf & body)
                stream.Write(reply, 0, reply.Length)
            End Using
        Loop
    End Sub

    ' One CSV line with the fields that f names, in its order (n the name in quotes, l the last price),
    ' or Nothing for another path or a symbol that the data file lacks.
    Function Answer(ByVal url As Uri, ByVal dataFile As String) As String
        If url.AbsolutePath <> "/d/quotes.csv" Then Return Nothing
        Dim query As Specialized.NameValueCollection = Web.HttpUtility.ParseQueryString(url.Query)
        Dim symbol As String = Trim(query("s"))
        For Each line As String In File.ReadAllLines(dataFile)
            Dim cells() As String = line.Split(","c)
            If symbol <> "" AndAlso String.Equals(cells(0).Trim(), symbol, StringComparison.OrdinalIgnoreCase) Then
                Dim fields As New List(Of String)
                For Each field As Char In If(query("f"), "")
                    Select Case field
                        Case "n"c : fields.Add(ControlChars.Quote & cells(1).Trim() & ControlChars.Quote)
                        Case "l"c : fields.Add(cells(2).Trim())
                    End Select
                Next
                Return String.Join(",", fields)
            End If
        Next
        Return Nothing
    End Function

End Module
