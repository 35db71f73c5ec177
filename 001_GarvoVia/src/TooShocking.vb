''' <summary>
''' Turns a video page address into a VideoInfo without downloading the page. The last numeric path
''' segment is the id, and the last segment, filtered, is the title. The thumbnail path is built
''' from the id, with the site logo as a fallback. The video address comes from the download_link in
''' an XML reply requested by id. If no id is found, Func.ErrorMsg is returned before any request.
''' </summary>
Module TooShocking
    Public Function getURL_TooShocking(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim flvurl As String, flvxml As String, imgurl As String, html As String, Id As String, title As String
        Try
            'video_xml.php?id=113
            Id = ""
            ' The last all-numeric segment wins: segments "videos", "113", "clip-name" give Id
            ' "113".
            For Each s As String In Url.Split(New [Char]() {"/"c})
                If (IsNumeric(s)) Then
                    Id = s
                End If
            Next s
            If (Id = "") Then
                info.Status = Func.ErrorMsg
                Return info
            End If
            If (Type = FromType.Download) Then
                title = Func.过滤非法字符(Url.Substring(Url.LastIndexOf("/") + 1))
                If title <> "" Then
                    info.VideoTitle = title
                End If
                If (Func.ShowImage) Then
                    imgurl = "http://www.tooshocking.com/content/videos/icons/" & Id & ".jpg"
                    If (imgurl <> "") Then
                        info.VideoImageUrl = (imgurl)
                        info.VideoImage = Func.GetImage(imgurl)
                        ' Falls back to the site logo when the id-based icon gives no image.
                        If (info.VideoImage Is Nothing) Then
                            info.VideoImage = Func.GetImage("http://www.tooshocking.com/images/fb_small_logo.png")
                        End If
                    End If
                End If
            End If
            flvxml = "http://www.tooshocking.com/video_xml.php?id=" & Id
            html = EasyHttp.Send(flvxml, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' Quotes are removed after the match, so the text looks like download_link= followed
            ' by the address.
            flvurl = Func.GetRegExp(html, "download_link=.http://.*flv").Trim().Replace("""", "")
            ' Keeps what follows the first "=". With no match the text is "", IndexOf gives -1,
            ' Substring(0) stays "", and the method ends with Func.ErrorMsg.
            flvurl = flvurl.Substring(flvurl.IndexOf("=") + 1)
            If (flvurl <> "") Then
                info.VideoFlvUrl = (flvurl)
                Return info
            End If
            info.Status = Func.ErrorMsg
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
        End Try
        Return info
    End Function
End Module
