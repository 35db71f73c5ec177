''' <summary>
''' Fetches the play page, cuts out the player fragment that runs from file=…flv to image=…jpg, and
''' pulls the FLV address from that fragment. In Download mode with Func.ShowImage on, it also reads
''' the thumbnail from the fragment. Every failure sets Status and returns the VideoInfo instead of
''' throwing.
''' </summary>
Module Guzer
    ''' <summary>
    ''' 解析视频信息
    ''' </summary>
    ''' <param name="Url">视频播放地址</param>
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim vi As New VideoInfo
        Try
            Dim strSend As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' EasyHttp.Send signals failure with an empty reply or with text starting with
            ' "Exception"; in the second case that text is kept as Status.
            If strSend = "" Then
                vi.Status = Func.ErrorMsg
                Return vi
            End If
            If strSend.StartsWith("Exception") Then
                vi.Status = strSend
                Return vi
            End If
            ' If the page lacks this fragment, the image and FLV lookups both search an empty
            ' string and the call ends in ErrorMsg.
            Dim strFlv As String = Func.GetRegExp(strSend, "file=.*flv.*image=.*jpg")
            If Type = FromType.Download Then '获取标题、图片
                Dim strTitle As String = Func.GetTitle(strSend, "<title>.*</title>")
                If strTitle <> "" Then
                    vi.VideoTitle = strTitle
                End If
                If Func.ShowImage = True Then
                    Dim strImage As String = Func.GetRegExp(strFlv, "image=http.*jpg").Replace("image=", "")
                    If strImage <> "" Then
                        vi.VideoImageUrl = strImage
                        vi.VideoImage = Func.GetImage(strImage)
                    End If
                End If
            End If
            Dim FlvUrl As String = Func.GetRegExp(strFlv, "http.*flv")
            If FlvUrl <> "" Then
                vi.VideoFlvUrl = FlvUrl.Trim
                Return vi
            Else
                vi.Status = Func.ErrorMsg
                Return vi
            End If
        Catch ex As Exception
            vi.Status = "Excepion:" & ex.Message
            Return vi
        End Try
    End Function
End Module
