''' <summary>
''' Fetches a Metacafe page and fills a VideoInfo with the flv address and, when Type is Download,
''' the title and an optional thumbnail. Each path returns the VideoInfo instead of throwing.
''' Failures set Status, either to ErrorMsg or to text beginning with "Exception". Callers tell
''' success from failure by whether VideoFlvUrl or Status was set.
''' </summary>
Module Metacafe
    Public Function getURL_Metacafe(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            Dim ini_content As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' An empty reply, or one containing "ErrMsg", counts as a failed fetch.
            If (ini_content = "" Or ini_content.Contains("ErrMsg")) Then
                info.Status = ErrorMsg
                Return info
            End If
            ' A reply that starts with "Exception" is passed through as Status unchanged.
            If (ini_content.StartsWith("Exception")) Then
                info.Status = ini_content
                Return info
            End If
            If (Type = FromType.Download) Then
                Dim title As String = GetTitle(ini_content, "<title>.*</title>")
                If (title <> "") Then
                    info.VideoTitle = title
                End If
                If (ShowImage) Then
                    Dim imageUrl As String = ""
                    ' The dots around image_src match either quote style. GetRegExp_Url then pulls
                    ' the jpg address out of the link tag.
                    imageUrl = GetRegExp_Url(GetRegExp(ini_content, "<link rel=.image_src. href=.http://.*jpg"))
                    If (imageUrl <> "") Then
                        info.VideoImageUrl = imageUrl
                        info.VideoImage = GetImage(imageUrl)
                    End If
                End If
            End If
            ' The greedy match runs from mediaURL=http to the last postRollContentURL in the raw
            ' page, and only that slice is URL-decoded.
            Dim flv_path As String = UrlDecode(GetRegExp(ini_content, "mediaURL=http.*flv.*postRollContentURL"))
            If (flv_path <> "") Then
                flv_path = flv_path.Replace("&postRollContentURL", "").Replace("mediaURL=", "").Trim()
                info.VideoFlvUrl = flv_path
                Return info
            End If
            ' Reached when no flv address was found, even if the title or image were already set.
            info.Status = ErrorMsg
            Return info
        Catch ex As Exception
            ' The "Exception:" prefix matches the StartsWith check above, so callers can test both
            ' kinds of error the same way.
            info.Status = "Exception:" + ex.Message
            Return info
        End Try
    End Function
End Module
