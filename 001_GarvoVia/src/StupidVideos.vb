Imports System.Xml
Imports System.IO
''' <summary>
''' Needs a URL whose text after the last "#" is the video ID. The play page only supplies the
''' address of an RSS playlist. That feed is fetched and scanned for the item whose guid equals the
''' ID, which gives the title and enclosure image. The FLV address is built from the ID itself, and
''' title and image are filled whatever Type is.
''' </summary>
Module StupidVideos
    ''' <summary>
    ''' 解析视频信息
    ''' </summary>
    ''' <param name="Url">视频播放地址</param>
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim vi As New VideoInfo
        Try
            ' Without a "#" there is no ID, so the call stops before any request.
            If Url.Contains("#") = False Then
                vi.Status = Func.ErrorMsg
                Return vi
            End If
            Dim strID As String = Url.Substring(Url.LastIndexOf("#") + 1)
            Dim strSend As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If strSend = "" Then
                vi.Status = Func.ErrorMsg
                Return vi
            End If
            If strSend.StartsWith("Exception") Then
                vi.Status = strSend
                Return vi
            End If
            Dim strTitle As String = ""
            Dim strImage As String = ""
            Dim strXmlUrl As String = Func.GetRegExp(strSend, "playlist.*rss.*'").Replace("'", "")
            strXmlUrl = Func.GetRegExp(strXmlUrl, "http.*")
            ''''''''''''''''获取所有视频信息'''''''''''''''''
            strSend = EasyHttp.Send(strXmlUrl, "", EasyHttp.HTTPMethod.HTTP_GET, "").Replace("&", "")
            ''''''''''''''''解析XML'''''''''''''''''
            Dim ms As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(strSend))
            ' The feed reply is not checked for empty or "Exception" text; such replies fail in
            ' Load and reach the Catch. Every "&" was stripped from the reply first, so bare
            ' ampersands do not stop parsing.
            Dim XmlDoc As New XmlDocument
            ' With no resolver, the parser fetches no external DTDs or entities.
            XmlDoc.XmlResolver = Nothing
            XmlDoc.Load(ms)
            Dim xnlist As XmlNodeList = XmlDoc.SelectNodes("/rss/channel/item")
            Dim gid As String
            For Each xn As XmlNode In xnlist
                gid = xn.Item("guid").InnerText.Trim
                If gid = strID Then
                    strTitle = xn.Item("title").InnerText.Trim
                    strImage = xn.Item("enclosure").Attributes("url").Value.Trim
                    If strTitle <> "" Then
                        vi.VideoTitle = strTitle
                    End If
                    If Func.ShowImage = True Then
                        If strImage = "" Then
                            ' A matching item with an empty enclosure url falls back to the site's
                            ' feed logo.
                            strImage = "http://www.stupidvideos.com/images/modules/feed_logo.jpg"
                        End If
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                    Exit For
                End If
            Next

            Dim strFlv_1 As String = strID.Substring(0, 2)
            Dim strFlv_2 As String = strID.Substring(2, 2)
            Dim strFlv_3 As String = strID.Substring(4, 2)

            Dim FlvUrl As String = "http://videos.stupidvideos.com/2/00/" & strFlv_1 & "/" & strFlv_2 & "/" & strFlv_3 & "/" & strID & ".flv"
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
