''' <summary>
''' Resolves a WMV link from a play page. The page is fetched, a title is cut from the URL's file
''' name, and the thumbnail is dug out of an img tag. The first http…wmv match becomes the download
''' address, with ExtName set to wmv. Outside Download mode only the link is resolved.
''' </summary>
Module Holylemon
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
                    ' Drops the extension, then anything from the last "--": "clip-name--123.html"
                    ' gives "clip-name--123" and then "clip-name". A file name with no dot makes
                    ' Substring throw, which lands in the Catch.
                    strTitle = strTitle.Substring(0, strTitle.LastIndexOf("."))
                    If strTitle.Contains("--") Then
                        strTitle = Func.过滤非法字符(strTitle.Substring(0, strTitle.LastIndexOf("--")))
                    End If
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    Dim strImage As String = Func.GetRegExp(strSend, "src='http.*jpg'.border=").Replace("'", "").Replace("border=", "")
                    If strImage <> "" Then
                        strImage = strImage.Substring(strImage.IndexOf("=") + 1).Trim
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            Dim FlvUrl As String = ""
            FlvUrl = Func.GetRegExp(strSend, "http.*wmv")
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
