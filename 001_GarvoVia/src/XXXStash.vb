Imports System.IO

Module XXXStash
    Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo

        Dim VideoUrl, html, html_conf, HtmlVideoInfo As String
        Dim VideoInfo As New VideoInfo

        Try

            html = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            If html = "" Then
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If
            ' A response starting with "Exception" is returned as Status unchanged, so the caller
            ' sees the request error text.
            If html.StartsWith("Exception") Then
                VideoInfo.Status = html
                Return VideoInfo
            End If

            HtmlVideoInfo = GetRegExp_Url(GetRegExp(html, "so1.addVariable.*config.*""")) 'GetRegExp取得的是含相对地址的整句,所以此处要用GetRegExp_Url取出其中的地址
            html_conf = EasyHttp.Send(HtmlVideoInfo, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' VideoUrl comes only from the config response, so both the thumbnail and the final
            ' result depend on this second request.
            VideoUrl = GetRegExp_Url(GetRegExp(html_conf, "<file>.*</file>"))

            If Type = FromType.Download Then
                Dim title, url_img, Id_img, tmp As String
                title = GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    ' The title is passed through 过滤非法字符 before being stored, unlike the other
                    ' site modules, which store it as read.
                    VideoInfo.VideoTitle = 过滤非法字符(title)
                End If
                If ShowImage = True Then
                    url_img = ""
                    ' The thumbnail address is built from VideoUrl, so no image is fetched when
                    ' the config gave no file.
                    If VideoUrl <> "" Then
                        ' The thumbnail uses the file name without extension, so .../abc.flv gives
                        ' <static host>/abc/abc.01.jpg. A name without "." makes Substring throw,
                        ' which ends in the exception status.
                        tmp = VideoUrl.Substring(VideoUrl.LastIndexOf("/") + 1)
                        Id_img = tmp.Substring(0, tmp.LastIndexOf(".")).Trim
                        url_img = "http://static.xxxstash.com/" + Id_img + "/" + Id_img + ".01.jpg"
                    End If
                    If url_img <> "" Then
                        VideoInfo.VideoImageUrl = url_img
                        VideoInfo.VideoImage = GetImage(url_img)
                    End If
                End If
            End If

            ' Title and image may already be set when this check fails, so the returned object can
            ' carry them together with ErrorMsg.
            If VideoUrl <> "" Then
                VideoInfo.VideoFlvUrl = VideoUrl.Trim
                Return VideoInfo
            End If
            VideoInfo.Status = ErrorMsg
            Return VideoInfo

        Catch ex As Exception
            ' Failures in either request or in the file-name substring end here, with the
            ' exception message in Status.
            VideoInfo.Status = "Excepion:" + ex.Message
            Return VideoInfo
        End Try


    End Function
End Module
