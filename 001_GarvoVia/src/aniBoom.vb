''' <summary>
''' Derives the flv address from a video id, taken first from a numeric URL segment and otherwise
''' from the CommentsUC.Type line in the fetched HTML. For FromType.Download it adds the title from
''' &lt;title&gt; and a thumbnail whose address contains the id. Errors end in Status instead of
''' being thrown.
''' </summary>
Module aniBoom
    Public Function getURL_aniBoom(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim videoinfo As New VideoInfo
        Try
            Dim html As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            Dim urllist() As String = Url.Split("/")
            Dim id As String = ""
            For Each part As String In urllist
                If IsNumeric(part) Then
                    id = part.Trim
                    Exit For
                End If
            Next

            ' The fallback id is the text between single quotes on the CommentsUC.Type line, with
            ' the quotes and spaces trimmed.
            If id = "" Then
                id = GetRegExp(html, "CommentsUC.Type.*")
                id = GetRegExp(id, "'.*'").Replace("'", "").Trim
            End If

            If html = "" Then
                videoinfo.Status = ErrorMsg
                Return videoinfo
            ElseIf html.StartsWith("Exception") Then
                videoinfo.Status = html
                Return videoinfo
            End If

            If Type = FromType.Download Then
                If ShowImage Then
                    Dim img As String = GetRegExp(html, "http.*jpg.*" & id)
                    Try
                        ' Cuts the match at its first double quote. If there is no quote, IndexOf
                        ' gives -1, Substring throws, and the fixed logo.png image is used
                        ' instead.
                        img = img.Substring(0, img.IndexOf(""""c)).Trim
                    Catch ex As Exception
                        img = "http://www.aniboom.com/resources/images/Header/logo.png"
                    End Try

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

            Dim f As String = ""
            ' An empty id means no address can be built, which ends with ErrorMsg.
            If Not id = "" Then
                f = "http://media.aniboom.com/http/" & id & ".flv"
            End If

            If Not f = "" Then
                videoinfo.VideoFlvUrl = UrlDecode(f)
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
