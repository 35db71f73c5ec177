''' <summary>
''' Turns a funnyordie page address into its player document and reads the title, video and
''' thumbnail from it. The video comes from the &lt;location&gt; tag and the thumbnail from the
''' &lt;image&gt; tag. ExtName is derived from the video address, so it follows whatever format the
''' player lists. Type is never consulted.
''' </summary>
Module funnyordie

    Public Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoPlay As New VideoInfo
        Try
            Dim id As String = Url.Split("/"c)(4)

            'http://www.funnyordie.com/player/8ea968b2a5?v=3
            Dim NewUrl As String = "http://www.funnyordie.com/player/" & id & "?v=3"

            Dim WebContent As String = EasyHttp.Send(NewUrl, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If WebContent = "" Then
                VideoPlay.Status = func.ErrorMsg
                Return VideoPlay
            ElseIf WebContent.StartsWith("Exception") Then
                VideoPlay.Status = WebContent
                Return VideoPlay
            End If
            Dim VideoTitle As String 'Video Title
            Dim VideoFlvUrl As String 'Video URl
            Dim VideoImageUrl As String 'Video Thumb

            VideoTitle = CStr(func.GetTitle(WebContent, "<title>.*</title>"))
            ' Both tag values pass through func.GetRegExp_Url so only the address inside the tag
            ' is kept.
            VideoFlvUrl = func.GetRegExp_Url(func.GetRegExp(WebContent, "<location>.*</location>"))

            If VideoTitle <> "" Then VideoPlay.VideoTitle = func.过滤非法字符(VideoTitle)

            If func.ShowImage Then
                VideoImageUrl = func.GetRegExp_Url(func.GetRegExp(WebContent, "<image>.*</image>"))
                If VideoImageUrl <> "" Then
                    VideoPlay.VideoImageUrl = VideoImageUrl
                    VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                End If
            End If


            If VideoFlvUrl <> "" Then
                ' Takes the text after the last dot, so ".../clip.mp4" gives "mp4".
                VideoPlay.ExtName = VideoFlvUrl.Substring(VideoFlvUrl.LastIndexOf(".") + 1).Trim
                VideoPlay.VideoFlvUrl = VideoFlvUrl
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
