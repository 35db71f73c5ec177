''' <summary>
''' Runs one download for one list row: the page URL is resolved through GarvoVia.cYoutube to a
''' direct media URL, whose HTTP response is streamed into a .flv file in the temp folder and then
''' handed to VideoConvert with the same row. Most property setters copy each new value into the
''' MyListviewItem, so the row follows title, sizes, status, file name and log as they change. The
''' DownloadStop flag is polled before the request, after the headers and once per chunk. ShowStatus
''' is the single place that changes status, adds the matching log line and records the URL in
''' func.RP on Error or Complete.
''' </summary>
Public Class VideoDownload
    ''' <summary>
    ''' Set from outside through DownloadStop; StartDownload only reads it, so a stop takes effect
    ''' at its next check, not at once.
    ''' </summary>
    Private _downloadStop As Boolean = False
    Private _downloadStatus As DownloadStatus
    Private _downloadListViewItem As MyListviewItem
    Private _downloadTitle As String
    Private _downloadFullName As String
    Private _downloadURL As String
    Private _downloadFrom As DownloadFrom
    Private _downloadProgerss As ProgressBar
    Private _downloadLog As String = ""
    ''' <summary>
    ''' Target byte count for the copy loop, not always the real file size; see the registration
    ''' check in StartDownload.
    ''' </summary>
    Private _videoTotalBytes As Double = 0
    Private _downloadTotalBytes As Double = 0
    ''' <summary>
    ''' Logged on each failure to resolve or request the media, before any exception text.
    ''' </summary>
    Private errmsg As String = "Get resource faild!Please check your input url."

#Region "Properties"
    Public Property VideoTitle() As String
        Get
            Return _downloadTitle
        End Get
        Set(ByVal value As String)
            ' Filtering here matters because the title becomes part of the temp file name in
            ' StartDownload.
            _downloadTitle = 过滤非法字符(value)
            _downloadListViewItem.Title = _downloadTitle
        End Set
    End Property

    Public Property VideoTotalBytes() As Double
        Get
            Return _videoTotalBytes
        End Get
        Set(ByVal value As Double)
            _videoTotalBytes = value
            _downloadListViewItem.VideoTotalBytes = value
        End Set
    End Property

    Public Property VideoDownloadBytes() As Double
        Get
            Return _downloadTotalBytes
        End Get
        Set(ByVal value As Double)
            _downloadTotalBytes = value
            _downloadListViewItem.VideoDownloadBytes = value
        End Set
    End Property

    Public Property VideoDownloadStatus() As DownloadStatus
        Get
            Return _downloadStatus
        End Get
        Set(ByVal value As DownloadStatus)
            _downloadStatus = value
            _downloadListViewItem.DownloadStatus = value
        End Set
    End Property

    Public Property DownloadStop() As Boolean
        Get
            Return _downloadStop
        End Get
        Set(ByVal value As Boolean)
            _downloadStop = value
        End Set
    End Property

    Public Property DownloadFullName() As String
        Get
            Return _downloadFullName
        End Get
        Set(ByVal value As String)
            _downloadFullName = value
            _downloadListViewItem.FullName = value
        End Set
    End Property

    Public Property DownloadProgressbar() As ProgressBar
        Get
            Return _downloadProgerss
        End Get
        Set(ByVal value As ProgressBar)
            _downloadProgerss = value
        End Set
    End Property

    Public Property DownloadLog() As String
        Get
            Return _downloadLog
        End Get
        Set(ByVal value As String)
            _downloadLog = value
            _downloadListViewItem.DownloadLog = value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Assigns the fields directly instead of using the setters, so the title is neither filtered
    ''' nor pushed to the row until a setter runs.
    ''' </summary>
    Public Sub New(ByVal ListViewItem As MyListviewItem, ByVal VideoUrl As String, ByVal From As DownloadFrom, ByVal VideoTitle As String)
        _downloadURL = VideoUrl
        _downloadListViewItem = ListViewItem
        _downloadFrom = From
        _downloadTitle = VideoTitle
    End Sub
#End Region

#Region "Functions"
    Public Sub StartDownload()
        Try
            ' Status comes first so the row shows Requesting and the log gets its "Connecting to"
            ' line even if the stop flag is already set.
            ShowStatus(DownloadStatus.Requesting)
            ' This is process-wide and affects every later HTTP request, not only this one.
            System.Net.ServicePointManager.DefaultConnectionLimit = 100

            ' Checked before any network call, so a stopped job never contacts the server.
            If _downloadStop = True Then
                ShowStatus(DownloadStatus.Stop)
                Exit Sub
            End If

           
            Dim u2b As New GarvoVia.cYoutube(_downloadURL, GarvoVia.FromType.Download)
            u2b.GetInfo()
            ' Any non-empty error text from GetInfo counts as failure, whatever the other fields
            ' hold.
            If u2b.Video_Error_Message <> "" Then
                Show_Download_Log(errmsg)
                ShowStatus(DownloadStatus.Error)
                Exit Sub
            End If
            Dim finalUrl As String = u2b.Video_Url_FLV

            ' An empty returned title keeps the one passed to the constructor; a non-empty one
            ' goes through the setter and is filtered.
            If u2b.Video_Title <> "" Then
                VideoTitle = u2b.Video_Title
            End If

            Show_Download_Log("Redirect to: " & finalUrl)
            Show_Download_Log("HTTP request sent, awaiting response... ")

            Dim FileReq As System.Net.HttpWebRequest = System.Net.WebRequest.Create(finalUrl)
            Dim FileRes As Net.HttpWebResponse = Nothing
            Try
                FileRes = FileReq.GetResponse()
            Catch ex As System.Net.WebException
                ' A WebException for an HTTP error status carries a response; it is closed so its
                ' connection is released.
                If ex.Response IsNot Nothing Then ex.Response.Close()
                Show_Download_Log(errmsg)
                Show_Download_Log(ex.Message)
                ShowStatus(DownloadStatus.Error)
                Exit Sub
            End Try

            If FileRes Is Nothing Then
                Show_Download_Log(errmsg)
                ShowStatus(DownloadStatus.Error)
                Exit Sub
            End If

            '读取 Responses if headers available
            Dim header As Net.WebHeaderCollection = FileRes.Headers
            Dim myEnum As IEnumerator = header.GetEnumerator()
            Dim loop1 As Short
            Dim key As String
            Dim values() As String
            Show_Download_Log("    HTTP/" & FileRes.ProtocolVersion.ToString & "  " & FileRes.StatusCode & "  " & FileRes.StatusDescription)
            ' The enumerator only counts the headers; loop1 picks each key by its position, and
            ' only the first value of each header is logged.
            While myEnum.MoveNext()
                key = header.GetKey(loop1)
                values = header.GetValues(key)
                Show_Download_Log("    " & key & ": " & values(0))
                loop1 += 1
            End While

            ' ContentLength is -1 when the header is absent; the target then becomes -1, or 0
            ' after Ceiling in the unregistered branch, and the loop ends after its first write.
            Dim FileSize As Double = FileRes.ContentLength
            ' When the registration check returns False the target is 30% of the size: a
            ' 10,000,000-byte file gives 3,000,000, and copying stops at the first chunk that
            ' reaches it.
            If reg注册.软件是否注册 = False Then
                VideoTotalBytes = System.Math.Ceiling(FileSize * 0.3)
            Else
                VideoTotalBytes = FileSize
            End If


            Dim CurByte As Long = 0
            Dim ReadFromRes As IO.Stream = FileRes.GetResponseStream()
            Dim myFileStream As IO.Stream

            ' Second stop check, after the headers but before any file is created, so a stop here
            ' leaves no file behind.
            If _downloadStop = True Then
                ShowStatus(DownloadStatus.Stop)
                ReadFromRes.Close()
                Exit Sub
            End If

            Try
                If Not IO.Directory.Exists(Path_DownloadTempDirectory) Then
                    IO.Directory.CreateDirectory(Path_DownloadTempDirectory)
                End If
                ' FileMode.Create replaces an older file with the same title, so two jobs whose
                ' titles filter to the same text write to the same path.
                DownloadFullName = Path_DownloadTempDirectory & VideoTitle & ".flv"
                myFileStream = New IO.FileStream(DownloadFullName, IO.FileMode.Create)
            Catch ex As IO.IOException
                Show_Download_Log(ex.Message)
                ShowStatus(DownloadStatus.Error)
                ReadFromRes.Close()
                Exit Sub
            End Try

            Dim _totalBytes As Long = 0
            ' Buffer of 4097 bytes; each Read may return fewer, and CurByte holds the real count.
            Dim buflen As Integer = 4096 + 1
            Dim byteBuf(0 To buflen - 1) As Byte
            ' The first chunk is read before the loop, so Downloading is only shown once the
            ' stream has delivered data.
            CurByte = ReadFromRes.Read(byteBuf, 0, byteBuf.Length)
            ShowStatus(DownloadStatus.Downloading)

            While CurByte > 0
                ' Polled once per chunk; both streams are closed before leaving.
                If _downloadStop = True Then
                    ShowStatus(DownloadStatus.Stop)
                    ReadFromRes.Close()
                    myFileStream.Close()
                    Exit Sub
                End If

                _totalBytes = CurByte + _totalBytes
                VideoDownloadBytes = _totalBytes
                ' Lets pending window messages run between chunks, so the row can repaint and the
                ' stop flag can be changed during a long loop.
                System.Windows.Forms.Application.DoEvents()
                Try
                    myFileStream.Write(byteBuf, 0, CurByte)
                    ' The chunk is written before the comparison, so the file can pass the target
                    ' by up to one buffer; a Read that returns 0 at end of stream also ends the
                    ' loop.
                    If _totalBytes >= VideoTotalBytes Then
                        Exit While
                    Else
                        CurByte = ReadFromRes.Read(byteBuf, 0, byteBuf.Length)
                    End If
                Catch ex As Exception
                    ShowStatus(DownloadStatus.Error)
                    Show_Download_Log(ex.Message)
                    ReadFromRes.Close()
                    myFileStream.Close()
                    Exit Sub
                End Try
            End While
     
            ' Complete is logged and the URL recorded as a success before the streams close and
            ' before conversion starts.
            ShowStatus(DownloadStatus.Complete)
            ReadFromRes.Close()
            myFileStream.Close()

            ' Conversion gets the same row and is called inline, so StartDownload returns only
            ' after StartConvert does.
            Dim Convert As New VideoConvert(_downloadListViewItem)
            Convert.StartConvert()
        Catch ex As Exception
            ShowStatus(DownloadStatus.Error)
            Show_Download_Log(ex.Message)
        End Try
    End Sub

    Public Sub Show_Download_Log(ByVal content As String)
        ' Each entry is the current date and time, two spaces, the text and CRLF; the setter
        ' copies the whole growing log to the row each time.
        DownloadLog &= Now() & "  " & content & vbCrLf
    End Sub

    Private Sub ShowStatus(ByVal status As DownloadStatus)
        ' The status goes through the setter first, so the row changes before any log line is
        ' added.
        VideoDownloadStatus = status

        Select Case status
            Case DownloadStatus.Error
                ' Error adds no log line of its own; every caller logs its own message next to it.
                func.RP.DownloadErrorUrl_Add(_downloadURL)

            Case DownloadStatus.Requesting
                Show_Download_Log("Connecting to " & _downloadURL)

            Case DownloadStatus.Downloading
                Show_Download_Log("Downloading")

            Case DownloadStatus.Stop
                Show_Download_Log("Abort download")

            Case DownloadStatus.Complete
                Show_Download_Log("Complete")
                func.RP.DownloadSuccessUrl_Add(_downloadURL)
        End Select

    End Sub
#End Region


End Class
