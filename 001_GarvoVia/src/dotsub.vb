' Scrapes a dotsub video page into a VideoInfo. The FLV link is always sought, while the thumbnail
' and title are filled only when Type is Download. Relative paths taken from the page become
' absolute by prefixing the site root. Empty or "Exception" replies and thrown exceptions end up
' in Status.
Imports System

Module DotSub

    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo
        Try
            Dim result As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If result = "" Then
                info.Status = ErrorMsg
                Return info
            ElseIf result.StartsWith("Exception") Then
                info.Status = result
                Return info
            End If

            Dim titleline As String
            Dim title As String
            Dim link As String
            Dim image As String
            If Type = FromType.Download Then
                If ShowImage Then
                    image = GetRegExp(result, "image_src.*""").Replace("""", "")
                    ' Quotes removed, the text after the first "=" of the image_src match is taken
                    ' as a site-relative path. For example, image_src href=/media/a.jpg gives
                    ' /media/a.jpg.
                    image = "http://dotsub.com" + image.Substring(image.IndexOf("=") + 1)
                    If image <> "" Then
                        info.VideoImageUrl = image
                        info.VideoImage = GetImage(image)
                    End If
                End If

                titleline = 过滤非法字符(GetRegExp(result, "meta.*title.*content.*"""))
                title = titleline.Replace("""", "")
                ' With no "=" in the line, LastIndexOf gives -1 and the whole quote-free match
                ' becomes the title.
                title = title.Substring(title.LastIndexOf("=") + 1)
                If title <> "" Then
                    info.VideoTitle = title
                End If
            End If


            link = GetRegExp(result, "mediaUri.*flv.*'").Replace("'", "")
            If link <> "" Then
                ' Single quotes removed, the text after the first "=" is trimmed and made
                ' absolute. For example, mediaUri = '/v/a.flv' gives the site root plus /v/a.flv.
                link = "http://dotsub.com" + link.Substring(link.IndexOf("=") + 1).Trim
                info.VideoFlvUrl = UrlDecode(link)
                Return info
            Else
                info.Status = ErrorMsg
                Return info
            End If

        Catch ex As Exception
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try

    End Function
End Module
