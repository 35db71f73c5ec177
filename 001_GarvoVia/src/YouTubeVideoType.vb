''' <summary>
''' which kind yutube video
''' </summary>
Public Enum YouTubeVideoType
    ''' <summary>
    ''' flv is zero, so an unset value of this type means flv.
    ''' </summary>
    flv = 0
    mp4 = 1
End Enum
