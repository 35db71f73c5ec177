' Gathers usage counts for one application run and posts them to a remote endpoint. The
' constructor records the start time and application name. Callers then fill counts, search key,
' convert format, email, version and failed URL through the properties. ReportToDB stamps the exit
' time, formats the run length with GetDuration, derives a machine ID with getUID and sends
' everything as form data through EasyHttp.Send as a POST. The ID is built from drive C: volume
' information, hashed with MD5 and turned into a string of digits.
Option Explicit On
Imports System.Security.Cryptography
Imports System.Text

Imports System

Public Class Report

    Private _AppStartTime As Date
    Private _AppExitTime As Date
    Private _AppName As String = ""
    Private _AppVersion As String = ""
    Private _ReportDownload_FailedURL As String
    Private _ReportDownload_TotalCount As Integer
    Private _ReportDownload_OKCount As Integer

    Private _ReportDownload_ErrorCount As Integer
    Private _ReportConvert_TotalCount As Integer

    Private _ReportConvert_OKCount As Integer
    Private _ReportConvert_ErrorCount As Integer
    Private _ReportConvert_Format As String
    Private _ReportConvert_TrimCount As Integer
    Private _ReportConvert_CropCount As Integer

    ''' <summary>
    ''' Stored as Short though its property takes Integer; a value outside the Short range throws in
    ''' the setter, the empty Catch swallows it, and the old value stays.
    ''' </summary>
    Private _ReportSearchCount As Short
    Private _ReportSearchKey As String = ""



    Private 用户的邮件 As String = ""

    ''' <summary>
    ''' ANSI entry point; getUID uses only the volume serial number it returns through
    ''' lpVolumeSerialNumber.
    ''' </summary>
    Public Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, _
      ByRef lpVolumeSerialNumber As Long, ByVal lpMaximumComponentLength As Integer, ByVal lpFileSystemFlags As Integer, _
      ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    ''' <summary>
    ''' MD5 of the ASCII bytes, each of the 16 bytes written with Hex in lowercase. Hex does not
    ''' pad, so byte 0x0A gives "a" and bytes 0x0A,0xFF give "aff"; the result is 16 to 32
    ''' characters long.
    ''' </summary>
    Public Function 我的新加密方式(ByVal strSource As String, Optional ByVal Code As Short = 32) As String
        '加密
        Dim i As Integer
        Dim MyResult As String
        Dim ASCIIbytes() As Byte = System.Text.ASCIIEncoding.ASCII.GetBytes(strSource)
        Dim MyBytes() As Byte = CType(System.Security.Cryptography.CryptoConfig.CreateFromName("MD5"), System.Security.Cryptography.HashAlgorithm).ComputeHash(ASCIIbytes)
        MyResult = ""
        i = 0
        Do
            MyResult = MyResult & Hex(MyBytes(i)).ToLower
            i = i + 1
        Loop While i <= 15
        Return MyResult
    End Function

    Public Function getUID() As String
        Try
            Dim s1 As String = New String(ControlChars.NullChar, 255)
            Dim s2 As String = New String(ControlChars.NullChar, 255)
            Dim serial As Long
            ' Fills serial with the volume serial number of C:, and s holds it as decimal text.
            GetVolumeInformation("C:\", s1, 256, serial, 0, 0, s2, 256)

            Dim s As String = CStr(serial)


            Dim volLabel As StringBuilder = New StringBuilder(1024)
            Dim maxLength As Integer, volName As StringBuilder = New StringBuilder(1024)
            ' This second call is read only for the maximum file-name component length, which is
            ' then written in hex: 255 becomes "ff".
            LIBWARP.GetVolumeInformation("C:\", volLabel, volLabel.Capacity, maxLength, Nothing, Nothing, volName, volName.Capacity)
            Dim s1000 = Convert.ToString(maxLength, 16)


            Dim sssssss As String = ""
            ' Each hex character is replaced by its character code, so "ff" becomes "102102".
            For y As Integer = 0 To s1000.Length - 1
                sssssss = sssssss & Asc(s1000.Substring(y, 1))

            Next

            ' The hash input is the serial text followed by those digits.
            Dim s3 As String = 我的新加密方式(s & sssssss)


            Dim s4 As String = ""
            ' Hex digits map to codes 48 to 57 and 97 to 102, so s4 holds only decimal digits, at
            ' least 32 of them for 16 hash characters.
            For x As Integer = 0 To s3.Length - 1
                s4 = s4 & Asc(s3.Substring(x, 1))
            Next
            ' The ID is the first 20 of those digits.
            Dim str = s4.Substring(0, 20)
            If str = "" Then
                str = "88888888888888888888"
            Else
                getUID = str
                Exit Function
            End If

        Catch ex As Exception
            ' Any failure in the volume calls or hashing gives this fixed ID.
            Return "99999999999999999999"
        End Try

    End Function


    ''' <summary>
    ''' Every setter in the class is a plain assignment inside a Try whose Catch discards the
    ''' exception.
    ''' </summary>
    Public Property ReportDownload_TotalCount() As Integer
        Get
            Return _ReportDownload_TotalCount
        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportDownload_TotalCount = Value
            Catch ex As Exception

            End Try

        End Set
    End Property

    Public Property ReportDownload_OKCount() As Integer
        Get
            Return _ReportDownload_OKCount
        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportDownload_OKCount = Value
            Catch ex As Exception

            End Try
        End Set
    End Property



    Public Property ReportDownload_ErrorCount() As Integer
        Get
            Return _ReportDownload_ErrorCount
        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportDownload_ErrorCount = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportConvert_TotalCount() As Integer
        Get
            Return _ReportConvert_TotalCount
        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportConvert_TotalCount = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportConvert_OKCount() As Integer
        Get
            Return _ReportConvert_OKCount

        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportConvert_OKCount = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportConvert_ErrorCount() As Integer
        Get
            Return _ReportConvert_ErrorCount
        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportConvert_ErrorCount = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportConvert_Format() As String
        Get
            Return _ReportConvert_Format
        End Get
        Set(ByVal Value As String)
            Try
                _ReportConvert_Format = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportConvert_TrimCount() As Integer
        Get
            Return _ReportConvert_TrimCount
        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportConvert_TrimCount = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportConvert_CropCount() As Integer
        Get
            Return _ReportConvert_CropCount
        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportConvert_CropCount = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportSearchCount() As Integer
        Get
            Return _ReportSearchCount
        End Get
        Set(ByVal Value As Integer)
            Try
                _ReportSearchCount = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportSearchKey() As String
        Get
            Return _ReportSearchKey
        End Get
        Set(ByVal Value As String)
            Try
                _ReportSearchKey = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property Email() As String
        Get
            Return 用户的邮件
        End Get
        Set(ByVal Value As String)
            Try
                用户的邮件 = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property AppVersion() As String
        Get
            Return _AppVersion
        End Get
        Set(ByVal Value As String)
            Try
                _AppVersion = Value
            Catch ex As Exception

            End Try
        End Set
    End Property

    Public Property ReportDownload_FailedURL() As String
        Get
            Return _ReportDownload_FailedURL
        End Get
        Set(ByVal Value As String)
            Try
                _ReportDownload_FailedURL = Value
            Catch ex As Exception

            End Try
        End Set
    End Property



    ''' <summary>
    ''' The run length sent by ReportToDB is measured from this moment.
    ''' </summary>
    Sub New(ByVal AppName As String)
        _AppStartTime = Now
        _AppName = AppName
    End Sub


    ''' <summary>
    ''' Returns the server reply, EasyHttp's "Exception:" text, or the exception text. Text values
    ''' are form-encoded, so a value containing '&amp;' or '=' stays one field.
    ''' </summary>
    Public Function ReportToDB() As String
        Try
            Dim baseurl As String = "https://www.vendor.example/support/ProductInstall.php" '正式服务器

            _AppExitTime = Now

            ' Total seconds are rounded to the nearest whole number before formatting.
            Dim AppDuration As String = GetDuration(Convert.ToInt64((_AppExitTime - _AppStartTime).TotalSeconds))
            Dim UID = getUID()

            Dim WebStatistics As String = ""

            ' Order is search count, download total, OK, error, for example "2,5,4,1"; these and
            ' the other statistics strings are digits and commas sent without encoding.
            Dim DownloadStatistics As String = _ReportSearchCount & "," & _ReportDownload_TotalCount & "," & _ReportDownload_OKCount & "," & _ReportDownload_ErrorCount
            Dim ConvertStatistics As String = _ReportConvert_TotalCount & "," & _ReportConvert_OKCount & "," & _ReportConvert_ErrorCount

            Dim ConvertTrimCrop As String = _ReportConvert_TrimCount & "," & _ReportConvert_CropCount

            ' Free text goes through UrlEncode, which also turns non-ASCII characters into %XX
            ' escapes so they survive Send's ASCII encoding. UrlEncode of Nothing gives Nothing,
            ' which concatenates as empty. WebStatistics is always sent empty.
            Dim parameter As String = "ProductName=" & System.Web.HttpUtility.UrlEncode(_AppName) & "&UserID=" & UID & "&UserEmail=" & System.Web.HttpUtility.UrlEncode(用户的邮件) & "&AppVersion=" & System.Web.HttpUtility.UrlEncode(_AppVersion) & "&AppDuration=" & AppDuration & "&WebStatistics=" & WebStatistics & "&DownloadStatistics=" & DownloadStatistics & "&FailedURL=" & System.Web.HttpUtility.UrlEncode(_ReportDownload_FailedURL) & "&ConvertStatistics=" & ConvertStatistics & "&ConvertFormat=" & System.Web.HttpUtility.UrlEncode(_ReportConvert_Format) & "&ConvertTrimCrop=" & ConvertTrimCrop & "&SearchKey=" & System.Web.HttpUtility.UrlEncode(_ReportSearchKey)

            ' With no ContentType given, Send posts this as application/x-www-form-urlencoded.
            Return EasyHttp.Send(baseurl, parameter, EasyHttp.HTTPMethod.HTTP_POST)
        Catch ex As Exception
            ' ex.ToString includes the stack trace, not just the message.
            Return ex.ToString
        End Try
    End Function

    Function GetDuration(ByVal duration As Long) As String
        Try
            Dim hours As Int16 = 0
            Dim minutes As Int16 = 0
            Dim seconds As Int16 = 0
            ' Integer division truncates toward zero, so these "< 0" tests hold only for negative
            ' input; every non-negative duration takes the Else branch.
            If duration \ 3600 < 0 Then

                If duration \ 60 < 0 Then
                    seconds = duration
                Else
                    minutes = duration \ 60
                    seconds = duration Mod 60
                End If

            Else
                ' Example: 3725 gives hours 1, minutes (125)\60=2, seconds 5, "01:02:05". More
                ' than 32767 hours overflows Int16 and the Catch returns "00:00:00".
                hours = duration \ 3600
                If (duration Mod 3600) \ 60 < 0 Then
                    seconds = duration
                Else
                    minutes = (duration Mod 3600) \ 60
                    seconds = duration Mod 3600 Mod 60
                End If
            End If



            Return Format(hours, "00") & ":" & Format(minutes, "00") & ":" & Format(seconds, "00")
        Catch ex As Exception
            Return "00:00:00"
        End Try
    End Function

    Public Class LIBWARP

        ''' <summary>
        ''' getUID reads only maxComponentLength from this call; the serial and flag arguments it
        ''' passes are discarded.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("Kernel32.dll", EntryPoint:="GetVolumeInformation")> _
        Friend Shared Function GetVolumeInformation(ByVal strRoot As [String], _
            ByVal strVolumeName As StringBuilder, ByVal nSizeName As Integer, _
            ByRef serial As Int32, ByRef maxComponentLength As Int32, _
            ByRef nFSOptions As Int32, ByVal strFileSystemName As StringBuilder, _
            ByVal nFSNameSize As Int32) As Boolean
        End Function

    End Class
End Class
