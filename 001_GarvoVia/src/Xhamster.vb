Imports System.IO

Module Xhamster
    ''' <summary>
    ''' Returns a VideoInfo whose Status holds any error. Title and thumbnail are read only for
    ''' FromType.Download, and the video address is built by joining the page's srv and file
    ''' entries.
    ''' </summary>
    Function getURL_Xhamster(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim VideoUrl, html, UrlVideoInfo As String
        Dim file, srv, srv_value As String
        Dim VideoInfo As New VideoInfo

        Try
            html = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            If html = "" Then
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If
            ' A response starting with "Exception" becomes Status as is, so the request error text
            ' reaches the caller.
            If html.StartsWith("Exception") Then
                VideoInfo.Status = html
                Return VideoInfo
            End If

            If Type = FromType.Download Then
                Dim title, url_img As String
                title = GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    VideoInfo.VideoTitle = title
                End If
                If ShowImage = True Then
                    ' GetRegExp_Url pulls the address out of the matched 'image' entry.
                    url_img = GetRegExp(html, "'image':.*'")
                    url_img = GetRegExp_Url(url_img)
                    If url_img <> "" Then
                        VideoInfo.VideoImageUrl = url_img
                        VideoInfo.VideoImage = GetImage(url_img)
                    End If
                End If
            End If

            ' The player settings hold 'file' and 'srv' entries. Both are required, and a missing
            ' one returns ErrorMsg.
            file = "'file':.*'"
            srv = "'srv':.*'"
            Dim video_file_value As String = ""
            VideoUrl = ""
            srv_value = ""
            ' Quotes are removed and everything after the first colon is kept, so 'file':
            ' 'abc.flv' gives abc.flv.
            UrlVideoInfo = GetRegExp(html, file).Replace("'", "")
            If Not UrlVideoInfo = "" Then
                video_file_value = UrlVideoInfo.Substring(UrlVideoInfo.IndexOf(":") + 1).Trim
            Else
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If
            ' The srv entry is read the same way, and its value is the base address the file name
            ' is appended to.
            UrlVideoInfo = GetRegExp(html, srv).Replace("'", "")
            If Not UrlVideoInfo = "" Then
                srv_value = UrlVideoInfo.Substring(UrlVideoInfo.IndexOf(":") + 1).Trim
            Else
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If

            If video_file_value IsNot Nothing Then
                VideoUrl = srv_value + "/flv2/" + video_file_value
                VideoInfo.VideoFlvUrl = VideoUrl
                Return VideoInfo
            End If

            VideoInfo.Status = ErrorMsg
            Return VideoInfo

        Catch ex As Exception
            ' Exceptions from the request or the substring steps are caught here, and the message
            ' goes into Status.
            VideoInfo.Status = "Excepion:" + ex.Message
            Return VideoInfo
        End Try

    End Function
End Module
