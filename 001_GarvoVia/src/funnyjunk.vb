''' <summary>
''' Resolves a funnyjunk page. The title is rebuilt from the last URL segment with "+" turned into
''' spaces, and the thumbnail is the site's fixed logo. The FLV is the first http...flv span,
''' decoded with func.UrlDecode. getURL ignores Type, so the title and image work run in every mode.
''' </summary>
Module funnyjunk

    Public Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoPlay As New VideoInfo
        Try
            Dim WebContent As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If WebContent = "" Then
                VideoPlay.Status = func.ErrorMsg
                Return VideoPlay
            ElseIf WebContent.StartsWith("Exception") Then
                VideoPlay.Status = WebContent
                Return VideoPlay
            End If


            Dim VideoTitle As String 'Video Title
            Dim VideoFlvUrl As String 'Video URl
            Dim VideoImageUrl As String 'Video Thumb
            VideoTitle = Url
            ' Removes a trailing slash first, so ".../movie/funny+cat/" yields the segment
            ' "funny+cat" and then the title "funny cat".
            If Url.EndsWith("/") Then VideoTitle = Url.Substring(0, Url.Length - 1)
            VideoTitle = VideoTitle.Substring(VideoTitle.LastIndexOf("/") + 1).Replace("+", " ")
            If VideoTitle <> "" Then VideoPlay.VideoTitle = func.过滤非法字符(VideoTitle)
            If func.ShowImage Then

                VideoImageUrl = "http://newmedia.funnyjunk.com/site/titles/funnyjunk.gif"
                If VideoImageUrl <> "" Then
                    VideoPlay.VideoImageUrl = VideoImageUrl
                    VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                End If
            End If
            ' Read from the whole page. After a successful fetch, an empty match is the only
            ' failure.
            VideoFlvUrl = func.GetRegExp(WebContent, "http.*flv")
            If VideoFlvUrl <> "" Then
                VideoPlay.VideoFlvUrl = func.UrlDecode(VideoFlvUrl)
                Return VideoPlay
            Else
                VideoPlay.Status = func.ErrorMsg
                Return VideoPlay
            End If
        Catch ex As Exception
            VideoPlay.Status = "Excepion:" & ex.Message
            Return VideoPlay
        End Try
    End Function

End Module
