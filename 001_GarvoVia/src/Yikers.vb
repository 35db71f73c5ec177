Imports System.Xml
Imports System.IO
''' <summary>
''' Resolves the video through an XML playlist. An encoded cid value is read from the play page and
''' decoded. It is then used both to request play_flash_xml.php and to pick the matching video
''' element by its crypId. That element supplies the thumbnail and the flv8 address, while the title
''' stored in Download mode comes from the URL's file name.
''' </summary>
Module Yikers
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
            ' For example, the match "cid=ab12%26autoplay=1%" decodes to "cid=ab12&autoplay=1%";
            ' splitting on "&" and dropping "cid=" leaves "ab12".
            Dim VideoID As String = Func.UrlDecode(Func.GetRegExp(strSend, "cid.*%"))
            Dim str As String() = VideoID.Split("&"c)
            VideoID = str(0).Replace("cid=", "")

            strSend = EasyHttp.Send("http://www.yikers.com/flash/play_flash_xml.php?cid=" & VideoID, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If strSend = "" Then
                vi.Status = Func.ErrorMsg
                Return vi
            End If
            If strSend.StartsWith("Exception") Then
                vi.Status = strSend
                Return vi
            End If

            ''''''''''''''''解析XML'''''''''''''''''
            Dim ms As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(strSend))
            ' With no resolver, the parser fetches no external DTDs or entities; malformed XML
            ' throws into the Catch.
            Dim XmlDoc As New XmlDocument
            XmlDoc.XmlResolver = Nothing
            XmlDoc.Load(ms)
            Dim xnlist As XmlNodeList = XmlDoc.SelectNodes("/flvplayer/video_playlist/video")
            Dim strTitle As String = ""
            Dim strImage As String = ""
            Dim strFlvUrl As String = ""
            Dim cid As String
            For Each xn As XmlNode In xnlist
                cid = xn.Item("crypId").InnerText.Trim
                ' When no element's crypId equals the ID, the image and address stay empty and the
                ' call ends in ErrorMsg.
                If cid = VideoID Then
                    strTitle = Func.过滤非法字符(xn.Item("title").InnerText.Trim)
                    strImage = xn.Item("thumbnail").InnerText.Trim
                    strFlvUrl = xn.Item("flv8").InnerText.Trim
                    Exit For
                End If
            Next
            If Type = FromType.Download Then '获取标题、图片
                ' Replaces the XML title with the URL's file name minus its extension, so
                ' "funny-dog.html" becomes "funny-dog". A name with no dot makes Substring throw,
                ' and the Catch reports it.
                strTitle = Url.Substring(Url.LastIndexOf("/") + 1)
                strTitle = Func.过滤非法字符(strTitle.Substring(0, strTitle.LastIndexOf(".")))
                If strTitle <> "" Then
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    If strImage <> "" Then
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            If strFlvUrl <> "" Then
                vi.VideoFlvUrl = strFlvUrl.Trim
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
