Imports System.Net
Imports GarvoVia

''' <summary>GarvoVia's lookups and search against the web stand-in's catalogue (ids from stubs/web-standin.sh's titles).</summary>
Public Class GarvoViaWebTests
    ''' <summary>
    ''' Ids of three catalogue titles, used below in watch links, thumbnail URLs and search results.
    ''' </summary>
    Const Violin As String = "Ghcb2YjqMi9", Piano As String = "VeaP9X82f7o", Drone As String = "WhPNQ46WNBi"

    Shared Sub New()
        ' A shared constructor sets the proxy once for this class, since these tests do not start
        ' the form.
        App.StartWebStandIn()
    End Sub

    <Fact>
    Public Sub CYoutubeReadsACatalogueWatchPage()
        ' The link has no scheme, and cYoutube reads it all the same.
        Dim y As New cYoutube("www.youtube.com/watch?v=" & Violin)
        y.GetInfo()
        Assert.False(y.Video_Error)
        Assert.Equal("Evening Violin Tone", y.Video_Title)
        Assert.Equal("http://i.ytimg.com/vi/" & Violin & "/default.jpg", y.Video_ImageUrl)
        Assert.NotNull(y.Video_Image)
        ' Each format URL is a videoplayback link carrying the id and the format's itag and
        ' quality.
        Assert.Equal("http://www.youtube.com/videoplayback?id=" & Violin & "&itag=35&quality=large", y.Video_Url_FLV)
        Assert.Equal("http://www.youtube.com/videoplayback?id=" & Violin & "&itag=22&quality=hd720", y.Video_Url_MP4)
        ' The page writes the title's é as an HTML entity.
        Dim chime As New cYoutube("www.youtube.com/watch?v=YvqZ5DRv9kt")
        chime.GetInfo()
        ' The é has to be decoded from the page's HTML entity.
        Assert.Equal("Café Bell Chime", chime.Video_Title)
    End Sub

    <Fact>
    Public Sub AnUnknownYouTubeIdIsAnErrorAndForm1ShowsTheFailure()
        ' An id of the right length with no catalogue page gives an error with this fixed message.
        Dim y As New cYoutube("http://www.youtube.com/watch?v=AAAAAAAAAAA")
        y.GetInfo()
        Assert.True(y.Video_Error)
        Assert.Equal("Sorry, this video is no longer available", y.Video_Error_Message)
        ' Form1 runs on the test's own thread, so the loop below pumps its messages with DoEvents
        ' while the lookup runs, for at most 30 seconds.
        Dim f As New Form1
        f.Show()
        f.TextBox1.Text = "http://www.youtube.com/watch?v=AAAAAAAAAAA"
        Raise(f.Button1, "OnClick")
        Dim deadline As Date = Now.AddSeconds(30)
        Do While f.lblProgress.Text = "获取中..." AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop
        ' Checked after the loop, so a lookup that never ends also fails here, with the
        ' in-progress text still showing.
        Assert.Equal("获取失败", f.lblProgress.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub GetInfoHandsATube8LinkToItsHandler()
        Dim g As New GarvoVia.GarvoVia
        g.GetInfo("http://www.tube8.com/x/" & Piano & "/")
        Assert.Equal(SupportVideoType.AdultVideo_Tube8, g.VideoType)
        ' An empty status means the lookup succeeded; a failed one starts with Exception:, as the
        ' last test shows.
        Assert.Equal("", g.VideoStatus)
        Assert.Equal("Morning Piano Tone", g.VideoTitle)
        Assert.Equal("http://www.tube8.com/media/190x143/" & Piano & ".jpg", g.VideoImageUrl)
        Assert.NotNull(g.VideoImage)
        Assert.Equal("http://www.tube8.com/media/" & Piano & ".flv", g.VideoFlvUrl)
        ' Two connections through the proxy, as by default: a response left open would stall the third lookup.
        Dim sp As ServicePoint = ServicePointManager.FindServicePoint(New Uri(g.VideoImageUrl), WebRequest.DefaultWebProxy), limit As Integer = sp.ConnectionLimit
        sp.ConnectionLimit = 2
        ' The lookups run on a background thread, so a stall ends in a failed Join instead of a
        ' hung run and does not keep the process alive.
        Dim lookups As New Threading.Thread(Sub()
                                                For i = 1 To 3
                                                    g.GetInfo("http://www.tube8.com/x/" & Piano & "/")
                                                Next
                                            End Sub) With {.IsBackground = True}
        lookups.Start()
        Dim done As Boolean = lookups.Join(30000)
        ' Restored before the assert, so a stall does not leave the limit at 2 for the other
        ' tests.
        sp.ConnectionLimit = limit
        Assert.True(done, "the third lookup stalled")
    End Sub

    <Fact>
    Public Sub YouTubeGetUrlAsksTheVendorResolver()
        Dim g As New GarvoVia.GarvoVia
        ' Each type asks for its own itag, 35 for flv and 22 for mp4, as the expected URLs show.
        Assert.Equal("http://www.youtube.com/videoplayback?id=" & Violin & "&itag=35", g.YouTube_GetUrl("http://example.org/v/" & Violin, YouTubeVideoType.flv))
        Assert.Equal("http://www.youtube.com/videoplayback?id=" & Violin & "&itag=22", g.YouTube_GetUrl("http://example.org/v/" & Violin, YouTubeVideoType.mp4))
        ' A link the resolver cannot place: its "Exception" reply is handed back after the retries.
        Assert.StartsWith("Exception", g.YouTube_GetUrl("http://example.org/v/nothing", YouTubeVideoType.flv))
    End Sub

    <Fact>
    Public Sub SearchWithADurationClassReturnsOnlyThatClass()
        Dim s As New VideoSearch
        ' Short duration on page 1 returns only the two short titles, in this order.
        Dim r As SearchInfo() = s.YouTube_StartSearch("one", 1, SearchVideoQualityType.AnyQuality, SearchVideoDuration.Short)
        Assert.Equal({"Evening Violin Tone", "Morning Piano Tone"}, r.Select(Function(x) x.Title))
        Assert.Equal({Violin, Piano}, r.Select(Function(x) x.Link))
        Assert.Equal("http://i.ytimg.com/vi/" & Piano & "/default.jpg", r(1).ImageUrl)
        ' The description starts with the title and its 20 s length, formatted as FormatDuration
        ' does.
        Assert.StartsWith("Morning Piano Tone, 00:00:20", r(1).Desc)
        Assert.EndsWith("GMT", r(1).PubDate)
        ' TotalResults is 2, the short-duration matches, and ContinueSearch is the status of a
        ' search that found results.
        Assert.Equal(2, s.TotalResults)
        Assert.Equal(VideoSearch.SearchStatusCode.ContinueSearch, s.StatusCode)
        ' Medium duration on the same words gives the drone title alone.
        Assert.Equal(Drone, s.YouTube_StartSearch("one", 1, SearchVideoQualityType.AnyQuality, SearchVideoDuration.Medium).Single().Link)
        Assert.Equal("Café Bell Chime", s.YouTube_StartSearch("chime").Single().Title)
    End Sub

    <Fact>
    Public Sub SearchWithNoMatchIsNoResult()
        Dim s As New VideoSearch
        ' No match returns Nothing, not an empty array, with NoResult as the status.
        Assert.Null(s.YouTube_StartSearch("zebra"))
        Assert.Equal(0, s.TotalResults)
        Assert.Equal(VideoSearch.SearchStatusCode.NoResult, s.StatusCode)
    End Sub

    <Fact>
    Public Sub AFailedRequestIsTheSearchsExceptionAndTheHandlersStatus()
        ' A proxy port on this machine where nothing listens.
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free port; stopping the listener leaves it closed, so
        ' requests through it are refused.
        l.Start()
        Dim dead As String = "http://127.0.0.1:" & CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        ' The default proxy is process-wide, so the Finally block puts it back for the other
        ' tests.
        Dim saved As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy(dead)
        Try
            Dim s As New VideoSearch
            ' The failed request gives Nothing and the Exception status instead of throwing.
            Assert.Null(s.YouTube_StartSearch("one"))
            Assert.Equal(VideoSearch.SearchStatusCode.Exception, s.StatusCode)
            Dim g As New GarvoVia.GarvoVia
            ' The failure is caught into the status text, and the FLV URL stays empty.
            g.GetInfo("http://www.redtube.com/" & Drone)
            Assert.StartsWith("Exception:", g.VideoStatus)
            Assert.Equal("", g.VideoFlvUrl)
        Finally
            WebRequest.DefaultWebProxy = saved
        End Try
    End Sub

End Class
