''' <summary>
''' Resolves a page address to a VideoInfo: the text after the first "=" is used as a numeric clip
''' id, the playlist XML for that id is fetched and parsed, and the clip whose video id equals it
''' supplies the video address plus, for downloads, the title and thumbnail.
''' </summary>
Module ABCNews
    ''' <summary>
    ''' Finds the clip whose id follows the first "=" in Url. Failures are returned in Status, not
    ''' thrown.
    ''' </summary>
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim videoinfo As New VideoInfo
        Try
            If Not Url.StartsWith("http://") AndAlso Not Url.StartsWith("https://") Then
                Url = "http://" & Url
            End If

            ' With no "=", IndexOf gives -1, so the whole prefixed Url becomes the id and fails
            ' IsNumeric; "x?id=123" yields "123", while trailing parameters such as "123&a=b" are
            ' rejected.
            Dim id As String = Url.Substring(Url.IndexOf("=") + 1)
            If Not IsNumeric(id) Then
                videoinfo.Status = "Video ID Error"
                Return videoinfo
            End If

            Dim html As String = EasyHttp.Send("http://abcnews.go.com/widgets/mediaplayer/premiumPlayerPlaylist?playerSelector=large&cid=undefined&mid=" & id, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' An empty reply or one starting with "Exception" ends the call before any XML
            ' parsing.
            If html = "" Then
                videoinfo.Status = ErrorMsg
                Return videoinfo
            ElseIf html.StartsWith("Exception") Then
                videoinfo.Status = html
                Return videoinfo
            End If

            Dim s As IO.Stream = GetStream(html)

            Dim xd As New Xml.XmlDocument
            xd.Load(s)
            Dim nodelist As Xml.XmlNodeList = xd.SelectNodes("/fsp/playlist/channel/clip")
            Dim title As String = ""
            Dim vedeo As String = ""
            Dim img As String = ""
            For Each nd As Xml.XmlNode In nodelist
                ' A clip lacking a video child or any attribute read below throws
                ' NullReferenceException, which the Catch turns into Status.
                Dim videoNode As Xml.XmlNode = nd.SelectSingleNode("video")
                ' Only the matching clip is read; if none matches, vedeo stays empty and Status
                ' gets ErrorMsg.
                If id = videoNode.Attributes("id").Value.Trim Then
                    vedeo = videoNode.Attributes("progurl").Value.Trim
                    title = 过滤非法字符(nd.Attributes("title").Value.Trim)
                    img = nd.Attributes("image").Value.Trim
                    Exit For
                End If
            Next
            ' Title and thumbnail are filled only for downloads; other types get just the video
            ' address.
            If Type = FromType.Download Then
                If Not title = "" Then
                    videoinfo.VideoTitle = title
                End If

                If ShowImage Then
                    If Not img = "" Then
                        videoinfo.VideoImageUrl = img
                        videoinfo.VideoImage = GetImage(img)
                    End If
                End If
            End If

            If Not vedeo = "" Then
                videoinfo.VideoFlvUrl = vedeo
                Return videoinfo
            Else
                videoinfo.Status = ErrorMsg
                Return videoinfo
            End If
        Catch ex As Exception
            ' Parse errors from xd.Load land here too, with the same "Exception" prefix that the
            ' reply check looks for.
            videoinfo.Status = "Exception:" & ex.Message
            Return videoinfo
        End Try
    End Function
End Module
