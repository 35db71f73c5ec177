' Resolves a page address on one video site into a VideoInfo. It downloads the page, finds the
' thumbnail whose name holds the numeric id taken from the address, and rewrites that thumbnail
' address into the video file address. Title and thumbnail image are filled only for
' FromType.Download. Failures do not throw; they come back as text in info.Status.
Imports System
Module Myvideo
    Public Function getURL_Myvideo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim html As String, imgurl As String, Id As String, title As String
        Try
            html = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            Id = ""
            ' The last all-numeric path segment wins because the loop never exits early: segments
            ' "watch", "5454184", "clip" give Id "5454184". If no segment is numeric, Id stays ""
            ' and the thumbnail pattern below accepts any thumbs jpg.
            For Each s As String In Url.Split(New [Char]() {"/"c})
                If (IsNumeric(s)) Then
                    Id = s
                End If
            Next s
            If (html = "") Then
                info.Status = Func.ErrorMsg
                Return info
            End If
            If (html.StartsWith("Exception")) Then
                info.Status = html
                Return info
            End If
            imgurl = Func.GetRegExp(html, "src='http.*/thumbs/" & Id & ".*jpg.*class='cThumb'") ' SRC='http://image.myvideo.de/thumbs/5454184_120x90.jpg'  class='cThumb'  
            imgurl = Func.GetRegExp_Url(imgurl)
            ' Keeps the thumbnail address before the rewrite below, so the preview image still
            ' uses the picture and not the video.
            Dim imgurl2 As String = imgurl
            ' Swaps everything from "thumbs" onward for the id plus ".flv":
            ' "…/thumbs/5454184_120x90.jpg" becomes "…/5454184.flv".
            If (imgurl <> "") Then imgurl = imgurl.Replace(Func.GetRegExp(imgurl, "thumbs.*"), Id & ".flv")
            If (Type = FromType.Download) Then
                title = Func.GetTitle(html, "<title>.*</title>").ToString().Replace("-", "").Replace(";", "").Replace("quto", "").Replace("MyVideo", "")
                If title <> "" Then
                    info.VideoTitle = title
                End If
                If (Func.ShowImage) Then
                    If (imgurl2 <> "") Then
                        info.VideoImageUrl = imgurl2
                        info.VideoImage = Func.GetImage(imgurl2)
                    End If
                End If
            End If
            If (imgurl <> "") Then
                info.VideoFlvUrl = (imgurl)
                Return info
            End If
            info.Status = Func.ErrorMsg
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
        End Try
        Return info
    End Function
End Module
