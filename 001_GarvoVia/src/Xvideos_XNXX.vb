''' <summary>
''' Reads the flv_url= parameter from the page with a lazy match up to the next '&amp;', URL-decodes
''' it, and keeps its URL part; ExtName is "flv" if ".flv" appears and "mp4" otherwise. For
''' downloads, the title is the filtered last path segment of the page URL. The thumbnail is the jpg
''' link on an img.src line that contains the video id, which is the text after an underscore in the
''' video URL (for example, "..._abc123.flv" gives "abc123"). Title and thumbnail errors are
''' swallowed so that the link is still returned.
''' </summary>
Module Xvideos_XNXX
    Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim UrlVideoInfo, html As String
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

            UrlVideoInfo = ""
            UrlVideoInfo = UrlDecode(GetRegExp(html, "flv_url=http.*?&").Replace("&", ""))

            If UrlVideoInfo <> "" Then
                UrlVideoInfo = GetRegExp_Url(UrlVideoInfo)
                If UrlVideoInfo.Contains(".flv") Then
                    VideoInfo.ExtName = "flv"
                Else
                    VideoInfo.ExtName = "mp4"
                End If
            Else
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If

            Dim VideoID As String = ""
            Try
                If UrlVideoInfo <> "" Then
                    VideoID = GetRegExp(UrlVideoInfo, "_[0-9a-zA-Z]*.").Replace("_", "").Replace(".", "")
                    If VideoID.Contains("_") Then
                        VideoID = UrlVideoInfo.Substring(UrlVideoInfo.LastIndexOf("_") + 1)
                    End If
                End If
                Dim url_img As String
                url_img = GetRegExp(GetRegExp(html, "img.src=.*http.*" + VideoID + ".*jpg"), "http.*jpg")
                If Type = FromType.Download Then
                    Dim url_tittle As String
                    url_tittle = 过滤非法字符(Url.Substring(Url.LastIndexOf("/") + 1))
                    If url_tittle <> "" Then
                        VideoInfo.VideoTitle = url_tittle
                    End If
                    If ShowImage = True Then
                        If url_img <> "" Then
                            VideoInfo.VideoImageUrl = url_img
                            VideoInfo.VideoImage = GetImage(url_img)
                        End If
                    End If
                End If
            Catch ex As Exception
            End Try
            If UrlVideoInfo <> "" Then
                VideoInfo.VideoFlvUrl = UrlVideoInfo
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
