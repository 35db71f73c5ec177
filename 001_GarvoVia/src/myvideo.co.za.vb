Module myvideo_co_za
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim result As String, html As String
        Dim title As String, imgurl As String
        Try
            If (Not Url.StartsWith("http://") AndAlso Not Url.StartsWith("https://")) Then
                Url = "http://" & Url
            End If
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
                title = Func.GetTitle(html, "<title>.*</title>")
                If title <> "" Then
                    info.VideoTitle = title
                End If
                If Func.ShowImage Then
                    imgurl = Func.GetRegExp(html, "image_src.*http.*jpg")
                    If (imgurl <> "") Then
                        imgurl = Func.GetRegExp_Url(imgurl)
                        info.VideoImageUrl = imgurl
                        info.VideoImage = Func.GetImage(imgurl)
                    End If
                End If
            End If
            ' Needs "singleStream=" and the address ending in flv on the matched text.
            ' GetRegExp_Url then narrows the match to the address itself.
            result = Func.GetRegExp(html, "singleStream=http.*flv")
            If (result <> "") Then
                result = Func.GetRegExp_Url(result)
                info.VideoFlvUrl = result
                Return info
            End If
            info.Status = Func.ErrorMsg
        Catch ex As Exception
            info.Status = "Exception:" & ex.Message
        End Try
        Return info
    End Function
End Module
