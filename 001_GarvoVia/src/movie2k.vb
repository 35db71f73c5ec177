' Takes the player config address from the page's flashvars and downloads that config as text. It
' then parses the text as XML to read the video file address. The config reply is not checked for
' empty or Exception text, so such a reply fails during XML parsing and the catch reports it.
Imports System.Xml

Module Movie2k

    Public Function GetInfo(ByVal Url As String, _
                                  Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            Dim ini_content As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If (ini_content = "") Then
                info.Status = ErrorMsg
                Return info
            ElseIf (ini_content.StartsWith("Exception")) Then
                info.Status = ini_content
                Return info
            End If
            Dim video_xml, video_flv, title, imageUrl As String
            video_xml = GetRegExp_Url(GetRegExp(ini_content, "flashvars.*value.*config=http.*"))

            Dim initXml_content As String = EasyHttp.Send(video_xml, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            Dim xmlDoc As New XmlDocument()
            xmlDoc.XmlResolver = Nothing
            ' The XML is loaded from the downloaded string through GetStream rather than by
            ' address, so this request goes through EasyHttp just like the page fetch.
            xmlDoc.Load(GetStream(initXml_content))
            Dim tmpNode As XmlNode = xmlDoc.SelectSingleNode("/config")
            If (Type = FromType.Download) Then
                If (ShowImage) Then
                    imageUrl = GetRegExp(ini_content, "img.*src.*jpg")
                    If (imageUrl <> "") Then
                        ' Everything after the first double quote is a site-relative path, so img
                        ' src="thumbs/a.jpg gives thumbs/a.jpg, which is then prefixed with the
                        ' site root. With no quote, IndexOf returns -1 and the whole match is
                        ' kept.
                        imageUrl = "http://www.movie2k.com/" + imageUrl.Substring(imageUrl.IndexOf(""""c) + 1).Trim()
                        info.VideoImageUrl = imageUrl
                        info.VideoImage = GetImage(imageUrl)
                    End If
                End If
                title = GetTitle(ini_content, "<title>.*</title>")
                If (title <> "") Then
                    info.VideoTitle = title
                End If
            End If
            video_flv = tmpNode.Item("file").InnerText.Trim()

            If (video_flv <> "") Then
                info.VideoFlvUrl = UrlDecode(video_flv)
                Return info
            End If
            info.Status = ErrorMsg
            Return info

        Catch ex As Exception
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try
    End Function


End Module
