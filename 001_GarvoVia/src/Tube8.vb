''' <summary>
''' Fetches the video page with EasyHttp and, when called for a download, fills in the title and an
''' optional thumbnail. It then scrapes the page for a direct link, trying an flv link first and a
''' 3gp link second. Errors are not thrown to the caller: an empty page, a body that starts with
''' "Exception", no match, or a caught exception each come back as a VideoInfo whose Status holds
''' the message.
''' </summary>
Module Tube8
    Function getURL_Tube8(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoUrl, html, title, url_img As String
        Dim VideoInfo As New VideoInfo

        Try
            html = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' An empty body counts as a failed fetch, while a body starting with "Exception" is
            ' passed through unchanged as the status text.
            If html = "" Then
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If
            If html.StartsWith("Exception") Then
                VideoInfo.Status = html
                Return VideoInfo
            End If

            VideoUrl = ""
            If Type = FromType.Download Then
                title = GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    VideoInfo.VideoTitle = title
                End If
                If ShowImage = True Then
                    url_img = GetRegExp_Url(GetRegExp(html, "\bflashvars.image_url.*http.*"))
                    If url_img <> "" Then

                        ' Swaps the 640x480 size token for 190x143, so ".../640x480/a.jpg" becomes
                        ' ".../190x143/a.jpg" before the image is downloaded.
                        If url_img.Contains("640x480") Then
                            url_img = url_img.Replace("640x480", "190x143")
                        End If

                        VideoInfo.VideoImageUrl = url_img
                        VideoInfo.VideoImage = GetImage(url_img)
                    End If
                End If
            End If

            VideoUrl = GetRegExp_Url(GetRegExp(html, "videourl.*http.*flv"))
            If VideoUrl <> "" Then
                VideoInfo.VideoFlvUrl = VideoUrl
                Return VideoInfo
            End If

            ' This fallback runs only when no flv link was found, and it records "3gp" in ExtName,
            ' which the flv branch leaves unset.
            VideoUrl = GetRegExp(html, "http.*3gp")
            If VideoUrl <> "" Then
                VideoInfo.VideoFlvUrl = VideoUrl
                VideoInfo.ExtName = "3gp"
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
