''' <summary>
''' Scrapes a video page for its title, preview image and flv address and returns them in a
''' VideoInfo. The URL is fetched exactly as given, with no scheme added. Title and image are read
''' only for a Download request, and the image only when ShowImage is set. A non-empty VideoFlvUrl
''' marks success, and Status is left untouched in that case.
''' </summary>
Module Metatube
    Public Function getURL_Metatube(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            Dim ini_content As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If (ini_content = "") Then
                info.Status = ErrorMsg
                Return info
            ElseIf (ini_content.StartsWith("Exception")) Then
                info.Status = ini_content
                Return info
            End If
            If (Type = FromType.Download) Then
                Dim title As String = GetTitle2(ini_content)
                If (title <> "") Then
                    info.VideoTitle = title
                End If
                If (ShowImage) Then
                    Dim imageUrl As String = ""
                    imageUrl = GetRegExp_Url(GetRegExp(ini_content, "flashvars.imagePath.*"))
                    If (imageUrl <> "") Then
                        info.VideoImageUrl = imageUrl
                        info.VideoImage = GetImage(imageUrl)
                    End If
                End If
            End If
            ' The text running from videoPath to an flv ending is narrowed to the address by
            ' GetRegExp_Url. With no such text, the routine falls through to ErrorMsg.
            Dim flv_path As String = GetRegExp_Url(GetRegExp(ini_content, "videoPath.*http.*flv"))
            If (flv_path <> "") Then
                info.VideoFlvUrl = flv_path
                Return info
            End If
            info.Status = ErrorMsg
            Return info
        Catch ex As Exception
            info.Status = "Exception:" + ex.Message
            Return info
        End Try
    End Function
End Module
