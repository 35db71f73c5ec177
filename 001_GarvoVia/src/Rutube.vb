''' <summary>
''' Looks up a video by downloading its page and reading the playMovie call, whose file= and image=
''' arguments hold the video and thumbnail addresses. Each is narrowed in two regex passes, first to
''' the argument and then to the bare address, and is URL-decoded before use. The title is read only
''' for FromType.Download, but the thumbnail is fetched whenever Func.ShowImage is set, whatever the
''' Type. An empty page, a reply starting with "Exception", a missing file address or a thrown
''' exception each end in info.Status.
''' </summary>
Module Rutube
    Public Function getURL_Rutube(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim urlFlv As String, html As String, title As String, playMovieLine As String, imgurl As String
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
                title = Func.GetTitle(html, "<TITLE>.*</TITLE>")
                If (title <> "") Then
                    info.VideoTitle = (title)
                End If
            End If
            ' Limits the search to the playMovie text, so the file= and image= patterns below
            ' cannot match elsewhere in the page.
            playMovieLine = Func.GetRegExp(html, "playMovie.*file=.*image=.*jpg")
            urlFlv = Func.GetRegExp(Func.GetRegExp(playMovieLine, "file=http.*flv"), "http.*flv")
            imgurl = Func.GetRegExp(Func.GetRegExp(playMovieLine, "image=http.*jpg"), "http.*jpg")
            If Func.ShowImage Then
                If (imgurl <> "") Then
                    imgurl = Func.UrlDecode(imgurl)
                    info.VideoImageUrl = imgurl
                    info.VideoImage = Func.GetImage(imgurl)
                End If
            End If

            If (urlFlv <> "") Then
                info.VideoFlvUrl = Func.UrlDecode(urlFlv)
                Return info
            End If
            info.Status = Func.ErrorMsg
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
        End Try
        Return info
    End Function
End Module
