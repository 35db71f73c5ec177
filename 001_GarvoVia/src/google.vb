' Pulls the media address and thumbnail out of a video page that keeps its player data in escaped
' script text. The title is read only for a Download request. The thumbnail is fetched whenever it
' is found, whatever the Type or ShowImage setting. A non-empty media address is the only success
' case.
Imports System.Text.RegularExpressions

Module Google
    Public Function getURL_Google(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As VideoInfo = New VideoInfo()
        Try
            Dim tmpStr As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If (tmpStr = "") Then
                info.Status = ErrorMsg
                Return info
            ElseIf (tmpStr.StartsWith("Exception")) Then
                info.Status = tmpStr
                Return info
            End If
            Dim Title As String
            If (Type = FromType.Download) Then
                ' The literal #39; left over from an HTML apostrophe entity is removed from the
                ' title.
                Title = GetTitle(tmpStr, "<title>.*</title>").Replace("#39;", "")
                info.VideoTitle = Title
            End If
            Dim regxURL, regxImg, output_URL, tmpImage As String
            output_URL = ""
            regxURL = "http.*thumbnailUrl"
            ' Each match runs greedily from an http to the last thumbnailUrl on the same line.
            ' Every match overwrites output_URL, so the last match on the page wins.
            For Each regMatch As Match In Regex.Matches(tmpStr, regxURL)
                output_URL = UrlDecode(regMatch.Value).Replace("\x26thumbnailUrl", "")
            Next
            ' Quotes and the thumbnailUrl\x3d prefix are removed, so a match such as
            ' thumbnailUrl\x3dimg.jpg\x26w' becomes img.jpg\x26w before the next step trims it.
            regxImg = UrlDecode(GetRegExp(tmpStr, "thumbnailUrl.*'")).Replace("'", "").Replace("thumbnailUrl\x3d", "")
            If (regxImg <> "") Then
                ' The image address ends at the first backslash, if there is one.
                If regxImg.Contains("\") Then regxImg = regxImg.Substring(0, regxImg.IndexOf("\"))
                info.VideoImageUrl = regxImg
                info.VideoImage = GetImage(regxImg)
            End If

            If (output_URL <> "") Then
                info.VideoFlvUrl = output_URL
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
