''' <summary>
''' Takes the video ID from the URL itself: the first all-numeric path segment is the ID. That ID
''' builds both the playvideoNew.php request and the thumbnail address, while the title is the last
''' segment minus ".html". The FLV link found in the playvideoNew.php reply is URL-decoded before it
''' is stored.
''' </summary>
Module Lemonzoo
    ''' <summary>
    ''' 解析视频信息
    ''' </summary>
    ''' <param name="Url">视频播放地址</param>
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim vi As New VideoInfo
        Try
            Dim strTitle As String = Url.Substring(Url.LastIndexOf("/") + 1).Replace(".html", "")
            Dim strID As String = ""
            Dim strs As String() = Url.Split("/"c)
            For Each item As String In strs
                If IsNumeric(item) Then
                    strID = item
                    Exit For
                End If
            Next
            Dim strSend As String = ""
            If strID <> "" Then
                Url = "http://www.lemonzoo.com/playvideoNew.php?cid=" & strID
                strSend = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
                If strSend = "" Then
                    vi.Status = Func.ErrorMsg
                    Return vi
                End If
                If strSend.StartsWith("Exception") Then
                    vi.Status = strSend
                    Return vi
                End If
            Else
                ' A URL with no numeric segment cannot be resolved, so ErrorMsg is reported before
                ' any request is made.
                vi.Status = Func.ErrorMsg
                Return vi
            End If
            If Type = FromType.Download Then '获取标题、图片

                If strTitle <> "" Then
                    strTitle = Func.过滤非法字符(strTitle)
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    Dim strImage As String = "http://www.lemonzoo.com/mediafiles/thumbs/" & strID & "_02.jpg"
                    If strImage <> "" Then
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            Dim FlvUrl As String = Func.GetRegExp(strSend, "http.*flv")
            If FlvUrl <> "" Then
                ' Only the FLV address is decoded; the title and image URL are used as built.
                vi.VideoFlvUrl = Func.UrlDecode(FlvUrl.Trim)
                Return vi
            Else
                vi.Status = Func.ErrorMsg
                Return vi
            End If
        Catch ex As Exception
            vi.Status = "Excepion:" & ex.Message
            Return vi
        End Try
    End Function
End Module
