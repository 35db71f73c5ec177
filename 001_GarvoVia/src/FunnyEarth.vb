''' <summary>
''' Resolves a FunnyEarth page into a VideoInfo. The title is the last URL segment without its
''' extension, and the thumbnail is located in two regex steps. The FLV is the first http...flv span
''' in the whole page. The title and thumbnail only run for FromType.Download, while the FLV lookup
''' runs in every mode.
''' </summary>
Module FunnyEarth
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
            Dim VideoFlvUrl As String 'Video URl
            Dim VideoImageUrl As String 'Video Thumb

            If Type = FromType.Download Then
                VideoTitle = Url.Substring(Url.LastIndexOf("/") + 1)
                If VideoTitle <> "" Then
                    If VideoTitle.Contains(".") Then
                        ' Cuts at the last dot only, so "funny.dog.html" becomes "funny.dog".
                        VideoTitle = VideoTitle.Substring(0, VideoTitle.LastIndexOf("."))
                    End If
                    VideoPlay.VideoTitle = func.过滤非法字符(VideoTitle)
                End If

                If func.ShowImage Then
                    ' The first match anchors on "videothumbnail" so that an unrelated jpg is not
                    ' picked up. The second trims that span down to the http...jpg address.
                    VideoImageUrl = func.GetRegExp(WebContent, "videothumbnail.*http.*jpg")
                    VideoImageUrl = func.GetRegExp(VideoImageUrl, "http.*jpg")
                    If VideoImageUrl <> "" Then
                        VideoPlay.VideoImageUrl = VideoImageUrl
                        VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                    End If
                End If
            End If
            ' After a good fetch, an empty FLV match is the only case reported as a failure; title
            ' and image are optional.
            VideoFlvUrl = func.GetRegExp(WebContent, "http.*flv")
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
