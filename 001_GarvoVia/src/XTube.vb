' Resolves a video link in three steps. A request that does not follow redirects finds the real
' page address. The page's so_s.addVariable calls then supply swfURL, user_id, video_id and
' clip_id. Finally, a POST of the three ids to find_video.php returns an '&'-separated reply whose
' second value is appended to swfURL to form the flv link. The video_id also locates the
' thumbnail, and any failure ends as a Status message.
Imports System.Net
Imports System.IO

Module XTube
    Function getURL_XTube(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim UrlVideoInfo As String
        Dim clip_id_value, user_id_value, video_id_value As String
        Dim UrlVideo, html, SWFURL As String
        Dim VideoInfo As New VideoInfo
        Dim webRes As HttpWebResponse
        Dim req As HttpWebRequest

        Try
            req = DirectCast(WebRequest.Create(Url), System.Net.HttpWebRequest)
            ' Redirects are not followed so that the Location header can be read here; if the
            ' header is absent, the original Url is kept.
            req.AllowAutoRedirect = False
            req.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; SV1; .NET CLR 1.1.4322)"
            webRes = DirectCast(req.GetResponse(), System.Net.HttpWebResponse)
            For Each head As String In webRes.Headers.AllKeys
                If head = "Location" Then
                    Url = webRes.Headers.GetValues("Location")(0)
                    Exit For
                End If
            Next
            webRes.Close()
            If Not Url.StartsWith("http") Then Url = "http://www.xtube.com" & Url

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
                Dim title As String
                title = GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    title = 过滤非法字符(title)
                    VideoInfo.VideoTitle = title
                End If
            End If

            UrlVideo = ""
            Dim Url_swfURL, Url_user_id, Url_video_id, Url_clip_id As String
            Url_swfURL = "so_s.addVariable.*swfURL.*"
            Url_user_id = "so_s.addVariable.*user_id.*"
            ' The two dots stand for the "(" and the opening quote before the name.
            Url_video_id = "so_s.addVariable..video_id.*"
            Url_clip_id = "so_s.addVariable..clip_id.*"
            SWFURL = GetRegExp(html, Url_swfURL).Replace("""", "").Replace(");", "")
            Try
                ' With no comma, IndexOf returns -1 and Substring(0) keeps the whole string.
                SWFURL = SWFURL.Substring(SWFURL.IndexOf(",") + 1)
            Catch ex As Exception
            End Try

            user_id_value = GetRegExp(html, Url_user_id).Replace("""", "").Replace(");", "")
            Try
                user_id_value = user_id_value.Substring(user_id_value.IndexOf(",") + 1)
            Catch ex As Exception

            End Try

            video_id_value = GetRegExp(html, Url_video_id).Replace("""", "").Replace(");", "")
            Try
                video_id_value = video_id_value.Substring(video_id_value.IndexOf(",") + 1)
            Catch ex As Exception

            End Try

            clip_id_value = GetRegExp(html, Url_clip_id).Replace("""", "").Replace(");", "")
            Try
                clip_id_value = clip_id_value.Substring(clip_id_value.IndexOf(",") + 1)
            Catch ex As Exception

            End Try

            ' Any one of the three ids being empty aborts with ErrorMsg, whereas an empty swfURL
            ' does not.
            If video_id_value = "" Or clip_id_value = "" Or user_id_value = "" Then
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If

            ' Each id keeps only the text after its first '=', trimmed; without an '=', IndexOf
            ' gives -1 and the whole value stays.
            clip_id_value = clip_id_value.Substring(clip_id_value.IndexOf("=") + 1).Trim
            video_id_value = video_id_value.Substring(video_id_value.IndexOf("=") + 1).Trim
            user_id_value = user_id_value.Substring(user_id_value.IndexOf("=") + 1).Trim

            Try
                If Type = FromType.Download Then
                    Dim url_img As String
                    If ShowImage = True Then
                        ' The thumbnail is the match that starts at "v=" plus the video id and
                        ' ends in jpg. This block has its own Try, so a thumbnail failure does not
                        ' stop the lookup.
                        url_img = GetRegExp(html, "v=" + video_id_value + ".*jpg")
                        url_img = GetRegExp_Url(url_img)
                        If url_img <> "" Then
                            VideoInfo.VideoImageUrl = url_img
                            VideoInfo.VideoImage = GetImage(url_img)
                        End If
                    End If
                End If
            Catch ex As Exception

            End Try

            Dim requestI As String
            ' Underscores are sent percent-encoded, so ids 7, 3 and 9 give
            ' "user%5Fid=7&clip%5Fid=3&video%5Fid=9".
            requestI = "user%5Fid=" + user_id_value + "&clip%5Fid=" + clip_id_value + "&video%5Fid=" + video_id_value
            requestI = Trim(requestI)

            UrlVideoInfo = EasyHttp.Send("http://video2.xtube.com/find_video.php", requestI, EasyHttp.HTTPMethod.HTTP_POST, "")
            Dim tmp As String
            Dim Arraytmp
            If UrlVideoInfo <> "" Then
                ' The reply is split on '&', and the value after '=' in the second field is taken;
                ' for "a=1&f=/v/x.flv", tmp is "/v/x.flv" and the link is swfURL followed by it. A
                ' reply with no '&' raises an index error, which the outer handler catches.
                Arraytmp = (UrlVideoInfo.Split("&"))
                tmp = Arraytmp(1)
                tmp = tmp.Substring(tmp.IndexOf("=") + 1)
                UrlVideo = SWFURL + tmp
            Else
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If

            If UrlVideo <> "" Then
                VideoInfo.VideoFlvUrl = UrlDecode(UrlVideo.Trim)
                Return VideoInfo
            End If

            VideoInfo.Status = ErrorMsg
            Return VideoInfo

        Catch ex As Exception
            VideoInfo.Status = "Exception:" + ex.Message
            Return VideoInfo
        End Try

    End Function
End Module
