''' <summary>
''' Pulls a video from a Drunkcow page. One quoted "/files..." span is cut from the fetched HTML,
''' and both the FLV path and the thumbnail path are read out of that span. Both paths are then
''' turned into absolute addresses on the site's host. The title and thumbnail are only filled in
''' Download mode, and the thumbnail also needs func.ShowImage. Any failure comes back as a
''' VideoInfo with Status set rather than as an exception.
''' </summary>
Module Drunkcow
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoPlay As New VideoInfo
        Try
            Dim WebContent As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If WebContent = "" Then
                VideoPlay.Status = func.ErrorMsg
                Return VideoPlay
            ElseIf WebContent.StartsWith("Exception") Then
                VideoPlay.Status = WebContent
                Return VideoPlay
            End If
            Dim VideoSource As String 'Video source
            Dim VideoTitle As String 'Video Title
            Dim VideoFlvUrl As String 'Video URl
            Dim VideoImageUrl As String 'Video Thumb

            VideoSource = func.GetRegExp(WebContent, "/files.*""")
            ' Without the "/files" span there is nothing to read the FLV from, so the method
            ' returns early with the generic error.
            If VideoSource = "" Then
                VideoPlay.Status = func.ErrorMsg
                Return VideoPlay
            End If
            VideoFlvUrl = func.GetRegExp(VideoSource, "/files.*flv")
            ' The match starts at "=" so it picks the thumbnail parameter. Replace then strips
            ' every "=", so "=/files/a.jpg" becomes "/files/a.jpg".
            VideoImageUrl = func.GetRegExp(VideoSource, "=/files.*jpg").Replace("=", "")
            If Type = FromType.Download Then
                VideoTitle = CStr(func.GetTitle(WebContent, "<title>.*</title>"))
                If VideoTitle <> "" Then VideoPlay.VideoTitle = VideoTitle

                If func.ShowImage Then
                    Dim Img As String = ""
                    If VideoImageUrl <> "" Then
                        Img = "http://www.drunkcow.com" & VideoImageUrl
                        VideoPlay.VideoImageUrl = Img
                        VideoPlay.VideoImage = func.GetImage(Img)
                    End If

                End If
            End If
            Dim VFile As String = ""
            If VideoFlvUrl <> "" Then
                ' Paths taken from the span are site-relative, so the host is prefixed before
                ' storing.
                VFile = "http://www.drunkcow.com" & VideoFlvUrl
                VideoPlay.VideoFlvUrl = VFile.Trim
                Return VideoPlay
            Else
                VideoPlay.Status = func.ErrorMsg
                Return VideoPlay
            End If
        Catch ex As Exception
            VideoPlay.Status = "Excepion:" & ex.Message
            Return VideoPlay
        End Try
    End Function
End Module
