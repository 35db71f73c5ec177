''' <summary>
''' Resolves a vimby page by reading the FlashVars string passed to so.addParam and turning its p_n
''' values into a query for the media player's action.php. That XML list is then loaded, and the
''' Video element whose id equals p_nID supplies serverUrl, fileName, thumbnail and title. The video
''' address is serverUrl followed by fileName.
''' </summary>
Module vimby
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
            'so.addParam('FlashVars', 'p_nPlayerPage=5&p_nMode=1&p_nID=68168&p_nCategoryID=114&p_nRegionID=&p_bPaging=1');
            Dim FlashVars = GetRegExp(Html, "so.addParam.*flashvars.*Page.*ID.*").Replace("'", "")
            If FlashVars <> "" Then
                FlashVars = FlashVars.Substring(FlashVars.LastIndexOf(",") + 1).Trim
            Else
                INI.Status = ErrorMsg
                Return INI
            End If
            Dim ID = "", p_nPlayerPage = "", Flv = "", p_nCategoryID = "", p_nRegionID = ""
            ' Pairs absent from FlashVars leave their variables empty, and those are still
            ' appended to Url2 as empty parameter values.
            For Each s In FlashVars.Split("&")
                If s.StartsWith("p_nPlayerPage") Then p_nPlayerPage = s.Substring(s.IndexOf("=") + 1).Trim
                If s.StartsWith("p_nID") Then ID = s.Substring(s.IndexOf("=") + 1).Trim
                If s.StartsWith("p_nCategoryID") Then p_nCategoryID = s.Substring(s.IndexOf("=") + 1).Trim
                If s.StartsWith("p_nRegionID") Then
                    p_nRegionID = s.Substring(s.IndexOf("=") + 1).Trim
                    ' An empty region id becomes 0, converted to the string "0", e.g. p_nRegionID=
                    ' gives rid=0 in Url2.
                    If p_nRegionID = "" Then p_nRegionID = 0
                End If
            Next
            Dim Url2 = "http://www.vimby.com/include/lib/mediaplayer/action.php?id=" & ID & "&page=" & p_nPlayerPage & "&a=getDataByID&collectionID=0&favorites=0&embed=0&cid=" & p_nCategoryID & "&rid=" & p_nRegionID

            '<Video>
            '    <id>68168</id>
            '    <category>The best movie</category>
            '    <categoryName>Movies</categoryName>
            '    <categoryUrl>http://www.vimby.com/Movies/categoryName-114.html</categoryUrl>
            '    <serverUrl>http://media011.vimby.com/media4/699/</serverUrl>
            '    <thumbNail>http://www.vimby.com/uploads/thumbs/The-best-movie_693cf.jpg</thumbNail>
            '    <length>95</length>
            '    <fileName>699-TxPXXk.flv</fileName>
            '    <title>The best movie</title>
            '    <url>http://www.vimby.com/Movies/The-best-movie-68168.html</url>
            '    <description>This movie has a 15 language multi audio track.</description>
            '    <contentType>video/mp4</contentType>
            '</Video>

            Dim xml As New Xml.XmlDocument
            ' The list is loaded straight from Url2 by XmlDocument rather than through Send, so
            ' the empty and Exception checks do not apply and load failures go to the catch.
            xml.Load(Url2)
            Dim xnl = xml.SelectNodes("/VimbyVideos/Video")
            Dim serverUrl = "", fileName = "", thumbNail = "", title = ""
            For Each xn As Xml.XmlNode In xnl
                Dim sid = xn("id").InnerText.Trim
                ' Only the first Video whose id equals p_nID is used. If none matches, serverUrl
                ' and fileName stay empty and ErrorMsg is returned.
                If sid = ID Then
                    serverUrl = xn("serverUrl").InnerText.Trim
                    fileName = xn("fileName").InnerText.Trim
                    thumbNail = xn("thumbNail").InnerText.Trim
                    title = 过滤非法字符(xn("title").InnerText.Trim)
                    Exit For
                End If
            Next
            If Type = FromType.Download Then
                If title <> "" Then INI.VideoTitle = title
                If ShowImage Then
                    Dim s = thumbNail
                    If s <> "" Then
                        INI.VideoImageUrl = s
                        INI.VideoImage = GetImage(s)
                    End If
                End If
            End If
            Flv = serverUrl & fileName
            If Flv <> "" Then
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
