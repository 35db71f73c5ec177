' Searches YouTube videos through Google Video's RSS output and turns each returned item into a
' SearchInfo. YouTube_StartSearch builds the query URL, fetches it with EasyHttp, loads the feed
' into an XmlDocument, fills TotalResults from the channel, and then reads the items. Every path
' through it sets StatusCode. Callers should read StatusCode after each call, because both no
' results and failure return Nothing. ClearHtmlCode strips entity text from descriptions, while
' RedTube_StartSearch performs no search.
Imports System.Text
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Xml

Public Class VideoSearch

    ''' <summary>
    ''' 搜索状态
    ''' </summary>
    ''' 
    Public Enum SearchStatusCode
        StopSearch = -1 '停止搜索
        Exception = 0 '异常
        NoResult = 1 '无结果
        ContinueSearch = 2 '还有可以搜索的条目
    End Enum

    ''' <summary>
    ''' Starts as StopSearch. Apart from the public setter, only YouTube_StartSearch changes it.
    ''' </summary>
    Private _statuscode As SearchStatusCode = SearchStatusCode.StopSearch
    ''' <summary>
    ''' Filled from the feed's openSearch:totalResults, which is the count of all matches, not the
    ''' number of items in one returned page.
    ''' </summary>
    Private _totalResults As Integer = 0


    ''' <summary>
    ''' 搜索结果总数
    ''' </summary>
    Public Property TotalResults() As Integer
        Get
            Return _totalResults
        End Get
        Set(ByVal value As Integer)
            _totalResults = value
        End Set
    End Property

    ''' <summary>
    ''' 返回搜索状态码
    ''' </summary>
    Public Property StatusCode() As SearchStatusCode
        Get
            Return _statuscode
        End Get
        Set(ByVal value As SearchStatusCode)
            _statuscode = value
        End Set
    End Property


    ''' <summary>
    ''' 在 YouTube上开始搜索
    ''' </summary>
    ''' <param name="SearchKey">搜索关键字</param>
    ''' <param name="StartIndex">开始索引</param>
    ''' <returns></returns>
    ''' 
    Public Function YouTube_StartSearch(ByVal SearchKey As String, Optional ByVal StartIndex As Integer = 1, Optional ByVal VideoQuality As SearchVideoQualityType = SearchVideoQualityType.AnyQuality, Optional ByVal VideoDuration As SearchVideoDuration = SearchVideoDuration.Any) As SearchInfo()
        Try
            ' The key is form-encoded to fit into the query string, e.g. "cat video" becomes
            ' "cat+video".
            SearchKey = System.Web.HttpUtility.UrlEncode(SearchKey)


            '得到xml
            Dim link As String = ""
            Dim xml As String = ""

            ' Any quality other than AnyQuality adds hd=1. num=100 asks for up to 100 items per
            ' page, and StartIndex sets where the page begins, so a caller pages with 1, then 101,
            ' and so on.
            If VideoQuality = SearchVideoQualityType.AnyQuality Then
                link = "http://video.google.com/videosearch?q=" & SearchKey & "+site:youtube.com&num=100&start=" & StartIndex & "&output=rss&so=1"
            Else

                link = "http://video.google.com/videosearch?q=" & SearchKey & "+site:youtube.com&num=100&start=" & StartIndex & "&hd=1&output=rss&so=1"
            End If


            Dim Durl As String = ""
            ' Short, Medium and Long map to dur=1, 2 and 3. Any other value, such as Any, leaves
            ' Durl empty and adds no duration filter.
            Select Case VideoDuration
                Case SearchVideoDuration.[Short]
                    Durl = "&dur=1"
                Case SearchVideoDuration.Medium
                    Durl = "&dur=2"
                Case SearchVideoDuration.[Long]
                    Durl = "&dur=3"
            End Select
            link = link & Durl


            xml = EasyHttp.Send(link, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            ' Text that begins with "Exception" is treated as a failed request, and no parse is
            ' attempted.
            If xml.StartsWith("Exception") Then
                StatusCode = SearchStatusCode.Exception
                Return Nothing
            End If

            '得到xml,下面加载xml
            Dim strmX As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(xml))
            Dim xdoc As New XmlDocument()
            ' With no resolver, Load does not fetch external DTDs or entities that the feed refers
            ' to.
            xdoc.XmlResolver = Nothing

            ' Both managers share the document's name table. mgr maps openSearch for the channel
            ' count, and medianamespacemgr maps media for the per-item Media RSS fields.
            Dim mgr As New XmlNamespaceManager(xdoc.NameTable)
            Dim medianamespacemgr As XmlNamespaceManager = New XmlNamespaceManager(xdoc.NameTable)

            mgr.AddNamespace("openSearch", "http://a9.com/-/spec/opensearchrss/1.0/")
            medianamespacemgr.AddNamespace("media", "http://search.yahoo.com/mrss/")
            xdoc.Load(strmX)
            Dim channlnode As XmlNode = xdoc.SelectSingleNode("/rss/channel")
            With channlnode
                ' If the count node is missing or not a number, this throws and the outer Catch
                ' reports Exception, even when items are present.
                Me.TotalResults = CInt(.SelectSingleNode("openSearch:totalResults", mgr).InnerText)
            End With

            Dim xmlnodelist As XmlNodeList = xdoc.SelectNodes("/rss/channel/item")
            Dim Info() As SearchInfo = Nothing
            ' An empty item list is reported as NoResult, but TotalResults has already been
            ' updated by then.
            If xmlnodelist.Count = 0 Then
                StatusCode = SearchStatusCode.NoResult
                Return Nothing
            End If
            Dim i As Integer = 0

            For Each xmnode As XmlNode In xmlnodelist
                ' The array grows by one slot per item. Because i only moves on after a full
                ' parse, a failed item's slot is reused, and an unfilled last slot is cut off after
                ' the loop.
                ReDim Preserve Info(i)

                Info(i) = New SearchInfo
                ' A missing title, pubDate or media node throws inside this Try. That item is
                ' dropped, and the next item reuses its slot.
                Try
                    Dim t As String = xmnode("title").InnerText.Trim
                    ' Tags without spaces are removed from the title. For example, "<b>cat</b>
                    ' video" loses "<b>" and "</b>" and becomes "cat video".
                    Dim tags As MatchCollection = Regex.Matches(t, "<[^> ]*>")
                    For Each item As Match In tags
                        Dim tag As String = item.Value.Trim
                        t = t.Replace(tag, "").Trim
                    Next
                    Dim pubDate As String = xmnode("pubDate").InnerText.Trim
                    Dim iurl As String = xmnode.SelectSingleNode("media:group/media:thumbnail/attribute::url", medianamespacemgr).Value

                    ' ClearHtmlCode removes the entity text from descriptions rather than decoding
                    ' it.
                    Dim des As String = ClearHtmlCode(xmnode.SelectSingleNode("media:group/media:description", medianamespacemgr).InnerText)


                    Dim vurl As String = Func.UrlDecode(xmnode.SelectSingleNode("media:group/media:player/attribute::url", medianamespacemgr).Value)
                    With Info(i)
                        ' This keeps the text between the first "=" and the next "&", if any, e.g.
                        ' "watch?v=abc123&x=1" gives "abc123".
                        vurl = vurl.Substring(vurl.IndexOf("=") + 1)
                        If vurl.Contains("&") Then vurl = vurl.Substring(0, vurl.IndexOf("&"))
                        .Link = vurl
                        .ImageUrl = iurl
                        .Title = t
                        .Desc = des
                        .PubDate = pubDate

                    End With
                    i += 1
                Catch ex As Exception
                End Try
            Next
            ' Trims the unfilled last slot. For example, with 3 items where the last one fails, i
            ' is 2 and Info(0..1) remains. If every item fails, i is 0 and the result is an empty
            ' array, still marked ContinueSearch.
            ReDim Preserve Info(i - 1)


            ' Set whenever parsing reached this point, regardless of whether TotalResults leaves
            ' further pages.
            StatusCode = SearchStatusCode.ContinueSearch


            Return Info


        Catch ex As Exception
            StatusCode = SearchStatusCode.Exception
            Return Nothing
        End Try
    End Function


    Public Function RedTube_StartSearch(ByVal SearchKey As String, Optional ByVal StartIndex As Integer = 1) As SearchInfo()
        ' Returns Nothing and leaves StatusCode at whatever the last search set.
        Return Nothing
    End Function

    ''' <summary>
    ''' Deletes entity text outright, so "Tom &amp;amp; Jerry" becomes "Tom  Jerry". For
    ''' "&amp;#39;", only "#39;" is removed and the "&amp;" stays.
    ''' </summary>
    Public Function ClearHtmlCode(ByVal content As String) As String
        content = content.Replace("&lt;", "")
        content = content.Replace("&gt;", "")
        content = content.Replace("&amp;", "")
        content = content.Replace("&quot;", "")
        content = content.Replace("#39;", "")
        Return content
    End Function
End Class
