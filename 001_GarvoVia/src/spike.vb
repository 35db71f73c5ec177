' Builds a VideoInfo in two requests. The video page gives the title, through GetTitle2 and
' Func.过滤非法字符, and the og:image thumbnail, both only for FromType.Download. A second request to
' the mediagen XML service returns src elements, and the text of the last one becomes the video
' address. A reply starting with "Exception" from either request is returned as Status, and
' exceptions become Status text too.
Imports System
Imports System.Text
Imports System.Text.RegularExpressions
Module Spike
    Public Function getURL_Spike(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim flvurl As String, regexp As String, html As String, imgurl As String, flvxml As String, m As System.Text.RegularExpressions.Match, videoid As String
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
                Dim title As String = Func.过滤非法字符(Func.GetTitle2(html))
                If title <> "" Then
                    info.VideoTitle = title
                End If
                ' "&amp;" is turned back into "&" before extraction, so a query string in the
                ' image address keeps its separators. Func.ShowImage is not checked for this
                ' thumbnail.
                imgurl = Func.GetRegExp_Url(Func.GetRegExp(html, "og:image.*").Replace("&amp;", "&"))
                If (imgurl <> "") Then
                    info.VideoImageUrl = imgurl
                    info.VideoImage = Func.GetImage(imgurl)
                End If
            End If
            videoid = ""
            flvxml = "http://www.spike.com/ui/xml/mediaplayer/mediagen.groovy?videoId=" & videoid
            html = EasyHttp.Send(flvxml, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' The second reply is checked only for the "Exception" prefix. An empty reply has no
            ' src match, so it ends in Func.ErrorMsg.
            If (html.StartsWith("Exception")) Then
                info.Status = html
                Return info
            End If
            regexp = "<src>.*</src>"
            flvurl = ""
            ' Each match overwrites flvurl, so the last src element in the reply is kept. Its tags
            ' are stripped and the text is trimmed.
            For Each m In Regex.Matches(html, regexp)
                flvurl = m.Value.Trim().Replace("<src>", "").Replace("</src>", "").Trim()
            Next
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
