' Scrapes a YouTube watch page into per-quality download links, a title and a thumbnail, and keeps
' the results in instance fields exposed as properties. A caller builds it with the page address
' and mode, calls GetInfo, then checks Video_Error before reading the URL properties. GetInfo
' downloads the page, decodes the flashvars block and hands it to getYouTubeAllUrl. That method
' splits the block into stream links and picks the MP4 and FLV choices by quality tag. Failures
' set Video_Error and a message instead of throwing.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Collections

Public Class cYoutube
    ''' <summary>
    ''' Per-quality links filled by getYouTubeAllUrl. Each stays "" when no stream carries that
    ''' quality tag, and a later stream with the same tag replaces an earlier one.
    ''' </summary>
    Dim url_1080p As String = ""
    Dim url_720p As String = ""
    Dim url_480p As String = ""
    Dim url_360p As String = ""
    Dim url_240p As String = ""
    Dim title As String = ""
    Dim image As Drawing.Image = Nothing
    Dim image_url As String = ""
    ''' <summary>
    ''' GetInfo only ever sets this to True and never clears it.
    ''' </summary>
    Dim _error As Boolean = False
    Dim _msg As String = ""
    Dim url_flv As String = ""
    Dim url_mp4 As String = ""
    Dim url As String
	Dim from As FromType = FromType.Download
    Public Property Video_Url_MP4() As String
        Get
            Return url_mp4
        End Get
        Set(ByVal value As String)
            url_mp4 = value
        End Set
    End Property
    Public Property Video_Url_FLV() As String
        Get
            Return url_flv
        End Get
        Set(ByVal value As String)
            url_flv = value
        End Set
    End Property
    Public Property Video_Title() As String
        Get
            Return title
        End Get
        Set(ByVal value As String)
            title = value
        End Set
    End Property
    Public Property Video_Image() As Image
        Get
            Return image
        End Get
        Set(ByVal value As Image)

            image = value
        End Set
    End Property
    Public Property Video_ImageUrl() As String
        Get
            Return image_url
        End Get
        Set(ByVal value As String)
            image_url = value
        End Set
    End Property
    Public Property Video_Error() As Boolean
        Get
            Return _error
        End Get
        Set(ByVal value As Boolean)
            _error = value
        End Set
    End Property
    Public Property Video_Error_Message() As String
        Get
            Return _msg
        End Get
        Set(ByVal value As String)
            _msg = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the address and mode; no network work happens until GetInfo.
    ''' </summary>
    Public Sub New(ByVal VideoUrl As String, Optional ByVal Type As FromType = FromType.Download)
        url = VideoUrl
        from = Type
    End Sub

    Public Sub GetInfo()
        Try
            ' Adds a scheme when none is given, because WebClient needs an absolute address. This
            ' rewrites the field, so a later call sees the prefixed value.
            If Not url.StartsWith("http://") AndAlso Not url.StartsWith("https://") Then
                url = "http://" + url
            End If
            Dim wc As New WebClient

            Dim srHtml As String = wc.DownloadString(url)
            ' An empty page or one containing "errorBox" counts as an unavailable video.
            If srHtml = "" Or srHtml.Contains("errorBox") Then
                Video_Error = True
                Video_Error_Message = ErrorMsg
                Return
            ElseIf srHtml.StartsWith("Exception") Then
                Video_Error = True
                Video_Error_Message = "The video you have requested is not available."
                Return
            End If

            ' The URL-decoded flashvars text, up to the first whitespace, carries the stream list.
            ' Without it no links can be built, so the call fails here before any title or image
            ' work.
            Dim json As String = UrlDecode(GetRegExp(srHtml, "flashvars=.*?\s"))
            If json = "" Then
                Video_Error = True
                Video_Error_Message = "The video you have requested is not available."
                Return
            End If

            ' Only the thumbnail fallback uses this ID, yet it is worked out in both modes.
            Dim VideoID As String = GetYouTubeVideoID(url, srHtml)

            If from = FromType.Download Then
                Dim vidoName As String = getYouTubeTitle(srHtml)
                If vidoName <> "" Then
                    Video_Title = vidoName
                End If
                If ShowImage Then
                    Dim vImgUrl As String = GetYouTubeImageUrl(VideoID, srHtml)
                    Video_ImageUrl = vImgUrl
                    Video_Image = GetImage(vImgUrl)
                End If
            End If
            ' Runs in both modes, so the link properties are filled even when the title and image
            ' are skipped.
            getYouTubeAllUrl(json)

        Catch ex As Exception
            ' WebClient errors and any parse exception land here, with the exception message as
            ' Video_Error_Message.
            Video_Error = True
            Video_Error_Message = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Turns the decoded flashvars text into cleaned stream links, then chooses Video_Url_MP4 and
    ''' Video_Url_FLV from them.
    ''' </summary>
    Private Sub getYouTubeAllUrl(ByVal result As String)
        '	获取所有下载URL
        result = result.Replace("url=", "#")
        ' Each "url=" was swapped for "#", so the split gives one piece per stream link. The piece
        ' before the first "url=" holds no videoplayback link and is dropped by the filter below.
        Dim urls As String() = result.Split("#")
        Dim urlList As New ArrayList
        For Each str As String In urls
            ' Only pieces containing both "videoplayback" and "itag" are treated as stream links.
            If str.Contains("videoplayback") And str.Contains("itag") Then
                str = UrlDecode(str)
                ' Cuts trailing "&amp" markup after the link. The first pass cuts from an
                ' "&itag=<digits>&amp" onward, and the second from any "&amp" left.
                If str.Contains("&amp") Then
                    str = Regex.Replace(str, "&itag=\d+&amp.*", "").Trim
                    If str.Contains("&amp") Then
                        str = Regex.Replace(str, "&amp.*", "").Trim
                    End If
                End If
                ' Removes the &type= parameter with its value, which may hold letters, digits,
                ' quotes, slashes, percent codes, dots, dashes and equals signs.
                str = Regex.Replace(str, "&type=[\w/%="".\-_]+", "").Trim
                ' Removes an "&itag=<digits>" that is directly followed by an encoded comma (%2C).
                str = Regex.Replace(str, "&itag=\d+%2C", "").Trim
                urlList.Add(str)
            End If
        Next

        ' Matching ignores case, and the checks do not exclude one another. A link whose text
        ' holds several quality tags fills every matching slot, and later links overwrite earlier
        ' ones.
        For Each urlItem As String In urlList
            If urlItem.ToLower.Contains("quality=hd1080") Then
                url_1080p = urlItem.Trim
            End If
            If urlItem.ToLower.Contains("quality=hd720") Then
                url_720p = urlItem.Trim
            End If
            If urlItem.ToLower.Contains("quality=large") Then
                url_480p = urlItem.Trim
            End If
            If urlItem.ToLower.Contains("quality=medium") Then
                url_360p = urlItem.Trim
            End If
            If urlItem.ToLower.Contains("quality=small") Then
                url_240p = urlItem.Trim
            End If

        Next

        ' MP4 prefers 1080p, then 720p. FLV prefers 480p, then 360p, else takes 240p even when
        ' that is "". With only medium and small streams, FLV gets the 360p link and MP4 stays ""
        ' until the fallback below.
        If url_1080p <> "" Then
            Video_Url_MP4 = url_1080p
        ElseIf url_720p <> "" Then
            Video_Url_MP4 = url_720p
        End If
        If url_480p <> "" Then
            Video_Url_FLV = url_480p
        ElseIf url_360p <> "" Then
            Video_Url_FLV = url_360p
        Else
            Video_Url_FLV = url_240p
        End If
        ' Each format falls back to the other, so if any quality was found both properties end up
        ' non-empty. With only a 1080p link, FLV takes that same link.
        If Video_Url_MP4 = "" And Video_Url_FLV <> "" Then
            Video_Url_MP4 = Video_Url_FLV
        End If
        If Video_Url_FLV = "" And Video_Url_MP4 <> "" Then
            Video_Url_FLV = Video_Url_MP4
        End If

    End Sub

    ''' <summary>
    ''' Returns "" on any failure. It takes the text after the last "=" of the meta title tag, HTML
    ''' entities decoded, and tries og:title only when that gives "". With no "=", LastIndexOf
    ''' gives -1 and the whole match is kept.
    ''' </summary>
    Private Function getYouTubeTitle(ByVal result As String) As String
        '	获取标题
        Try
            Dim vidoName As String = ""
            ' Quotes are stripped before the cut, so meta name="title" content="My Clip" becomes
            ' meta name=title content=My Clip and gives "My Clip". A title that itself holds "="
            ' keeps only its part after the last "=".
            vidoName = GetRegExp(result, "meta.*name=.title.*content=.*""").Replace("""", "")
            vidoName = 过滤非法字符(System.Web.HttpUtility.HtmlDecode(vidoName.Substring(vidoName.LastIndexOf("=") + 1)))
            If vidoName = "" Then
                vidoName = GetRegExp(result, "property=""og:title"".*content="".*""").Replace("""", "")
                vidoName = 过滤非法字符(System.Web.HttpUtility.HtmlDecode(vidoName.Substring(vidoName.LastIndexOf("=") + 1)))
            End If

            Return vidoName
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Returns "" on any failure. Matches from a "%7Chttp" to a later "%7Chttp" and turns each
    ''' "%7C" into "|". It then takes the first piece starting with "http", URL-decodes it and trims
    ''' it as below.
    ''' </summary>
    Private Function getYouTubeUrlAgain(ByVal result As String) As String
        '	查找url列表里的最后一条
        '   备用方案
        Try

            Dim str As String = "%7Chttp.*%7Chttp"
            Dim joinedUrls As String = GetRegExp(result, str).Replace("%7C", "|")

            Dim firsturl As String = ""
            Dim urls As String() = joinedUrls.Split("|")
            For Each link As String In urls
                If link.StartsWith("http") Then
                    firsturl = link
                    Exit For
                End If
            Next
            Dim decodeurl As String = UrlDecode(firsturl)
            ' With no comma in the decoded link, Substring(0, -1) throws and the Catch returns "".
            ' Otherwise the tail after the last comma is dropped, and the remaining commas go back
            ' to %2C.
            Dim lasturl As String = decodeurl.Substring(0, decodeurl.LastIndexOf(",")).Trim
            lasturl = lasturl.Replace(",", "%2C")
            Return lasturl
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Tries three sources in order and returns the first non-empty ID. First the 'VIDEO_ID' entry
    ''' in the page script, then the v= parameter of the request address, then the v= parameter in
    ''' the canonical link. Gives "" when all three fail.
    ''' </summary>
    Private Function GetYouTubeVideoID(ByVal url As String, ByVal result As String) As String
        '获取视频ID
        Dim id As String = ""
        Dim str1, str2, str3 As String
        ' [^'VIDEO_ID] is a character class, not a word. It stands for one character other than a
        ' quote, V, I, D, E, O or underscore, followed by ID characters. Traced on 'VIDEO_ID':
        ' 'abc123', the first boundary that fits is before "a", giving "abc123".
        str1 = GetRegExp(GetRegExp(result, "'VIDEO_ID':.*'"), "\b[^'VIDEO_ID][a-z0-9A-Z_-]*").Trim
        If str1 <> "" Then
            Return str1
        End If

        ' For "watch?v=abc123&feature=x" this gives "abc123", because "&" ends the run of ID
        ' characters.
        str2 = GetRegExp(url, "\bv=[a-z0-9A-Z_-]*").Replace("v=", "").Trim
        If str2 <> "" Then
            Return str2
        End If

        str3 = GetRegExp(GetRegExp(result, "link.*rel.*canonical.*href=.*"""), "\bv=[a-z0-9A-Z_-]*").Replace("v=", "")
        If str3 <> "" Then
            Return str3
        End If

        Return id
    End Function

    Private Function GetYouTubeImageUrl(ByVal VideoID As String, ByVal result As String) As String
        '获取视频首图片URL
        Dim rstURL As String = GetRegExp_Url(GetRegExp(result, "og:image.*http.*jpg"))
        ' Used when the page has no og:image jpg address; builds the default thumbnail address
        ' around VideoID.
        If rstURL = "" Then
            rstURL = "http://i3.ytimg.com/vi/" & VideoID & "/default.jpg"
        End If
        Return rstURL
    End Function


End Class
