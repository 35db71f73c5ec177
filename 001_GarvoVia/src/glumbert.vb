''' <summary>
''' Resolves a glumbert video URL to its flv address. It does this by querying the site's player
''' endpoint c.php with the id cut from the end of the URL. The page itself is never read. That one
''' reply supplies the flv address and, for Download, the title and optional thumbnail. Empty
''' replies give ErrorMsg, and replies starting with "Exception" are copied into Status. Thrown
''' exceptions are caught and stored in Status too, so a VideoInfo is always returned.
''' </summary>
Module glumbert
    Public Function getURL_glumbert(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim flv As String
        Dim info As VideoInfo = New VideoInfo()
        Try
            Dim tmpStr, video_id, Title, tmpImage As String
            ' The id is everything after the last slash, so ".../video/abc" gives "abc". A
            ' trailing slash gives an empty id.
            video_id = Url.Substring(Url.LastIndexOf("/") + 1)
            tmpStr = EasyHttp.Send("http://www.glumbert.com/system/player2/app/c.php?a=" + video_id, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If (tmpStr = "") Then
                info.Status = ErrorMsg
                Return info
            ElseIf (tmpStr.StartsWith("Exception")) Then
                info.Status = tmpStr
                Return info
            ElseIf True Then
                If (Type = FromType.Download) Then
                    Title = GetTitle(tmpStr, "<title>.*</title>")
                    If (Title <> "") Then
                        info.VideoTitle = Title
                    End If
                    If (ShowImage) Then
                        ' The dot before jpg matches any character, and the first such match in
                        ' the reply is taken.
                        tmpImage = GetRegExp(tmpStr, "http://.*.jpg")
                        If (tmpImage <> "") Then
                            info.VideoImageUrl = tmpImage
                            info.VideoImage = GetImage(tmpImage)
                        End If
                    End If
                End If
                flv = GetRegExp(tmpStr, "http.*flv<")
                flv = GetRegExp(flv, "http.*flv")
                If (flv <> "") Then
                    info.VideoFlvUrl = flv
                    Return info
                End If
            End If
            ' Reached when the reply held no flv address.
            info.Status = ErrorMsg
            Return info

        Catch ex As Exception
            ' Any exception thrown above, including one from GetImage, ends here with its message
            ' kept in Status.
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try


    End Function


End Module
