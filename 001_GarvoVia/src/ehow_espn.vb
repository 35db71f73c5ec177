' Holds three page scrapers with the same GetInfo shape, each returning a VideoInfo whose Status
' carries any failure. ehow takes the flv address from the page and finds a thumbnail by the
' link's file name. Escapistmagazine reads a config address from the page and fetches it in a
' second request to find a media link and its extension. ESPNVideo pulls a clip id and player id
' from the page, requests a playlist XML built from them, and reads the thumbnail, headline and
' asset link from its first item.
Option Explicit On 
Option Strict On

Imports System
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml

Module ehow


    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo
        Try
            ' Adds a scheme when it is missing; the other two modules here send Url as given.
            If Not Url.StartsWith("http://") AndAlso Not Url.StartsWith("https://") Then
                Url = "http://" + Url
            End If
            Dim result As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If result = "" Then
                info.Status = ErrorMsg
                Return info
            ElseIf result.StartsWith("Exception") Then
                info.Status = result
                Return info
            End If
            Dim link As String = ""
            link = GetRegExp(result, "http.*flv")

            If Type = FromType.Download Then
                Dim title As String = CStr(GetTitle(result, "<title>.*</title>"))
                If title <> "" Then
                    info.VideoTitle = title
                End If

                If ShowImage Then

                    Dim image As String = ""
                    If link <> "" Then
                        ' The thumbnail is found through the video's file name. A link ending in
                        ' /clips/abc123.flv gives "abc123", and the page is searched for an http
                        ' address holding abc123 and ending in jpg. Only the last dot is cut, so
                        ' "a.b.flv" keeps "a.b".
                        Dim id As String = link.Substring(link.LastIndexOf("/") + 1).Trim
                        If id.Contains(".") Then id = id.Substring(0, id.LastIndexOf(".")).Trim
                        image = GetRegExp(result, "http.*" & id & ".*jpg")
                    End If
                    If image <> "" Then
                        info.VideoImageUrl = image
                        info.VideoImage = GetImage(image)
                    End If

                End If


            End If

            If link <> "" Then
                info.VideoFlvUrl = link
                Return info
            Else
                info.Status = ErrorMsg
                Return info
            End If
        Catch ex As Exception
            info.Status = "Exception:" + ex.Message
            Return info
        End Try
    End Function

End Module


Module Escapistmagazine


    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo
        Try
            Dim result As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If result = "" Then
                info.Status = ErrorMsg
                Return info
            ElseIf result.StartsWith("Exception") Then
                info.Status = result
                Return info
            End If


            ' The page's config= address points to a separate file that holds the media link.
            ' Without it there is nothing to fetch, so the call fails before any title or image
            ' work.
            Dim configurl As String = GetRegExp_Url(GetRegExp(result, "\bconfig=http://.*/config/.*js?"""))
            If configurl = "" Then
                info.Status = ErrorMsg
                Return info
            End If

            If Type = FromType.Download Then
                Dim title As String = CStr(GetTitle(result, "<title>.*</title>"))
                If title <> "" Then
                    info.VideoTitle = title
                End If

                ' Thumbnail errors are swallowed here, so a bad image never stops the link lookup
                ' below.
                Try
                    If ShowImage Then
                        Dim image As String = GetRegExp_Url(GetRegExp(result, "\bimage_src.*http.*jpg"))
                        If image <> "" Then
                            info.VideoImageUrl = image
                            info.VideoImage = GetImage(image)
                            ' Falls back to the site logo when the thumbnail address yields
                            ' Nothing.
                            If info.VideoImage Is Nothing Then
                                info.VideoImage = GetImage("http://cdn.themis-media.com/themes/escapistmagazine/default/images/logo.png")
                            End If
                        End If

                    End If
                Catch ex As Exception

                End Try

            End If

            ' Second request: the config file text replaces the page text in result and goes
            ' through the same empty and "Exception" checks.
            result = EasyHttp.Send(configurl, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If result = "" Then
                info.Status = ErrorMsg
                Return info
            ElseIf result.StartsWith("Exception") Then
                info.Status = result
                Return info
            End If

            ' Matches a scheme, host, optional path and optional query ending in mp4, flv, wmv,
            ' avi or mov.
            Dim link As String = GetRegExp(result, "[a-zA-Z]{3,}://[a-zA-Z0-9\.\-]+/*[a-zA-Z0-9/\\%_.-]*\?*[a-zA-Z0-9/\\%_.=&amp;]*\.(mp4|flv|wmv|avi|mov)")
            If link <> "" Then
                info.VideoFlvUrl = link.Trim
                ' The extension is whatever follows the last dot, so a link ending clip.mp4 stores
                ' "mp4" in ExtName.
                Dim extname As String = link.Substring(link.LastIndexOf(".") + 1).Trim
                info.ExtName = extname
                Return info
            Else
                info.Status = ErrorMsg
                Return info
            End If
        Catch ex As Exception
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try
    End Function

End Module

Module ESPNVideo


    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo
        Try
            Dim result As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If result = "" Then
                info.Status = ErrorMsg
                Return info
            ElseIf result.StartsWith("Exception") Then
                info.Status = result
                Return info
            End If


            ' The inner pattern finds a video/clip fragment such as "video/clip?id=12345--". The
            ' outer one keeps a run of digits, "12345".
            Dim clipid As String = GetRegExp(GetRegExp(result, "\bvideo/\bclip.\w*=\d*--"), "\d*\d")
            ' The digit run holds no "=", so LastIndexOf gives -1 and this line only trims.
            clipid = clipid.Substring(clipid.LastIndexOf("=") + 1).Trim
            Dim playerid As String = GetRegExp(result, "flashvars.player.*""").Replace("""", "")
            ' The player id is what follows the last "=" of the flashvars.player match, with
            ' quotes removed.
            playerid = playerid.Substring(playerid.LastIndexOf("=") + 1).Trim

            Dim xmlurl As String = "http://sports.espn.go.com/videohub/mpf/config/player/playlist.xml?id=" & clipid & "&player=" & playerid
            result = EasyHttp.Send(xmlurl, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            Dim xml As New XmlDocument
            ' With XmlResolver cleared, the parser does not fetch external DTDs or entities named
            ' in the reply.
            xml.XmlResolver = Nothing
            xml.Load(GetStream(result))

            ' Only the first playlist item is read, for the thumbnail, headline and asset alike.
            Dim item As XmlNode = xml.SelectSingleNode("/playlist/channel/item")

            If Type = FromType.Download Then
                If ShowImage Then

                    Dim image As String = "http://assets.espn.go.com" & item("thumbnailurl").InnerText
                    If image <> "" Then
                        info.VideoImageUrl = image
                        info.VideoImage = GetImage(image)
                    End If

                End If
                Dim title As String = 过滤非法字符(item("headline").InnerText.Trim)
                If title <> "" Then
                    info.VideoTitle = title
                End If
            End If


            Dim link As String = ""
            Dim asset As XmlElement = item.Item("asseturl")
            ' Prefers the asseturl "high" attribute and falls back to the element's text.
            If asset.HasAttribute("high") Then
                link = asset.Attributes("high").Value.Trim
            Else
                link = asset.InnerText.Trim
            End If
            asset = Nothing

            If link <> "" Then
                ' Keeps the text after the first "=" and appends it to a fixed media host. For
                ' example, "path=x/y.flv" gives that host plus "x/y.flv"; with no "=", the whole
                ' value is appended.
                link = "http://brsseavideo-ak.espn.go.com/motion/" & link.Substring(link.IndexOf("=") + 1).Trim
                info.VideoFlvUrl = UrlDecode(link)
                Return info
            Else
                info.Status = ErrorMsg
                Return info
            End If
        Catch ex As Exception
            info.Status = "Excepion:" + ex.Message
            Return info
        End Try
    End Function


End Module
