Imports System.IO
Imports System.Xml


Module CollegeHumor

    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim V = New VideoInfo
        Try

            Dim sVid As String = ""
            ' The id is everything after the last ":". For example, "...video:1234" gives "1234".
            If Url.Contains(":") Then
                sVid = Url.Substring(Url.LastIndexOf(":") + 1)
            End If

            If sVid = "" Then
                V.Status = ErrorMsg
                Return V
            End If

            ' The id is appended to a fixed endpoint whose reply is parsed as XML below.
            Dim xmlContent As String = EasyHttp.Send("http://www.collegehumor.com/moogaloop/video:" & sVid, "", EasyHttp.HTTPMethod.HTTP_GET, "")


            If xmlContent = "" Then
                V.Status = ErrorMsg
                Return V
            End If

            ' A reply starting with "Exception" is copied into Status unchanged.
            If xmlContent.StartsWith("Exception") Then
                V.Status = xmlContent
                Return V
            End If

            ' The reply string is encoded with the system default code page and parsed from a
            ' memory stream.
            Dim stream As MemoryStream = New MemoryStream(System.Text.Encoding.[Default].GetBytes(xmlContent))
            Dim xmlDoc As XmlDocument = New XmlDocument
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(stream)

            ' If the node is absent, ChildNode is Nothing. The next element access then throws,
            ' and the Catch reports it in Status.
            Dim ChildNode As XmlNode = xmlDoc.SelectSingleNode("/videoplayer/video")

            With ChildNode

                If Type = FromType.Download Then

                    ' The caption is passed through 過濾非法字符. Reading it, or thumbnail or file,
                    ' throws if the element is missing.
                    Dim sTitle As String = 过滤非法字符(ChildNode("caption").InnerText.Trim)
                    If sTitle <> "" Then
                        V.VideoTitle = sTitle
                    End If
                    If ShowImage Then

                        Dim sImageUrl As String = ChildNode("thumbnail").InnerText.Trim
                        If sImageUrl <> "" Then
                            V.VideoImageUrl = sImageUrl
                            V.VideoImage = GetImage(sImageUrl)
                        End If
                    End If
                End If

                Dim sFlv As String = ChildNode("file").InnerText.Trim
                If sFlv <> "" Then

                    ' ExtName is set to "flv" alongside the video URL.
                    V.ExtName = "flv"
                    V.VideoFlvUrl = sFlv.Trim()
                    Return V

                End If
                V.Status = ErrorMsg
                Return V
            End With

        Catch ex As Exception
            V.Status = "Excepion:" & ex.Message
            Return V
        End Try

    End Function
End Module
