''' <summary>
''' Reads an ExtremeFunnyHumor page and returns its WMV clip rather than an FLV. On success ExtName
''' is set to "wmv", while the address still goes into VideoFlvUrl. The title and thumbnail are only
''' gathered for FromType.Download. Relative paths from the page are made absolute with the site's
''' host, and errors are reported through Status.
''' </summary>
Module ExtremeFunnyHumor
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
            Dim VideoImageUrl As String 'Video Thumb

            If Type = FromType.Download Then
                VideoTitle = CStr(func.GetTitle(WebContent, "<title>.*</title>"))
                If VideoTitle <> "" Then
                    ' Uses the last dash, so "Site - Category - Clip" gives "Clip". With no dash
                    ' the whole title stays.
                    VideoTitle = VideoTitle.Substring(VideoTitle.LastIndexOf("-") + 1).Trim
                    VideoPlay.VideoTitle = VideoTitle
                End If

                If func.ShowImage Then
                    ' Quotes are dropped first so the "=" cut below sees src=path. For example,
                    ' <td><img src="img/a.jpg" becomes <td><img src=img/a.jpg.
                    VideoImageUrl = func.GetRegExp(WebContent, "<td><img.src=.*jpg").Replace("""", "")
                    If VideoImageUrl <> "" Then
                        ' The text after the first "=" is the relative path, here "img/a.jpg",
                        ' which then gets the host prefix.
                        VideoImageUrl = "http://www.extremefunnyhumor.com/" & VideoImageUrl.Substring(VideoImageUrl.IndexOf("=") + 1).Trim
                        VideoPlay.VideoImageUrl = VideoImageUrl
                        VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                    End If
                End If
            End If
            Dim VFile As String = ""
            ' Removing quotes and "value=" turns value="clips/a.wmv" into "clips/a.wmv". This path
            ' is relative, like the thumbnail, so it gets the host below.
            VFile = func.GetRegExp(WebContent, "value.*wmv").Replace("""", "").Replace("value=", "")

            If VFile <> "" Then
                VFile = "http://www.extremefunnyhumor.com/" & VFile
                VideoPlay.ExtName = "wmv"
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
