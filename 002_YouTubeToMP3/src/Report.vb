' Collects usage details during a run and posts them once, as a single form field, to a fixed web
' endpoint. The constructor records the start time and encodes the product name and version, and
' the four Add methods then gather download URLs and conversion counts while the program runs.
' StartReport comes last: it stamps the end time, gathers OS, culture, installed framework folders
' and a volume-derived machine ID, Base64-encodes each piece, joins them with ampersands and
' encodes the whole payload twice more before the POST. It returns True only when the server body
' is exactly "ok".
Imports System.Collections
Imports System.Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Net
Imports System.Globalization
Imports System.Threading
Imports System.Runtime.InteropServices


Public Class Report

    Private product As String
    Private version As String
    Private os As String
    Private dotnet As String
    Private language As String
    Private email As String
    Private hash As String
    ''' <summary>
    ''' Both lists are created in the constructor and hold raw URLs, which are Base64-encoded only
    ''' when StartReport builds the payload.
    ''' </summary>
    Private arry_download_error_url As Collections.ArrayList
    Private arry_download_success_url As Collections.ArrayList
    ''' <summary>
    ''' Only the final values are sent, as their decimal text.
    ''' </summary>
    Private convert_error_count As Integer = 0
    Private convert_success_count As Integer = 0

    ''' <summary>
    ''' ANSI import used for the first of the two serial-number reads in getUID, with the serial
    ''' returned through the ByRef Long.
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Long, ByVal lpMaximumComponentLength As Integer, ByVal lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer


    ''' <summary>
    ''' Encoded forms filled by StartReport; they stay Nothing until it runs.
    ''' </summary>
    Private download_error_urls As String
    Private download_success_urls As String
    Private convert_error_count_base64 As String
    Private convert_success_count_base64 As String
    Private start_time As DateTime
    Private end_time As DateTime
    ''' <summary>
    ''' Seconds between construction and StartReport; the Double from TotalSeconds is rounded to a
    ''' Long on assignment.
    ''' </summary>
    Private elapse_seconds As Long = 0

    ''' <summary>
    ''' Duplicates are kept, so a URL added twice appears twice in the report.
    ''' </summary>
    Public Sub DownloadErrorUrl_Add(url As String)
        arry_download_error_url.Add(url)
    End Sub

    Public Sub DownloadSuccessUrl_Add(url As String)
        arry_download_success_url.Add(url)
    End Sub

    Public Sub ConvertErrorCount_Add()
        convert_error_count += 1
    End Sub


    Public Sub ConvertSuccessCount_Add()
        convert_success_count += 1
    End Sub

    ''' <summary>
    ''' Starting the clock here means the reported elapsed time covers the whole object lifetime;
    ''' productName and productVersion must not be Nothing because base64_encoder calls Trim on
    ''' them.
    ''' </summary>
    Public Sub New(productName As String, productVersion As String)
        product = base64_encoder(productName)
        version = base64_encoder(productVersion)

        arry_download_error_url = New Collections.ArrayList
        arry_download_success_url = New Collections.ArrayList

        start_time = Now
    End Sub


    ''' <summary>
    ''' Can be called again; each call re-stamps the end time and rebuilds every field from the
    ''' current lists and counters.
    ''' </summary>
    Public Function StartReport(userEmail As String) As Boolean
        Dim Uri As String = "https://www.vendor.example/support/ProductInstall_V2.php"
        ' Nothing is replaced because base64_encoder calls Trim on its input; an empty email
        ' encodes to an empty field.
        If userEmail Is Nothing Then
            userEmail = ""
        End If
        email = base64_encoder(userEmail)
        end_time = Now
        elapse_seconds = (end_time - start_time).TotalSeconds
        os = base64_encoder(Environment.OSVersion.VersionString)
        ' Thread culture and installed UI culture joined with '#', for example en-US#en-US.
        language = base64_encoder(Thread.CurrentThread().CurrentCulture.Name & "#" & CultureInfo.InstalledUICulture.Name)
        dotnet = base64_encoder(GetDotnet())

        hash = base64_encoder(getUID())

        download_error_urls = base64_encoder(get_error_urls())
        download_success_urls = base64_encoder(get_success_urls())

        ' The integers are turned into text before encoding, so a count of 3 is sent as the Base64
        ' of "3".
        convert_error_count_base64 = base64_encoder(convert_error_count)
        convert_success_count_base64 = base64_encoder(convert_success_count)

        Dim begin_time As String = start_time.ToString("yyyy-MM-dd HH:mm:ss")
        Dim end_time1 As String = end_time.ToString("yyyy-MM-dd HH:mm:ss")
        ' Fourteen fields in fixed order, with success URLs before error URLs; Base64 output never
        ' contains '&', so the separators stay unambiguous, and the URL fields' own '&' joins were
        ' hidden by the extra encoding above.
        Dim parmData As String = product & "&" & version & "&" & os & "&" & dotnet & "&" & language & "&" & email & "&" & hash & "&" & download_success_urls & "&" & download_error_urls & "&" & convert_error_count_base64 & "&" & convert_success_count_base64 & "&" & base64_encoder(begin_time) & "&" & base64_encoder(end_time1) & "&" & base64_encoder(elapse_seconds)
        parmData = "content=" & base64_encoder(base64_encoder(parmData))

        Dim THERequest As HttpWebRequest = HttpWebRequest.Create(Uri)
        ' Sends the body with the headers instead of waiting for an interim 100 reply.
        THERequest.ServicePoint.Expect100Continue = False
        Dim THEResponse As HttpWebResponse = Nothing
        Dim sr As StreamReader = Nothing
        Dim newStream As Stream = Nothing

        Dim encode As Encoding = Encoding.UTF8
        Dim parmArray() As Byte = encode.GetBytes(parmData)


        With THERequest
            ' A redirect reply is read as the result instead of being followed.
            .AllowAutoRedirect = False
            .Method = "POST"
            .UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; SV1; .NET CLR 1.1.4322)"
            .ContentType = "application/x-www-form-urlencoded"
            .ContentLength = parmArray.Length
            ' Connects directly, ignoring any system proxy setting.
            .Proxy = Nothing
        End With

        ' Opening and writing the request stream happen before the Try, so a connection failure
        ' here throws to the caller instead of returning False.
        newStream = THERequest.GetRequestStream

        Using newStream
            newStream.Write(parmArray, 0, parmArray.Length)
        End Using


        Try

            ' HTTP error statuses raise WebException and are handled by the Catch.
            THEResponse = THERequest.GetResponse
            sr = New StreamReader(THEResponse.GetResponseStream, encode, True)
            Dim retData As String = sr.ReadToEnd()
            ' Exact comparison, so "ok" followed by a newline returns False.
            If retData = "ok" Then
                Return True
            Else
                Return False
            End If

        Catch ex As WebException
            ' The error response, if any, is closed to release its connection.
            If ex.Response IsNot Nothing Then ex.Response.Close()
            Return False

        Finally
            ' Closing the reader also closes the response stream it wraps.
            If sr IsNot Nothing Then sr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Trims before and after encoding, so empty or all-whitespace input returns an empty string;
    ''' for example, "abc" becomes "YWJj".
    ''' </summary>
    Private Function base64_encoder(content As String) As String
        content = content.Trim
        Return Trim(Convert.ToBase64String(Encoding.UTF8.GetBytes(content)))
    End Function

    ''' <summary>
    ''' Each URL is encoded and followed by '&amp;', then the last separator is cut, so two URLs
    ''' give "e1&amp;e2" and an empty list gives an empty string.
    ''' </summary>
    Private Function get_error_urls() As String
        Dim result As String = ""
        If arry_download_error_url IsNot Nothing Then
            For Each item As String In arry_download_error_url
                result += base64_encoder(item) & "&"
            Next
            If result <> "" Then
                result = result.Substring(0, result.LastIndexOf("&")).Trim
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Same joining as get_error_urls, applied to the success list.
    ''' </summary>
    Private Function get_success_urls() As String
        Dim result As String = ""
        If arry_download_success_url IsNot Nothing Then
            For Each item As String In arry_download_success_url
                result += base64_encoder(item) & "&"
            Next
            If result <> "" Then
                result = result.Substring(0, result.LastIndexOf("&")).Trim
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Any exception is swallowed and whatever was built so far is returned; if the framework
    ''' folder is missing, the result is an empty string.
    ''' </summary>
    Private Function GetDotnet() As String
        Dim result As String = ""
        Try
            ' The parent of the system folder is the Windows folder.
            Dim systemFolder As String = Directory.GetParent(System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)).FullName
            Dim dotnetRoot As String = systemFolder & "\Microsoft.NET\Framework"
            If Directory.Exists(dotnetRoot) Then
                Dim subDirectories = Directory.GetDirectories(dotnetRoot)
                Dim directoryName As String
                For Each itemDir In subDirectories
                    directoryName = itemDir.Substring(itemDir.LastIndexOf("\") + 1).Trim
                    ' Unanchored pattern: a 'v', one digit, a dot and a digit anywhere in the
                    ' name, so v2.0.50727 and v4.0.30319 match but v10.0 does not.
                    If System.Text.RegularExpressions.Regex.IsMatch(directoryName, "[vV]\d\.\d\S*") Then
                        result += directoryName & " "
                    End If
                Next

                ' Space separators become '#', for example v2.0.50727#v4.0.30319.
                result = result.Trim.Replace(" ", "#")
            End If
        Catch ex As Exception

        End Try

        Return result
    End Function

    ''' <summary>
    ''' Lowercase hex MD5 of the ASCII bytes of strSource, with Code unused; Hex drops leading
    ''' zeros, so byte 0x0A adds only "a" and the result can be shorter than 32 characters.
    ''' </summary>
    Public Function 我的新加密方式(ByVal strSource As String, Optional ByVal Code As Short = 32) As String
        Dim ByStr() As Byte

        ByStr = New System.Text.ASCIIEncoding().GetBytes(strSource)    '将字符串转换成ASCII码对应的字节数组 

        Dim md5Data() As Byte = MD5.Create().ComputeHash(ByStr)
        Dim i As Integer
        Dim strResult = ""

        For i = 0 To 15
            strResult = strResult & Hex(md5Data(i)).ToLower
        Next

        Return strResult

    End Function

    ''' <summary>
    ''' Reads the serial of the volume holding the system folder twice, joins the first read's
    ''' decimal text with the character codes of the second read's hex digits, hashes that, converts
    ''' the hash characters to decimal codes and keeps the first 20 digits; any exception returns
    ''' twenty 9s.
    ''' </summary>
    Private Function getUID() As String
        Try

            Dim SN As String
            Dim sVBS As String, mDisk As String
            mDisk = Directory.GetDirectoryRoot(System.Environment.GetFolderPath(System.Environment.SpecialFolder.System))
            Dim bufVolName As String = New [String]("" & Chr(0), 255)
            Dim bufFileSysName As String = New [String]("" & Chr(0), 255)
            Dim volSerialNumber As Long
            GetVolumeInformation(mDisk, bufVolName, 256, volSerialNumber, Nothing, Nothing, bufFileSysName, 256)
            '得到硬盘序列号
            sVBS = volSerialNumber

            Dim volName As New System.Text.StringBuilder(1024)
            Dim fileSysName As New System.Text.StringBuilder(1024)
            Dim maxComLen As Integer = volName.Capacity
            Dim volSerialNumber2 As Int32 = 0
            Dim dummy As Integer = 0
            LIBWARP.GetVolumeInformation(mDisk, volName, maxComLen, volSerialNumber2, dummy, dummy, fileSysName, maxComLen)
            Dim code As String = Convert.ToString(volSerialNumber2, 16)
            Dim ss_straa As String = ""
            For iC = 0 To code.Length - 1
                ' Each hex digit becomes its character code, so "a1" becomes "9749".
                ss_straa = ss_straa & Asc(code.Substring(iC, 1))
            Next

            Dim kaa As String = 我的新加密方式(sVBS + ss_straa, 32)
            Dim ss_str As String = ""

            For iC = 0 To kaa.Length - 1
                ' Hash characters become two- or three-digit codes ('0' to '9' give 48 to 57, 'a'
                ' to 'f' give 97 to 102), so at least 32 digits are available for the 20 kept.
                ss_str = ss_str & Asc(kaa.Substring(iC, 1))
            Next

            SN = ss_str.Substring(0, 20)

            If SN = "" Then SN = "88888888888888888888"

            Return SN
        Catch ex As Exception
            Return "99999999999999999999"
        End Try
    End Function

    ''' <summary>
    ''' Second import, using StringBuilder buffers and an Int32 serial; getUID ignores its Boolean
    ''' result.
    ''' </summary>
    Private Class LIBWARP
        <DllImport("Kernel32.dll", EntryPoint:="GetVolumeInformation")>
        Friend Shared Function GetVolumeInformation(ByVal strRoot As String, ByVal strVolumeName As StringBuilder, ByVal nSizeName As Integer, ByRef serial As Integer, ByRef maxComponentLength As Integer, ByRef nFSOptions As Integer, ByVal strFileSystemName As StringBuilder, ByVal nFSNameSize As Integer) As Boolean
        End Function
    End Class
End Class
