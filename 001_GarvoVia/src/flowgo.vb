' Scrapes a flowgo page into a VideoInfo, taking the title from the last segment of the request
' address rather than from the page. The link and thumbnail come from the &-separated list that
' starts at demand_preroll_source. That list is searched only when the page holds an http-to-flv
' address at all. The title and thumbnail are set whether or not Type is Download.
Imports System

Module flowgo

    Public Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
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

            Dim imgUrl As String = ""
            Dim videoUrl As String = ""

            Dim videoTitle As String = ""
            ' A last segment "funny-cat.html" becomes "funny-cat" before 过滤非法字符 is applied.
            videoTitle = 过滤非法字符(Url.Substring(Url.LastIndexOf("/") + 1).Replace(".html", ""))
            If videoTitle <> "" Then
                info.VideoTitle = videoTitle
            End If
            Dim flv_url_old As String = UrlDecode(GetRegExp(result, "http.*flv"))
            If flv_url_old <> "" Then


                Dim all As String = GetRegExp(result, "demand_preroll_source.*flv")
                Dim lines As String() = all.Split("&")
                ' The first piece holding http with png or jpg becomes the thumbnail, and the
                ' first holding http and flv gives the link from after its first "=". Later
                ' matches are ignored because each slot is filled only while still "".
                For Each line As String In lines
                    If (line.Contains("http") And line.Contains("png")) OrElse (line.Contains("http") And line.Contains("jpg")) Then
                        If imgUrl = "" Then
                            imgUrl = GetRegExp_Url(line)
                            info.VideoImageUrl = imgUrl
                            info.VideoImage = GetImage(imgUrl)
                        End If
                    End If
                    If line.Contains("http") And line.Contains("flv") Then
                        If videoUrl = "" Then
                            videoUrl = UrlDecode(line.Substring(line.IndexOf("=") + 1))
                        End If
                    End If
                Next

            End If

            ' When no flv piece was found, including when the page had no flv address, the call
            ' ends with ErrorMsg in Status.
            If videoUrl <> "" Then
                info.VideoFlvUrl = UrlDecode(videoUrl)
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
