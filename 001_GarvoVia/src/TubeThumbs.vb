' Finds the video in two requests. The page HTML gives the address of a configuration document,
' named in an so.addVariable "file" call. The second response then supplies both the thumbnail (an
' http…jpg match) and the flv link. The title still comes from the first page, and every failure
' ends up in Status rather than being thrown.
Imports System.IO

Module TubeThumbs
    Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoUrl, html, html_conf, UrlConf As String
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

            ' The single quotes around the matched "file" argument are removed before the URL is
            ' pulled out and requested.
            UrlConf = GetRegExp_Url(GetRegExp(html, "so.addVariable.*file.*'").Replace("'", ""))
            html_conf = EasyHttp.Send(UrlConf, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            If Type = FromType.Download Then
                Dim title, url_img As String
                If ShowImage = True Then
                    url_img = GetRegExp(html_conf, "http.*jpg").Trim
                    If url_img <> "" Then
                        VideoInfo.VideoImageUrl = url_img
                        VideoInfo.VideoImage = GetImage(url_img)
                    End If
                End If
                title = GetTitle(html, "<title>.*</title>")
                If (title <> "") Then
                    VideoInfo.VideoTitle = title
                End If
            End If

            ' The flv link is taken from the configuration response, not the page, and is
            ' URL-decoded so that percent escapes become plain characters.
            VideoUrl = GetRegExp(html_conf, "http.*flv").Trim
            If VideoUrl <> "" Then
                VideoInfo.VideoFlvUrl = UrlDecode(VideoUrl)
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
