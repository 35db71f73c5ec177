''' <summary>
''' Extracts a FunnyReign clip from one player span of the form file=http...image=...jpg cut from
''' the page. Both the FLV and the thumbnail come from that span, so if it is missing both are empty
''' and the result is an error. The title is the last path segment of the URL. Like the thumbnail,
''' the title is only filled for FromType.Download.
''' </summary>
Module FunnyReign
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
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
            Dim VideoFlvUrl As String 'Video URl
            Dim VideoImageUrl As String 'Video Thumb

            VideoSource = func.GetRegExp(WebContent, "file=http.*image=.*jpg")
            If Type = FromType.Download Then

                VideoTitle = Url
                If Url.EndsWith("/") Then VideoTitle = Url.Substring(0, Url.LastIndexOf("/"))
                VideoTitle = func.过滤非法字符(VideoTitle.Substring(VideoTitle.LastIndexOf("/") + 1))
                If VideoTitle <> "" Then VideoPlay.VideoTitle = VideoTitle

                If func.ShowImage Then
                    VideoImageUrl = func.GetRegExp(VideoSource, "image=http.*jpg").Replace("image=", "")
                    If VideoImageUrl <> "" Then
                        VideoPlay.VideoImageUrl = VideoImageUrl
                        VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                    End If
                End If
            End If
            ' Searched inside VideoSource only, so an FLV elsewhere on the page is ignored.
            VideoFlvUrl = func.GetRegExp(VideoSource, "http.*flv")
            If VideoFlvUrl <> "" Then
                VideoPlay.VideoFlvUrl = VideoFlvUrl.Trim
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
