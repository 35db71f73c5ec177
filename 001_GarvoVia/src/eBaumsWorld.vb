Module eBaumsWorld
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoPlay As New VideoInfo
        Try
            ' The tags read below come from the player page, not the watch page, so
            ' ".../watch/123" becomes ".../player/123". Url is passed ByVal, so the caller's
            ' variable is unchanged.
            Url = Url.Replace("/watch/", "/player/")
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

            If Type = FromType.Download Then
                VideoTitle = CStr(func.GetTitle(WebContent, "<title>.*</title>"))
                If VideoTitle <> "" Then VideoPlay.VideoTitle = func.过滤非法字符(VideoTitle)

                If func.ShowImage Then
                    VideoImageUrl = func.GetRegExp_Url(func.GetRegExp(WebContent, "<image>.*</image>"))
                    If VideoImageUrl <> "" Then
                        VideoPlay.VideoImageUrl = VideoImageUrl
                        VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                    End If
                End If
            End If
            ' Runs in every mode. After a good fetch, an empty result here is the only failure
            ' case.
            VideoFlvUrl = func.GetRegExp_Url(func.GetRegExp(WebContent, "<file>.*</file>"))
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
