' Module-wide application state and helpers: fixed app settings, per-user data paths, Config_
' values that ReadConfig and SaveConfig move to and from config.ini through ini, and small
' utilities for files, dialogs, sizes, durations, URL escaping and regex extraction. The tmp, log,
' config, reg and update paths are all built from Path_Basic when the module initializes.
' ReadConfig relies on SaveConfig to create the file from the in-memory defaults when it is
' missing. Errors in config handling and message boxes are caught and passed to Log, which writes
' only when Debug is True.
Imports System.IO

Module func

    ''' <summary>
    ''' Untyped, so both heights are held as Object; ShowInfoBox sets the form to frmHeightNormal.
    ''' </summary>
    Public frmHeightNormal = 500
    Public frmHeightSmall = 435
    Public frmMain_Status As FrmMainStatus = FrmMainStatus.Normal
    ''' <summary>
    ''' Gates Log: while this is False, Log writes nothing and caught errors leave no trace.
    ''' </summary>
    Public Debug As Boolean = False

    Public AppID As Integer = 1060
    Public AppName_Start As String = "YouTube To MP3.exe"
    Public AppWebsite As String = "http://www.vendor.example/youtubetomp3.html"
    Public AppSupportEmail As String = "support@vendor.example"
    Public AppCopyright As String = "Copyright 2007-2011"
    Public AppVersion As String = "V1.4.1(Build 03/18/2011)"
    Public AppName As String = "YouTube To MP3"
    Public webSupport As String = "http://www.vendor.example/support/"
    Public WebBuy As String = "http://www.vendor.example/purchase/buy-youtube-to-mp3.html"
    Public WebUpdate As String = "http://www.vendor.example/support/update/youtube-to-mp3.xml"
    Public WebExample As String = "http://www.youtube.com/watch?v=985gQXDNO5g"
    Public DenyUsers() As String = Nothing
    Public DetectedNewVersion As Boolean = False


#Region "Path"
    ''' <summary>
    ''' UserAppDataPath ends in a per-version folder; taking its parent keeps these files in one
    ''' place across versions. The trailing backslash lets the paths below be plain concatenations.
    ''' </summary>
    Public Path_Basic As String = System.IO.Directory.GetParent(Application.UserAppDataPath).ToString & "\"
    ''' <summary>
    ''' Used as the download target folder; both ReadConfig and VideoDownload create it if it is
    ''' missing.
    ''' </summary>
    Public Path_DownloadTempDirectory As String = Path_Basic & "tmp\"
    Public Path_Log As String = Path_Basic & "log.log"
    Public Config_FileName As String = Path_Basic & "config.ini"
    Public Reg_FileName As String = Path_Basic & "reg"
    Public Update_FileName As String = Path_Basic & "update.xml"
#End Region

    ''' <summary>
    ''' Compared against Path.GetExtension output in MusicCanAdded, so each entry must keep its
    ''' leading dot.
    ''' </summary>
    Public MyMusicExtName() As String = {".mp3", ".wma", ".wav", ".m4a", ".ac3", ".aac", ".ogg"}
    Public mySetting() As ConvertSetting
    Public myInitSetting() As InitSetting

    Public Listview_bgColor = Color.FromArgb(222, 222, 222)
    Public Listview_location = New System.Drawing.Point(4, 4)

    Public CurrentPlay_Index As Integer = -1
    Public CurrentPlay_BgColor As Color = Color.FromArgb(162, 209, 248)
    Public CurrentPlay_FrontColor As Color = Color.FromArgb(3, 64, 101)
    Public CurrentPlay_FullName As String = ""

    Public SearchCount As Short = 50
    Public MySearch() As SearchParm
    Public RP As Report

#Region "Config"
    Public Config_AppCloseToTray As Boolean = True
    Public Config_DownloadAskDelete As Boolean = True
    Public Config_AskWhenClose As Boolean = True
    Public Config_AppLanguage As String = "English"
    Public Config_ConvertPlaySound As Boolean = True
    Public Config_ConvertAdvDontAskMe As Boolean = False
    ''' <summary>
    ''' Same default as the fallback in ReadConfig when the stored save path is empty.
    ''' </summary>
    Public Config_ConvertPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\My Music"
    Public Config_ConvertAudioParmID As Short = 0
    Public Config_ConvertAudioSampleRate As String = "44100"
    Public Config_ConvertAudioChannel As String = "Stereo"
    Public Config_ConvertAudioEncoder As String = "MP3"
    Public Config_ConvertAudioBitRate As String = "128"
    Public Config_ConvertAudioExtName As String = "mp3"
    Public Config_MymusicDeleteAsk As Boolean = True
    Public Config_Volume As Short = 100
#End Region

#Region "Information"
    Public Function OpenWeb(ByVal url As String) As Boolean
        Try
            ' Under Mono the shell start does not hand the target on; the desktop's opener is started with it.
            If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & url & """") Else System.Diagnostics.Process.Start(url)
            Return True
        Catch ex As Exception
            Return False
        End Try
        
    End Function

    Public Function OpenFolder(ByVal path As String) As Boolean
        Try
            ' Same platform split as OpenWeb; the path is wrapped in double quotes so one with
            ' spaces reaches xdg-open as a single argument. Any failure to start a process returns
            ' False.
            If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & path & """") Else System.Diagnostics.Process.Start(path)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub Log(ByVal LogContent As String, Optional ByVal Append As Boolean = True)
        ' Each call opens the log, writes one "date : text" line and closes it again; Append False
        ' starts the file afresh. Write errors are swallowed.
        If Debug = True Then
            Try
                Dim sw As New StreamWriter(Path_Log, Append)
                Dim newDate As Date = Now()
                With sw
                    .WriteLine(newDate & " : " & LogContent)
                    .Flush()
                    .Close()
                End With
                sw = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Sub ReadConfig()
        Try
            ' With no file yet, SaveConfig first writes the current in-memory values, so the reads
            ' below find keys and the file starts from these defaults.
            If Not IO.File.Exists(Config_FileName) Then
                SaveConfig()
            End If

            ' The current value is passed as the third argument; SaveConfig writes no ID or
            ' Version key.
            AppID = ini.GetINI("Main", "ID", AppID, Config_FileName)
            AppVersion = ini.GetINI("Main", "Version", AppVersion, Config_FileName)
            Config_AskWhenClose = ini.GetINI("Main", "AskWhenClose", True, Config_FileName)
            Config_AppCloseToTray = ini.GetINI("Main", "CloseToTray", True, Config_FileName)
            Config_AppLanguage = ini.GetINI("Main", "Language", "English", Config_FileName)
            Config_DownloadAskDelete = ini.GetINI("Download", "AskBeforeDeleting", True, Config_FileName)
            Config_ConvertPlaySound = ini.GetINI("Convert", "PlaySound", True, Config_FileName)

            Config_ConvertPath = ini.GetINI("Convert", "ConvertSavePath", "", Config_FileName)
            ' An empty stored path is replaced by My Music under the user's documents folder and
            ' written back, so later reads find a real path.
            If Config_ConvertPath = "" Then
                Config_ConvertPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\My Music"
                ini.WriteINI("Convert", "ConvertSavePath", Config_ConvertPath, Config_FileName)
            End If

            Config_ConvertAdvDontAskMe = ini.GetINI("Main", "AdvNotAsk", False, Config_FileName)
            Config_ConvertAudioParmID = ini.GetINI("Convert", "DefaultIndex", 0, Config_FileName)
            Config_ConvertAudioSampleRate = ini.GetINI("Convert", "AudioSampleRate", "", Config_FileName)
            Config_ConvertAudioChannel = ini.GetINI("Convert", "AudioChannels", "", Config_FileName)
            Config_ConvertAudioEncoder = ini.GetINI("Convert", "AudioEncoder", "", Config_FileName)
            Config_ConvertAudioBitRate = ini.GetINI("Convert", "AudioBitRate", "", Config_FileName)
            Config_ConvertAudioExtName = ini.GetINI("Convert", "ExtName", "", Config_FileName)
            Config_MymusicDeleteAsk = ini.GetINI("Other", "DeleteMusicAsk", True, Config_FileName)
            Config_Volume = ini.GetINI("Other", "Volume", 100, Config_FileName)

            ' The temp folder is also created here so the download code finds it on a fresh start.
            If Not System.IO.Directory.Exists(Path_DownloadTempDirectory) Then
                System.IO.Directory.CreateDirectory(Path_DownloadTempDirectory)
            End If
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    Public Sub SaveConfig()
        Try
            ' Values are passed as their own types and converted by ini; every key written here is
            ' one ReadConfig reads back.
            ini.WriteINI("Main", "AskWhenClose", Config_AskWhenClose, Config_FileName)
            ini.WriteINI("Main", "CloseToTray", Config_AppCloseToTray, Config_FileName)
            ini.WriteINI("Main", "Language", Config_AppLanguage, Config_FileName)
            ini.WriteINI("Download", "AskBeforeDeleting", Config_DownloadAskDelete, Config_FileName)
            ini.WriteINI("Convert", "PlaySound", Config_ConvertPlaySound, Config_FileName)
            ini.WriteINI("Convert", "ConvertSavePath", Config_ConvertPath, Config_FileName)
            ini.WriteINI("Main", "AdvNotAsk", Config_ConvertAdvDontAskMe, Config_FileName)
            ini.WriteINI("Convert", "DefaultIndex", Config_ConvertAudioParmID, Config_FileName)
            ini.WriteINI("Convert", "AudioSampleRate", Config_ConvertAudioSampleRate, Config_FileName)
            ini.WriteINI("Convert", "AudioChannels", Config_ConvertAudioChannel, Config_FileName)
            ini.WriteINI("Convert", "AudioEncoder", Config_ConvertAudioEncoder, Config_FileName)
            ini.WriteINI("Convert", "AudioBitRate", Config_ConvertAudioBitRate, Config_FileName)
            ini.WriteINI("Convert", "ExtName", Config_ConvertAudioExtName, Config_FileName)
            ini.WriteINI("Other", "DeleteMusicAsk", Config_MymusicDeleteAsk, Config_FileName)
            ini.WriteINI("Other", "Volume", Config_Volume, Config_FileName)
            
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub

    Public Function FolderCanWrite(ByVal path As String) As Boolean
        ' Runs before the Try: the folder is created if missing and a trailing backslash is added,
        ' and an exception from that reaches the caller instead of giving False.
        path = CheckFolderPath(path)
        Try
            ' Write access is proven by creating, closing and deleting a real file named tmp.temp
            ' in the folder.
            Dim demoFilePath As String = path & "tmp.temp"
            Dim fs As New FileStream(demoFilePath, FileMode.Create)
            fs.Close()
            File.Delete(demoFilePath)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cancel, closing the dialog or any exception all give "", so callers cannot tell these cases
    ''' apart.
    ''' </summary>
    Public Function ShowFolderBrowserDialog() As String
        Try
            Dim fb As New FolderBrowserDialog
            With fb
                .Description = "Select output folder..."
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    Return .SelectedPath
                Else
                    Return ""
                End If
            End With
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

#Region "myMsg"
    ''' <summary>
    ''' Uses the form's default instance, which carries the language's texts, so an empty prompt
    ''' keeps the text it last showed. Any exception is logged and the function returns False.
    ''' </summary>
    Public Function myMsgBoxYesNo(Optional ByVal Prompt As String = "") As Boolean
        Try
            ' As with the Yes/No box, the form's default instance is reused, so the style and
            ' prompt set here stay on it until the next call.
            With frmConfirmationYesNo
                If Prompt <> "" Then
                    .Prompt = Prompt
                End If
                If .ShowDialog = Windows.Forms.DialogResult.Yes Then
                    Return True
                Else
                    Return False
                End If
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Function

    Public Sub myMsgBox(ByVal promat As String, ByVal type As frmConfirmationOKonly.Stly)
        Try
            With frmConfirmationOKonly
                .ImageStly = type
                .Prompt = promat
                .ShowDialog()
            End With
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Func"
    ''' <summary>
    ''' Strips \ / : * ? " &lt; &gt; | &amp; and trims the ends, e.g. "AC/DC: Live?" becomes "ACDC
    ''' Live". In VB, = Nothing is also true for an empty string, so both yield "".
    ''' </summary>
    Public Function 过滤非法字符(ByVal str As String) As String
        str = Replace(str, "\", "")
        str = Replace(str, "/", "")
        str = Replace(str, ":", "")
        str = Replace(str, "*", "")
        str = Replace(str, "?", "")
        str = Replace(str, """", "")
        str = Replace(str, "<", "")
        str = Replace(str, ">", "")
        str = Replace(str, "|", "")
        str = Replace(str, "&", "")

        If str = Nothing Then
            Return ""
        Else
            Return str.Trim
        End If
    End Function

    Sub ShowInfoBox(ByVal content As String)
        ' Showing a message restores the form to its normal height, so the label area is visible
        ' again.
        With frmMain
            .Height = frmHeightNormal
            .lblInfo.Text = content
        End With
    End Sub

    Public Function CheckFolderPath(ByVal path As String) As String
        ' Creates the folder as a side effect, so a path checked here exists afterwards.
        If Not IO.Directory.Exists(path) Then
            IO.Directory.CreateDirectory(path)
        End If

        If Not path.EndsWith("\") Then
            path = path & "\"
        End If

        Return path
    End Function

    Public Function Format_Output_Size(ByVal size As Double, Optional ByVal decimals As Integer = 1) As String
        Dim sz As String() = {"B", "KiB", "MiB", "GiB", "TiB", "PiB", "EiB", "ZiB", "YiB"}
        Dim order As Double = 0
        Dim lnSize As Double = size
        ' Divides by 1024 until the value drops below it: 1536 becomes 1.5 with order 1, so the
        ' result is "1.5KiB"; 500 stays "500B".
        While lnSize >= 1024 And order < sz.Length
            order += 1
            lnSize = lnSize / 1024
        End While
        Return System.Math.Round(lnSize, decimals).ToString & sz(order)
    End Function

    Public Function MusicCanAdded(ByVal file As String) As Boolean
        ' Extension comparison ignores case, so "song.MP3" counts; a file with no extension yields
        ' "" and is refused.
        Dim extName As String = System.IO.Path.GetExtension(file)
        For Each ext As String In MyMusicExtName
            If String.Equals(ext, extName, StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

#Region "Sound"
    Public Sub PlaySound()
        ' Background mode starts playback and returns at once without waiting for the sound to
        ' end.
        My.Computer.Audio.Play(My.Resources.download_complete, AudioPlayMode.Background)
    End Sub
#End Region

#Region "Url"
    Public Function UrlEncoder(ByVal url As String) As String
        ' Only these six characters are escaped; others, including spaces and % itself, pass
        ' through unchanged, e.g. "a=b_c" becomes "a%3Db%5Fc".
        url = url.Replace(":", "%3A")
        url = url.Replace("/", "%2F")
        url = url.Replace("&", "%26")
        url = url.Replace("?", "%3F")
        url = url.Replace("=", "%3D")
        url = url.Replace("_", "%5F")
        Return url
    End Function

    Public Function UrlDecode(ByVal url As String) As String
        url = url.Replace("%3A", ":")
        url = url.Replace("%3a", ":")
        url = url.Replace("%2F", "/")
        url = url.Replace("%2f", "/")
        url = url.Replace("%26", "&")
        url = url.Replace("%3F", "?")
        url = url.Replace("%3f", "?")
        url = url.Replace("%3D", "=")
        url = url.Replace("%3d", "=")
        url = url.Replace("%7C", "|")
        url = url.Replace("%7c", "|")
        url = url.Replace("%40", "@")
        url = url.Replace("%5F", "_")
        url = url.Replace("%5f", "_")
        ' The double-encoded brackets are handled before %25, and %25 comes last, so a "%"
        ' produced by that step is not decoded again in the same call.
        url = url.Replace("%255B", "[")
        url = url.Replace("%255b", "[")
        url = url.Replace("%255D", "]")
        url = url.Replace("%255d", "]")
        url = url.Replace("%25", "%")
        Return url
    End Function
#End Region

#Region "String"
    Public Function Format_Duration(ByVal second As Integer) As String
        ' Integer division splits minutes from seconds: 125 gives "02:05"; 6000 gives "100:00",
        ' since "00" is only a minimum width.
        Dim minute As Integer = second \ 60
        Dim Rsecond As Integer = second - (minute * 60)
        Return Format(minute, "00") & ":" & Format(Rsecond, "00")
    End Function

    Public Function RemoveHtmlTags(ByVal result As String) As String
        Dim str As String = result
        ' Each tag text found in the original is removed from the working copy; after that, only
        ' the text after the first hyphen is kept, so "<b>Artist</b> - Song" becomes "Song".
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(result, "<[^>]*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            str = str.Replace(m.Value.Trim, "").Trim
        Next
        If str.Contains("-") Then
            str = str.Substring(str.IndexOf("-") + 1).Trim
        End If
        Return str
    End Function

    Public Function GetRegExp(ByVal result As String, ByVal regexp As String) As String
        Dim str As String = ""
        ' Only the first match is kept and trimmed; with no match the result is "".
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(result, regexp)
            str = m.Value.Trim
            Exit For
        Next
        Return str
    End Function

    Public Function GetRegExp_Url(ByVal result As String) As String
        Dim str As String = ""
        Dim pattern As String = "[a-zA-Z]{3,}://[a-zA-Z0-9\.\-]+/*[a-zA-Z0-9/\\%_.-]*\?*[a-zA-Z0-9/\\%_.=&amp;]*"
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(result, pattern)
            str = m.Value.Trim
            Exit For
        Next
        Return str
    End Function
#End Region

    Public Function LoadXml(ByVal url As String) As Xml.XmlDocument
        Dim xd As New Xml.XmlDocument
        ' With no resolver, external DTDs and entities named in the document are not fetched; load
        ' and parse errors reach the caller.
        xd.XmlResolver = Nothing
        xd.Load(url)
        Return xd
    End Function
End Module
