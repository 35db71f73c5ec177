''' <summary>
''' Which Kind of Video
''' </summary>
Public Enum SupportVideoType
    ''' <summary>
    ''' Unknow is the first member and has no explicit value, so it is 0, the value an unset
    ''' SupportVideoType holds.
    ''' </summary>
    Unknow

    ''' <summary>
    ''' No member sets a value, so each is one more than the one before it: Youtube is 1, Yahoo 5,
    ''' Music_Lastfm 41, FunnyVideo_Funnyordie 42, AdultVideo_TotallyNSFW 72, and AdultVideo_XNXX,
    ''' the last member, is 121. Inserting or moving a member renumbers every member below it, so
    ''' any number already stored or compared would then name a different site.
    ''' </summary>
    Youtube
    Metacafe
    Dailymotion
    Google
    Yahoo

    Break
    Megavideo
    Rutube
    Myvideo
    Spike
    Metatube
    Vimeo
    Veoh
    Glumbert
    CurrentTV
    TooShocking
    aniBoom
    Buzznet
    photobucket
    video123
    video2
    flowgo
    AkilliTV
    Hornoxe
    Min5
    GB13
    ehow
    howcast
    ABCNews
    aBum
    TeacherTube
    WatTV
    Toppeo
    DanceJam
    DotSub
    ESPNVideo
    TF1
    Sapopt
    ExtremeTube
    Tagtele
    Music_Lastfm

    '' 趣味类视频节点
    FunnyVideo_Funnyordie
    FunnyVideo_CollegeHumor
    FunnyVideo_Funnyjunk
    FunnyVideo_eBaumsWorld
    FunnyVideo_CraveOnline
    FunnyVideo_BoreMe
    FunnyVideo_funnyhub
    FunnyVideo_Bofunk
    FunnyVideo_Funnyplace
    FunnyVideo_ExtremeFunnyHumor
    FunnyVideo_Dorks
    FunnyVideo_JoKeroo
    FunnyVideo_DailyHaHa
    FunnyVideo_Holylemon
    FunnyVideo_KillSomeTime
    FunnyVideo_MediaBum
    FunnyVideo_Drunkcow
    FunnyVideo_Guzer
    FunnyVideo_FunnyVideosRSS
    FunnyVideo_Yikers
    FunnyVideo_MachoVideo
    FunnyVideo_VeryFunnyDownloads
    FunnyVideo_Lemonzoo
    FunnyVideo_FunnyReign
    FunnyVideo_FunnyEarth
    FunnyVideo_Funatico
    FunnyVideo_BullshitWorld
    FunnyVideo_PlentyofVideos
    FunnyVideo_FreeFunnyVideo
    FunnyVideo_StupidVideos

    '' 成人视频
    AdultVideo_TotallyNSFW
    AdultVideo_RedTube
    AdultVideo_Youporn
    AdultVideo_PornoTube
    AdultVideo_PornHub
    AdultVideo_SexTube
    AdultVideo_Tube8
    AdultVideo_Xvideos
    AdultVideo_XTube
    AdultVideo_AVHere
    AdultVideo_xHamster
    AdultVideo_TnAflix
    AdultVideo_TimTube
    AdultVideo_Yuvutu
    AdultVideo_GayTube
    AdultVideo_KoosTube
    AdultVideo_Jizzhut
    AdultVideo_LubeTube
    AdultVideo_KeezMovies
    AdultVideo_Pornfish
    AdultVideo_XVideohost
    AdultVideo_YourPornTube
    AdultVideo_YouJizz
    AdultVideo_MoviesAnd
    AdultVideo_YouPornGay
    AdultVideo_XXXStash
    AdultVideo_MovieGator
    AdultVideo_PornRabbit
    AdultVideo_PornCor
    AdultVideo_vid2c
    AdultVideo_Free18
    AdultVideo_SEXbot
    AdultVideo_HardSexTube
    AdultVideo_Empflix
    AdultVideo_TubeThumbs
    AdultVideo_Shufuni
    AdultVideo_xBurro
    AdultVideo_Bangbros
    AdultVideo_BigTube
    ''' <summary>
    ''' From here on, members are added without the group prefix, and some with it, so the prefix
    ''' does not mark every member of a group. Adding new members at the end keeps the existing
    ''' numbers.
    ''' </summary>
    Toutes_les_pubs
    myvideo_co_za
    TV2_hu
    TubeLand
    Movie2k
    Blip
    Wideo
    AdultVideo_mofosex
    monkeysee
    vimby
    AdultVideo_XNXX
End Enum
