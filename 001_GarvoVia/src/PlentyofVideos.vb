''' <summary>
''' Scrapes a play page for a WMV link. The title comes from &lt;title&gt;, the thumbnail from the
''' first img src="http…jpg", and the first http…wmv match is stored with ExtName set to wmv.
''' Outside Download mode only the link is resolved.
''' </summary>
Module PlentyofVideos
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
                Dim strTitle As String = Func.GetTitle(strSend, "<title>.*</title>")
                ' The title is stored exactly as GetTitle returns it, without Func.过滤非法字符.
                If strTitle <> "" Then
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    Dim strImage As String = Func.GetRegExp(strSend, "img src=""http.*jpg")
                    If strImage <> "" Then
                        ' The wider match keeps the img src=" prefix so the address is tied to an
                        ' img tag; this second pass cuts it down to the http…jpg part.
                        strImage = Func.GetRegExp(strImage, "http.*jpg")
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            Dim FlvUrl As String = Func.GetRegExp(strSend, "http.*wmv")
            If FlvUrl <> "" Then
                vi.ExtName = "wmv"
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
