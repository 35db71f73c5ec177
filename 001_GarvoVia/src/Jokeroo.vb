''' <summary>
''' Reads a page whose player data carries JSON-escaped strings. The title is the URL's last segment
''' minus ".html", the thumbnail sits in an image_src link, and the FLV address follows an escaped
''' \"url\":\" key. Func.GetRegExp_Url pulls the address out of each matched fragment.
''' </summary>
Module Jokeroo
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
                Dim strTitle As String = Url.Substring(Url.LastIndexOf("/") + 1)
                If strTitle <> "" Then
                    strTitle = Func.过滤非法字符(strTitle.Replace(".html", ""))
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    ' The lazy .*? stops at the first jpg that is followed by a quote and "/>", so
                    ' later images on the same line are not swept into the match.
                    Dim strImage As String = Func.GetRegExp_Url(Func.GetRegExp(strSend, "image_src.*http.*?jpg""\s/>"))
                    If strImage <> "" Then
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            ' The doubled quotes and backslashes make the pattern match the literal text
            ' \"url\":\"http…flv as it appears inside an escaped JSON string.
            Dim FlvUrl As String = Func.GetRegExp_Url(Func.GetRegExp(strSend, "\\""url\\"":\\""http.*flv"))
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
