''' <summary>
''' Fetches a video page, cuts a filename id out of its text, loads an XML playlist for that id and
''' fills a VideoInfo from the matching media entry. Failures are reported through Status and are
''' not thrown. An empty reply gives ErrorMsg, a reply starting with "Exception" is copied as is,
''' and any caught exception is prefixed. Title and thumbnail are filled only in Download mode, and
''' the image only when ShowImage is set. The video URL is filled in every mode.
''' </summary>
Module Blastro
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

            Dim VideoTitle As String = ""
            Dim strFlvUrl As String = ""
            Dim VideoImageUrl As String = ""
            Dim VideoId As String = GetRegExp(strContent, "filename=.*pageID").Replace("filename=", "")
            ' Keeps the text before the first "&". For example, "abc123&pageID" becomes "abc123".
            ' Without an "&", IndexOf gives -1, Substring throws, and the Catch turns that into a
            ' Status message.
            VideoId = VideoId.Substring(0, VideoId.IndexOf("&")).Trim()

            Dim XML_URL = "http://www.blastro.com/pl_videos.php?filename=" & VideoId
            Dim xmlDoc As New Xml.XmlDocument
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(XML_URL)
            Dim listNode As System.Xml.XmlNodeList = xmlDoc.SelectNodes("/mediaPlaylist/media")

            For Each node As Xml.XmlNode In listNode
                ' Matches the filename without regard to case, and Exit For keeps the first hit.
                ' If no entry matches, strFlvUrl stays empty and the method ends with ErrorMsg.
                If node("filename").InnerText.ToLower.Trim = VideoId.ToLower Then
                    VideoTitle = node("title").InnerText.Trim
                    strFlvUrl = node("url").InnerText.Trim
                    VideoImageUrl = node("thumbnail").InnerText.Trim
                    Exit For
                End If
            Next

            If Type = FromType.Download Then
                If VideoTitle <> "" Then
                    V.VideoTitle = VideoTitle
                End If

                If ShowImage Then
                    If VideoImageUrl <> "" Then
                        V.VideoImageUrl = VideoImageUrl
                        V.VideoImage = GetImage(VideoImageUrl)
                    End If
                End If
            End If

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
