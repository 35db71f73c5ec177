''' <summary>
''' Fetches a video page and fills a VideoInfo with the title, preview image and flv address found
''' in its HTML. A missing scheme is added before the request. An empty reply, a reply starting with
''' Exception, or no flv match returns a VideoInfo that carries a Status instead of a VideoFlvUrl.
''' Thrown errors are caught and reported through Status as well.
''' </summary>
Module Gb13

    Public Function GetInfo(ByVal Url As String, _
                                 Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            If Not Url.StartsWith("http://") AndAlso Not Url.StartsWith("https://") Then
                Url = "http://" + Url
            End If
            Dim ini_content As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If (ini_content = "") Then
                info.Status = ErrorMsg
                Return info
            ElseIf (ini_content.StartsWith("Exception")) Then
                info.Status = ini_content
                Return info
            End If
            If (Type = FromType.Download) Then
                Dim title As String = GetTitle(ini_content, "<title>.*</title>")
                If (title <> "") Then
                    info.VideoTitle = title
                End If
                If (ShowImage) Then
                    Dim path As String = GetRegExp(ini_content, "image_src.*http.*jpg")
                    If (path <> "") Then
                        path = GetRegExp_Url(path)
                        info.VideoImageUrl = path
                        info.VideoImage = GetImage(path)
                    End If
                End If
            End If
            ' The match is decoded and then stripped of backslashes, so each \/ in an escaped
            ' address becomes / before GetRegExp_Url picks out the address. Without a usable
            ' match, ErrorMsg becomes the Status.
            Dim flv_path As String = GetRegExp_Url(UrlDecode(GetRegExp(ini_content, "entry_video.*rel=.*http.*flv")).Replace("\", ""))
            If (flv_path <> "") Then
                info.VideoFlvUrl = flv_path
                Return info
            End If
            info.Status = ErrorMsg
            Return info
        Catch ex As Exception
            info.Status = "Exception:" + ex.Message
            Return info
        End Try
    End Function


End Module
