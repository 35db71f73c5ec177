''' <summary>
''' Gets a FreeFunnyVideo clip. The title comes from the file name at the end of the URL, and the
''' thumbnail is always the site's fixed logo. The FLV address is narrowed out of the HTML in three
''' regex passes. Title and image work only happens for FromType.Download, and failures end up in
''' Status.
''' </summary>
Module FreeFunnyVideo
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
                ' ".../clips/cat-jump.html" gives "cat-jump". A URL ending in "/" gives an empty
                ' string and falls through to the h1 lookup.
                VideoTitle = Url.Substring(Url.LastIndexOf("/") + 1).Replace(".html", "")
                If VideoTitle <> "" Then
                    VideoTitle = func.过滤非法字符(VideoTitle)
                Else
                    VideoTitle = CStr(func.GetTitle(WebContent, "<h1.*"))
                End If
                ' This is set even when both sources gave nothing, so the stored title can be
                ' empty.
                VideoPlay.VideoTitle = VideoTitle
                If func.ShowImage Then

                    VideoImageUrl = "http://www.freefunnyvideo.org/css/ffv-logo.png"

                    If VideoImageUrl <> "" Then
                        VideoPlay.VideoImageUrl = VideoImageUrl
                        VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                    End If
                End If
            End If
            ' Each pass searches only the previous result. The first keeps an http...flv span, the
            ' second keeps the part from "url" onward, and the third trims back to the bare
            ' http...flv address. If any pass is empty, the rest stay empty and the error branch
            ' runs.
            Dim VFile As String = func.GetRegExp(WebContent, "http.*flv")
            VFile = func.GetRegExp(VFile, "url.*http.*flv")
            VFile = func.GetRegExp(VFile, "http.*flv")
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
