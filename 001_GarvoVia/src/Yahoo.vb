' Turns a Yahoo video page into a stream address with two requests. The page HTML is searched for
' the id passed to so.addVariable, and that id is then sent to a playlist service whose XML reply
' holds the stream. Each failure returns the VideoInfo at once with Status set.
Imports System.Xml
Imports System.Text
Imports System.IO

Module Yahoo
    Public Function getURL_Yahoo(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
        Dim info As New VideoInfo
        Try
            Dim content As String = EasyHttp.Send(Url, "", EasyHttp.HTTPMethod.HTTP_GET, "")
            If content = "" Then
                info.Status = ErrorMsg
                Return info
            End If
            If content.StartsWith("Exception") Then
                info.Status = content
                Return info
            End If
            If Type = FromType.Download Then
                Dim videoTitle As String = 过滤非法字符(GetTitle(content, "<title>.*</title>"))
                If videoTitle <> "" Then
                    info.VideoTitle = videoTitle
                End If

                ' The thumbnail is read only for a Download call when ShowImage is set. The jpg
                ' address is cut from the thumbUrl line and then downloaded.
                If ShowImage = True Then
                    Dim videoImage As String = GetRegExp(content, "so.addVariable.*thumbUrl.*jpg")
                    videoImage = GetRegExp(videoImage, "http.*jpg")
                    info.VideoImageUrl = videoImage
                    info.VideoImage = GetImage(videoImage)
                End If
            End If
            Dim id As String = ""
            ' For example, so.addVariable("id", "123"); first yields , "123"); after the id. The
            ' greedy second pattern keeps , "123" from the comma to the last quote, and removing
            ' commas, quotes and spaces leaves 123.
            id = GetRegExp(content, "so.addVariable..id.,.*")
            id = GetRegExp(id, ",.*""").Replace(",", "").Replace("""", "").Trim
            If id = "" Then
                info.Status = ErrorMsg
                Return info
            End If
            Dim url2 As String = "http://cosmos.bcst.yahoo.com/up/yep/process/getPlaylistFOP.php?node_id=" + id + "&tech=flash&mode=playlist&bitrate=300&null&rd=video.yahoo.com&tk=null"

            Dim xmlContent As String = EasyHttp.Send(url2, "", EasyHttp.HTTPMethod.HTTP_GET, "")

            Dim ms As New MemoryStream(System.Text.Encoding.UTF8.GetBytes(xmlContent))
            Dim xml As New XmlDocument
            ' With XmlResolver cleared, Load fetches no external DTD or entity that the reply
            ' refers to.
            xml.XmlResolver = Nothing

            xml.Load(ms)

            Dim items As XmlNodeList = xml.SelectNodes("/DATA/SEQUENCE-ITEM")

            Dim flv1 As String = ""
            Dim flv2 As String = ""
            ' Only the first S_STREAM item is used. A missing TYPE attribute, STREAM child or
            ' attribute throws, and the Catch reports it.
            For Each item As XmlNode In items
                Dim itemType As String = item.Attributes("TYPE").Value.Trim()
                If itemType = "S_STREAM" Then

                    flv1 = item("STREAM").Attributes("APP").Value.Trim.Replace("rtmp", "http")
                    flv2 = item("STREAM").Attributes("FULLPATH").Value.Trim
                    Exit For
                End If
            Next

            ' This is empty when the reply has no S_STREAM item, and that case is reported as
            ' ErrorMsg.
            Dim res As String = flv1 + flv2
            If res <> "" Then

                info.VideoFlvUrl = res
                Return info
            Else
                info.Status = ErrorMsg
                Return info
            End If
        Catch ex As Exception
            info.Status = "Exception:" & ex.Message
            Return info
        End Try
    End Function
End Module
