''' <summary>
''' Resolves a page URL into a VideoInfo using two requests. The page HTML supplies the title and a
''' link to an XML feed, and the feed's /data/node element supplies the thumbnail and video address.
''' Every failure ends in Status, and the partly filled VideoInfo is returned instead of an
''' exception.
''' </summary>
Module AkilliTV
    Public Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim videoinfo As New VideoInfo
        Try
            Dim html As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' An empty page gets ErrorMsg, while a reply that starts with "Exception" is passed
            ' through as the Status text itself.
            If html = "" Then
                videoinfo.Status = ErrorMsg
                Return videoinfo
            ElseIf html.StartsWith("Exception") Then
                videoinfo.Status = html
                Return videoinfo
            End If

            Dim title As String = CStr(GetTitle2(html))
            If Not title = "" Then
                videoinfo.VideoTitle = title
            End If

            ' Takes the URLX= value, drops the prefix and rewrites &sh=0 to &0, so ...?id=5&sh=0
            ' becomes ...?id=5&0.
            Dim xmlurl As String = GetRegExp(html, "URLX=[\:\/\?\&\;\w\.\=\-]*").Replace("URLX=", "").Replace("&sh=0", "&0").Trim

            Dim xmlstr As String = EasyHttp.Send(xmlurl, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            Dim xd As New Xml.XmlDocument
            xd.Load(GetStream(xmlstr))
            ' If the feed has no /data/node, node is Nothing and the member reads below throw into
            ' the Catch.
            Dim node As Xml.XmlNode = xd.SelectSingleNode("/data/node")
            If ShowImage Then
                Dim img As String = node.Item("ImageUrl").InnerText.Trim
                If Not img = "" Then
                    videoinfo.VideoImageUrl = img
                    videoinfo.VideoImage = GetImage(img)

                End If
            End If
            Dim vedioUrl As String = node.Item("VideoUrl1").InnerText.Trim

            If vedioUrl = "" Then
                vedioUrl = node.Item("VideoUrl2").InnerText.Trim
            End If

            If Not vedioUrl = "" Then
                videoinfo.VideoFlvUrl = UrlDecode(vedioUrl)
                Return videoinfo
            Else
                videoinfo.Status = ErrorMsg
                Return videoinfo
            End If
        Catch ex As Exception
            videoinfo.Status = "Excepion:" & ex.Message
            Return videoinfo
        End Try
    End Function
End Module
