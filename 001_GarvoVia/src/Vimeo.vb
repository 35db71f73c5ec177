''' <summary>
''' Builds a Vimeo play_redirect address from three pieces: the clip id, taken from the first run of
''' 5 to 10 digits in the requested address, plus the signature and timestamp read from the page
''' text. The og:image address and the page title are gathered for download mode. When any of the
''' three pieces is missing, Status is set to ErrorMsg and no video address is set.
''' </summary>
Module Vimeo
    ' vimeo的视频
    Function getURL_Vimeo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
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
            Dim clip_id = GetRegExp(Url, "\d{5,10}"), signature = GetRegExp(Html, """signature"":""\w+""").Replace("""", "").Trim, timestamp = GetRegExp(Html, """timestamp"":\w+").Replace("""", "")
            Dim Flv = ""
            If signature <> "" And timestamp <> "" And clip_id <> "" Then
                ' Each match still carries its key, e.g. signature:abc123 after the quotes are
                ' removed, so the value is the text after the first colon.
                signature = signature.Substring(signature.IndexOf(":") + 1).Trim
                timestamp = timestamp.Substring(timestamp.IndexOf(":") + 1).Trim
                Flv = "http://player.vimeo.com/play_redirect?clip_id=" & clip_id & "&sig=" & signature & "&time=" & timestamp
            End If
            Dim ImageUrl = GetRegExp_Url(GetRegExp(Html, "og:image.*content=.*"))
            Dim Title = 过滤非法字符(GetTitle(Html, "<title>.*</title>"))
            If Type = FromType.Download Then
                If ShowImage Then
                    If ImageUrl <> "" Then
                        INI.VideoImageUrl = ImageUrl
                        INI.VideoImage = Getimage(ImageUrl)
                    End If
                End If
                If Title <> "" Then INI.VideoTitle = Title
            End If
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
