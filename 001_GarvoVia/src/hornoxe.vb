''' <summary>
''' Scrapes a video page for its title, preview image and flv address into a VideoInfo. The title
''' and image are read whatever Type is, and the image only when ShowImage is set. A page without an
''' http…flv match returns ErrorMsg as its Status.
''' </summary>
Module hornoxe
    Public Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim flv_path As String
        Dim info As VideoInfo = New VideoInfo()
        Try
            Dim ini_content As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            Dim regx, regx_img, title As String
            If (ini_content = "") Then
                info.Status = ErrorMsg
                Return info
            ElseIf (ini_content.StartsWith("Exception")) Then
                info.Status = ini_content
                Return info
            End If
            ' The image address appears in the page in percent-encoded form (%3A, %2F), so it is
            ' matched in that form and passed through UrlDecode before use.
            regx = GetRegExp(ini_content, "http%3A%2F%2.*jpg")

            title = GetTitle(ini_content, "<title>.*</title>")
            If (title <> "") Then
                info.VideoTitle = title
            End If
            If (ShowImage) Then
                If (regx <> "") Then
                    regx = UrlDecode(regx)
                    info.VideoImageUrl = regx
                    info.VideoImage = GetImage(regx)
                End If
            End If
            ' The flv match goes through UrlDecode before it is stored, the same handling the
            ' image address gets.
            flv_path = GetRegExp(ini_content, "http.*flv")
            If (flv_path <> "") Then
                info.VideoFlvUrl = UrlDecode(flv_path)
                Return info
            End If
            info.Status = ErrorMsg
            Return info
        Catch ex As Exception
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try
    End Function


End Module
