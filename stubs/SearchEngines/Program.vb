' Stand-in for the six search engines that the Scrapper tab reaches (Google, Yahoo, Bing, Ask, AOL, Lycos),
' which can't be had here: an HTTP proxy on 127.0.0.1 (port from the command line, default 8080).
' It searches corpus.txt (url, title, text; tab-separated) for the keyword and serves at most 3 matches a page,
' each an ordinary result link, shaped as that engine's scan accepts it, with target="_blank" and the document's title.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Module Program
    Private Const PageSize As Integer = 3

    ' Host: keyword parameter, paging parameter, its first value, its step, result link before the document url.
    Private ReadOnly Engines As New Dictionary(Of String, String()) From {
        {"www.google.com", {"q", "start", "1", "1", "http://www.google.com/url?q="}},
        {"search.yahoo.com", {"p", "b", "1", "1", "http://search.yahoo.com/r?h3 class=title&u="}},
        {"www.bing.com", {"q", "first", "0", "25", "http://c.bing.com/click?u="}},
        {"www.ask.com", {"q", "page", "0", "10", "http://www.ask.com/url?sa=t&amp;u="}},
        {"search.aol.com", {"q", "page", "1", "1", "http://search.aol.com/click?s_it=result&b="}},
        {"search.lycos.com", {"q", "qsi", "0", "1", "http://search.lycos.com/web/click?u="}}}

    Public Sub Main(ByVal args As String())
        Dim corpus = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "corpus.txt"))
        Dim listener As New TcpListener(IPAddress.Loopback, If(args.Length > 0, Integer.Parse(args(0)), 8080))
        listener.Start()
        While True
            Try
                Using client = listener.AcceptTcpClient(), stream = client.GetStream()
                    Dim reader As New StreamReader(stream, Encoding.ASCII)
                    Dim requestLine = reader.ReadLine()
                    While reader.ReadLine() <> String.Empty
                    End While
                    Dim status = "200 OK"
                    Dim body As String
                    Try
                        body = ResultsPage(New Uri(requestLine.Split(" "c)(1)), corpus)
                    Catch ex As Exception
                        status = "404 Not Found"
                        body = ex.Message
                    End Try
                    Dim bytes = Encoding.UTF8.GetBytes(body)
                    Dim head = Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Type: text/html; charset=utf-8" & vbCrLf &
                                                       "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(bytes, 0, bytes.Length)
                End Using
            Catch ex As IOException
                ' The client went away: serve the next one.
            End Try
        End While
    End Sub

    Private Function ResultsPage(ByVal url As Uri, ByVal corpus As String()) As String
        Dim engine = Engines(url.Host)
        Dim query As New Dictionary(Of String, String)
        For Each pair In url.Query.TrimStart("?"c).Split("&"c)
            Dim parts = pair.Split({"="c}, 2)
            query(parts(0)) = Uri.UnescapeDataString(If(parts.Length > 1, parts(1), String.Empty))
        Next
        Dim keyword = query(engine(0))
        Dim page = (Integer.Parse(query(engine(1))) - Integer.Parse(engine(2))) \ Integer.Parse(engine(3))
        Dim matches = corpus.Where(Function(line) line.Substring(line.IndexOf(vbTab)).IndexOf(keyword, StringComparison.OrdinalIgnoreCase) >= 0).ToList()
        Dim html As New StringBuilder("<html><body>" & vbLf)
        For Each line In matches.Skip(page * PageSize).Take(PageSize)
            Dim fields = line.Split(vbTab(0))
            html.Append("<p><a href=""" & engine(4) & fields(0) & """ target=""_blank"">" & fields(1) & "</a><br>" & fields(2) & "</p>" & vbLf)
        Next
        Return html.Append("</body></html>").ToString()
    End Function
End Module
