Module xBurro
    Function getInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo

        Dim VideoUrl, html, url_img As String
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

            VideoUrl = ""
            url_img = ""

            If Type = FromType.Download Then
                Dim title As String
                title = GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    VideoInfo.VideoTitle = title
                End If
                If ShowImage = True Then
                    ' The lazy .*? stops at the first comma after http, and GetRegExp_Url then
                    ' pulls out the address used as the thumbnail.
                    url_img = GetRegExp_Url(GetRegExp(html, "playlist.*http.*?,"))
                    VideoInfo.VideoImageUrl = url_img
                    VideoInfo.VideoImage = GetImage(url_img)

                End If
            End If

            ' The match is a relative path starting at /flvideo/, so the site host is put in
            ' front.
            VideoUrl = GetRegExp(html, "/flvideo/.*flv")
            If VideoUrl <> "" Then
                VideoInfo.VideoFlvUrl = "http://www.xburro.com/" + VideoUrl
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
