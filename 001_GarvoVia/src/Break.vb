''' <summary>
''' Reads a video page's embedded globals to build the download URL from a token plus either a
''' standard file name or, failing that, a high-definition one. Title and thumbnail are filled only
''' for FromType.Download. Every failure ends in Status rather than an exception.
''' </summary>
Module Break
    Public Function getURL_Break(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim videoinfo As New VideoInfo
        Try
            Dim html As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            ' A page holding the sitemap404msg marker is treated like an empty reply, meaning the
            ' video is missing.
            If html = "" Or html.Contains("sitemap404msg") Then
                videoinfo.Status = ErrorMsg
                Return videoinfo
            ElseIf html.StartsWith("Exception") Then
                videoinfo.Status = html
                Return videoinfo
            End If

            If Type = FromType.Download Then
                ' Uses the page title with the trailing nbsp;Video text removed.
                Dim title As String = GetTitle(html, "<title>.*</title>").ToString.Replace("nbsp;Video", "")
                If Not title = "" Then
                    videoinfo.VideoTitle = title
                End If

                If ShowImage Then
                    Dim img As String = GetRegExp_Url(GetRegExp(html, "\bimage_src.*href=.http.*jpg"))
                    If Not img = "" Then
                        videoinfo.VideoImageUrl = img
                        videoinfo.VideoImage = GetImage(img)
                    End If
                End If
            End If

            Dim filename As String = ""
            Dim filenameHDD As String = ""
            Dim token As String = ""
            Dim flv As String = ""
            ' Together the two steps turn sGlobalToken='abc' into abc: the quotes go first, then
            ' the name and equals sign.
            token = GetRegExp(html, "sGlobalToken='.*?'").Replace("'", "")
            token = token.Replace("sGlobalToken=", "").Trim

            filename = GetRegExp_Url(GetRegExp(html, "sGlobalFileName='.*?'"))
            ' The standard file wins when it is present. With file name .../clip and token abc the
            ' URL is .../clip.flv?abc, and the HDD name is never read.
            If Not filename = "" Then
                flv = filename & ".flv?" & token
                videoinfo.VideoFlvUrl = flv
                Return videoinfo
            End If

            filenameHDD = GetRegExp_Url(GetRegExp(html, "sGlobalFileNameHDD='.*?'"))
            If Not filenameHDD = "" Then
                '暂用mp4代替
                videoinfo.VideoFlvUrl = filenameHDD
                ' Here the token rides on the extension field, giving ExtName mp4?abc, while
                ' VideoFlvUrl keeps the bare HDD name.
                videoinfo.ExtName = "mp4" & "?" & token
                Return videoinfo
            End If

            videoinfo.Status = ErrorMsg
            Return videoinfo
        Catch ex As Exception
            videoinfo.Status = "Exception:" & ex.Message
            Return videoinfo
        End Try
    End Function
End Module
