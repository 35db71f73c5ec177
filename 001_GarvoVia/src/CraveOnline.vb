Imports System.IO
Imports System.Xml


Module CraveOnline
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim V = New VideoInfo
        Try


            Dim strContent As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            Dim sFlash As String = GetRegExp(strContent, "file.*http.*""").Replace("""", "")
            sFlash = sFlash.Substring(sFlash.IndexOf(",") + 1).Trim()

            strContent = EasyHttp.Send(sFlash, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            ' These checks apply to the second reply, the feed, not to the first page.
            If strContent = "" Then
                V.Status = ErrorMsg
                Return V
            End If
            If strContent.StartsWith("Exception") Then
                V.Status = strContent
                Return V
            End If

            Dim stream As MemoryStream = New MemoryStream(System.Text.Encoding.[Default].GetBytes(strContent))
            Dim xmlDoc As XmlDocument = New XmlDocument
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(stream)

            ' Only the first item of the RSS channel is used. A missing item or child element
            ' makes the reads below throw into the Catch.
            Dim ChildNode As XmlNode = xmlDoc.SelectSingleNode("/rss/channel/item")

            Dim Title As String = ""
            Dim ImageUrl As String = ""
            Dim FlvUrl As String = ""

            ' Title, image and link are read whatever Type is. Type only decides what gets copied
            ' into V.
            With ChildNode
                Title = 过滤非法字符(.Item("title").InnerText.Trim)
                ImageUrl = .Item("image").InnerText.Trim
                ' The item's link element supplies the video URL.
                FlvUrl = .Item("link").InnerText.Trim
            End With

            If Type = FromType.Download Then

                If Title <> "" Then
                    V.VideoTitle = Title
                End If
                If ShowImage Then

                    If ImageUrl <> "" Then
                        V.VideoImageUrl = ImageUrl
                        V.VideoImage = GetImage(ImageUrl)
                    End If
                End If
            End If


            If FlvUrl <> "" Then

                V.VideoFlvUrl = FlvUrl.Trim()
                Return V

            End If
            V.Status = ErrorMsg
            Return V
        Catch ex As Exception
            V.Status = "Excepion:" & ex.Message
            Return V
        End Try

    End Function
End Module
