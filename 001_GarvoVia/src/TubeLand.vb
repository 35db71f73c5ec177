Imports System.IO

Module TubeLand
    ''' <summary>
    ''' Returns a VideoInfo in every case: errors go into Status instead of being thrown. Title and
    ''' thumbnail are filled only for FromType.Download, while the video address is always looked up
    ''' from the page's player variables.
    ''' </summary>
    Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo

        Dim VideoUrl, html As String
        Dim VideoInfo As New VideoInfo

        Try

            html = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' An empty response and one starting with "Exception" both stop here. The second
            ' passes the response text through as Status, so the caller sees the request error
            ' itself.
            If html = "" Then
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If
            If html.StartsWith("Exception") Then
                VideoInfo.Status = html
                Return VideoInfo
            End If

            If Type = FromType.Download Then
                Dim title, url_img, HtmlImg, VideoId As String
                title = GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    VideoInfo.VideoTitle = title
                End If
                If ShowImage = True Then
                    ' Any query part is cut off first. For example, .../abc.php?x=1 gives VideoId
                    ' abc.
                    VideoId = If(Url.Contains("?"), Url.Substring(0, Url.LastIndexOf("?")), Url)
                    VideoId = VideoId.Substring(VideoId.LastIndexOf("/") + 1).Replace(".php", "").Trim
                    ' The thumbnail is matched by page id, so for a page abc.php the pattern needs
                    ' an img tag whose src runs through /videos/thumbs and ends in abc.jpg.
                    HtmlImg = GetRegExp(html, "img.*src.*/videos/thumbs.*" + VideoId + ".jpg")
                    url_img = GetRegExp(HtmlImg, "/.*jpg")
                    If url_img <> "" Then
                        ' The matched thumbnail path is relative, so the site host is put in
                        ' front.
                        url_img = "http://www.tubeland.com" + url_img
                        VideoInfo.VideoImageUrl = url_img
                        VideoInfo.VideoImage = GetImage(url_img)
                    End If
                End If
            End If

            ' The match runs from addVariable through the file entry up to flv, and the trim below
            ' relies on that value being single-quoted.
            VideoUrl = GetRegExp(html, "addVariable.*file.*flv")
            ' Keeps only the text after the last single quote, so addVariable('file','name.flv'
            ' gives name.flv.
            VideoUrl = VideoUrl.Substring(VideoUrl.LastIndexOf("'") + 1).Trim
            Dim Server, UrlVideoInfo As String
            ' The streamer entry supplies the server, so server S and file name.flv give
            ' S?file=name.flv.
            Server = GetRegExp_Url(GetRegExp(html, "addVariable.*streamer.*http.*"))
            UrlVideoInfo = Server + "?file=" + VideoUrl

            ' Both parts must be found. A page missing either one ends in ErrorMsg even if title
            ' and image were already set.
            If VideoUrl <> "" And Server <> "" Then
                VideoInfo.VideoFlvUrl = UrlVideoInfo
                Return VideoInfo
            End If

            VideoInfo.Status = ErrorMsg
            Return VideoInfo

        Catch ex As Exception
            ' Exceptions from the requests or from the substring steps land here, with the message
            ' kept in Status.
            VideoInfo.Status = "Excepion:" + ex.Message
            Return VideoInfo
        End Try

    End Function
End Module
