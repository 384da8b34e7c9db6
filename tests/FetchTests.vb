Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading.Tasks
Imports HotTrends

''' <summary>
''' Checks the Config dialog's Test button against local HTTP listeners and reads back the message
''' boxes it shows through Boxes. Start binds a listener to a free loopback port and runs a serving
''' routine on a background task. ServeTerms serves HotTrendsServer pages built from a temporary
''' terms file, and Reply answers a single request with a fixed page. Each test stops the listeners
''' it started; GetFeed is tested on its own against a feed file.
''' </summary>
Public Class FetchTests

    ' Starts serve on a listener at a free loopback port; returns the listener.
    Private Function Start(ByVal serve As Action(Of HttpListener)) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & FreePort() & "/")
        listener.Start()
        ' Serving blocks in GetContext, so it runs on the thread pool while the dialog and its
        ' message boxes run on the test thread.
        Task.Run(Sub() serve(listener))
        Return listener
    End Function

    Private Function FreePort() As Integer
        ' Port 0 lets the system pick an unused port; the probe is stopped at once so the HTTP
        ' listener can bind the same number.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ' Shows the dialog with the Google URL box set to url and returns what the Test button reports.
    Private Function Fetch(ByVal url As String) As List(Of String)
        Using dialog As New Config()
            dialog.Show()
            dialog.GoogleUrlBox.Text = url
            ' Clicking Test inside Boxes collects and closes each message box, so the result is
            ' the list of reports in order.
            Return Boxes(AddressOf dialog.FetchButton.PerformClick)
        End Using
    End Function

    ' Answers the next request on listener with page.
    Private Sub Reply(ByVal listener As HttpListener, ByVal page As String)
        ' Handles exactly one request and sets no content type.
        Dim context As HttpListenerContext = listener.GetContext()
        Dim body As Byte() = Encoding.UTF8.GetBytes(page)
        context.Response.OutputStream.Write(body, 0, body.Length)
        context.Response.Close()
    End Sub

    Private Function ServeTerms(ByVal ParamArray terms As String()) As HttpListener
        Dim termsFile As String = Path.GetTempFileName()
        File.WriteAllLines(termsFile, terms)
        Return Start(Sub(listener) HotTrendsServer.Serve(listener, termsFile))
    End Function

    <Fact>
    Public Sub TestReportsSuccessFromHotTrendsPage()
        ' The ampersand checks that a term HTML-encoded in the page still reads back as a good
        ' page.
        Dim server As HttpListener = ServeTerms("weather", "R&D news")
        Assert.Equal({"Success"}, Fetch(server.Prefixes.Single() & "trends/hottrends"))
        server.Stop()
    End Sub

    <Fact>
    Public Sub TestAddsHttpToUrlTypedWithoutIt()
        Dim server As HttpListener = ServeTerms("weather")
        Assert.Equal({"Success"}, Fetch(server.Prefixes.Single().Substring("http://".Length) & "trends/hottrends"))
        server.Stop()
    End Sub

    <Fact>
    Public Sub TestReportsFailure()
        Dim failed As String() = {"Fail to get google data."}
        ' Nothing listens on a fresh free port, so the connection fails; an empty URL must fail
        ' too.
        Assert.Equal(failed, Fetch("http://127.0.0.1:" & FreePort() & "/trends/hottrends"))
        Assert.Equal(failed, Fetch(""))
        ' With no terms, the page's list is empty, and that counts as a failure.
        Dim noTerms As HttpListener = ServeTerms()
        Assert.Equal(failed, Fetch(noTerms.Prefixes.Single() & "trends/hottrends"))
        noTerms.Stop()
        ' This page has div#guide but none of the nested elements that the dialog walks through.
        Dim otherPage As HttpListener = Start(Sub(listener) Reply(listener, "<html><body><div id=""guide""><p/></div></body></html>"))
        Assert.Equal(failed, Fetch(otherPage.Prefixes.Single() & "trends/hottrends"))
        otherPage.Stop()
        ' Two pages that don't parse, then a good one: each failed fetch must let go of its connection.
        Dim termsFile As String = Path.GetTempFileName()
        File.WriteAllLines(termsFile, {"weather"})
        ' The first two requests get a page with an unclosed br, which isn't well-formed XML;
        ' every later request gets a real page.
        Dim notXml As HttpListener = Start(Sub(listener)
                                               For i As Integer = 1 To 2
                                                   Reply(listener, "<html><body><br></body></html>")
                                               Next
                                               HotTrendsServer.Serve(listener, termsFile)
                                           End Sub)
        Assert.Equal(failed, Fetch(notXml.Prefixes.Single() & "trends/hottrends"))
        Assert.Equal(failed, Fetch(notXml.Prefixes.Single() & "trends/hottrends"))
        Assert.Equal({"Success"}, Fetch(notXml.Prefixes.Single() & "trends/hottrends"))
        notXml.Stop()
    End Sub

    <Fact>
    Public Sub GetFeedShowsEachSelectedItem()
        Dim feed As String = Path.GetTempFileName()
        ' The second title holds an escaped ampersand and a nested element, to show how GetFeed
        ' reports markup inside a node.
        File.WriteAllText(feed, "<rss version=""2.0""><channel><title>Trends</title>" &
                          "<item><title>weather</title></item><item><title>R&amp;D <b>news</b></title></item></channel></rss>")
        Using dialog As New Config()
            ' GetFeed shows one box per node that matches the XPath, with its inner XML, so the
            ' entity and the tag come back unchanged.
            Assert.Equal({"weather", "R&amp;D <b>news</b>"}, Boxes(Sub() dialog.GetFeed(feed, "/rss/channel/item/title")))
            ' A missing file gives exactly one box, holding the exception message.
            Assert.StartsWith("Could not find file", Assert.Single(Boxes(Sub() dialog.GetFeed(feed & ".missing", "/rss/channel/item/title"))))
        End Using
    End Sub

End Class
