''' <summary>
''' Scrapes the play page in two regex passes per value. A wide pattern anchored on a keyword
''' ("image" or "file") finds the right spot, then a narrower http…jpg or http…flv pattern trims
''' that match down to the address. The page title is passed through Func.过滤非法字符 before use.
''' </summary>
Module MachoVideo
    ''' <summary>
    ''' 解析视频信息
    ''' </summary>
    ''' <param name="Url">视频播放地址</param>
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim vi As New VideoInfo
        Try
            Dim strSend As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If strSend = "" Then
                vi.Status = Func.ErrorMsg
                Return vi
            End If
            If strSend.StartsWith("Exception") Then
                vi.Status = strSend
                Return vi
            End If
            If Type = FromType.Download Then '获取标题、图片
                ' The title here comes from the page's <title> element, not from the URL.
                Dim strTitle As String = Func.GetTitle(strSend, "<title>.*</title>")
                If strTitle <> "" Then
                    strTitle = Func.过滤非法字符(strTitle)
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    Dim strImage As String = Func.GetRegExp(strSend, "image.*http.*jpg")
                    If strImage <> "" Then
                        strImage = Func.GetRegExp(strImage, "http.*jpg")
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            ' An empty file…flv match means the page has no player entry, and ErrorMsg is
            ' returned; otherwise the second pass cuts the address out of the match.
            Dim FlvUrl As String = Func.GetRegExp(strSend, "file.*http.*flv")
            If FlvUrl <> "" Then
                FlvUrl = Func.GetRegExp(FlvUrl, "http.*flv")
                vi.VideoFlvUrl = FlvUrl.Trim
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
