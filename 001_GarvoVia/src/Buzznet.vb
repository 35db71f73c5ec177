''' <summary>
''' Finds a video on a fetched page by taking the http...flv text from its HTML. For
''' FromType.Download it also sets the title from the &lt;title&gt; element and a thumbnail whose
''' address ends with the page's numeric id. Errors are reported in Status and never thrown.
''' </summary>
Module Buzznet
    Public Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim videoinfo As New VideoInfo
        Try
            Dim html As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If html = "" Then
                videoinfo.Status = ErrorMsg
                Return videoinfo
            ElseIf html.StartsWith("Exception") Then
                videoinfo.Status = html
                Return videoinfo
            End If

            If Type = FromType.Download Then
                ' The id is the first purely numeric path segment, for example 12345 from
                ' .../video/12345/name, and it stays empty if there is none.
                Dim urllist() As String = Url.Split("/")
                Dim id As String = ""
                For Each part As String In urllist
                    If IsNumeric(part) Then
                        id = part
                        Exit For
                    End If
                Next
                If ShowImage Then
                    ' The id narrows the thumbnail match to an http address ending in that id and
                    ' jpg.
                    Dim img As String = GetRegExp(html, "http.*" & id & ".jpg")
                    If Not img = "" Then
                        videoinfo.VideoImageUrl = img
                        videoinfo.VideoImage = GetImage(img)
                    End If
                End If

                Dim title As String = CStr(GetTitle(html, "<title>.*</title>"))
                If Not title = "" Then
                    videoinfo.VideoTitle = title
                End If
            End If

            ' A page with no flv address ends with ErrorMsg.
            Dim vedio As String = GetRegExp(html, "http.*flv")
            If Not vedio = "" Then
                videoinfo.VideoFlvUrl = UrlDecode(vedio)
                Return videoinfo
            Else
                videoinfo.Status = ErrorMsg
                Return videoinfo
            End If
        Catch ex As Exception
            videoinfo.Status = "Excepion:" & ex.Message
            Return videoinfo
        End Try
    End Function
End Module
