''' <summary>
''' Downloads a video page and takes the first "http…flv" text in it as the video address. A
''' "/files/…jpg" path on the site root becomes the thumbnail, and the title comes from the last
''' path segment of the given address. Spaces in both addresses become %20. The video address is
''' checked before the thumbnail or title is used, so a page without one returns Func.ErrorMsg
''' early.
''' </summary>
Module Toppeo
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim flvurl As String, html As String, imgurl As String, title As String, flvname As String
        Try
            html = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If (html = "") Then
                info.Status = Func.ErrorMsg
                Return info
            End If
            If (html.StartsWith("Exception")) Then
                info.Status = html
                Return info
            End If

            ' Starts at the last "/" itself, so the segment keeps its leading slash. ".html" is
            ' removed, and the result is passed to Func.过滤非法字符.
            title = Func.过滤非法字符(Url.Substring(Url.LastIndexOf("/")).Replace(".html", ""))

            ' Encodes spaces as %20 here. The address is passed through Func.UrlDecode only when
            ' it is stored below.
            flvurl = Func.GetRegExp(html, "http.*flv").Replace(" ", "%20")
            If (flvurl = "") Then
                info.Status = Func.ErrorMsg
                Return info
            End If
            flvname = flvurl.Substring(flvurl.LastIndexOf("/") + 1)
            ' Joins the matched site-relative path onto the fixed host.
            imgurl = "http://www.toppeo.com" & Func.GetRegExp(html, "/files/.*jpg").Replace(" ", "%20")
            If (Type = FromType.Download) Then
                If Func.ShowImage Then
                    If (imgurl <> "") Then
                        info.VideoImageUrl = imgurl
                        info.VideoImage = Func.GetImage(imgurl)
                    End If
                End If
                If (title <> "") Then
                    info.VideoTitle = title
                End If
            End If
            If (flvurl <> "") Then
                info.VideoFlvUrl = Func.UrlDecode(flvurl)
                Return info
            End If
            info.Status = Func.ErrorMsg
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
        End Try
        Return info
    End Function
End Module
