''' <summary>
''' Resolves a Veoh watch page in two requests. The page is scanned for a line carrying permalinkId
''' and contentRatingId, and those values are fed to the Veoh REST search call. The first video
''' element in the XML reply then supplies the title, the high-resolution image and the previewUrl
''' used as the flv address. Errors are reported through Status; the catch stores the bare exception
''' message, without the Exception: prefix that GetInfo in the other modules adds.
''' </summary>
Module Veoh
    'veoh的视频
    Function getURL_Veoh(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim INI As New VideoInfo
        Try
            'http://www.veoh.com/rest/v2/execute.xml
            'permanlink=自定义视频名称
            'method=veoh.search.search
            'apiKey=YOUR_VEOH_API_KEY
            'type=video
            ' * contentRatingId  视频的Id
            'maxResults=视频的个数
            'pageLength=每个页面的长度
            'pageId=页面的ID       
            Dim Html = Send(Url, "", HTTPMethod.HTTP_GET, "")
            'http://www.veoh.com/watch/v19357550wUt4xeVH

            'contentRatingId=3
            '>http://www.veoh.com/watch/v19357550wUt4xeVH

            '<embed src="/videodetails2.swf?permalinkId=v19357550wUt4xeVH&player=videodetailsembedded&id=anonymous" allowFullScreen="true" allowScriptAccess="always
            Dim u = GetRegExp_Url(GetRegExp(Html, "http.*permalinkId.*contentRatingId.*"))
            Dim contentRatingId As String = "", permanlink As String = ""
            Dim permalinkId As String = ""
            ' Both ? and ; are turned into & so that one split yields every name=value pair. For
            ' example, ...swf?permalinkId=v1&player=x;contentRatingId=3 gives permalinkId=v1,
            ' player=x and contentRatingId=3.
            u = u.Replace("?", "&").Replace(";", "&")
            For Each s In u.Split("&")
                If s.StartsWith("permalinkId=") Then
                    permanlink = s.Trim
                    permalinkId = permanlink.Substring(permanlink.IndexOf("=") + 1).Trim
                End If
                ' contentRatingId is kept as the whole name=value pair because it is appended to
                ' URL2 unchanged, while the permalink keeps only its value.
                If s.StartsWith("contentRatingId") Then contentRatingId = s.Trim
            Next
            Dim URL2 = "http://www.veoh.com/rest/v2/execute.xml?apiKey=YOUR_VEOH_API_KEY&method=veoh.search.search&type=video&maxResults=1&permalink=" & permalinkId & "&" & contentRatingId & "&"
            'http://www.veoh.com/rest/v2/execute.xml?apiKey=YOUR_VEOH_API_KEY&method=veoh.search.search&type=video&maxResults=1&permalink=v19357550wUt4xeVH&contentRatingId=3&
            Html = Send(URL2, "", HTTPMethod.HTTP_GET, "")
            If Html = "" Then
                INI.Status = ErrorMsg
                Return INI
            End If
            If Html.StartsWith("Exception") Then
                INI.Status = Html
                Return INI
            End If
            Dim xml As New Xml.XmlDocument
            ' With no resolver set, external DTDs or entities referenced by the reply are not
            ' fetched while the XML loads.
            xml.XmlResolver = Nothing
            xml.Load(GetStream(Html))
            ' Only the first video child of videoList is read. If it is missing, xn("video")
            ' returns Nothing, and the resulting exception lands in Status through the catch.
            Dim xn = xml.SelectSingleNode("/rsp/videoList")
            If Type = FromType.Download Then
                Dim Title = 过滤非法字符(xn("video").Attributes("title").Value.Trim)
                If Title <> "" Then INI.VideoTitle = Title
                If ShowImage Then
                    Dim s = xn("video").Attributes("highResImage").Value.Trim()
                    If s <> "" Then
                        INI.VideoImageUrl = s
                        INI.VideoImage = GetImage(s)
                    End If
                End If
            End If
            Dim Flv = xn("video").Attributes("previewUrl").Value.Trim()
            If Flv = "" Then
                INI.Status = ErrorMsg
                Return INI
            End If
            ' The extension is fixed to flv whatever previewUrl ends with.
            INI.ExtName = "flv"
            INI.VideoFlvUrl = Flv

            Return INI
        Catch ex As Exception
            INI.Status = ex.Message
            Return INI
        End Try
    End Function
End Module
