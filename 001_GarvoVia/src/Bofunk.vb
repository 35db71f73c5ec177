''' <summary>
''' Builds the video address from the thumbnail URL found in the page. The thumbnail's file name
''' without its extension becomes the id in a fixed .flv URL. Title and image are set only in
''' Download mode.
''' </summary>
Module Bofunk
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim V = New VideoInfo
        Try
            Dim strContent As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If strContent = "" Then
                V.Status = ErrorMsg
                Return V
            End If
            If strContent.StartsWith("Exception") Then
                V.Status = strContent
                Return V
            End If

            Dim sVid As String = ""
            Dim VideoImageUrl As String = GetRegExp(strContent, "thumb.*http.*jpg").Replace("'", "")
            If VideoImageUrl <> "" Then
                VideoImageUrl = VideoImageUrl.Substring(VideoImageUrl.IndexOf("=") + 1).Trim()
                sVid = VideoImageUrl.Substring(VideoImageUrl.LastIndexOf("/") + 1)
                sVid = IO.Path.GetFileNameWithoutExtension(sVid)
            End If

            If Type = FromType.Download Then
                Dim VideoTitle As String = GetTitle(strContent, "<title>.*</title>")
                If VideoTitle <> "" Then
                    V.VideoTitle = VideoTitle
                End If

                If ShowImage AndAlso VideoImageUrl <> "" Then
                    V.VideoImageUrl = VideoImageUrl
                    V.VideoImage = GetImage(VideoImageUrl)
                End If
            End If


            Dim strFlvUrl As String = ""

            ' With no thumbnail match, sVid stays empty, no URL is built, and the method returns
            ' ErrorMsg.
            If sVid <> "" Then
                strFlvUrl = "http://media.bofunk.com/media/flvs/" & sVid & ".flv"
            End If

            If strFlvUrl <> "" Then
                V.VideoFlvUrl = strFlvUrl.Trim()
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
