' Checks a registration code against one derived from the email address, saves a matching pair to
' an INI file and re-checks the saved pair at startup. 检查程序是否已经注册 calls 验证注册码 with onlyCheck set,
' so nothing is rewritten, while a call without onlyCheck also saves the pair through 保存. 软件是否注册
' is the shared flag these methods set or clear, and 清除注册信息 blanks the stored values only while it
' is set.
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft
Imports VB = Microsoft.VisualBasic
Module reg注册

    ''' <summary>
    ''' Set only by 检查程序是否已经注册 and cleared by 清除注册信息; a successful 验证注册码 call leaves it unchanged.
    ''' </summary>
    Public 软件是否注册 As Boolean = False
    Private 注册码长度 As Integer = 25

    ''' <summary>
    ''' Set whenever a code matches, even in check-only mode and even if saving then fails.
    ''' </summary>
    Public 用户的邮件 As String

    ''' <summary>
    ''' The email is spliced into two fixed texts at many points, so editing those texts, the
    ''' substring offsets or the zero stripping changes every valid code; any exception returns
    ''' False.
    ''' </summary>
    Public Function 验证注册码(ByVal 邮件 As String, ByVal 输入的注册码 As String, Optional ByVal onlyCheck As Boolean = False) As Boolean
        Try
            Dim mainEmailContent As String, tailEmailContent As String
            mainEmailContent = "Zenvitor YouTube Do most video sites like YouTube, Google, Myspace,The program is easy to use, just specify the URL for the video you want to download and click start, everthing will be done." & _
                  "It also aMP4 Video Co" & 邮件 & "nverter, an professional" & 邮件 & " DVD video MP4 converter, can convert alm" & 邮件 & "ost all popular video formats such as DVD VoB, AVI, MPEG, 3GP, 3G2, Animated GIF, MOV, MP4, H264, RM, WMV to MP4, Apple TV video" & 邮件 & ", PSP AVC Video, iPhosupport converting videos to specific video formats like AVI, MPEG4, DivX, XviD, iPod Video, iPhone format, youtubetoconverterMPEG, WMV, RAdvanced con" & 邮件 & "verting settings allow you to" & 邮件 & " adjust the quality of the video, and yo" & 邮件 & "u can disable video or audio of tYouTuBetomp3 you want to convert.ne Video, 3G" & 邮件 & "P, 3G2, SWF, M4A, MP3, MP4, WAV, OGG, AA" & 邮件 & "C and AC3. " & 邮件 & "etc. ne MP4 video easily and fast, convert audio formats like AC3, WMA, MP2, OGG, WAV, APE, CUE, CDA, AAC, M4A, MP3 to MP3, M4A, AAC directly. llows you to convert downloaded videos for iPod, iPhone, PSP, Cell Phone, Windows Media, Xvid and MP3.Note: fro" & 邮件 & "m time to time Yo" & 邮件 & "uTube c hanges " & 邮件 & "their video fil" & 邮件 & "es hosting r" & 邮件 & "outine. So our YouTube download programs stop working. We work hard and usually fix such problems within a day or so and update your program automatically."
            tailEmailContent = "Video Converter is a powerful, versatile video conversion software , which" & 邮件 & " can Convert video between almost any form" & 邮件 & "ats:AVVideo Converter for Mac is a powerful Mac" & 邮件 & " video converter which can convert video files from one format to another format andCrop Video:Let you crop propropre video to remove black video sides. Trim " & 邮件 & "Movie:Allow you to trim yo" & 邮件 & "ur video files" & 邮件 & " to capture yo" & 邮件 & "ur favorite clips. Update your to Update Mod" & 邮件 & "ule. Although YouTube changes their video files ho" & 邮件 & "sting routine and YouTube download programs stop working, we work hard and usually fix such problems quickly and update your program automatically. contains no spyware or adware. It'nver" & 邮件 & "t video to audio " & 邮件 & "for Mac OS X users" & 邮件 & ". It supports all video popular formats indcluding flv, MyoutubecovnerterPEG1, MPEG2, MP4, 3GP, 3G2, MOV, AVI, Mpeg TS/TP (for HD Video), etc. Video Converter for Mac can also c" & 邮件 & "onvert video to audio formats including WA" & 邮件 & "V, OGG, 3GP, Mp3 and M4A.I (DivX, XviD, etc.), DV AVI, MP4 (inc. Sony PSP and Apple iPod), WMV, 3" & 邮件 & "GP, 3G2, QuickTime (MOV, QT), SWF, DVD, VO" & 邮件 & "B, VRO,MPG, MPEG 1,2,4, DAT, VCD, SVCD, ASF, ASX, MJPEG, H.263, H.264, Real Video (RM, RMVB), DVR-MS, MKV, OGM, FLV."

            Dim mainHash As String, tailHash As String, combinedHash As String, pickedChars As String, charCodes As String, expectedCode As String, kMark As String, key1 As String, key2 As String
            ' Positions 21 and 24 lie before the first spliced email, so kMark, key1 and key2 are
            ' the same for every email.
            kMark = mainEmailContent.Substring(21, 1)
            key2 = 我的新加密方式(kMark, 32).Replace("0", "")
            key1 = 我的新加密方式(mainEmailContent.Substring(24, 1), 32).Replace("0", "")

            ' Every '0' is stripped from each hash, so lengths vary, and combinedHash needs at
            ' least 25 characters or the substrings throw into the Catch.
            mainHash = 我的新加密方式(mainEmailContent & key2 & mainEmailContent & key1 & mainEmailContent, 32).Replace("0", "")
            tailHash = 我的新加密方式(tailEmailContent, 32).Replace("0", "")
            combinedHash = 我的新加密方式(tailHash & mainHash, 32).Replace("0", "")
            ' 22 characters from index 3 plus the last 3 give 25, and the two parts overlap when
            ' combinedHash is shorter than 28.
            pickedChars = combinedHash.Substring(3, 22) & combinedHash.Substring(combinedHash.Length - 3)
            charCodes = ""
            For i As Integer = 0 To pickedChars.Length - 1
                charCodes &= Asc(pickedChars.Substring(i, 1))
            Next
            ' 25 digits from index 2 of the character codes form the expected code; the input is
            ' compared untrimmed, so spaces or dashes make it fail.
            expectedCode = charCodes.Substring(2, 25)

            If 输入的注册码 = expectedCode Then
                用户的邮件 = 邮件
                If Not onlyCheck Then
                    ' A failed save makes the result False even though the code matched.
                    If 保存(邮件, 输入的注册码) Then
                        验证注册码 = True
                    Else
                        验证注册码 = False
                    End If
                Else
                    验证注册码 = True
                End If

            Else
                验证注册码 = False
            End If
        Catch ex As Exception
            验证注册码 = False
        End Try

    End Function

    ''' <summary>
    ''' Same as the method of this name in Report; valid codes depend on its exact output, including
    ''' the leading zeros that Hex drops.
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
    ''' Writes blank values rather than removing the keys, and ignores any exception.
    ''' </summary>
    Public Sub 清除注册信息()
        Try
            If 软件是否注册 = True Then
                WriteINI("Reg", "UserName", "", func.Reg_FileName)
                WriteINI("Reg", "License", "", func.Reg_FileName)
                软件是否注册 = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' WriteINI results are not checked, so only an exception, such as SetAttributes on a missing
    ''' file, returns False; SetAttributes replaces the file's other attributes with Hidden alone.
    ''' </summary>
    Private Function 保存(ByVal username As String, ByVal license As String) As Boolean
        Try
            WriteINI("Reg", "UserName", username, func.Reg_FileName)
            WriteINI("Reg", "License", license, func.Reg_FileName)

            IO.File.SetAttributes(func.Reg_FileName, IO.FileAttributes.Hidden)
            保存 = True
            Exit Function
        Catch ex As Exception
            保存 = False
        End Try
    End Function


    ''' <summary>
    ''' Empty stored values, a mismatch or any exception leave 软件是否注册 False.
    ''' </summary>
    Public Sub 检查程序是否已经注册()

        Try
            Dim 保存的邮件 As String, 保存的注册码 As String
            保存的邮件 = GetINI("Reg", "UserName", "", func.Reg_FileName)
            保存的注册码 = GetINI("Reg", "License", "", func.Reg_FileName)
            If (保存的邮件 = "") Or (保存的注册码 = "") Then
                软件是否注册 = False
                Exit Sub
            End If

            ' onlyCheck keeps each startup check from rewriting the file.
            If 验证注册码(保存的邮件, 保存的注册码, True) = True Then
                软件是否注册 = True
                Exit Sub
            Else
                '错误的注册码，有可能是破解者在修改注册文件
                软件是否注册 = False
                Exit Sub
            End If

        Catch ex As Exception
            软件是否注册 = False
        End Try

    End Sub

End Module
