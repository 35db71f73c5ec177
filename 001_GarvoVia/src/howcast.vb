' Gets a video's details from an XML API keyed by the numeric ID in the page address, not from the
' page HTML. XmlDocument loads that XML directly by address. Network or parse failures, and a
' missing video node or child element, therefore surface as exceptions that the catch reports
' through Status.
Imports System.Xml

Module howcast

    Public Function GetInfo(ByVal Url As String, _
                                 Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            ' The ID is the first run of up to nine digits that starts at a word boundary, so
            ' videos/12345-Some-Title gives 12345.
            Dim ID As String = GetRegExp(Url, "\b\d{1,9}")
            Url = "http://api.howcast.com/videos/" + ID + ".xml"
            Dim xmlDoc As New XmlDocument()
            ' With no resolver set, external DTDs and entities referenced by the reply are not
            ' fetched.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(Url)
            Dim tmpNode As XmlNode = xmlDoc.SelectSingleNode("/howcast/video")
            Dim title As String = ""
            Dim video_flv As String = ""
            Dim imageUrl As String

            With tmpNode
                title = 过滤非法字符(.Item("title").InnerText).Trim()
                video_flv = .Item("filename").InnerText
            End With

            If (Type = FromType.Download) Then
                If (title <> "") Then
                    info.VideoTitle = title
                End If
            End If
            If (ShowImage) Then
                imageUrl = tmpNode.Item("thumbnail-url").InnerText.Trim()
                If (imageUrl <> "") Then
                    info.VideoImageUrl = imageUrl
                    info.VideoImage = GetImage(imageUrl)
                End If
            End If
            If (video_flv <> "") Then
                ' The filename element holds a path relative to the site root, so the root is put
                ' in front of it.
                info.VideoFlvUrl = "http://www.howcast.com/" + video_flv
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
