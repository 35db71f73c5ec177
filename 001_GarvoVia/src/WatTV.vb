''' <summary>
''' Resolves a WAT.tv page through its short id. The page's shorturl link gives an id, that id is
''' passed to the contentv2 interface, and the flv address is pulled from that reply. In download
''' mode, the title comes from the file name in the requested address and the image from the
''' image_src link.
''' </summary>
Module WatTV
    Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim INI As New VideoInfo
        Try
            Dim Html = Send(Url, "", HTTPMethod.HTTP_GET, "")
            If Html = "" Then
                INI.Status = ErrorMsg
                Return INI
            End If
            If Html.StartsWith("Exception") Then
                INI.Status = Html
                Return INI
            End If
            ' <title>\n  Le Gros Bisounours / Le Gros Bisounours | WAT.tv\n</title>
            Dim Name = 过滤非法字符(Url.Substring(Url.LastIndexOf("/")).Replace(".html", ""))
            If Type = FromType.Download Then
                If ShowImage Then
                    'image_src" href="http://videos.wat.tv/thumbnails/eMissions/eM-LE_GROS_BISOUNOURS-106111_2.jpg" />
                    Dim ImageUrl = GetRegExp_Url(GetRegExp(Html, "image_src.*jpg.*"))
                    If ImageUrl <> "" Then
                        INI.VideoImageUrl = ImageUrl
                        INI.VideoImage = Getimage(ImageUrl)
                    End If
                End If
                If Name <> "" Then INI.VideoTitle = Name
            End If
            '<div class="player" data-url="http://www.wat.tv/video/eMissions/e-LE_GROS_BISOUNOURS-106111_2/&autoStart=yes&fl=9.0.115">

            '<link rel="shorturl" href="http://www.wat.tv/video/166517ktp/">
            Dim shorturl = GetRegExp(Html, "shorturl.*""").Replace("""", "").TrimEnd("/"c)
            Dim shortId = ""
            If shorturl <> "" Then
                shortId = shorturl.Substring(shorturl.LastIndexOf("/") + 1)
            Else
                INI.Status = ErrorMsg
                Return INI
            End If
            'http://www.wat.tv/interface/contentv2/166517ktp
            Html = Send("http://www.wat.tv/interface/contentv2/" & shortId, "", HTTPMethod.HTTP_GET, "")
            ' Backslashes are removed before the address is extracted, so escaped slashes such as
            ' http:\/\/ in the reply become plain slashes.
            Dim Flv = GetRegExp_Url(GetRegExp(Html, "files.*id.*flv").Replace("\", ""))
            If Flv <> "" Then

                INI.VideoFlvUrl = Flv
                Return INI
            End If
            INI.Status = ErrorMsg
            Return INI
        Catch ex As Exception
            INI.Status = "Excepion:" & ex.Message
            Return INI
        End Try

    End Function
End Module
