''' <summary>
''' Resolves a funnyhub page into a VideoInfo, following the same steps as funatico.getURL. The Type
''' argument is never read, so the title from the URL and, with func.ShowImage, the image_src
''' thumbnail are always filled. The video address is cut from an flv...http...flv span and decoded
''' with func.UrlDecode. Any failure is reported in Status.
''' </summary>
Module funnyhub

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

            Dim VideoSource As String 'Video source
            Dim VideoTitle As String 'Video Title
            Dim VideoImageUrl As String 'Video Thumb

            ' Greedy span running from an "flv" token to the last "flv" on its line. It is empty
            ' when the page has no such player text.
            VideoSource = func.GetRegExp(WebContent, "flv.*http.*flv")
            ' The last URL segment without ".html" is the title, so ".../v/dog-slide.html" gives
            ' "dog-slide".
            VideoTitle = Url.Substring(Url.LastIndexOf("/") + 1).Replace(".html", "")
            If VideoTitle <> "" Then VideoPlay.VideoTitle = func.过滤非法字符(VideoTitle)
            If func.ShowImage Then
                VideoImageUrl = func.GetRegExp(WebContent, "image_src.*http.*jpg")
                If VideoImageUrl <> "" Then
                    ' A LastIndexOf result of -1 would give a start of 0 and keep the whole match.
                    VideoImageUrl = VideoImageUrl.Substring(VideoImageUrl.LastIndexOf(""""c) + 1).Trim
                    VideoPlay.VideoImageUrl = VideoImageUrl
                    VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                End If
            End If

            If VideoSource <> "" Then
                ' Keeps what follows the last double quote, then decodes it before storing.
                VideoSource = VideoSource.Substring(VideoSource.LastIndexOf(""""c) + 1).Trim
                VideoPlay.VideoFlvUrl = func.UrlDecode(VideoSource)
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
