' Reads and writes keys in INI-format files through the ANSI Windows profile-string functions.
' GetINI fills a 256-character buffer and cuts it at the first null, while WriteINI passes its
' arguments straight through and returns the API's result, which is nonzero on success.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Module ini

    Private Declare Function GetPrivateProfileString Lib "kernel32" Alias _
        "GetPrivateProfileStringA" (ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, ByVal lpDefault As String, _
        ByVal lpReturnedString As String, ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer

    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias _
        "WritePrivateProfileStringA" (ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, ByVal lpString As String, _
        ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' AppName is the key name, and lpDefault is returned when the key or file is absent; values
    ''' longer than 255 characters come back truncated.
    ''' </summary>
    Public Function GetINI(ByVal Section As String, ByVal AppName As String, _
                           ByVal lpDefault As String, ByVal FileName As String) As String

        Dim lpReturnedString As String
        lpReturnedString = Space(256)

        GetPrivateProfileString(Section, AppName, lpDefault, _
                                lpReturnedString, Len(lpReturnedString), FileName)
        ' Keeps the text before the null the API writes after the value, so "abc" plus a null
        ' gives "abc".
        GetINI = VB.Left(lpReturnedString, VB.InStr(lpReturnedString, Chr(0)) - 1)

    End Function

    ''' <summary>
    ''' Here lpDefault is the value written; an empty string stores the key with no value rather
    ''' than removing it.
    ''' </summary>
    Public Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Long
        WriteINI = WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function
End Module
