Imports System
Imports System.Net
Imports System.Drawing

''' <summary>
''' Holds the result of the last GetInfo call in per-instance fields, while ShowImage and Proxy pass
''' through to Func, so changing those two is not confined to this instance.
''' </summary>
Public Class GarvoVia

    ''' <summary>
    ''' Site names exposed through SupportVideo. The property returns this array itself, so a caller
    ''' that changes an entry changes it for this instance.
    ''' </summary>
    Private _SupportVideo As String() = {"Unkown", "YouTube", "Metacafe", "Dailymotion", "Google", "Yahoo", "Break", "Megavideo", "RuTube", "MyVideo.de", "Spike", "Metatube", "Vimeo", "Veoh", _
                                  "Glumbert", "Current TV", "TooShocking", "aniBoom", "Buzznet", "photobucket", "123video.nl", "2video.nl", "Flowgo", "Akilli.tv", "hornoxe", "5min.com", "13gb.com", "ehow.com", "howcast", "ABCNews", "aBum", "TeacherTube", "wat.tv", "Toppeo", "DanceJam", _
                                  "DotSub", "ESPN Video", "TF1.fr", "Sapo.pt", "ExtremeTube", "Tagtele", "last.fm", "Funny or Die", "CollegeHumor", "Funny Junk", _
                         "eBaumsWorld", "CraveOnline", "BoreMe.com", "funnyhub", "Bofunk.com", "Funnyplace.org", "ExtremeFunnyHumor", "Dorks.com", "Jokeroo.com", "DailyHaHa", "Holylemon.com", "KillSomeTime", "MediaBum", "Drunkcow", "Guzer.com", _
                                  "FunnyVideosRSS", "Yikers.com", "MachoVideo", "VeryFunnyDownloads", "Lemonzoo", "FunnyReign", "FunnyEarth", "Funatico", "Bullshit World", "PlentyofVideos", "FreeFunnyVideo", "StupidVideos", "Totally NSFW", _
                                  "Redtube", "YouPorn", "PornoTube", "PornHub", "SexTube", "Tube8", "xVideos", "XTube", "AVHere", "xHamster", "TnAflix", "TimTube", "Yuvutu", "GayTube", "KoosTube", "Jizzhut", "LubeTube", "KeezMovies", "Pornfish.com", "XVideohost", _
                                  "YourPornTube", "YouJizz", "MoviesAnd", "YouPornGay", "XXXStash", "MovieGator", "PornRabbit", "PornCor", "vid2c.com", "Free18.net", "SEXbot.com", "HardSexTube", "Empflix", "TubeThumbs", "Shufuni", "xburro.com", "Bangbros", "BigTube", _
                                  "Toutes-les-pubs", "myvideo.co.za", "tv2.hu", "TubeLand", "Movie2k", "blip.tv", "wideo.fr", "MofoSex", "MonkeySee", "vimby.com", "xnxx.com"}

    ''' <summary>
    ''' Empty until GetInfo reaches the copy step, then replaced by the handler's Status. An Unknow
    ''' address leaves the previous value in place.
    ''' </summary>
    Private _Status As String = ""
    ''' <summary>
    ''' Until the first GetInfo call, VideoFrom reads Download and VideoType reads Youtube, not
    ''' Unknow.
    ''' </summary>
    Private _From As FromType = FromType.Download
    ''' <summary>
    ''' GetInfo overwrites this on every call, including calls whose address resolves to Unknow.
    ''' </summary>
    Private _Type As SupportVideoType = SupportVideoType.Youtube
    Private _Url As String = ""
    Private _Title As String = ""
    Private _ImageUrl As String = ""
    ''' <summary>
    ''' Stays Nothing until a handler returns an image. This class never creates or disposes an
    ''' Image itself.
    ''' </summary>
    Private _Image As Image = Nothing
    ''' <summary>
    ''' Set only from the handler's VideoFlvUrl. Its file type is described by _ExtName, not by the
    ''' field name.
    ''' </summary>
    Private _FlvUrl As String = ""
    ''' <summary>
    ''' "flv" holds only until GetInfo copies a handler's ExtName over it.
    ''' </summary>
    Private _ExtName As String = "flv"
    ''' <summary>
    ''' There is no setter, so the only way to change this value is to edit this initializer.
    ''' Nothing in the shown code sends it with a request.
    ''' </summary>
    Private _UserAgent As String = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; SV1; .NET CLR 1.1.4322)"

    ''' <summary>
    ''' Reads and writes Func.ShowImage rather than a field of this instance.
    ''' </summary>
    Public Property ShowImage() As Boolean
        Get
            Return Func.ShowImage
        End Get
        Set(ByVal value As Boolean)
            Func.ShowImage = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes proxy settings held in Func, not in this instance.
    ''' </summary>
    Public Property Proxy() As WebProxy
        Get
            ' Returns Func.MyProxy whatever Func.UseProxy currently holds.
            Return Func.MyProxy
        End Get
        Set(ByVal value As WebProxy)
            ' Any assignment, even Nothing, sets Func.UseProxy to True. Nothing in this class sets
            ' it back to False.
            Func.UseProxy = True
            ' UseProxy is already True by the time MyProxy changes, so for a short moment the two
            ' are paired with the old proxy value.
            Func.MyProxy = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the fixed string from _UserAgent so callers can reuse it in their own requests.
    ''' </summary>
    Public ReadOnly Property UserAgent() As String
        Get
            Return _UserAgent
        End Get
    End Property

    ''' <summary>
    ''' After a successful GetInfo this holds the handler's Status text. A caller may overwrite it,
    ''' but the next GetInfo for a recognised address replaces it again.
    ''' </summary>
    Public Property VideoStatus() As String
        Get
            Return _Status
        End Get
        Set(ByVal value As String)
            Try
                _Status = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' GetInfo sets this from its optional argument, which is Download when omitted. The same value
    ''' is passed on to the site handler.
    ''' </summary>
    Public Property VideoFrom() As FromType
        Get
            Return _From
        End Get
        Set(ByVal value As FromType)
            Try
                _From = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Set from CheckVideoType at the start of every GetInfo. Reading Unknow here means the other
    ''' Video* values may belong to an earlier address.
    ''' </summary>
    Public Property VideoType() As SupportVideoType
        Get
            Return _Type
        End Get
        Set(ByVal value As SupportVideoType)
            Try
                _Type = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property VideoUrl() As String
        Get
            Return _Url
        End Get
        Set(ByVal value As String)
            Try
                _Url = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Filled only by the copy step at the end of GetInfo, so it keeps its old value after an
    ''' Unknow address.
    ''' </summary>
    Public Property VideoTitle() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            Try
                _Title = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The stream address the handler found. It is meant to be read together with VideoExtName,
    ''' which gives the file type for that stream.
    ''' </summary>
    Public Property VideoFlvUrl() As String
        Get
            Return _FlvUrl
        End Get
        Set(ByVal value As String)
            Try
                _FlvUrl = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The reference is replaced on each successful GetInfo. The earlier Image is not disposed
    ''' here, so whoever holds it is responsible for that.
    ''' </summary>
    Public Property VideoImage() As Image
        Get
            Return _Image
        End Get
        Set(ByVal value As Image)
            Try
                _Image = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The thumbnail address reported by the handler. It can be set even when VideoImage stays
    ''' Nothing.
    ''' </summary>
    Public Property VideoImageUrl() As String
        Get
            Return _ImageUrl
        End Get
        Set(ByVal value As String)
            Try
                _ImageUrl = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Starts as "flv" and afterwards mirrors the handler's ExtName, which may be a different
    ''' extension or empty.
    ''' </summary>
    Public Property VideoExtName() As String
        Get
            Return _ExtName
        End Get
        Set(ByVal value As String)
            Try
                _ExtName = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns the live array, not a copy.
    ''' </summary>
    Public ReadOnly Property SupportVideo() As String()
        Get
            Return _SupportVideo
        End Get
    End Property

    ''' <summary>
    ''' Returns False for every value, including the AdultVideo_ members of SupportVideoType.
    ''' </summary>
    Public Shared Function IsAdult(ByVal videoType As SupportVideoType) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Works out the site type, calls that site's handler and copies its VideoInfo into the Video*
    ''' properties. A null url throws at ToLower, and nothing here catches it.
    ''' </summary>
    Public Sub GetInfo(ByVal url As String, Optional ByVal from As FromType = FromType.Download)
        If Not url.ToLower().Contains("http://") AndAlso Not url.ToLower().Contains("https://") Then
            url = "http://" & url
        End If
        ' VideoUrl, VideoFrom and VideoType are set before dispatch. They change even when the
        ' type is Unknow and the method returns early.
        VideoUrl = url
        ' Stored before dispatch so that VideoFrom agrees with the value the handler receives.
        VideoFrom = from
        ' Classification runs on the prefixed url, and the handler later receives that same
        ' string.
        VideoType = CheckVideoType(url)
        ' A type with no Case below, such as Youtube, keeps this freshly created VideoInfo. Its
        ' default field values are what get copied at the end.
        Dim _info As New VideoInfo

        ' Reads the property just assigned, so it uses the same value that CheckVideoType
        ' returned.
        Select Case VideoType
            Case SupportVideoType.Blip
                ' Every branch passes the unchanged url and from and replaces _info with what the
                ' handler returns. The handlers use different method names (getURL_X, getURL,
                ' GetInfo), but each returns a VideoInfo.
                _info = Blip.getURL_Blip(url, from)
            Case SupportVideoType.Break
                _info = Break.getURL_Break(url, from)
            Case SupportVideoType.Dailymotion
                _info = Dailymotion.getURL_Dailymotion(url, from)
            Case SupportVideoType.Google
                _info = Google.getURL_Google(url, from)
            Case SupportVideoType.Metacafe
                _info = Metacafe.getURL_Metacafe(url, from)
            Case SupportVideoType.Metatube
                _info = Metatube.getURL_Metatube(url, from)
            Case SupportVideoType.Myvideo
                _info = Myvideo.getURL_Myvideo(url, from)
            Case SupportVideoType.AdultVideo_PornoTube
                _info = PornoTube.getURL_PornoTube(url, from)
            Case SupportVideoType.AdultVideo_RedTube
                _info = RedTube.getURL_RedTube(url, from)
            Case SupportVideoType.Rutube
                _info = Rutube.getURL_Rutube(url, from)
            Case SupportVideoType.Spike
                _info = Spike.getURL_Spike(url, from)
            Case SupportVideoType.AdultVideo_Tube8
                _info = Tube8.getURL_Tube8(url, from)
            Case SupportVideoType.Vimeo
                _info = Vimeo.getURL_Vimeo(url, from)
            Case SupportVideoType.AdultVideo_AVHere
                ' Two address forms are both classified as AVHere, and this single call handles
                ' both of them.
                _info = AVHere.getURL(url, from)
            Case SupportVideoType.AdultVideo_XTube
                _info = XTube.getURL_XTube(url, from)
            Case SupportVideoType.AdultVideo_Xvideos
                _info = Xvideos_XNXX.getURL(url, from)
            ' Xvideos and XNXX addresses go to the same handler.
            Case SupportVideoType.AdultVideo_XNXX
                _info = Xvideos_XNXX.getURL(url, from)
            Case SupportVideoType.Yahoo
                _info = Yahoo.getURL_Yahoo(url, from)
            Case SupportVideoType.AdultVideo_Youporn
                _info = Youporn.getURL_Youporn(url, from)
            Case SupportVideoType.Veoh
                _info = Veoh.getURL_Veoh(url, from)
            Case SupportVideoType.AdultVideo_xHamster
                _info = Xhamster.getURL_Xhamster(url, from)
            Case SupportVideoType.AdultVideo_TnAflix
                _info = TnAflix.getURL_TnAflix(url, from)
            Case SupportVideoType.AdultVideo_TimTube
                _info = TimTube.getURL_TimTube(url, from)
            Case SupportVideoType.Glumbert
                _info = glumbert.getURL_glumbert(url, from)
            Case SupportVideoType.AdultVideo_PornHub
                _info = PornHub.getURL(url, from)
            Case SupportVideoType.CurrentTV
                _info = CurrentTV.getURL_CurrentTV(url, from)
            Case SupportVideoType.Megavideo
                _info = Megavideo.getURL_Megavideo(url, from)
            Case SupportVideoType.AdultVideo_Yuvutu
                _info = yuvutu.getURL_yuvutu(url, from)
            Case SupportVideoType.TooShocking
                _info = TooShocking.getURL_TooShocking(url, from)
            Case SupportVideoType.AdultVideo_TotallyNSFW
                _info = Totallynsfw.getURL_Totallynsfw(url, from)
            Case SupportVideoType.AdultVideo_GayTube
                _info = GayTube.getURL_GayTube(url, from)
            Case SupportVideoType.AdultVideo_SexTube
                _info = SexTube.getURL_SexTube(url, from)
            Case SupportVideoType.aniBoom
                _info = aniBoom.getURL_aniBoom(url, from)
            Case SupportVideoType.AdultVideo_KoosTube
                _info = KoosTube.getURL_KoosTube(url, from)
            Case SupportVideoType.AdultVideo_LubeTube
                _info = LubeTube.getURL_LubeTube(url, from)
            Case SupportVideoType.Buzznet
                _info = Buzznet.getURL(url, from)
            Case SupportVideoType.photobucket
                _info = photobucket.getURL(url, from)
            Case SupportVideoType.video123
                _info = video123.getURL(url, from)
            Case SupportVideoType.video2
                _info = video2.getURL(url, from)
            Case SupportVideoType.AdultVideo_Jizzhut
                _info = jizzhut.getURL(url, from)
            Case SupportVideoType.flowgo
                _info = flowgo.getURL(url, from)
            Case SupportVideoType.FunnyVideo_funnyhub
                _info = funnyhub.getURL(url, from)
            Case SupportVideoType.FunnyVideo_Funnyjunk
                _info = funnyjunk.getURL(url, from)
            Case SupportVideoType.FunnyVideo_Funnyordie
                _info = funnyordie.getURL(url, from)
            Case SupportVideoType.FunnyVideo_Funatico
                _info = funatico.getURL(url, from)
            Case SupportVideoType.Hornoxe
                _info = hornoxe.getURL(url, from)
            Case SupportVideoType.AdultVideo_KeezMovies
                _info = keezmovies.getURL(url, from)

            ' From this point most handlers are called through a method named GetInfo rather than
            ' getURL. The contract is unchanged: a url and a from value go in, and a VideoInfo
            ' comes out.
            Case SupportVideoType.AkilliTV
                _info = AkilliTV.getURL(url, from)
            Case SupportVideoType.FunnyVideo_Bofunk
                _info = Bofunk.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_Funnyplace
                _info = funnyplace.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_Holylemon
                _info = Holylemon.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_ExtremeFunnyHumor
                _info = ExtremeFunnyHumor.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_CollegeHumor
                _info = CollegeHumor.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_Dorks
                _info = Dorks.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_KillSomeTime
                _info = KillSomeTime.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_FunnyReign
                _info = FunnyReign.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_MediaBum
                _info = MediaBum.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_FunnyEarth
                _info = FunnyEarth.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_Drunkcow
                _info = Drunkcow.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_eBaumsWorld
                _info = eBaumsWorld.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_FreeFunnyVideo
                _info = FreeFunnyVideo.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_Guzer
                _info = Guzer.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_DailyHaHa
                _info = DailyHaHa.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_FunnyVideosRSS
                _info = FunnyVideosRSS.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_Yikers
                _info = Yikers.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_CraveOnline
                _info = CraveOnline.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_BoreMe
                _info = BoreMe.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_JoKeroo
                _info = Jokeroo.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_BullshitWorld
                _info = BullshitWorld.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_Lemonzoo
                _info = Lemonzoo.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_MachoVideo
                _info = MachoVideo.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_PlentyofVideos
                _info = PlentyofVideos.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_VeryFunnyDownloads
                _info = VeryFunnyDownloads.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_Pornfish
                _info = Pornfish.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_XVideohost
                _info = XVideohost.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_YourPornTube
                _info = YourPornTube.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_YouJizz
                _info = YouJizz.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_MoviesAnd
                _info = MoviesAnd.GetInfo(url, from)
            Case SupportVideoType.FunnyVideo_StupidVideos
                _info = StupidVideos.GetInfo(url, from)
            Case SupportVideoType.Music_Lastfm
                _info = lastfm.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_YouPornGay
                ' Visual Basic matches identifiers without regard to case, so getInfo here calls
                ' the same kind of member as GetInfo elsewhere.
                _info = YouPornGay.getInfo(url, from)
            Case SupportVideoType.AdultVideo_XXXStash
                _info = XXXStash.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_MovieGator
                _info = MovieGator.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_PornRabbit
                _info = PornRabbit.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_PornCor
                _info = PornCor.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_vid2c
                _info = vid2c.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_SEXbot
                _info = SEXbot.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_Free18
                _info = Free18.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_HardSexTube
                _info = HardSexTube.GetInfo(url, from)
            Case SupportVideoType.Min5
                _info = Min5.GetInfo(url, from)
            Case SupportVideoType.GB13
                _info = Gb13.GetInfo(url, from)
            Case SupportVideoType.ehow
                _info = ehow.GetInfo(url, from)
            Case SupportVideoType.howcast
                _info = howcast.GetInfo(url, from)
            Case SupportVideoType.ABCNews
                _info = ABCNews.GetInfo(url, from)
            Case SupportVideoType.aBum
                _info = aBum.GetInfo(url, from)
            Case SupportVideoType.TeacherTube
                _info = TeacherTube.GetInfo(url, from)
            Case SupportVideoType.WatTV
                _info = WatTV.GetInfo(url, from)
            Case SupportVideoType.Wideo
                _info = Wideo.GetInfo(url, from)
            Case SupportVideoType.Toppeo
                _info = Toppeo.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_BigTube
                _info = BigTube.GetInfo(url, from)
            Case SupportVideoType.DanceJam
                _info = DanceJam.GetInfo(url, from)
            Case SupportVideoType.DotSub
                _info = DotSub.GetInfo(url, from)
            Case SupportVideoType.ESPNVideo
                _info = ESPNVideo.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_Empflix
                _info = Empflix.GetInfo(url, from)
            Case SupportVideoType.TF1
                _info = TF1.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_TubeThumbs
                _info = TubeThumbs.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_Shufuni
                _info = Shufuni.GetInfo(url, from)
            Case SupportVideoType.Tagtele
                _info = Tagtele.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_xBurro
                _info = xBurro.getInfo(url, from)
            Case SupportVideoType.AdultVideo_Bangbros
                _info = Bangbros.GetInfo(url, from)
            Case SupportVideoType.Sapopt
                _info = Sapopt.GetInfo(url, from)
            Case SupportVideoType.ExtremeTube
                _info = ExtremeTube.GetInfo(url, from)
            Case SupportVideoType.Toutes_les_pubs
                _info = Toutes_les_pubs.GetInfo(url, from)
            Case SupportVideoType.myvideo_co_za
                _info = myvideo_co_za.GetInfo(url, from)
            Case SupportVideoType.TV2_hu
                _info = tv2_hu.GetInfo(url, from)
            Case SupportVideoType.TubeLand
                _info = TubeLand.GetInfo(url, from)
            Case SupportVideoType.Movie2k
                _info = Movie2k.GetInfo(url, from)
            Case SupportVideoType.AdultVideo_mofosex
                _info = mofosex.GetInfo(url, from)
            Case SupportVideoType.monkeysee
                _info = monkeysee.GetInfo(url, from)
            Case SupportVideoType.vimby
                _info = vimby.GetInfo(url, from)
            ' Returns before the copy step. Status, title, image, image address, stream address
            ' and extension keep whatever an earlier call left in them.
            Case SupportVideoType.Unknow
                Exit Sub
        End Select
        ' Each field is copied through the property setter. Whatever the handler returned,
        ' including Nothing or an empty string, replaces the previous value.
        With _info
            ' Only these six values come from the handler. VideoUrl, VideoFrom and VideoType keep
            ' the values set before dispatch.
            Me.VideoStatus = .Status
            Me.VideoTitle = .VideoTitle
            Me.VideoImageUrl = .VideoImageUrl
            Me.VideoImage = .VideoImage
            Me.VideoFlvUrl = .VideoFlvUrl
            ' This replaces the initial "flv", so after any recognised address the extension is
            ' whatever the handler reported.
            Me.VideoExtName = .ExtName
        End With
    End Sub

    ''' <summary>
    ''' Matching is a case-sensitive substring search over the whole address, and the first check
    ''' that matches wins. A pattern that appears inside another site's address must therefore stay
    ''' below that site's check. A null url throws inside the Try and comes back as Unknow.
    ''' </summary>
    Public Shared Function CheckVideoType(ByVal url As String) As SupportVideoType
        Try
            ' Both of these patterns include a path, so only video pages of these sites match.
            ' Other pages of the same hosts go on to the remaining checks.
            If url.Contains("monkeysee.com/play/") Then Return SupportVideoType.monkeysee
            If url.Contains("vimby.com/video/") Then Return SupportVideoType.vimby
            ' A bare host name matches any page on that site, and also any address that mentions
            ' the host in its query string.
            If url.Contains("veoh.com") Then Return SupportVideoType.Veoh
            If url.Contains("video.google") Then Return SupportVideoType.Google
            If url.Contains(".youtube.com/watch") Or url.Contains("youtube.com/user") Then Return SupportVideoType.Youtube
            If url.Contains("metacafe.com") Then Return SupportVideoType.Metacafe
            If url.Contains("break.com") Then Return SupportVideoType.Break
            If url.Contains("vimeo.com") Then Return SupportVideoType.Vimeo
            If url.Contains("yahoo.com") Then Return SupportVideoType.Yahoo
            ' The dots on both sides let any top-level domain match, for example
            ' ".dailymotion.com/" or ".dailymotion.de/".
            If url.Contains(".dailymotion.") Then Return SupportVideoType.Dailymotion
            If url.Contains("rutube.ru") Then Return SupportVideoType.Rutube
            If url.Contains("blip.tv") Then Return SupportVideoType.Blip
            If url.Contains("myvideo.de") Then Return SupportVideoType.Myvideo
            If url.Contains("metatube.com") Then Return SupportVideoType.Metatube
            If url.Contains("spike.com") Then Return SupportVideoType.Spike
            If url.Contains("current.com/item") Then Return SupportVideoType.CurrentTV
            If url.Contains("megavideo.com") Then Return SupportVideoType.Megavideo
            If url.Contains("tooshocking.com") Then Return SupportVideoType.TooShocking
            If url.Contains("totallynsfw.com") Then Return SupportVideoType.AdultVideo_TotallyNSFW
            If url.Contains("aniboom.com") Then Return SupportVideoType.aniBoom
            If url.Contains("buzznet.com/video/") Then Return SupportVideoType.Buzznet
            If url.Contains("photobucket.com/video") Then Return SupportVideoType.photobucket
            ' Keep this above the 2video pattern. An address such as "123video.nl/view_video.php"
            ' also contains "2video.nl/view_video.php".
            If url.Contains("123video.nl") Then Return SupportVideoType.video123
            If url.Contains("2video.nl/view_video.php") Then Return SupportVideoType.video2
            If url.Contains("jizzhut.com") Then Return SupportVideoType.AdultVideo_Jizzhut
            If url.Contains("flowgo.com") Then Return SupportVideoType.flowgo
            If url.Contains("akilli.tv/video") Then Return SupportVideoType.AkilliTV
            If url.Contains("hornoxe.com") Then Return SupportVideoType.Hornoxe
            If url.Contains("last.fm/music") Then Return SupportVideoType.Music_Lastfm
            ' The capital V is part of the match, so "abcnews.go.com/video/playerIndex" does not
            ' match here and continues to the later checks.
            If url.Contains("abcnews.go.com/Video/playerIndex") Then Return SupportVideoType.ABCNews
            ' Keep this above the "abum.com/" check. "mediabum.com/videos" contains "abum.com/",
            ' so swapping them would send these addresses to the aBum handler.
            If url.Contains("mediabum.com/videos") Then Return SupportVideoType.FunnyVideo_MediaBum
            If url.Contains("abum.com/") Then Return SupportVideoType.aBum
            ' This needs the exact query key "video_id" after viewVideo.php, so a page addressed
            ' in any other way is not recognised.
            If url.Contains("teachertube.com/viewVideo.php?video_id") Then Return SupportVideoType.TeacherTube
            If url.Contains("wat.tv/video") Then Return SupportVideoType.WatTV
            If url.Contains("wideo.fr/video") Then Return SupportVideoType.Wideo
            If url.Contains("toppeo.com/video") Then Return SupportVideoType.Toppeo
            If url.Contains("dancejam.com/videos") Then Return SupportVideoType.DanceJam
            If url.Contains("dotsub.com/view") Then Return SupportVideoType.DotSub
            If url.Contains("espn.go.com/video") Then Return SupportVideoType.ESPNVideo
            If url.Contains("videos.tf1.fr") Then Return SupportVideoType.TF1
            If url.Contains("tagtele.com/videos") Then Return SupportVideoType.Tagtele
            If url.Contains("videos.sapo.pt/") Then Return SupportVideoType.Sapopt
            If url.Contains("extremetube.com/video") Then Return SupportVideoType.ExtremeTube
            If url.Contains("toutes-les-pubs.com") Then Return SupportVideoType.Toutes_les_pubs
            If url.Contains("myvideo.co.za/video") Then Return SupportVideoType.myvideo_co_za
            ' Only the host is tested, so any tv2.hu page is routed to the tv2_hu handler.
            If url.Contains("tv2.hu") Then Return SupportVideoType.TV2_hu
            If url.Contains("movie2k.com/movie") Then Return SupportVideoType.Movie2k
            If url.Contains("mofosex.com/videos") Then Return SupportVideoType.AdultVideo_mofosex
            ' Keep this above the "sextube.com" check, because "hardsextube.com" contains that
            ' text.
            If url.Contains("hardsextube.com") Then Return SupportVideoType.AdultVideo_HardSexTube
            If url.Contains("keezmovies.com") Then Return SupportVideoType.AdultVideo_KeezMovies
            If url.Contains("tube8.com") Then Return SupportVideoType.AdultVideo_Tube8
            If url.Contains("redtube.com") Then Return SupportVideoType.AdultVideo_RedTube
            If url.Contains("youporn.com") Then Return SupportVideoType.AdultVideo_Youporn
            If url.Contains("pornotube.com") Then Return SupportVideoType.AdultVideo_PornoTube
            If url.Contains("xvideos.com") Then Return SupportVideoType.AdultVideo_Xvideos
            ' Only xnxx video paths match, and GetInfo sends them to the same handler as
            ' xvideos.com.
            If url.Contains("xnxx.com/video") Then Return SupportVideoType.AdultVideo_XNXX
            If url.Contains("avhere.com/view?videokey=") Or url.Contains("avhere.com/watch?videokey") Then Return SupportVideoType.AdultVideo_AVHere
            ' Keep this above the "xtube.com" check. "sextube.com" contains "xtube.com", so
            ' swapping the two would send SexTube addresses to the XTube handler.
            If url.Contains("sextube.com") Then Return SupportVideoType.AdultVideo_SexTube
            ' "hardsextube.com" also contains "xtube.com", but it has already returned at its own
            ' earlier check.
            If url.Contains("xtube.com") Then Return SupportVideoType.AdultVideo_XTube
            If url.Contains("xhamster.com") Then Return SupportVideoType.AdultVideo_xHamster
            If url.Contains("tnaflix.com") Then Return SupportVideoType.AdultVideo_TnAflix
            If url.Contains("timtube.com") Then Return SupportVideoType.AdultVideo_TimTube
            If url.Contains("pornhub.com") Then Return SupportVideoType.AdultVideo_PornHub
            If url.Contains("glumbert.com") Then Return SupportVideoType.Glumbert
            If url.Contains("yuvutu.com") Then Return SupportVideoType.AdultVideo_Yuvutu
            If url.Contains("gaytube.com") Then Return SupportVideoType.AdultVideo_GayTube
            If url.Contains("koostube.com") Then Return SupportVideoType.AdultVideo_KoosTube
            If url.Contains("lubetube.com") Then Return SupportVideoType.AdultVideo_LubeTube
            If url.Contains("pornfish.com/hosted") Then Return SupportVideoType.AdultVideo_Pornfish
            If url.Contains("xvideohost.com/video.php") Then Return SupportVideoType.AdultVideo_XVideohost
            If url.Contains("yourporntube.com") Then Return SupportVideoType.AdultVideo_YourPornTube
            If url.Contains("youjizz.com/videos") Then Return SupportVideoType.AdultVideo_YouJizz
            If url.Contains("moviesand.com/videos") Then Return SupportVideoType.AdultVideo_MoviesAnd
            ' "youporngay.com" does not contain "youporn.com", because "gay" follows "youporn"
            ' directly, so the earlier YouPorn check cannot capture these addresses.
            If url.Contains("youporngay.com/watch") Then Return SupportVideoType.AdultVideo_YouPornGay
            If url.Contains("xxxstash.com") Then Return SupportVideoType.AdultVideo_XXXStash
            If url.Contains("moviegator.com/watch/") Then Return SupportVideoType.AdultVideo_MovieGator
            If url.Contains("pornrabbit.com/") Then Return SupportVideoType.AdultVideo_PornRabbit
            If url.Contains("porncor.com/view/") Then Return SupportVideoType.AdultVideo_PornCor
            If url.Contains("vid2c.com/video") Then Return SupportVideoType.AdultVideo_vid2c
            If url.Contains("free18.net/watch") Then Return SupportVideoType.AdultVideo_Free18
            If url.Contains("sexbot.com/video") Then Return SupportVideoType.AdultVideo_SEXbot
            If url.Contains("empflix.com/view.php") Then Return SupportVideoType.AdultVideo_Empflix
            If url.Contains("bigtube.com") Then Return SupportVideoType.AdultVideo_BigTube
            If url.Contains("tubethumbs.com") Then Return SupportVideoType.AdultVideo_TubeThumbs
            If url.Contains("shufuni.com") Then Return SupportVideoType.AdultVideo_Shufuni
            If url.Contains("xburro.com/video") Then Return SupportVideoType.AdultVideo_xBurro
            If url.Contains("bangbros.com") Then Return SupportVideoType.AdultVideo_Bangbros
            If url.Contains("tubeland.com/videos/play") Then Return SupportVideoType.TubeLand
            If url.Contains("funnyhub.com/videos") Then Return SupportVideoType.FunnyVideo_funnyhub
            ' Two path forms on funnyjunk map to the same type. The "/youtube" path does not match
            ' the YouTube check, which needs ".youtube.com".
            If url.Contains("funnyjunk.com/movies") Then Return SupportVideoType.FunnyVideo_Funnyjunk
            If url.Contains("funnyjunk.com/youtube") Then Return SupportVideoType.FunnyVideo_Funnyjunk
            If url.Contains("funnyordie.com/videos") Then Return SupportVideoType.FunnyVideo_Funnyordie
            If url.Contains("funatico.com/videos") Then Return SupportVideoType.FunnyVideo_Funatico
            If url.Contains("bofunk.com/video") Then Return SupportVideoType.FunnyVideo_Bofunk
            If url.Contains("funnyplace.org") Then Return SupportVideoType.FunnyVideo_Funnyplace
            If url.Contains("holylemon.com") Then Return SupportVideoType.FunnyVideo_Holylemon
            If url.Contains("extremefunnyhumor.com") Then Return SupportVideoType.FunnyVideo_ExtremeFunnyHumor
            If url.Contains("collegehumor.com/video:") Then Return SupportVideoType.FunnyVideo_CollegeHumor
            If url.Contains("dorks.com/videos") Then Return SupportVideoType.FunnyVideo_Dorks
            If url.Contains("killsometime.com/video") Then Return SupportVideoType.FunnyVideo_KillSomeTime
            If url.Contains("funnyreign.com/funny-videos") Then Return SupportVideoType.FunnyVideo_FunnyReign
            If url.Contains("funnyearth.com/html/videos") Then Return SupportVideoType.FunnyVideo_FunnyEarth
            If url.Contains("drunkcow.com/video") Then Return SupportVideoType.FunnyVideo_Drunkcow
            If url.Contains("ebaumsworld.com/video") Then Return SupportVideoType.FunnyVideo_eBaumsWorld
            If url.Contains("freefunnyvideo.org/video-clip") Then Return SupportVideoType.FunnyVideo_FreeFunnyVideo
            If url.Contains("guzer.com/videos") Then Return SupportVideoType.FunnyVideo_Guzer
            If url.Contains("dailyhaha.com/_vids") Then Return SupportVideoType.FunnyVideo_DailyHaHa
            If url.Contains("fvrss.com") Then Return SupportVideoType.FunnyVideo_FunnyVideosRSS
            If url.Contains("yikers.com/video") Then Return SupportVideoType.FunnyVideo_Yikers
            If url.Contains("craveonline.com") Then Return SupportVideoType.FunnyVideo_CraveOnline
            If url.Contains("boreme.com") Then Return SupportVideoType.FunnyVideo_BoreMe
            If url.Contains("jokeroo.com/video") Then Return SupportVideoType.FunnyVideo_JoKeroo
            If url.Contains("bullshitworld.com/videos") Then Return SupportVideoType.FunnyVideo_BullshitWorld
            If url.Contains("lemonzoo.com/funny_videos") Then Return SupportVideoType.FunnyVideo_Lemonzoo
            If url.Contains("machovideo.com/video") Then Return SupportVideoType.FunnyVideo_MachoVideo
            If url.Contains("plentyofvideos.com/videos") Then Return SupportVideoType.FunnyVideo_PlentyofVideos
            If url.Contains("veryfunnydownloads.com/funnyvideos") Then Return SupportVideoType.FunnyVideo_VeryFunnyDownloads
            ' Both "m=" and "#" must be present. Otherwise nothing is returned here, the later
            ' checks still run, and a plain video page usually ends as Unknow.
            If url.Contains("stupidvideos.com/video") Then
                If url.Contains("m=") And url.Contains("#") Then
                    Return SupportVideoType.FunnyVideo_StupidVideos
                End If
            End If
            ' The capital V in "Video" is required, so "5min.com/video/..." goes past this check
            ' and ends as Unknow.
            If url.Contains("5min.com/Video") Then Return SupportVideoType.Min5
            If url.Contains("13gb.com") Then Return SupportVideoType.GB13
            If url.Contains("ehow.com/video") Then Return SupportVideoType.ehow
            If url.Contains("howcast.com/videos") Then Return SupportVideoType.howcast
            ' This is also reached when the host is written in capitals, because Contains compares
            ' ordinally.
            Return SupportVideoType.Unknow
        Catch ex As Exception
            ' Any exception thrown by the checks above, in practice a null url, is turned into
            ' Unknow rather than passed to the caller.
            Return SupportVideoType.Unknow
        End Try
    End Function

    ''' <summary>
    ''' Posts the address to the vendor web service and returns the reply text unparsed. The caller
    ''' has to pick the download link out of it.
    ''' </summary>
    Public Function YouTube_GetUrl(ByVal url As String, ByVal type As YouTubeVideoType) As String
        ' The endpoint is fixed in code. This method reads no instance field, so it works whether
        ' or not GetInfo has run.
        Dim PhpUrl As String = "http://videohelp.example/support/videohelp/get_youtube.php"
        Dim Data As String = ""
        ' The initial value is always overwritten by the branch below.
        Dim TypeStr As String = "flv"
        ' Any type other than flv asks for mp4.
        If type = YouTubeVideoType.flv Then
            TypeStr = "flv"
        Else
            TypeStr = "mp4"
        End If
        ' The url is form-encoded into the body, so its own query stays one field.
        Data = "VideoUrl=" + System.Web.HttpUtility.UrlEncode(url) + "&VideoType=" + TypeStr + "&Company=Zenvitor"
        ' The empty final argument is passed unchanged on each of the three attempts.
        Dim httpString As String = EasyHttp.Send(PhpUrl, Data, EasyHttp.HTTPMethod.HTTP_POST, "")
        ' A reply that starts with "Exception" counts as a failed attempt, giving up to three
        ' attempts in all. The third reply is returned even if it also starts with "Exception", so
        ' callers must check for that prefix.
        If httpString.StartsWith("Exception") Then httpString = EasyHttp.Send(PhpUrl, Data, EasyHttp.HTTPMethod.HTTP_POST, "")
        If httpString.StartsWith("Exception") Then httpString = EasyHttp.Send(PhpUrl, Data, EasyHttp.HTTPMethod.HTTP_POST, "")
        ' The result may be the reply from the first, second or third attempt, and it is returned
        ' without trimming or parsing.
        Return httpString
    End Function

End Class
