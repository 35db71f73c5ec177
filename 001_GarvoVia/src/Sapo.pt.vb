''' <summary>
''' Downloads a video page and pulls three things from its markup: the image_src link for the
''' thumbnail, the title, and the video address held in a file= argument inside the video_src link.
''' Thumbnail and title are read only for FromType.Download, and the thumbnail also needs
''' Func.ShowImage. An empty page or a reply starting with "Exception" is returned at once as
''' Status. A missing video address gives Func.ErrorMsg.
''' </summary>
Module Sapopt
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim flvurl As String, html As String, title As String, imgurl As String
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
                If Func.ShowImage Then
                    imgurl = Func.GetRegExp_Url(Func.GetRegExp(html, "image_src.*http.*/>"))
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
            ' Takes three passes: first the video_src link up to a closing quote, then the file=
            ' part inside it, then the address itself. The result is URL-decoded before it is
            ' stored.
            flvurl = Func.GetRegExp_Url(Func.GetRegExp(Func.GetRegExp(html, "\bvideo_src.*href.*http.*"""), "\bfile=.*"))
            If (flvurl <> "") Then
                info.VideoFlvUrl = Func.UrlDecode(flvurl)
                Return info
            End If
            info.Status = Func.ErrorMsg
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
        End Try
        Return info
    End Function
End Module
