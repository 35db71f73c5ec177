''' <summary>
''' Resolves a wideo.fr page through the kewego API in three requests. The page supplies video_sig
''' and epix, and epix is posted to getPlayerAppToken to obtain an app token. The token and the
''' signature are then posted to getStreamURL, whose videoStream element gives the media address. In
''' download mode, the title and the image_src image are read from the page, and the file extension
''' is taken from the stream address.
''' </summary>
Module Wideo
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
            '<title>Apple the Good Citizen - wideo.fr</title> 

            '        var video_sig = "04miM";
            '        var epix = "PLAYER_KEY";

            'http://api.kewego.com/app/getPlayerAppToken/
            '<?xml version="1.0" encoding="UTF-8"?>
            '<kewego_response class="getPlayerAppToken">
            ' <status success="1" />
            ' <message>
            '  <player_app_token>PLAYER_APP_TOKEN</player_app_token>
            '  <date>2010-06-27 20:57:22</date>
            ' </message>
            '</kewego_response>

            If Type = FromType.Download Then
                If ShowImage Then
                    Dim ImageUrl = GetRegExp_Url(GetRegExp(Html, "image_src.*jpg"))
                    If ImageUrl <> "" Then
                        INI.VideoImageUrl = ImageUrl
                        INI.VideoImage = Getimage(ImageUrl)
                    End If
                End If
                Dim Name = GetTitle(Html, "<title>.*</title>").ToString.Replace(",", " ").Trim
                If Name <> "" Then INI.VideoTitle = Name
            End If
            Dim vid = GetRegExp(Html, "var.*video_sig.*""").Replace("""", "")
            ' Without a video_sig line, the last address segment minus .html is used as the
            ' signature. Otherwise, the value after the last = is used with quotes removed, e.g.
            ' var video_sig = "04miM"; gives 04miM.
            If vid = "" Then vid = Url.Substring(Url.LastIndexOf("/") + 1).Replace(".html", "") Else vid = vid.Substring(vid.LastIndexOf("=") + 1).Trim
            Dim epix = GetRegExp(Html, "var.*epix.*=.*""").Replace("""", "")
            ' An empty epix means no player key was found, so no token can be requested and
            ' ErrorMsg is returned.
            If epix <> "" Then
                epix = epix.Substring(epix.LastIndexOf("=") + 1).Trim
            Else
                INI.Status = ErrorMsg
                Return INI
            End If
            Html = Send("http://api.kewego.com/app/getPlayerAppToken/", "playerKey=" & epix, HTTPMethod.HTTP_POST, "")
            Dim xml As New Xml.XmlDocument
            ' External resources referenced by the replies are not resolved; the same document
            ' object is reused for the second reply, whose Load replaces the token reply.
            xml.XmlResolver = Nothing
            xml.Load(GetStream(Html))
            Dim xn = xml.SelectSingleNode("/kewego_response/message")
            Dim playerAppToken = xn("player_app_token").InnerText.Trim
            ' host_url is sent already percent-encoded and ends with the first seven characters of
            ' vid, or all of a shorter vid.
            Dim data_getStreamURL = "appToken=" & playerAppToken & "&sig=" & vid & "&mode=internal&host%5Furl=http%3A%2F%2Fwww%2Ewideo%2Efr%2Fvideo%2F" & Left(vid, 7)
            Html = Send("http://api.kewego.com/video/getStreamURL/", data_getStreamURL, HTTPMethod.HTTP_POST, "")

            xml.Load(GetStream(Html))
            xn = xml.SelectSingleNode("/kewego_response/message")
            Dim Flv = UrlDecode(xn("videoStream").InnerText.Trim)
            Dim extname = Flv.Substring(0, Flv.LastIndexOf("?"))
            extname = extname.Substring(extname.LastIndexOf(".") + 1).Trim
            If Flv <> "" Then
                INI.ExtName = extname
                INI.VideoFlvUrl = Flv
                Return INI
            End If
            INI.Status = ErrorMsg
            Return INI
        Catch ex As Exception
            INI.Status = "Excepion:" & ex.Message
            Return INI
        End Try
    End Function
End Module
