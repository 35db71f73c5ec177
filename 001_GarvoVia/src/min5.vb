''' <summary>
''' Reads a query-string-style block of player parameters from the page to get the video title and
''' address. The thumbnail is matched separately from the page. A missing scheme is added first, and
''' a missing videoUrl value ends in ErrorMsg.
''' </summary>
Module Min5

    Public Function GetInfo(ByVal Url As String, _
                                 Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            If Not Url.StartsWith("http://") AndAlso Not Url.StartsWith("https://") Then
                Url = "http://" + Url
            End If
            Dim ini_content As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            Dim para() As String
            If (ini_content = "") Then
                info.Status = ErrorMsg
                Return info
            ElseIf (ini_content.StartsWith("Exception")) Then
                info.Status = ini_content
                Return info
            End If
            ' The matched text is split into name=value pairs on &. With no match, the split
            ' yields one empty entry, so both values stay empty and the routine returns ErrorMsg.
            para = GetRegExp(ini_content, "videoTitle.*videoUrl.*previewPic.*userId").Split("&"c)
            If (para Is Nothing) Then
                info.Status = ErrorMsg
                Return info
            End If
            Dim title, imageUrl, flv_path As String
            title = ""
            imageUrl = ""
            flv_path = ""
            ' For videoTitle=My+Clip&videoUrl=clip%2Fa.flv, title becomes "My Clip" and flv_path
            ' keeps clip%2Fa.flv, which is decoded only when stored. A later entry with the same
            ' prefix overwrites an earlier one.
            For Each s As String In para
                If (s.StartsWith("videoTitle")) Then
                    title = s.Substring(s.IndexOf("=") + 1).Replace("+", " ").Trim()
                End If
                If (s.StartsWith("videoUrl")) Then
                    flv_path = s.Substring(s.IndexOf("=") + 1).Trim()
                End If
            Next
            If (Type = FromType.Download) Then
                If (title <> "") Then
                    info.VideoTitle = title
                End If
                If (ShowImage) Then
                    imageUrl = UrlDecode(GetRegExp_Url(GetRegExp(ini_content, "videothumbnail.*http.*")))
                    If (imageUrl <> "") Then
                        info.VideoImageUrl = imageUrl
                        info.VideoImage = GetImage(imageUrl)
                    End If
                End If
            End If
            If (flv_path <> "") Then
                info.VideoFlvUrl = UrlDecode(flv_path)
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
