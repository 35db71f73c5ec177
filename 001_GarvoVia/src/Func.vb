''' <summary>
''' Shared helpers and settings for scraping video pages. GetPageInfo fetches a page through
''' EasyHttp.Send and picks out a title, thumbnail and stream link with caller-given patterns. For
''' the thumbnail and stream link, GetRegExp narrows the page to a fragment and GetRegExp_Url takes
''' the first URL inside it. The module fields are read elsewhere: UseProxy and MyProxy by
''' EasyHttp.Send, ShowImage and ErrorMsg by GetPageInfo. The remaining helpers clean titles into
''' file-name-safe text, do partial percent-encoding and decoding, load images or XML, and format
''' second counts as HH:MM:SS.
''' </summary>
Module Func
    ''' <summary>
    ''' Status given to a VideoInfo when the page is empty or no stream link is found.
    ''' </summary>
    Public ErrorMsg As String = "Sorry, this video is no longer available"
    Public UseProxy As Boolean = False
    Public MyProxy As System.Net.WebProxy = Nothing

    Public ShowImage As Boolean = True

    ''' <summary>
    ''' Strips the characters Windows forbids in file names, plus ';' and '&amp;'. The Nothing
    ''' comparison is also true for an empty string, so empty or Nothing input yields "".
    ''' </summary>
    Function 过滤非法字符(ByVal str As String) As String
        Try
            str = Replace(str, "\", "")
            str = Replace(str, "/", "")
            str = Replace(str, ":", "")
            str = Replace(str, "*", "")
            str = Replace(str, "?", "")
            str = Replace(str, """", "")
            str = Replace(str, "<", "")
            str = Replace(str, ">", "")
            str = Replace(str, "|", "")
            str = Replace(str, ";", "")
            str = Replace(str, "&", "")
            If str = Nothing Then
                Return ""
            End If
            Return str.Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Only the first match is used. With the default pattern '.' does not cross line breaks, so a
    ''' title split over lines is not found. Example: "&lt;title&gt; My Clip &lt;/title&gt;" keeps
    ''' the text after the first '&gt;' and before the last '&lt;', giving "My Clip".
    ''' </summary>
    Function GetTitle(ByVal HtmlSource As String, Optional ByVal RegExpTitle As String = "<title>.*</title>")
        Try
            Dim ResultTitle As String = ""
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(HtmlSource, RegExpTitle)
                ResultTitle = m.Value.Trim
                Exit For
            Next
            If ResultTitle <> "" Then
                If ResultTitle.Contains(">") Then
                    ResultTitle = ResultTitle.Substring(ResultTitle.IndexOf(">") + 1)
                End If

                If ResultTitle.Contains("<") Then
                    ResultTitle = ResultTitle.Substring(0, ResultTitle.LastIndexOf("<"))
                End If

                ' The cut to 240 characters happens before filtering, so the returned title can be
                ' shorter.
                If ResultTitle.Length > 240 Then
                    ResultTitle = ResultTitle.Substring(0, 240)
                End If
                Return 过滤非法字符(ResultTitle).Trim
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Function GetTitle2(ByVal HtmlSource As String)
        Try
            ' [\s\S]* crosses line breaks and is greedy, so the match runs to the last "</title>"
            ' in the page, tags included.
            Dim TitleTag = GetRegExp(HtmlSource, "<title>([\s\S]*)</title>")
            ' After tags are removed, "\w.*" starts at the first word character and stops at the
            ' end of that line. Example: "<title>\n  Clip A - Site\n</title>" gives "Clip A -
            ' Site".
            Return 过滤非法字符(GetRegExp(RemoveHtmlTags(TitleTag), "\w.*")).Trim
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Encodes only these six characters; '%', spaces and all others pass through. Example:
    ''' "a_b?c=1" becomes "a%5Fb%3Fc%3D1".
    ''' </summary>
    Public Function UrlEncoder(ByVal [url] As String) As String
        [url] = [url].Replace(":", "%3A")
        [url] = [url].Replace("/", "%2F")
        [url] = [url].Replace("&", "%26")
        [url] = [url].Replace("?", "%3F")
        [url] = [url].Replace("=", "%3D")
        [url] = [url].Replace("_", "%5F")
        Return [url]
    End Function


    Public Function UrlDecode(ByVal [url] As String) As String
        [url] = [url].Replace("%3A", ":")
        [url] = [url].Replace("%3a", ":")
        [url] = [url].Replace("%2F", "/")
        [url] = [url].Replace("%2f", "/")
        [url] = [url].Replace("%26", "&")
        [url] = [url].Replace("%3F", "?")
        [url] = [url].Replace("%3f", "?")
        [url] = [url].Replace("%3D", "=")
        [url] = [url].Replace("%3d", "=")
        [url] = [url].Replace("%7C", "|")
        [url] = [url].Replace("%7c", "|")
        [url] = [url].Replace("%40", "@")
        [url] = [url].Replace("%5F", "_")
        [url] = [url].Replace("%5f", "_")
        ' The double-encoded bracket forms must be replaced before "%25" below, or they would
        ' first become "%5B" and never be decoded.
        [url] = [url].Replace("%255B", "[")
        [url] = [url].Replace("%255b", "[")
        [url] = [url].Replace("%255D", "]")
        [url] = [url].Replace("%255d", "]")
        ' This runs after the single-step replacements, so "%253A" ends as "%3A" and is not
        ' decoded a second time.
        [url] = [url].Replace("%25", "%")
        [url] = [url].Replace("%5C", "\")
        [url] = [url].Replace("%5c", "\")
        [url] = [url].Replace("%22", """")

        [url] = [url].Replace("%7d", "}")
        [url] = [url].Replace("%7D", "}")


        Return [url]
    End Function

    ''' <summary>
    ''' Returns Nothing on any failure. The image is read into memory, which Image.FromStream
    ''' needs for as long as the image is used, and the response is closed.
    ''' </summary>
    Public Function GetImage(ByVal url As String) As System.Drawing.Image
        Try
            Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
            Dim webResponse As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)
            Dim data As New System.IO.MemoryStream
            webResponse.GetResponseStream.CopyTo(data)
            webResponse.Close()
            Return System.Drawing.Image.FromStream(data)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Function GetStream(ByVal Content As String) As System.IO.Stream
        ' Written as UTF-8, so characters outside ASCII are kept.
        Return New System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(Content))
    End Function


    ''' <summary>
    ''' Returns the whole first match, trimmed, not a capture group; "" when nothing matches.
    ''' </summary>
    Public Function GetRegExp(ByVal result As String, ByVal regexp As String) As String
        Dim Found As String = ""
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(result, regexp)
            Found = m.Value.Trim
            Exit For
        Next
        Return Found

    End Function

    Public Function GetRegExp_Url(ByVal result As String) As String
        Dim Found As String = ""
        Dim RexStr = "[a-zA-Z]{3,}://[a-zA-Z0-9\.\-]+/*[a-zA-Z0-9/\\%_.-]*\?*[a-zA-Z0-9/\\%_.=&amp;]*"
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(result, RexStr)
            Found = m.Value.Trim
            Exit For
        Next
        Return Found

    End Function

    Public Function RemoveHtmlTags(ByVal result As String) As String
        Dim NewText As String = result
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(result, "<[^>]*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            ' Each matched tag is removed everywhere it occurs, and the text is trimmed after
            ' every removal.
            NewText = NewText.Replace(m.Value.Trim, "").Trim
        Next
        Return NewText
    End Function

    Function LoadXml(ByVal url As String) As System.Xml.XmlDocument
        Dim d As New System.Xml.XmlDocument
        ' With no resolver, external DTDs and entities are not fetched; errors from Load reach the
        ' caller.
        d.XmlResolver = Nothing
        d.Load(url)
        Return d
    End Function


    Function FormatDuration(ByVal seconds As Integer) As String
        Dim HH As Integer = 0
        Dim MM As Integer = 0
        Dim SS As Integer = 0

        ' Input under 60 falls in this branch, negative values included.
        If seconds < 60 Then
            SS = seconds
        ElseIf seconds < 3600 Then
            SS = seconds Mod 60
            ' The subtraction leaves a multiple of 60, so the division is exact. Example: 125
            ' gives SS=5, MM=2, "00:02:05".
            MM = ((seconds - SS) / 60)
        Else
            ' Example: 3725 gives HH=1, MM=(3725-3600)\60=2, SS=5, "01:02:05".
            HH = seconds \ 3600
            MM = ((seconds - (HH * 3600)) \ 60)
            SS = seconds - (HH * 3600) - (MM * 60)
        End If

        Return Format(HH, "00") & ":" & Format(MM, "00") & ":" & Format(SS, "00")
    End Function
    ''' <summary>
    ''' The body the page handlers share: fetches Url; an empty reply sets Status to ErrorMsg and a
    ''' reply starting with "Exception" becomes the Status. For FromType.Download it reads the title
    ''' with TitlePattern and, where ShowImage, the thumbnail with ImagePattern; then the stream link
    ''' with VideoPattern, else Status is ErrorMsg.
    ''' </summary>
    Function GetPageInfo(ByVal Url As String, ByVal Type As FromType, ByVal TitlePattern As String, ByVal ImagePattern As String, ByVal VideoPattern As String) As VideoInfo
        Dim VideoInfo As New VideoInfo
        Try
            Dim html As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If html = "" Then
                VideoInfo.Status = ErrorMsg
                Return VideoInfo
            End If
            If html.StartsWith("Exception") Then
                VideoInfo.Status = html
                Return VideoInfo
            End If
            If Type = FromType.Download Then
                Dim title As String = GetTitle(html, TitlePattern)
                If title <> "" Then
                    VideoInfo.VideoTitle = title
                End If
                If ShowImage = True Then
                    ' ImagePattern picks the fragment holding the thumbnail, and the first URL
                    ' inside it is kept.
                    Dim url_img As String = GetRegExp_Url(GetRegExp(html, ImagePattern))
                    If url_img <> "" Then
                        VideoInfo.VideoImageUrl = url_img
                        ' GetImage returns Nothing on failure, so VideoImageUrl can be set while
                        ' VideoImage stays empty.
                        VideoInfo.VideoImage = GetImage(url_img)
                    End If
                End If
            End If
            ' The stream link is searched for every FromType, not only Download.
            Dim VideoUrl As String = GetRegExp_Url(GetRegExp(html, VideoPattern))
            If VideoUrl <> "" Then
                VideoInfo.VideoFlvUrl = VideoUrl
                Return VideoInfo
            End If
            VideoInfo.Status = ErrorMsg
            Return VideoInfo
        Catch ex As Exception
            VideoInfo.Status = "Excepion:" + ex.Message
            Return VideoInfo
        End Try
    End Function
End Module
