''' <summary>
''' Pulls the thumbnail and the flv address out of so.addVariable script lines in the page HTML,
''' narrowing each match to its bare http link in a second pass. For FromType.Download the title
''' comes from the URL itself, not from the page.
''' </summary>
Module CurrentTV

    Public Function getURL_CurrentTV(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim videoinfo As New VideoInfo
        Try
            Dim html As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If html = "" Then
                videoinfo.Status = ErrorMsg
                Return videoinfo
            ElseIf html.StartsWith("Exception") Then
                videoinfo.Status = html
                Return videoinfo
            End If

            If Type = FromType.Download Then
                ' Takes the last path segment with .htm removed, so .../my-clip.htm gives my-clip.
                Dim title As String = Url.Substring(Url.LastIndexOf("/") + 1).Replace(".htm", "")
                If Not title = "" Then
                    videoinfo.VideoTitle = title
                End If

                If ShowImage Then
                    Dim img As String = GetRegExp(html, "so.addVariable.*thumbUrl.*http.*jpg")
                    If Not img = "" Then
                        ' The match is narrowed only when the script line was found, so an empty
                        ' match skips the image entirely.
                        img = GetRegExp(img, "http.*jpg")
                        videoinfo.VideoImageUrl = img
                        videoinfo.VideoImage = GetImage(img)
                    End If
                End If
            End If

            Dim vedio As String = GetRegExp(html, "so.addVariable.*http.*flv")
            vedio = GetRegExp(vedio, "http.*flv")

            If Not vedio = "" Then
                ' Stored as matched, with no UrlDecode applied.
                videoinfo.VideoFlvUrl = vedio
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
