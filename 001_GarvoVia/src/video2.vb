''' <summary>
''' Reads a 2video.nl page directly: the file=http...flv parameter is the video address. The file
''' name of that address, without its extension, is used to find the matching jpg thumbnail in the
''' same page. The title has the site name and every hyphen removed.
''' </summary>
Module video2
    Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim INI As New VideoInfo
        Try
            Dim Html = Send(Url, "", HTTPMethod.HTTP_GET, "")
            If Html = "" Then
                INI.Status = ErrorMsg
                Return INI
            End If
            If Html.StartsWith("Exception") Then
                INI.Status = Html
                Return INI
            End If
            Dim Flv = GetRegExp(Html, "file=http://.*flv").Replace("file=", "")
            ' The base name is reused in the thumbnail pattern, e.g. .../N01047846.flv gives
            ' N01047846 after the extension is cut at the last dot.
            Dim Name = Flv.Substring(Flv.LastIndexOf("/") + 1)
            Name = Name.Substring(0, Name.LastIndexOf("."))
            'http://video.2video.nl/images/N01047846.jpg
            If Type = FromType.Download Then
                If ShowImage Then
                    Dim ImageUrl = GetRegExp(Html, "http://.*" & Name & ".*jpg")
                    If ImageUrl <> "" Then
                        INI.VideoImageUrl = ImageUrl
                        INI.VideoImage = Getimage(ImageUrl)
                    End If

                End If
                Dim Title As String = GetTitle(Html, "<title>.*")
                If Title <> "" Then INI.VideoTitle = Title.Replace("www.2video.nl", "").Replace("-", "").Trim

            End If
            If Flv <> "" Then
                INI.VideoFlvUrl = UrlDecode(Flv)
                Return INI
            End If
            INI.Status = ErrorMsg
            Return INI
        Catch ex As Exception
            INI.Status = "Excepion:" & ex.Message
            Return INI
        End Try
    End Function
End Module
