' Stand-in for the eBay item pages and the update site, which these machines cannot reach.
' An HTTP proxy on 127.0.0.1 at the port given on the command line; aucspy reaches it through
' the http_proxy environment variable. An item page of cgi.ebay.co.uk, cgi.ebay.com or
' cgi.ebay.com.au is built at each request from items.txt, and the version file is the text of
' aucspyver.txt, both read afresh from the current folder. Anything else gets 404.
Module Program

    'items.txt, one line an item: number|title|price|high bidder (score)|end time|ended (yes or no)
    'a high bidder left empty means no bids yet
    Function ItemPage(ByVal item As String) As String
        Dim line As String
        For Each line In File.ReadAllLines("items.txt")
            Dim f() As String = line.Split("|"c)
            If f.Length = 6 AndAlso f(0) = item Then
                Dim page As String = "<html><head><title>eBay item " & item & " (Ends " & f(4) & ") -" & f(1) & "</title>" & vbCrLf &
                    "<script>var item = " & item & ";</script></head><body>" & vbCrLf &
                    "<h1>" & f(1) & "</h1>" & vbCrLf
                If f(3) = "" Then
                    page &= "<p>Starting bid: " & f(2) & "</p>" & vbCrLf
                Else
                    page &= "<p>Current bid: " & f(2) & "</p>" & vbCrLf & "<p>High bidder: " & f(3) & "</p>" & vbCrLf
                End If
                Return page & "<p>" & If(f(5) = "yes", "Ended: ", "Ends: ") & f(4) & "</p>" & vbCrLf & "</body></html>" & vbCrLf
            End If
        Next
        Return Nothing
    End Function

    Sub Main(ByVal args() As String)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Dim stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    Dim address As New Uri(reader.ReadLine().Split(" "c)(1))
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim body As String = Nothing
                    If address.AbsolutePath = "/ws/eBayISAPI.dll" AndAlso Array.IndexOf(New String() {"cgi.ebay.co.uk", "cgi.ebay.com", "cgi.ebay.com.au"}, address.Host) >= 0 Then
                        body = ItemPage(Mid(address.Query, InStr(address.Query, "item=") + 5))
                    ElseIf address.Host = "www.updates.example" AndAlso address.AbsolutePath = "/software/aucspyver.txt" Then
                        body = File.ReadAllText("aucspyver.txt")
                    End If
                    Dim content() As Byte = Text.Encoding.UTF8.GetBytes(If(body, "Not found"))
                    Dim head() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & If(body Is Nothing, "404 Not Found", "200 OK") & vbCrLf &
                        "Content-Type: text/html; charset=utf-8" & vbCrLf & "Content-Length: " & content.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(content, 0, content.Length)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

End Module
