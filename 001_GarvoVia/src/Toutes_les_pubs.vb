''' <summary>
''' Fetches a toutes-les-pubs page and builds a VideoInfo from it. In download mode, the title comes
''' from the last path segment of the address, and the thumbnail address is built from the post id
''' found in the page. The video address is the first quoted http...mp4 text in the page. Each
''' failure sets Status, and the partly filled VideoInfo is returned instead of an exception being
''' thrown.
''' </summary>
Module Toutes_les_pubs
    Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim INI As New VideoInfo
        Try
            If Not Url.StartsWith("http://") AndAlso Not Url.StartsWith("https://") Then Url = "http://" & Url
            Dim Html = Send(Url, "", HTTPMethod.HTTP_GET, "")
            If Html = "" Then
                INI.Status = ErrorMsg
                Return INI
            End If
            If Html.StartsWith("Exception") Then
                INI.Status = Html
                Return INI
            End If
            If Type = FromType.Download Then
                'Info
                Dim lUrl As New Uri(Url)
                Dim Name = lUrl.AbsolutePath
                ' A trailing slash is dropped so the last segment is the page name, e.g. path
                ' /pub/foo/ becomes /pub/foo and the title becomes foo.
                If Name.EndsWith("/") Then Name = Name.Substring(0, Name.LastIndexOf("/"))
                Dim Title = 过滤非法字符(Name.Substring(Name.LastIndexOf("/") + 1).Trim)
                If Title <> "" Then INI.VideoTitle = Title
                If ShowImage Then
                    '<div class="post" id="post-1907">
                    Dim RegExp = GetRegExp(Html, "<div.class=.post.*id=.*""")
                    If RegExp <> "" Then
                        ' The post id is the text after the last hyphen with quotes removed, e.g.
                        ' id="post-1907" gives 1907, which becomes the thumbnail file name.
                        Dim s = RegExp.Substring(RegExp.LastIndexOf("-") + 1).Replace("""", "")
                        If s <> "" Then
                            RegExp = "http://word.toutes-les-pubs.com/medias/miniatures/" & s & ".jpg"
                            INI.VideoImageUrl = RegExp
                            INI.VideoImage = Getimage(RegExp)
                        End If
                    End If
                End If
            End If
            'Flv
            'src="http://word.toutes-les-pubs.com/medias/videoletter/I08tuPuBI.mp4"
            Dim Flv = GetRegExp(Html, """http.*mp4""").Replace("""", "")
            If Flv <> "" Then
                INI.VideoFlvUrl = Flv
                Return INI
            End If
            INI.Status = ErrorMsg
            Return INI
        Catch ex As Exception
            INI.Status = "Exception:" & ex.Message
            Return INI
        End Try
    End Function
End Module
