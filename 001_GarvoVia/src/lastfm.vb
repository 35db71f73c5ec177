''' <summary>
''' Builds the image and flv addresses from the last path segment of the URL. The page itself is
''' fetched only to confirm it answers and to read the title from its first h1 match. Because the
''' flv address is built rather than scraped, any URL with a non-empty last segment whose page fetch
''' succeeds returns a VideoFlvUrl.
''' </summary>
Module lastfm
    Public Function GetInfo(ByVal Url As String, _
                            Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            Dim ini_content As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If (ini_content = "") Then
                info.Status = ErrorMsg
                Return info
            ElseIf (ini_content.StartsWith("Exception")) Then
                info.Status = ini_content
                Return info
            End If
            Dim video_id, title, flv_path, imageUrl As String
            ' The ID is the text after the last slash, so .../video/12345 gives 12345. A trailing
            ' slash gives an empty ID and ErrorMsg. A URL with no slash at all gives LastIndexOf
            ' of -1, so the whole URL is used.
            video_id = Url.Substring(Url.LastIndexOf("/") + 1)
            If (video_id = "") Then
                info.Status = ErrorMsg
                Return info
            End If


            If (Type = FromType.Download) Then
                title = GetTitle(ini_content, "<h1>.*</h1>")
                If (title <> "") Then
                    info.VideoTitle = title
                End If
                imageUrl = "http://userserve-ak.last.fm/serve/image:160/" + video_id + ".jpg"
                If (imageUrl <> "") Then
                    info.VideoImageUrl = imageUrl
                    info.VideoImage = GetImage(imageUrl)
                End If
            End If
            flv_path = "http://userserve-ak.last.fm/serve/flv/" + video_id + ".flv"
            If (flv_path <> "") Then
                info.VideoFlvUrl = flv_path.Trim()
                Return info
            End If
            info.Status = ErrorMsg
            Return info
        Catch ex As Exception
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try
    End Function
End Module
