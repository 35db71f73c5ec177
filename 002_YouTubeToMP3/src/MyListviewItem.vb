' Represents one row of the download list. It keeps the job's URL, title, file paths, byte counts,
' logs and status, and mirrors them into the row's sub-items. The status setters also set
' ImageIndex and the progress text, and ConvertStatus updates counters on func.RP. A row made with
' a URL owns a VideoDownload that is handed this row, and StartDownload and StopDownload drive it.
' A row made with only a title is for conversion alone.
Imports System

Public Class MyListviewItem
    Inherits System.Windows.Forms.ListViewItem

    Private _url As String = ""
    Private _title As String = ""
    Private _fullname As String = ""
    Private _music_fullname As String = ""
    Private _video_download As VideoDownload = Nothing
    Private _download_status As DownloadStatus = DownloadStatus.Stop
    Private _convert_status As ConvertStatus = ConvertStatus.Converting
    Private _videoTotalBytes As Double = 0
    Private _downloadTotalBytes As Double = 0
    Private _downloadlog As String
    Private _convertlog As String

    Public Property DownloadLog() As String
        Get
            Return _downloadlog
        End Get
        Set(ByVal value As String)
            _downloadlog = value
        End Set
    End Property


    Public Property ConvertLog() As String
        Get
            Return _convertlog
        End Get
        Set(ByVal value As String)
            _convertlog = value
        End Set
    End Property


    Public Property VideoTotalBytes() As Double
        Get
            Return _videoTotalBytes
        End Get
        Set(ByVal value As Double)
            _videoTotalBytes = value
            ' Setting the total resets the progress text to zero of that total. Assign it before
            ' VideoDownloadBytes, which reads it to build the "downloaded / total" text.
            Me.SubItems(Position_Download.Progress).Text = "0kib  / " + func.Format_Output_Size(value, 1)
        End Set
    End Property

    Public Property VideoDownloadBytes() As Double
        Get
            Return _downloadTotalBytes
        End Get
        Set(ByVal value As Double)
            _downloadTotalBytes = value
            Me.SubItems(Position_Download.Progress).Text = func.Format_Output_Size(value, 1) + " / " + func.Format_Output_Size(Me.VideoTotalBytes, 1)
        End Set
    End Property


    Public Property ConvertStatus() As ConvertStatus
        Get
            Return _convert_status
        End Get
        Set(ByVal value As ConvertStatus)
            _convert_status = value
            ' The enum's numeric value is used directly as the image index, and DownloadStatus
            ' does the same. The list view's image list therefore has to match the order of both
            ' enums.
            Me.ImageIndex = value
            With Me.SubItems(Position_Download.Progress)
                Select Case value
                    Case ConvertStatus.Error
                        .Text = Lang.sError
                        ' The counters rise on every assignment of Error or Complete, so setting
                        ' the same status twice counts it twice.
                        func.RP.ConvertErrorCount_Add()
                    Case ConvertStatus.Complete
                        .Text = Lang.sComplete
                        If func.Config_ConvertPlaySound = True Then func.PlaySound()
                        func.RP.ConvertSuccessCount_Add()
                    Case ConvertStatus.Converting
                        .Text = Lang.sConverting
                End Select
            End With
        End Set
    End Property

    Public Property DownloadStatus() As DownloadStatus
        Get
            Return _download_status
        End Get
        Set(ByVal value As DownloadStatus)
            _download_status = value
            Me.ImageIndex = value
            With Me.SubItems(Position_Download.Progress)
                ' Only Requesting, Complete and Error change the text; any other value, such as
                ' Stop, leaves the previous progress text in place.
                Select Case value
                    Case DownloadStatus.Requesting
                        .Text = Lang.sRequesting
                    Case DownloadStatus.Complete
                        .Text = Lang.sComplete
                    Case DownloadStatus.Error
                        .Text = Lang.sError
                End Select
            End With
        End Set
    End Property

    Public Property URL() As String
        Get
            Return _url
        End Get
        Set(ByVal value As String)
            _url = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            ' Only the stored title is trimmed; the sub-item shows the value exactly as given.
            _title = value.Trim
            Me.SubItems(Position_Download.FileName).Text = value
        End Set
    End Property

    Public Property FullNameMusic() As String
        Get
            Return _music_fullname
        End Get
        Set(ByVal value As String)
            _music_fullname = value
        End Set
    End Property

    Public Property FullName() As String
        Get
            Return _fullname
        End Get
        Set(ByVal value As String)
            _fullname = value
        End Set
    End Property

    Public Sub New(ByVal video_title As String, ByVal video_url As String)
        Me.URL = video_url
        ' The download object is handed this row along with the URL and title.
        _video_download = New VideoDownload(Me, video_url, DownloadFrom.Download, video_title)
        ' The file-name and progress sub-items are added while Title is still empty. This must
        ' happen before Title is set, because its setter writes into the FileName sub-item, which
        ' must already exist.
        Me.SubItems.Add(Me.Title)
        Me.SubItems.Add("--")
        Me.Title = video_title
    End Sub

    ''' <summary>
    ''' Conversion-only row with no VideoDownload; StopDownload and StartDownload leave it as it is.
    ''' </summary>
    Public Sub New(ByVal video_title As String)
        Me.SubItems.Add(Me.Title)
        Me.SubItems.Add(Lang.sConverting)
        Me.Title = video_title
        ' Assigning through the property, not the field, also sets ImageIndex and writes the
        ' converting text again.
        Me.ConvertStatus = YouTube_To_MP3.ConvertStatus.Converting
    End Sub

    Public Sub StopDownload()
        If _video_download Is Nothing Then Exit Sub
        ' Only raises the flag; no thread is waited on here.
        _video_download.DownloadStop = True
    End Sub

    ''' <summary>
    ''' Runs the item's download off the UI thread, clearing an earlier stop request first.
    ''' </summary>
    Public Sub StartDownload()
        If _video_download Is Nothing Then Exit Sub
        _video_download.DownloadStop = False
        ' Each call starts a new thread on the same VideoDownload instance.
        Dim thread As Threading.Thread = New Threading.Thread(AddressOf _video_download.StartDownload)
        thread.Start()
    End Sub


End Class
