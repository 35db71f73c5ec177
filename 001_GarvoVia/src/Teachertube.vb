''' <summary>
''' Builds the video and thumbnail addresses directly from the numeric id found in the given
''' address's query, with no page request. A title= parameter, when present, supplies the title.
''' Without a numeric id the method stops with "Video ID Error". The thumbnail and title are filled
''' only for FromType.Download.
''' </summary>
Module TeacherTube
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim flvurl As String, imgurl As String, videoid As String, videotitle As String
        Try
            videoid = ""
            videotitle = ""
            ' Splits on "&" only, so the first piece still carries the path. For
            ' "…viewVideo.php?video_id=4711&title=Maths", splitting on "=" yields "4711" from the
            ' first piece, and the second piece yields the title "Maths".
            For Each s As String In Url.Split(New [Char]() {"&"c})
                If s.StartsWith("title=") Then
                    videotitle = Func.过滤非法字符(s.Substring(s.IndexOf("=") + 1))
                End If

                If s.Contains("=") Then

                    ' Any numeric value of any parameter is taken as the id, and a later one
                    ' overwrites an earlier one until both id and title are found.
                    For Each s2 As String In s.Split(New [Char]() {"="c})
                        If (IsNumeric(s2)) Then
                            videoid = s2
                        End If
                    Next s2
                End If

                If (videotitle <> "" And videoid <> "") Then
                    Exit For
                End If
            Next s
            If (videoid = "") Then
                info.Status = "Video ID Error"
                Return info
            End If
            ' Both addresses are built only from the id, using fixed site paths.
            flvurl = "http://teachertube.com/videoDownload.php?video_id=" & videoid
            imgurl = "http://teachertube.com/files/videos/thumbnails/" & videoid & "S.jpg"
            If (Type = FromType.Download) Then
                If (Func.ShowImage) Then
                    If (imgurl <> "") Then
                        info.VideoImageUrl = imgurl
                        info.VideoImage = Func.GetImage(imgurl)
                    End If
                End If

                If (videotitle <> "") Then
                    info.VideoTitle = videotitle
                End If
            End If
            If (flvurl <> "") Then
                info.VideoFlvUrl = flvurl
                Return info
            End If
            info.Status = Func.ErrorMsg
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
        End Try
        Return info
    End Function
End Module
