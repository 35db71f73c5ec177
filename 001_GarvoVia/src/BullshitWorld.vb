''' <summary>
''' Narrows the page text with three patterns in turn until only a site-relative path from "/flv" to
''' "flv" is left. It then puts the site host in front of that path to get the video URL. The
''' thumbnail comes from the same path with ".flv" swapped for ".jpg".
''' </summary>
Module BullshitWorld
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim V = New VideoInfo
        Try
            Dim strContent As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If strContent = "" Then
                V.Status = ErrorMsg
                Return V
            End If
            If strContent.StartsWith("Exception") Then
                V.Status = strContent
                Return V
            End If

            ' Each GetRegExp call works on the previous result, not on the whole page. So if an
            ' earlier pattern finds nothing, the later ones have nothing to search.
            Dim strFlvUrl As String = GetRegExp(strContent, "&file=/flv.*flv")
            strFlvUrl = GetRegExp(strFlvUrl, "channel.*flv.*flv")
            strFlvUrl = GetRegExp(strFlvUrl, "/flv.*flv")
            If Type = FromType.Download Then
                Dim VideoTitle As String = GetTitle(strContent, "<title>.*</title>")
                If VideoTitle <> "" Then
                    V.VideoTitle = VideoTitle
                End If

                If ShowImage Then
                    Dim VideoImageUrl As String = "http://www.bullshitworld.com" & strFlvUrl.Replace(".flv", ".jpg")
                    If VideoImageUrl <> "" Then
                        V.VideoImageUrl = VideoImageUrl
                        V.VideoImage = GetImage(VideoImageUrl)
                    End If
                End If
            End If

            ' The host is added only when a path was found. An empty result stays empty and leads
            ' to ErrorMsg.
            If strFlvUrl <> "" Then strFlvUrl = "http://www.bullshitworld.com" & strFlvUrl

            If strFlvUrl <> "" Then
                V.VideoFlvUrl = strFlvUrl.Trim()
                Return V
            End If
            V.Status = ErrorMsg
            Return V
        Catch ex As Exception
            V.Status = "Excepion:" & ex.Message
            Return V
        End Try
    End Function
End Module
