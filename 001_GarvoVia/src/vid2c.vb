' Scrapes the page for a file=http…flv parameter and narrows it to its http…flv span as the video
' link. For downloads, the title is the filtered last path segment of the page URL rather than the
' page text. The thumbnail address is built from a numeric segment of that URL, with a fixed logo
' image used when that download yields Nothing. Errors return in Status.
Imports System.IO

Module vid2c
    Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoUrl, html As String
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

            If Type = FromType.Download Then
                Dim title, url_img As String
                title = 过滤非法字符(Url.Substring(Url.LastIndexOf("/") + 1))
                If title <> "" Then
                    VideoInfo.VideoTitle = title
                End If
                If ShowImage = True Then
                    Dim vid, url_parts() As String, url_part As String
                    vid = ""
                    url_parts = Url.Split("/")
                    For Each url_part In url_parts
                        If IsNumeric(url_part) Then
                            vid = url_part
                        End If
                    Next
                    url_img = "http://www.vid2c.com/thumb/1_" + vid + ".jpg"
                    If url_img = "" Then
                        url_img = "http://www.ovguide.com/img/logo_8412.png"
                    End If

                    If url_img <> "" Then
                        url_img = GetRegExp(url_img, "http.*jpg")
                        VideoInfo.VideoImageUrl = url_img
                        VideoInfo.VideoImage = GetImage(url_img)
                        ' When the built thumbnail cannot be fetched, the logo image is shown
                        ' instead, but VideoImageUrl still holds the built address.
                        If VideoInfo.VideoImage Is Nothing Then
                            VideoInfo.VideoImage = GetImage("http://www.ovguide.com/img/logo_8412.png")
                        End If
                    End If
                End If

            End If

            VideoUrl = GetRegExp(html, "file=http.*flv")
            If VideoUrl <> "" Then
                VideoUrl = GetRegExp(VideoUrl, "http.*flv")
                VideoInfo.VideoFlvUrl = VideoUrl.Trim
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
