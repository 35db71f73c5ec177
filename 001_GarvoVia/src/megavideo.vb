''' <summary>
''' Turns the video key in the URL into a playable address in two steps. First it requests an XML
''' link description and reads parameters from it. Then it passes those parameters to an outside
''' helper service. The XML reply is not checked, so an empty reply simply yields empty parameters.
''' A second service is tried only when the helper's reply, with # characters removed, is empty.
''' </summary>
Module Megavideo
    Public Function getURL_Megavideo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            ' The key is the word characters after v=, so watch?v=AB12CD gives AB12CD. A URL with
            ' no v= ends with ErrorMsg before any request is sent.
            Dim videoKey As String = GetRegExp(Url, "v=\w+").Replace("v=", "").Trim()
            If (videoKey = "") Then
                info.Status = ErrorMsg
                Return info
            End If
            Dim tmpUrl_1 As String = "http://www.megavideo.com/xml/videolink.php?v=" + videoKey
            Dim tmpStr As String = EasyHttp.Send(tmpUrl_1, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            Dim k1, k2, s, un, tmpUrl, urls, title, video_url As String
            ' Each value is read from a quoted attribute, so k1="123" becomes 123. k1, k2 and s
            ' must be digits and un must be word characters; otherwise the value comes back empty.
            k1 = GetRegExp(tmpStr, "k1=""\d+""").Replace("k1=", "").Trim().Replace("""", "")
            k2 = GetRegExp(tmpStr, "k2=""\d+""").Replace("k2=", "").Trim().Replace("""", "")
            s = GetRegExp(tmpStr, "s=""\d+""").Replace("s=", "").Trim().Replace("""", "")
            un = GetRegExp(tmpStr, "un=""\w+""").Replace("un=", "").Trim().Replace("""", "")
            ' The title pattern allows no whitespace, so a title that contains spaces is not
            ' matched and stays empty.
            title = GetRegExp(tmpStr, "title=""[\S]+""").Replace("title=", "").Trim().Replace("""", "")
            tmpUrl = "http://nuclear-coffee.com/videoget/videoget_helper.php?action=megavideo&hd_s=" + s + "&hd_un=" + un + "&hd_k1=" + k1 + "&hd_k2=" + k2

            urls = EasyHttp.Send(tmpUrl, "", EasyHttp.HTTPMethod.HTTP_GET, "").Replace("#", "")


            video_url = urls

            If (video_url = "") Then
                ' When the helper gives nothing, a second service is asked with the full page
                ' address. An empty or exception reply ends the routine here; any other reply is
                ' taken as the video address.
                Dim reponseContent As String = EasyHttp.Send("http://www.videosupport.example/support/videohelp/get_megavideo.php?file=" + Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
                If (reponseContent = "") Then
                    info.Status = ErrorMsg
                    Return info
                ElseIf (reponseContent.StartsWith("Exception")) Then
                    info.Status = reponseContent
                    Return info
                End If
                video_url = reponseContent
            End If

            If (Type = FromType.Download) Then
                If (ShowImage) Then
                    ' The image is a fixed site logo, not a thumbnail for this particular video.
                    Dim imageUrl As String = "http://wwwstatic.megavideo.com/mvgui/mv_logo.gif"
                    If (imageUrl <> "") Then
                        info.VideoImageUrl = imageUrl
                        info.VideoImage = GetImage(imageUrl)
                    End If
                End If

                If (title <> "") Then
                    info.VideoTitle = title
                End If

            End If
            If (video_url <> "") Then
                info.VideoFlvUrl = video_url
                Return info
            End If
            info.Status = ErrorMsg
            Return info
        Catch ex As Exception
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try

    End Function


End Module
