''' <summary>
''' Sends one HTTP GET or POST request to URL and returns the response body as text, or a message
''' starting "Exception:" when writing the body or getting the response fails with a caught
''' exception. The verb comes from the HTTPMethod member name. A POST body is written before the
''' response is requested, and the response is read in a single pass.
''' </summary>
Public Class EasyHttp
    Public Enum HTTPMethod As Short
        HTTP_GET = 0
        HTTP_POST = 1
    End Enum
    Public Shared Function Send(ByVal URL As String, Optional ByVal PostData As String = "", Optional ByVal Method As HTTPMethod = HTTPMethod.HTTP_GET, Optional ByVal ContentType As String = "") As String
        Dim req As Net.HttpWebRequest = Net.WebRequest.Create(URL)
        Dim resp As Net.HttpWebResponse = Nothing
        Dim sr As IO.StreamReader = Nothing
        Dim reqstream As IO.Stream = Nothing

        Dim strReturn As String = Nothing
        Dim strError As String = Nothing
        Dim enc As New System.Text.ASCIIEncoding()
        Dim bytes() As Byte = Nothing

        Dim cookieJar As New System.Net.CookieContainer()

        With req
            ' "HTTP_POST".Substring(5) gives "POST", so every enum member name needs the
            ' five-character "HTTP_" prefix followed by a valid verb.
            .Method = Method.ToString.Substring(5)
            .UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT 6.0; GoogleT5; User-agent: Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; http://bsalsa.com) ; SLCC1; .NET CLR 2.0.50727; .NET CLR 3.0.04506; MAXTHON 2.0)"
        End With

        If Method = HTTPMethod.HTTP_POST Then
            ' A body is written only when PostData is non-empty; with no ContentType given, it
            ' is sent as a form.
            If PostData <> "" Then

                If ContentType = "" Then ContentType = "application/x-www-form-urlencoded"
                ' ASCII encoding turns each non-ASCII character into "?", so the byte count, and
                ' thus ContentLength, equals PostData.Length.
                bytes = enc.GetBytes(PostData)
                With req
                    .ContentType = ContentType
                    .ContentLength = bytes.Length
                End With

                Try
                    reqstream = req.GetRequestStream()
                    reqstream.Write(bytes, 0, bytes.Length)
                    reqstream.Close()
                Catch ex As Exception
                    strError = "Exception:" & ex.Message
                    ' Returning here skips the response step entirely.
                    Return strError
                Finally
                    If reqstream IsNot Nothing Then reqstream.Close()
                End Try

            End If
        End If

        Try

            resp = req.GetResponse()
            sr = New IO.StreamReader(resp.GetResponseStream(), True) 'do not need to specify the encoding if "True"; otherwise, please specify it, for example Encoding.UTF8
            strReturn = sr.ReadToEnd()

        Catch ex As Net.WebException
            strError = "Exception:" & ex.Message
            ' Closing the error response releases its connection; only WebException is caught
            ' here, so other failures reach the caller.
            If ex.Response IsNot Nothing Then ex.Response.Close()
        Finally
            If sr IsNot Nothing Then sr.Close()
        End Try

        ' An empty body still counts as success: strReturn is "" and is returned instead of the
        ' error text.
        If strReturn IsNot Nothing Then
            Return strReturn
        Else
            Return strError
        End If

    End Function
End Class
