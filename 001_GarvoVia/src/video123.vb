''' <summary>
''' Resolves a 123video.nl page by posting the page's MovieID in a small XML body to
''' initialize_player_v3.asp and reading server addresses from the reply. The flv and thumbnail
''' addresses share one layout: host, then the first three characters of the id, then the id plus
''' extension. The flv address is URL-decoded before it is returned.
''' </summary>
Module video123
    Function getURL(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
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
            Dim MovieIdLine = GetRegExp(Html, "MovieID.=.*")
            ' The quoted text on the MovieID line is the id, e.g. MovieID = "1234567"; gives
            ' 1234567.
            Dim vmID = GetRegExp(MovieIdLine, """.*""").Replace("""", "")
            Dim url1 = "http://www.123video.nl/initialize_player_v3.asp"
            Dim data = "<movie><id>" & vmID & "</id><memberid>0</memberid><cnt>1</cnt></movie>"
            Dim str_xml = Send(url1, data, HTTPMethod.HTTP_POST, "")
            Dim mediaip As String = ""
            Dim SecundaryIP As String = "", ImageURL As String = ""
            ' The reply is split on spaces, so each attribute such as MediaIP="host" is one token.
            ' A token is recognised only when it begins with the attribute name, and its quoted
            ' part becomes the value.
            For Each str As String In str_xml.Split(" ")
                If str.StartsWith("MediaIP") Then mediaip = GetRegExp(str, """.*""").Replace("""", "")
                If str.StartsWith("SecundaryIP") Then SecundaryIP = GetRegExp(str, """.*""").Replace("""", "")
                If str.StartsWith("ImageURL") Then ImageURL = GetRegExp(str, """.*""").Replace("""", "")
            Next
            ' The first three characters of the id name the directory, e.g. id 1234567 gives
            ' /123/1234567.flv on the chosen host.
            Dim sg = vmID.Substring(0, 3)
            Dim Flv = ""
            ' MediaIP is preferred. SecundaryIP is used only when MediaIP is missing; with
            ' neither, no address is built.
            If mediaip <> "" Then
                Flv = "http://" & mediaip & "/" & sg & "/" & vmID & ".flv"
            ElseIf SecundaryIP <> "" Then
                Flv = "http://" & SecundaryIP & "/" & sg & "/" & vmID & ".flv"
            End If
            If Type = FromType.Download Then
                If ShowImage Then
                    ' The image address is built and fetched even when no ImageURL token was found
                    ' in the reply.
                    Dim ImageLink = "http://" & ImageURL & "/" & sg & "/" & vmID & ".jpg"
                    INI.VideoImageUrl = ImageLink
                    INI.VideoImage = Getimage(ImageLink)
                End If
                Dim Title As String = GetTitle(Html, "<title>.*</title>")
                If Title <> "" Then INI.VideoTitle = Title
            End If
            If Flv <> "" Then
                INI.VideoFlvUrl = UrlDecode(Flv)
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
