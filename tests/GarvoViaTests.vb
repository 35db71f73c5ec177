Imports GarvoVia

Public Class SiteRecognitionTests

    ''' <summary>
    ''' Calls the shared CheckVideoType of the GarvoVia class in the GarvoVia namespace.
    ''' </summary>
    Private Function Kind(ByVal url As String) As SupportVideoType
        Return GarvoVia.GarvoVia.CheckVideoType(url)
    End Function

    <Fact>
    Public Sub CheckVideoTypeKeepsTheOrderThatTellsLikeLinksApart()
        Assert.Equal(SupportVideoType.Dailymotion, Kind("http://www.dailymotion.com/video/x1"))
        Assert.Equal(SupportVideoType.video123, Kind("http://www.123video.nl/view_video.php?id=1"))
        Assert.Equal(SupportVideoType.video2, Kind("http://www.2video.nl/view_video.php?id=1"))
        Assert.Equal(SupportVideoType.FunnyVideo_MediaBum, Kind("http://www.mediabum.com/videos/1"))
        Assert.Equal(SupportVideoType.aBum, Kind("http://www.abum.com/1"))
        Assert.Equal(SupportVideoType.AdultVideo_HardSexTube, Kind("http://www.hardsextube.com/video/1"))
        Assert.Equal(SupportVideoType.AdultVideo_SexTube, Kind("http://www.sextube.com/video/1"))
    End Sub

    <Fact>
    Public Sub StupidVideosNeedsBothMarks()
        ' Only a link with both the m= query and a # fragment is recognised; either one alone
        ' gives Unknow.
        Assert.Equal(SupportVideoType.FunnyVideo_StupidVideos, Kind("http://www.stupidvideos.com/video/?m=1#a"))
        Assert.Equal(SupportVideoType.Unknow, Kind("http://www.stupidvideos.com/video/?m=1"))
        Assert.Equal(SupportVideoType.Unknow, Kind("http://www.stupidvideos.com/video/#a"))
    End Sub

    <Fact>
    Public Sub UnknownOrNullLinkIsUnknow()
        Assert.Equal(SupportVideoType.Unknow, Kind("http://example.org/nothing"))
        ' A Nothing link gives Unknow rather than an exception.
        Assert.Equal(SupportVideoType.Unknow, Kind(Nothing))
    End Sub

    <Fact>
    Public Sub GetInfoOnAnUnknownLinkKeepsEarlierFields()
        Dim g As New GarvoVia.GarvoVia
        g.VideoTitle = "kept"
        g.VideoFlvUrl = "http://kept/flv"
        g.GetInfo("example.org/nothing")
        Assert.Equal(SupportVideoType.Unknow, g.VideoType)
        Assert.Equal("http://example.org/nothing", g.VideoUrl)
        Assert.Equal("kept", g.VideoTitle)
        Assert.Equal("http://kept/flv", g.VideoFlvUrl)
        g.GetInfo("https://example.org/nothing")
        Assert.Equal("https://example.org/nothing", g.VideoUrl)
    End Sub

End Class

Public Class FuncTests

    <Fact>
    Public Sub GetTitleTakesTheFirstTitleAndDropsForbiddenCharacters()
        ' Only the first title is read: " A: B " loses its colon and is trimmed to "A B".
        Assert.Equal("A B", Func.GetTitle("<title> A: B </title>" & vbLf & "<title>second</title>"))
        ' A title broken over two lines is not matched, and the result is an empty string.
        Assert.Equal("", Func.GetTitle("<title>split" & vbLf & "</title>"))
    End Sub

    <Fact>
    Public Sub UrlDecodeHandlesDoubleEscapesBeforePercent()
        ' %255B decodes to %5B and then to [, so text escaped twice is decoded twice.
        Assert.Equal("[x]\", Func.UrlDecode("%255Bx%255D%255C"))
        Assert.Equal("http://a/b?c=d&e", Func.UrlDecode("http%3A%2F%2Fa%2Fb%3Fc%3Dd%26e"))
    End Sub

    <Fact>
    Public Sub FormatDurationSplitsHoursMinutesSeconds()
        Assert.Equal("00:00:59", Func.FormatDuration(59))
        ' 125 \ 60 is 2 minutes and 125 Mod 60 is 5 seconds, each part padded to two digits.
        Assert.Equal("00:02:05", Func.FormatDuration(125))
        ' 3725 s is 3600 + 120 + 5, so 1 hour, 2 minutes and 5 seconds.
        Assert.Equal("01:02:05", Func.FormatDuration(3725))
    End Sub

End Class
