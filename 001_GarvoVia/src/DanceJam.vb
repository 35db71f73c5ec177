' Fetches a video page and fills a VideoInfo with its video link, and with a title and thumbnail
' only when Type is Download. A reply of "" or one starting with "Exception" ends the call with
' Status set. Any thrown exception is also caught into Status, so callers read Status rather than
' catching.
Imports System
Imports System.IO

Module DanceJam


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
            Dim title As String = 过滤非法字符(Url.Substring(Url.LastIndexOf("/")))
            ' Keeps the text after the first "-" of the filtered last path segment, so a segment
            ' like "12-my-move" yields "my-move". With no "-", IndexOf gives -1 and nothing is
            ' cut.
            title = title.Substring(title.IndexOf("-") + 1)
            Dim link As String = GetRegExp_Url(UrlDecode(GetRegExp(result, "file.*http.*width")))
            Dim imgurl As String = GetRegExp_Url(GetRegExp(result, "http.*jpg.*rel="))

            If Type = FromType.Download Then
                If ShowImage Then
                    If imgurl <> "" Then
                        info.VideoImageUrl = imgurl
                        info.VideoImage = GetImage(imgurl)
                    End If
                End If
                If title <> "" Then
                    info.VideoTitle = title
                End If

            End If

            If link.Contains("youtube.com") Then

            ElseIf link <> "" Then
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
