' Finds a video in three requests. The page is read for its h1 title and for the embedded player
' address. That address is requested with redirects followed, and the final address's query gives
' the videoId. A content request for that id returns text from which the flv address is read. Any
' step that yields nothing sets Func.ErrorMsg, and exceptions, including from the raw
' HttpWebRequest, become Status text.
Imports System.Net

Module TF1
    Public Function GetInfo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo()
        Dim flvurl As String, imgurl As String, html As String, title As String, watwrapper As String, watxml As String, videoid As String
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
            ' Reads the title from the first h1 heading and not from the title tag. This happens
            ' before the Type check, though it is only stored for downloads.
            title = Func.GetTitle(html, "<h1.*</h1>")
            If (Type = FromType.Download) Then
                If Func.ShowImage Then
                    ' Uses one fixed image address for every video instead of one taken from the
                    ' page.
                    imgurl = "http://s.tf1.fr/mmdia/i/70/7/2763707tvyhu.png?v=2"
                    If (imgurl <> "") Then
                        info.VideoImageUrl = imgurl
                        info.VideoImage = Func.GetImage(imgurl)
                    End If
                End If

                If title <> "" Then
                    info.VideoTitle = title
                End If
            End If
            ' Matches up to the ",width" that follows the player address. Quotes are removed, and
            ' the text is then cut at the first comma, leaving only the address.
            Dim reg As String = Func.GetRegExp(html, "http://www.wat.tv/swfpu/.*,width").Replace("""", "")
            watwrapper = ""
            If (reg <> "") Then
                watwrapper = reg.Substring(0, reg.IndexOf(",")).Trim()
            Else
                info.Status = Func.ErrorMsg
                Return info
            End If
            watxml = ""
            ' Only the redirect target matters here. ResponseUri after automatic redirects holds
            ' the final address, whose query carries videoId, and the body is never read.
            Dim req As HttpWebRequest = CType(System.Net.WebRequest.Create(watwrapper), HttpWebRequest)
            With req
                .Method = "GET"
                .UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; SV1; .NET CLR 1.1.4322)"
                .AllowAutoRedirect = True
            End With
            Dim hwrp As HttpWebResponse = CType(req.GetResponse(), HttpWebResponse)
            watxml = hwrp.ResponseUri.ToString()
            hwrp.Close()
            If (watxml = "") Then
                info.Status = Func.ErrorMsg
                Return info
            End If
            videoid = ""
            ' Splits the query on "&" and takes the value after the first "=" in the first
            ' "videoId=" piece, so "a=1&videoId=842&b=2" gives "842".
            For Each s2 As String In watxml.Split(New [Char]() {"&"c})
                If (s2.StartsWith("videoId=")) Then
                    videoid = s2.Substring(s2.IndexOf("=") + 1).Trim()
                    Exit For
                End If
            Next s2
            html = EasyHttp.Send("http://www.wat.tv/interface/contentv2/" & videoid, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            ' Strips backslashes from the match before the address is extracted, so an escaped
            ' "\/" becomes "/".
            flvurl = Func.GetRegExp_Url(Func.GetRegExp(html, "files.*id.*flv").Replace("\", ""))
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
