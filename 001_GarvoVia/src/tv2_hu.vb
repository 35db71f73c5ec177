''' <summary>
''' Follows three hops on tv2.hu. The page's playlistURL points to a playlist, and the first
''' http...flv text in that playlist points to a further document. The first http...flv text in that
''' document is returned as the video address. The title comes from the first page and the image
''' from the playlist.
''' </summary>
Module tv2_hu
    Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim INI As New VideoInfo
        Try
            Dim Html = Send(Url, "", HTTPMethod.HTTP_GET, "")
            If Html = "" Then
                INI.Status = ErrorMsg
                Return INI
            End If
            If Html.StartsWith("Exception") Then
                INI.Status = Html
                Return INI
            End If
            '<title>Pana-Six leállás</title>
            Dim Title As String = GetTitle(Html, "<title>.*</title>")
            'playlistURL": 'http://www.tv2.hu/hirek/.../xml/flv',
            Dim RegExp = GetRegExp_Url(GetRegExp(Html, "playlistURL.*'http.*'"))
            Html = Send(RegExp, "", HTTPMethod.HTTP_GET, "")
            If Html = "" Then
                INI.Status = ErrorMsg
                Return INI
            End If
            If Html.StartsWith("Exception") Then
                INI.Status = Html
                Return INI
            End If
            If Type = FromType.Download Then
                'Info
                If Title <> "" Then INI.VideoTitle = Title
                If ShowImage Then '<image_src: 'http://www.tv2.hu/images/player-aspect.jpg',
                    RegExp = GetRegExp_Url(GetRegExp(Html, "image_src.*http.*jpg"))
                    If RegExp <> "" Then
                        INI.VideoImageUrl = RegExp
                        INI.VideoImage = Getimage(RegExp)
                    End If
                End If
            End If
            'Flv
            Dim Flv = GetRegExp(Html, "http.*flv")
            ' Unlike the playlist request, this fetch is not checked for an empty or Exception
            ' reply; only whether the final match is empty decides success.
            Html = Send(Flv, "", HTTPMethod.HTTP_GET, "")
            'http://player.rtv.hu/player/get_xml_all.php?__cmd=get_xml&__st=1&__f=getvideo&__bid=48758&__c=hu
            'http://tv2.hu/hirek/.../xml/48758/48758444732782/mp4-260.xml',
            Flv = GetRegExp(Html, "http.*flv")
            If Flv <> "" Then
                INI.VideoFlvUrl = Flv
                Return INI
            End If
            INI.Status = ErrorMsg
            Return INI
        Catch ex As Exception
            INI.Status = "Exception:" & ex.Message
            Return INI
        End Try
    End Function
End Module
