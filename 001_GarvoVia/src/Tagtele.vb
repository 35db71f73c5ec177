''' <summary>
''' Gets a video address in two steps. The page's flashvars give a playlist address, and that
''' playlist, downloaded separately, holds the video address in its location element. The thumbnail
''' (image_src) and title are filled only for FromType.Download, and the thumbnail also needs
''' Func.ShowImage. An empty page, a reply starting with "Exception" or an empty location ends with
''' Status set instead of VideoFlvUrl.
''' </summary>
Module Tagtele
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim html As String, result As String, flvurl As String, imgurl As String, title As String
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
            If (Type = FromType.Download) Then
                If (Func.ShowImage) Then
                    imgurl = Func.GetRegExp_Url(Func.GetRegExp(html, "image_src.*http.*"))
                    If (imgurl <> "") Then
                        info.VideoImageUrl = imgurl
                        info.VideoImage = Func.GetImage(imgurl)
                    End If
                End If

                title = Func.GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    info.VideoTitle = title
                End If
            End If
            result = Func.GetRegExp_Url(Func.GetRegExp(html, "flashvars.*playlist:.*autoStart"))
            flvurl = EasyHttp.Send(result, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' Reads the location element from the downloaded playlist text, which is held in
            ' flvurl. It is trimmed here and URL-decoded before being stored.
            result = Func.GetRegExp_Url(Func.GetRegExp(flvurl, "<location>.*</location>")).Trim()
            If (result <> "") Then
                info.VideoFlvUrl = Func.UrlDecode(result)
                Return info
            End If
            info.Status = Func.ErrorMsg
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
        End Try
        Return info
    End Function
End Module
