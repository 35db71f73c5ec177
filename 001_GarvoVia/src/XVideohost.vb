Module XVideohost
    Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoUrl, html As String
        Dim VideoInfo As New VideoInfo

        Try

            html = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            If html = "" Then
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If
            If html.StartsWith("Exception") Then
                VideoInfo.Status = html
                Return VideoInfo
            End If

            If Type = FromType.Download Then
                Dim title, url_img As String
                title = GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    ' Keeps the text after the first "--" and removes every hyphen, so "Site -- My
                    ' Clip-One" gives "My ClipOne". Without "--", only the hyphens are removed.
                    title = title.Substring(title.IndexOf("--") + 1).Replace("-", "").Trim
                    VideoInfo.VideoTitle = title
                End If
                If ShowImage = True Then
                    ' The thumbnail is a fixed image, the same for every video.
                    url_img = "http://b2.jb68.com/xbth/score/vbootylic036.jpg"
                    If url_img <> "" Then
                        VideoInfo.VideoImageUrl = url_img
                        VideoInfo.VideoImage = GetImage(url_img)
                    End If
                End If
            End If

            ' The wider match ending in img locates the address, and the second pass trims it back
            ' to end at flv.
            VideoUrl = GetRegExp(html, "http://.*flv.*img")

            If VideoUrl <> "" Then
                VideoUrl = GetRegExp(VideoUrl, "http.*flv")
                VideoInfo.VideoFlvUrl = VideoUrl.Trim
                Return VideoInfo
            End If

            VideoInfo.Status = ErrorMsg
            Return VideoInfo

        Catch ex As Exception
            VideoInfo.Status = "Excepion:" + ex.Message
            Return VideoInfo
        End Try

    End Function
End Module
