Module wunbuck
    ''' <summary>
    ''' Every failure, including an exception, is returned in Status, never thrown.
    ''' </summary>
    Public Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo

        Try
            Dim strContent As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If strContent = "" Then
                info.Status = ErrorMsg
                Return info
            End If
            ' A reply starting with "Exception" becomes the status and is not parsed as a page.
            If strContent.StartsWith("Exception") Then
                info.Status = strContent
                Return info
            End If
            If Type = FromType.Download Then
                Dim strTitle As String = GetTitle(strContent, "<title>.*</title>")
                If strTitle <> "" Then
                    info.VideoTitle = strTitle
                End If
            End If

            ' The greedy pattern runs to the last flv on the line. GetRegExp_Url then takes the
            ' address out of that span.
            Dim res As String = GetRegExp(strContent, "flvPath=http://.*flv")
            If res <> "" Then
                res = GetRegExp_Url(res)
            End If

            If res <> "" Then
                info.VideoFlvUrl = UrlDecode(res)

                Return info
            Else
                info.Status = ErrorMsg
                Return info
            End If
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
            Return info
        End Try
    End Function
End Module
