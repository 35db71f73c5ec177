Imports GarvoVia

Public Class SiteRecognitionTests

    <Fact>
    Public Sub CheckVideoTypeKeepsTheOrderThatTellsLikeLinksApart()
        Assert.Equal(SupportVideoType.Dailymotion, GarvoVia.GarvoVia.CheckVideoType("http://www.dailymotion.com/video/x1"))
        Assert.Equal(SupportVideoType.video123, GarvoVia.GarvoVia.CheckVideoType("http://www.123video.nl/view_video.php?id=1"))
        Assert.Equal(SupportVideoType.video2, GarvoVia.GarvoVia.CheckVideoType("http://www.2video.nl/view_video.php?id=1"))
        Assert.Equal(SupportVideoType.FunnyVideo_MediaBum, GarvoVia.GarvoVia.CheckVideoType("http://www.mediabum.com/videos/1"))
        Assert.Equal(SupportVideoType.aBum, GarvoVia.GarvoVia.CheckVideoType("http://www.abum.com/1"))
        Assert.Equal(SupportVideoType.AdultVideo_HardSexTube, GarvoVia.GarvoVia.CheckVideoType("http://www.hardsextube.com/video/1"))
        Assert.Equal(SupportVideoType.AdultVideo_SexTube, GarvoVia.GarvoVia.CheckVideoType("http://www.sextube.com/video/1"))
    End Sub

    <Fact>
    Public Sub UnknownOrNullLinkIsUnknow()
        Assert.Equal(SupportVideoType.Unknow, GarvoVia.GarvoVia.CheckVideoType("http://example.org/nothing"))
        Assert.Equal(SupportVideoType.Unknow, GarvoVia.GarvoVia.CheckVideoType(Nothing))
    End Sub

End Class
