Module LubeTube
    ''' <summary>
    ''' Page pattern: the title in "&lt;title&gt;.*&lt;/title&gt;", the thumbnail in "\bimage_url.*http.*",
    ''' the stream link in "\bvideo_url.*http.*flv".
    ''' </summary>
    Function getURL_LubeTube(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Return GetPageInfo(Url, Type, "<title>.*</title>", "\bimage_url.*http.*", "\bvideo_url.*http.*flv")
    End Function
End Module
