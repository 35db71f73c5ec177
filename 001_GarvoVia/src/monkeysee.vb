' Finds the videoId and clipId that the page passes to its player, builds the address of a
' per-clip XML response from them, and reads the title, thumbnail and file address from its Player
' element. Both IDs are required. Missing XML nodes or attributes throw, and the catch reports
' them through Status.
Imports System.Xml

Module monkeysee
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
            Dim video_id, clip_id, title, video_xml, video_flv, imageUrl As String
            ' Each ID is the first digit run on the addVariable line that names it, so
            ' addVariable("videoId", "4321") gives 4321.
            video_id = GetRegExp(GetRegExp(ini_content, "addVariable.*videoId.*"), "\d+")
            clip_id = GetRegExp(GetRegExp(ini_content, "addVariable.*clipId.*"), "\d+")

            If (video_id = "" Or clip_id = "") Then
                info.Status = ErrorMsg
                Return info
            End If
            video_xml = "http://www.monkeysee.com/play/" + video_id + "/response_" + clip_id + ".xml"
            Dim xmlDoc As New XmlDocument()
            ' With no resolver set, external DTDs and entities referenced by the response XML are
            ' not fetched.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(video_xml)
            Dim tmpNode As XmlNode = xmlDoc.SelectSingleNode("/Player")
            If (Type = FromType.Download) Then
                title = 过滤非法字符(tmpNode.Item("Desc").Attributes("name").Value)
                If (title <> "") Then
                    info.VideoTitle = title
                End If
                If (ShowImage) Then
                    imageUrl = tmpNode.Item("Thumb").InnerText.Trim()
                    If (imageUrl <> "") Then
                        info.VideoImageUrl = imageUrl
                        info.VideoImage = GetImage(imageUrl)
                    End If
                End If
            End If
            ' The file address is read whatever Type is, because it alone decides success.
            video_flv = tmpNode.Item("File").InnerText.Trim()
            If (video_flv <> "") Then
                info.VideoFlvUrl = video_flv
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
