''' <summary>
''' Finds one thumbnail URL after an &lt;h1&gt; in the page. It serves as the preview image and,
''' once rewritten, as the video URL. Failure cases and the Download/ShowImage gating follow the
''' same pattern as the other extractors.
''' </summary>
Module BoreMe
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

            If Type = FromType.Download Then
                Dim VideoTitle As String = GetTitle(strContent, "<title>.*</title>")
                If VideoTitle <> "" Then
                    ' The title is passed through 過濾非法字符 before it is stored.
                    VideoTitle = Func.过滤非法字符(VideoTitle)
                    V.VideoTitle = VideoTitle
                End If

                If ShowImage Then
                    Dim VideoImageUrl As String = GetRegExp_Url(GetRegExp(strContent, "<h1>.*post_thumbs.*jpg"))
                    If VideoImageUrl <> "" Then
                        V.VideoImageUrl = VideoImageUrl
                        V.VideoImage = GetImage(VideoImageUrl)
                    End If
                End If
            End If

            ' The lookup is repeated here so the video URL is found even when the image branch was
            ' skipped.
            Dim strFlvUrl As String = GetRegExp_Url(GetRegExp(strContent, "<h1>.*post_thumbs.*jpg"))
            If strFlvUrl <> "" Then
                ' Replace swaps every occurrence, so ".../post_thumbs/clip.jpg" becomes
                ' ".../post_flv/clip.flv".
                strFlvUrl = strFlvUrl.Replace("post_thumbs", "post_flv").Replace("jpg", "flv").Trim()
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
