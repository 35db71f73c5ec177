''' <summary>
''' Scrapes a funnyplace page: a meta title tag gives the title, an image_src link gives the
''' thumbnail, and the first http...flv span gives the video. For the title and thumbnail, double
''' quotes are stripped before each value is cut at "=", so the cuts depend on that order. The title
''' and thumbnail only run for FromType.Download, and errors go to Status.
''' </summary>
Module funnyplace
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
            Dim VideoTitle As String 'Video Title
            Dim VideoImageUrl As String 'Video Thumb

            If Type = FromType.Download Then
                ' The pattern ends at a quote, and the quotes are then removed. For example,
                ' name="title" content="My Clip" becomes name=title content=My Clip.
                VideoTitle = func.GetRegExp(WebContent, "name=""title.*content.*""").Replace("""", "")
                If VideoTitle <> "" Then
                    ' The text after the last "=" is the title, "My Clip" in the example above.
                    VideoTitle = func.过滤非法字符(VideoTitle.Substring(VideoTitle.LastIndexOf("=") + 1).Trim)
                    If VideoTitle <> "" Then VideoPlay.VideoTitle = VideoTitle
                End If

                If func.ShowImage Then
                    VideoImageUrl = func.GetRegExp(WebContent, "image_src.*http.*jpg").Replace("""", "")
                    If VideoImageUrl <> "" Then
                        VideoImageUrl = VideoImageUrl.Substring(VideoImageUrl.IndexOf("=") + 1).Trim
                        VideoPlay.VideoImageUrl = VideoImageUrl
                        VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                    End If
                End If
            End If
            Dim VFile As String = ""
            ' Runs in every mode, over the whole page. An empty match is the only failure after a
            ' successful fetch.
            VFile = func.GetRegExp(WebContent, "http.*flv")
            If VFile <> "" Then
                VideoPlay.VideoFlvUrl = VFile.Trim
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
