''' <summary>
''' Resolves the FLV address in up to two requests. The play page is fetched, and when it names a
''' Content=/xml/… playlist, that XML is fetched from the site root and searched instead. Without
''' such a reference, the first http…flv in the page itself is used. The title is the URL's file
''' name minus its extension, and the thumbnail is the first http…jpg in the page.
''' </summary>
Module MediaBum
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
                ' The dot check keeps LastIndexOf from returning -1 and making Substring throw;
                ' "clip.html" gives "clip".
                If strTitle <> "" And strTitle.Contains(".") Then
                    strTitle = strTitle.Substring(0, strTitle.LastIndexOf(".")).Trim
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    Dim strImage As String = Func.GetRegExp(strSend, "http.*jpg")
                    If strImage <> "" Then
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            Dim strFlv As String = Func.GetRegExp(strSend, "Content=/xml/.*xml""").Replace("""", "")
            Dim strXmlUrl As String = "http://www.mediabum.com"
            If strFlv <> "" Then
                strFlv = strFlv.Substring(strFlv.IndexOf("=") + 1)
                strXmlUrl = strXmlUrl & strFlv
                strSend = EasyHttp.Send(strXmlUrl, "", EasyHttp.HTTPMethod.HTTP_GET, "")
                If strSend = "" Then
                    vi.Status = Func.ErrorMsg
                    Return vi
                End If
                If strSend.StartsWith("Exception") Then
                    vi.Status = strSend
                    Return vi
                End If
            End If
            ' At this point strSend holds either the XML or, if no playlist was referenced, the
            ' original page.
            Dim FlvUrl As String = Func.GetRegExp(strSend, "http.*flv")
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
