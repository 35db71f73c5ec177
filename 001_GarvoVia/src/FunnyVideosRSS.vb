''' <summary>
''' Resolves a FunnyVideosRSS page into a VideoInfo. It holds the page title, the site's fixed logo
''' as thumbnail, and an FLV address taken from a "file...http...flv" span. The title and logo are
''' only set for FromType.Download. Errors are returned through Status instead of being thrown.
''' </summary>
Module FunnyVideosRSS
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
            Dim VideoTitle As String 'Video Title
            Dim VideoFlvUrl As String 'Video URl
            Dim VideoImageUrl As String 'Video Thumb
            If Type = FromType.Download Then
                VideoTitle = CStr(func.GetTitle(WebContent, "<title>.*</title>"))
                If VideoTitle <> "" Then VideoPlay.VideoTitle = VideoTitle
                If func.ShowImage Then
                    VideoImageUrl = "http://www.fvrss.com/wp-content/logos/main.gif"
                    If VideoImageUrl <> "" Then
                        VideoPlay.VideoImageUrl = VideoImageUrl
                        VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                    End If
                End If
            End If
            ' Matching from "file" ties the address to the player's file parameter instead of any
            ' FLV link on the page.
            VideoFlvUrl = func.GetRegExp(WebContent, "file.*http.*flv")
            If VideoFlvUrl <> "" Then
                VideoFlvUrl = VideoFlvUrl.Substring(VideoFlvUrl.LastIndexOf(""""c) + 1)
                VideoPlay.VideoFlvUrl = VideoFlvUrl.Trim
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
