''' <summary>
''' Takes the title from the play page's &lt;title&gt; and the FLV address from the addVariable call
''' that carries it, using Func.GetRegExp_Url to pull the URL out of that fragment. No per-video
''' thumbnail is sought: when images are shown, the site's fixed title graphic is used for every
''' video.
''' </summary>
Module VeryFunnyDownloads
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
                If strTitle <> "" Then
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    Dim strImage As String = "http://www.veryfunnydownloads.com/funnyvideos/images/funnydownloadstitle.gif"
                    If strImage <> "" Then
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            ' The pattern needs addVariable, then flv, then http within one match. If any piece is
            ' missing, the result is empty and ErrorMsg is returned.
            Dim FlvUrl As String = Func.GetRegExp_Url(Func.GetRegExp(strSend, "addVariable.*flv.*http.*"))
            If FlvUrl <> "" Then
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
