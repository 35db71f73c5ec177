''' <summary>
''' Builds the video and thumbnail addresses straight from the numeric id in the page URL, without
''' fetching the page. Title and image are set only for FromType.Download, and the image only when
''' ShowImage allows it.
''' </summary>
Module aBum
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim videoinfo As New VideoInfo
        Try
            Dim id As String = ""
            For Each part As String In Url.Split("/")
                If IsNumeric(part) Then
                    id = part
                    Exit For
                End If
            Next
            ' Without a numeric segment no address can be built, so a specific Video ID Error
            ' status is returned.
            If id = "" Then
                videoinfo.Status = "Video ID Error"
                Return videoinfo
            End If

            ' Substring starts at the last slash, so .../123/my-clip.html yields /my-clip, with
            ' the slash included, before 过滤非法字符 runs.
            Dim title As String = 过滤非法字符(Url.Substring(Url.LastIndexOf("/")).Replace(".html", ""))
            Dim flv As String = "http://media.abum.com/video/src/" & id & ".flv"
            Dim img As String = "http://var.media.abum.com/thumb/" & id & ".jpg"

            If Type = FromType.Download Then
                If ShowImage Then
                    If Not img = "" Then
                        videoinfo.VideoImageUrl = img
                        videoinfo.VideoImage = GetImage(img)
                    End If
                End If
                If Not title = "" Then
                    videoinfo.VideoTitle = title
                End If
            End If

            If Not flv = "" Then
                videoinfo.VideoFlvUrl = UrlDecode(flv)
                Return videoinfo
            Else
                videoinfo.Status = ErrorMsg
                Return videoinfo
            End If
        Catch ex As Exception
            videoinfo.Status = "Excepion:" & ex.Message
            Return videoinfo
        End Try
    End Function
End Module
