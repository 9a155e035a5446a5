' Market-data stand-in. The program reads quotes and market statistics from web sites with fixed
' host names (tw.stock.yahoo.com, money.hinet.net, www.twse.com.tw, www.tse.com.tw,
' www.otc.org.tw) that this machine cannot reach, so this small server stands in for them. The
' program reaches it as its HTTP proxy (http_proxy), so each request line carries the whole URL,
' e.g. "GET http://tw.stock.yahoo.com/q/q?s=2330 HTTP/1.1"; the answer is chosen by host and path
' and computed from one data file by Pages.vb, sent in Big5 as the original sites did. Unknown
' URLs get 404. Usage: mono MarketData.exe PORT DATAFILE; it listens on 127.0.0.1:PORT and runs
' until killed.
Module Program

    ReadOnly Big5 As Encoding = Encoding.GetEncoding(950)

    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: MarketData.exe PORT DATAFILE")
            Environment.Exit(2)
        End If
        Pages.Load(args(1))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Dim client = listener.AcceptTcpClient()
            Dim worker As New Threading.Thread(Sub() Serve(client))
            worker.Start()
        Loop
    End Sub

    ' Reads one request (request line and headers; a GET has no body), answers it and closes.
    Sub Serve(client As TcpClient)
        Try
            Using client
                Dim stream = client.GetStream()
                Dim reader As New StreamReader(stream, Encoding.ASCII)
                Dim requestLine = reader.ReadLine()
                Dim line = reader.ReadLine()
                Do While Not String.IsNullOrEmpty(line)
                    line = reader.ReadLine()
                Loop

                Dim status = "200 OK"
                Dim type = ""
                Dim body As String = Nothing
                Dim parts = If(requestLine, "").Split(" "c)
                Dim url As Uri = Nothing
                If parts.Length >= 2 AndAlso parts(0) = "GET" AndAlso Uri.TryCreate(parts(1), UriKind.Absolute, url) Then
                    body = Pages.Render(url, type)
                End If
                If body Is Nothing Then
                    status = "404 Not Found"
                    type = "text/plain; charset=big5"
                    body = "Not Found"
                End If
                Console.WriteLine(status.Substring(0, 3) & " " & If(requestLine, ""))

                Dim bytes = Big5.GetBytes(body)
                Dim head = Encoding.ASCII.GetBytes("HTTP/1.1 " & status & vbCrLf &
                    "Content-Type: " & type & vbCrLf &
                    "Content-Length: " & bytes.Length & vbCrLf &
                    "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(bytes, 0, bytes.Length)
            End Using
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
        End Try
    End Sub

End Module
