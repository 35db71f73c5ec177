' Fetches a page and takes a .flv address straight from its HTML. Status holds ErrorMsg, the
' response text or the exception message when this fails. The title is read only for a Download
' call.
Imports System.Text.RegularExpressions

Module yourdailymedia
    Public Function getURL_yourdailymedia(ByVal Url As String, Optional ByVal Type As FromType = FromType.Download) As VideoInfo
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
                Dim strTitle As String = GetTitle(content, "<title>.*</title>")
                If strTitle <> "" Then
                    info.VideoTitle = strTitle
                End If
            End If

            Dim pattern As String = "http.*flv"


            Dim value As String = ""
            ' Each match overwrites value, so the last match in the page wins. Because .* is
            ' greedy and stops at line breaks, a match runs from a line's first "http" to its last
            ' "flv".
            For Each match As Match In Regex.Matches(content, pattern)
                value = match.Value.Trim
            Next

            If value <> "" Then
                info.VideoFlvUrl = value
                Return info
            Else
                info.Status = ErrorMsg
                Return info
            End If
        Catch ex As Exception
            info.Status = "Excepion:" & ex.Message
            Return info
        End Try
    End Function
End Module
