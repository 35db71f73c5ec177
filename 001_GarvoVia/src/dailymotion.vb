Imports System


Module Dailymotion

    ''' <summary>
    ''' Errors are returned in info.Status, never thrown. On success, VideoFlvUrl is set, plus title
    ''' and image in Download mode.
    ''' </summary>
    Public Function getURL_Dailymotion(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo
        Try
            ' An empty response sets the shared ErrorMsg, and a response starting with "Exception"
            ' becomes the status as it is, so request failures return before any parsing.
            Dim result As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If result = "" Then
                info.Status = ErrorMsg
                Return info
            ElseIf result.StartsWith("Exception") Then
                info.Status = result
                Return info
            End If

            Dim id As String = ""
            Dim title As String = ""
            Dim flv As String = ""
            Dim flv_hq As String = ""
            Dim flv_sq As String = ""

            ' Takes the og:image line with its quotes removed; the next line keeps its first
            ' non-space run starting with http as the thumbnail URL.
            Dim image As String = GetRegExp(result, "og:image.*").Replace("""", "")

            image = GetRegExp(image, "http\S+")


            ' Only Download mode fills the title, and the image is fetched only when ShowImage is
            ' set.
            If Type = FromType.Download Then
                title = GetTitle(result, "<title>.*</title>")
                If title <> "" Then
                    info.VideoTitle = title
                End If
                If ShowImage Then

                    If image <> "" Then
                        info.VideoImageUrl = image
                        info.VideoImage = GetImage(image)
                    End If
                End If

            End If
            flv = ""

            ' The hqURL link is used first; sdURL is searched only when no hqURL match exists.
            flv_hq = UrlDecode(GetRegExp(result, "hqURL.*http.*%")).Replace("""", "")

            If flv_hq <> "" Then
                flv = GetRegExp(flv_hq, "hqURL[\w\\\/\:\.\-\?\=\d]+").Replace("\", "").Replace("hqURL:", "")
            Else
                flv_sq = UrlDecode(GetRegExp(result, "sdURL.*http.*%"))
                flv = GetRegExp(flv_sq, "sdURL[\w\\\/\:\.\-\?\=\d]+").Replace("\", "").Replace("sdURL:", "")
            End If

            ' Any failure to find a link is reported as a regional block, whatever the cause.
            If flv = "" Then
                info.Status = "Content not Available.We are sorry, this content is not available for your country!"
                Return info
            Else
                info.VideoFlvUrl = flv
                Return info
            End If

        Catch ex As Exception
            ' Errors from parsing or the image fetch also end up in Status.
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try

    End Function


End Module
