''' <summary>
''' Scrapes a page's HTML for the video's media URL. Only for FromType.Download does it also pull
''' the thumbnail and title from the page's player script calls. A missing media URL or any thrown
''' exception is reported through Status instead of being raised.
''' </summary>
Module Blip
    Public Function getURL_Blip(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim videoinfo As New VideoInfo
        Try
            Dim html As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            ' Empty HTML means ErrorMsg, and text starting with "Exception" becomes the Status
            ' itself.
            If html = "" Then
                videoinfo.Status = ErrorMsg
                Return videoinfo
            ElseIf html.StartsWith("Exception") Then
                videoinfo.Status = html
                Return videoinfo
            End If

            If Type = FromType.Download Then
                If ShowImage Then
                    Dim img As String = ""
                    ' Works in two passes: first it finds the setThumbnail script text, then the
                    ' http...jpg address inside it.
                    img = GetRegExp(html, "setThumbnail.*jpg")
                    img = GetRegExp(img, "http.*jpg")
                    If Not img = "" Then
                        videoinfo.VideoImageUrl = img
                        videoinfo.VideoImage = GetImage(img)
                    End If
                End If

                Dim title As String = GetRegExp(html, "player.setPostsTitle.*")
                ' The quoted argument on the setPostsTitle line is passed through 过滤非法字符 before it
                ' becomes the title.
                title = 过滤非法字符(GetRegExp(title, """.*"""))
                If Not title = "" Then
                    videoinfo.VideoTitle = title
                End If
            End If

            ' The media URL comes from the setPrimaryMediaUrl line, and an empty result falls
            ' through to ErrorMsg below.
            Dim flvurl As String = GetRegExp_Url(GetRegExp(html, "\bsetPrimaryMediaUrl.*"))
            If Not flvurl = "" Then
                Dim u As New Uri(flvurl)
                Dim ext As String = u.AbsolutePath
                If ext.Contains(".") Then
                    ext = ext.Substring(ext.LastIndexOf(".") + 1)
                End If
                videoinfo.VideoFlvUrl = UrlDecode(flvurl)
                Return videoinfo
            Else
                videoinfo.Status = ErrorMsg
                Return videoinfo
            End If
        Catch ex As Exception
            videoinfo.Status = "Excepion:" & ex.Message
            Return videoinfo
        End Try
    End Function
End Module
