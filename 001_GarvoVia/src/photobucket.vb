''' <summary>
''' Downloads a page and reads the video address from a "file=…flv" argument. For FromType.Download
''' it also takes the title tag and, when Func.ShowImage is set, the first "http…jpg" text as the
''' thumbnail. Empty or "Exception" replies and a missing video address end with Status set.
''' </summary>
Module photobucket
    Public Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim flvurl As String, html As String, imgurl As String, title As String
        Try
            html = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If (html = "") Then
                info.Status = Func.ErrorMsg
                Return info
            End If
            If (html.StartsWith("Exception")) Then
                info.Status = html
                Return info
            End If
            If (Type = FromType.Download) Then
                If Func.ShowImage Then
                    ' Takes whatever the pattern returns first in the page as the thumbnail, with
                    ' no narrower anchor.
                    imgurl = Func.GetRegExp(html, "http.*jpg")
                    If (imgurl <> "") Then
                        info.VideoImageUrl = imgurl
                        info.VideoImage = Func.GetImage(imgurl)
                    End If
                End If

                title = Func.GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    info.VideoTitle = title
                End If
            End If
            ' Removes "file=" from the match and trims it, leaving the address.
            flvurl = Func.GetRegExp(html, "file=http.*flv").Replace("file=", "").Trim()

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
