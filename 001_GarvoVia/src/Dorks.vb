''' <summary>
''' Scrapes a Dorks video page into a VideoInfo. The page is fetched with a GET, and the first
''' "http...flv" span becomes the video address. In Download mode the page title and a thumbnail are
''' added as well. GetInfo never throws: an empty response, a response starting with "Exception", a
''' missing FLV match and any caught exception all come back as a VideoInfo whose Status holds the
''' message and whose VideoFlvUrl stays unset.
''' </summary>
Module Dorks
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

            ' The FLV address is found before the Type check because both the thumbnail and the
            ' final result are built from it.
            VideoFlvUrl = func.GetRegExp(WebContent, "http.*flv")

            If Type = FromType.Download Then
                VideoTitle = CStr(func.GetTitle(WebContent, "<title>.*</title>"))
                If VideoTitle <> "" Then
                    ' Keeps the text after the first dash, so "Dorks - Funny Cat" becomes "Funny
                    ' Cat". With no dash, IndexOf gives -1, the start is 0 and the whole title is
                    ' kept.
                    VideoTitle = VideoTitle.Substring(VideoTitle.IndexOf("-") + 1).Trim
                    VideoPlay.VideoTitle = VideoTitle
                End If

                If func.ShowImage Then
                    If VideoFlvUrl <> "" Then
                        ' The thumbnail is derived from the FLV path, not read from the page:
                        ' ".../flv/clip.flv" becomes ".../thumb/clip.jpg".
                        VideoImageUrl = VideoFlvUrl.Replace("/flv/", "/thumb/").Replace(".flv", ".jpg")

                        If VideoImageUrl <> "" Then
                            VideoPlay.VideoImageUrl = VideoImageUrl
                            VideoPlay.VideoImage = func.GetImage(VideoImageUrl)
                        End If
                    End If
                End If
            End If
            If VideoFlvUrl <> "" Then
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
