''' <summary>
''' Fetches a video page with a single GET and fills a VideoInfo from it, building an absolute flv
''' address from the page's "file:" text. For downloads it also takes the title and, when images are
''' shown, the og:image thumbnail. Errors are reported through Status, and every path returns the
''' VideoInfo instead of throwing.
''' </summary>
Module KillSomeTime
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
            ' A reply beginning with "Exception" is passed straight into Status.
            If strSend.StartsWith("Exception") Then
                vi.Status = strSend
                Return vi
            End If
            ' The flv path after "file:" is site-relative.
            Dim FlvUrl As String = Func.GetRegExp(strSend, "file:.*flv")
            If FlvUrl <> "" Then
                ' For example, "file:'/v/a.flv" keeps "/v/a.flv" after the first quote and gains
                ' the host prefix; with no quote, IndexOf gives -1, so the whole match is kept.
                FlvUrl = "http://www.killsometime.com" & FlvUrl.Substring(FlvUrl.IndexOf("'") + 1).Trim
            End If
            ' Other Type values skip the title and image lookups.
            If Type = FromType.Download Then '获取标题、图片
                Dim strTitle As String = Func.GetTitle2(strSend)
                If strTitle <> "" Then
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    Dim strImage As String = Func.GetRegExp_Url(Func.GetRegExp(strSend, "og:image.*http.*"))
                    If strImage <> "" Then
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            ' An empty value here means the "file:" match failed above.
            If FlvUrl <> "" Then
                vi.VideoFlvUrl = FlvUrl.Trim
                Return vi
            Else
                vi.Status = Func.ErrorMsg
                Return vi
            End If
        Catch ex As Exception
            ' Any fields set before the failure, such as the title, stay on the returned
            ' VideoInfo.
            vi.Status = "Excepion:" & ex.Message
            Return vi
        End Try
    End Function
End Module
