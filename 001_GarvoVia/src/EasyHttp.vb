' Wraps HttpWebRequest for simple text exchanges. Send builds a GET or POST, writes any post data
' as ASCII bytes and reads the whole reply body as a string. A web or request-stream failure comes
' back as a string beginning "Exception:" rather than as a thrown error. GetWebResponse instead
' returns the raw response of a GET that follows redirects, and any error is left to the caller.
' Send reads the UseProxy and MyProxy fields of the Func module, so those must be set before the
' call to take effect.
Option Explicit On
Option Strict On
Imports System
Imports System.Net
Imports System.IO
Imports System.Text


Public Class EasyHttp


    ''' <summary>
    ''' Specifies HTTP Method
    ''' </summary>
    ''' <remarks>Only HTTP_GET, HTTP_POST will be supported</remarks>
    Public Enum HTTPMethod As Short
        ''' <summary>GET Method</summary>
        HTTP_GET
        ''' <summary>POST Method</summary>
        HTTP_POST
    End Enum

    ''' <summary>
    ''' 发送请求和接收请求
    ''' </summary>
    ''' <param name="URL"></param>
    ''' <param name="PostData"></param>
    ''' <param name="Method"></param>
    ''' <param name="ContentType"></param>
    ''' <returns></returns>
    Public Shared Function Send(ByVal URL As String, Optional ByVal PostData As String = "", Optional ByVal Method As HTTPMethod = HTTPMethod.HTTP_GET, Optional ByVal ContentType As String = "") As String

        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(URL), HttpWebRequest)
        ' Sends the POST body at once instead of waiting for a "100 Continue" reply; the setting
        ' lives on the ServicePoint, so it holds for other requests to the same host too.
        request.ServicePoint.Expect100Continue = False
        If UseProxy Then request.Proxy = MyProxy

        Dim response As HttpWebResponse = Nothing
        Dim sr As StreamReader = Nothing
        Dim requestStream As Stream = Nothing
        Dim content As String = Nothing

        ' 设置请求
        With request
            ' The enum names carry the verb after a five-character prefix: "HTTP_GET" becomes
            ' "GET" and "HTTP_POST" becomes "POST", so any new member must keep that prefix.
            .Method = Method.ToString().Substring(5)
            ' POST/GET
            .UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; SV1; .NET CLR 1.1.4322)"
            ' A fresh container per call lets cookies set during this request and its redirects be
            ' accepted, but none are kept between calls.
            request.CookieContainer = New CookieContainer()

        End With

        'Put the PostData into the Request
        If (Method = HTTPMethod.HTTP_POST) AndAlso (PostData <> "") Then
            ' Reached only for a POST with non-empty data; with no ContentType given, it is a form.
            If ContentType = "" Then ContentType = "application/x-www-form-urlencoded"
            ' ASCII turns any character outside that range into '?', so callers must encode
            ' non-ASCII text first; ContentLength is taken from this byte count.
            Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(PostData)

            With request
                .ContentType = ContentType
                .ContentLength = bytes.Length
            End With

            Try
                requestStream = request.GetRequestStream()
                requestStream.Write(bytes, 0, bytes.Length)
                requestStream.Close()
            Catch ex As Exception
                ' Returns before any response is requested; the Finally block still closes the
                ' stream.
                Return "Exception:" & ex.Message
            Finally
                If requestStream IsNot Nothing Then requestStream.Close()
            End Try
        End If
        ' 获取响应内容
        Try
            response = DirectCast(request.GetResponse(), HttpWebResponse)
            ' Without a byte-order mark the reader decodes as UTF-8.
            sr = New StreamReader(response.GetResponseStream(), True)
            content = sr.ReadToEnd()


        Catch ex As WebException
            ' Closing the error response releases its connection; the caller gets only the
            ' message, never the error body.
            If ex.Response IsNot Nothing Then ex.Response.Close()
            Return "Exception:" & ex.Message
        Finally
            If Not sr Is Nothing Then sr.Close()
        End Try
        Return content

    End Function

    ''' <summary>
    ''' The caller owns the returned response and must close it; exceptions from the request are not
    ''' caught here.
    ''' </summary>
    Public Shared Function GetWebResponse(ByVal url As String) As HttpWebResponse

        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
        With request
            .AllowAutoRedirect = True
            .Method = "GET"
            .UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; SV1; .NET CLR 1.1.4322)"
        End With

        Return DirectCast(request.GetResponse(), HttpWebResponse)
    End Function

End Class
