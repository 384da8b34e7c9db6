' Stand-in for Google's Hot Trends server, which can't be reached here.
' Usage: HotTrends.exe <prefix, e.g. http://127.0.0.1:8080/> <terms file, one search term a line>
' Answers every request with a well-formed XHTML page in the shape that Config.GetRss reads.
Imports System.IO
Imports System.Net
Imports System.Text

Public Module HotTrendsServer

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(args(0))
        listener.Start()
        Console.WriteLine("Hot Trends stand-in on " & args(0) & ", terms from " & args(1))
        Serve(listener, args(1))
    End Sub

    ' Answers each request, reading the terms file anew for each.
    Public Sub Serve(ByVal listener As HttpListener, ByVal termsFile As String)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Console.WriteLine(context.Request.HttpMethod & " " & context.Request.RawUrl)
            Dim terms = File.ReadAllLines(termsFile).Where(Function(t) t.Trim().Length > 0)
            Dim body As Byte() = Encoding.UTF8.GetBytes(Page(terms).ToString())
            context.Response.ContentType = "application/xhtml+xml; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    ' GetRss takes the InnerText of div#guide's child 1, its child 5, its child 2 (no namespace, so
    ' that its XPath matches) and reads each <li><a href="...">term</a></li> in it as a row.
    Private Function Page(ByVal terms As IEnumerable(Of String)) As XElement
        Dim items As String = String.Concat(terms.Select(Function(t) "<li><a href=""/trends/hottrends?q=" &
            Uri.EscapeDataString(t) & """>" & WebUtility.HtmlEncode(t) & "</a></li>"))
        Return <html>
                   <head><title>Hot Trends</title></head>
                   <body>
                       <div id="guide">
                           <h1>Hot Trends</h1>
                           <div>
                               <h2>Hot Searches</h2><p/><p/><p/><p/>
                               <div><h3>Today</h3><p/><ol><%= items %></ol></div>
                           </div>
                       </div>
                   </body>
               </html>
    End Function

End Module
