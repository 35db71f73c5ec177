Imports System
Imports System.IO.Stream
Imports System.Net.IPAddress
Imports System.Web
Imports System.PerformanceData
Imports System.Security.Cryptography
Imports System.Threading

Public Class Form1

#Region " 属性窗体 "

    Dim VideoType As New GarvoVia

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clear earlier results so a failed run does not show old ones.
        PictureBox1.Image = Nothing : rtbFlv.Clear : rtbPic.Clear : rtbTitle.Clear()
        lblProgress.Text = "获取中..."
        Dim T As New Threading.Thread(AddressOf LoadVideo)
        T.Start()
    End Sub

    Private Sub LoadVideo()
        ' A new instance per run, so nothing carries over from the previous link.
        Dim VideoType As New GarvoVia
        VideoType.VideoUrl = TextBox1.Text
        VideoType.GetInfo(TextBox1.Text, FromType.Download)
        If VideoType.VideoType = SupportVideoType.Youtube Then
            Dim ytb As New cYoutube(TextBox1.Text.Trim, FromType.Download)
            ytb.GetInfo()
            VideoType.VideoFlvUrl = ytb.Video_Url_FLV
            VideoType.VideoImage = ytb.Video_Image
            VideoType.VideoTitle = ytb.Video_Title
            VideoType.VideoImageUrl = ytb.Video_ImageUrl
            If ytb.Video_Error Then VideoType.VideoStatus = ytb.Video_Error_Message
        Else
            ' Fall back only when GetInfo left the flv address empty.
            If VideoType.VideoFlvUrl = "" Then
                VideoType.VideoFlvUrl = VideoType.YouTube_GetUrl(VideoType.VideoUrl, YouTubeVideoType.flv)
            End If
        End If

        PictureBox1.Image = VideoType.VideoImage : rtbFlv.Text = VideoType.VideoFlvUrl : rtbPic.Text = VideoType.VideoImageUrl
        rtbTitle.Text = VideoType.VideoTitle : lblProgress.Text = "完成"
        ' A non-empty status replaces the "完成" set just above.
        If VideoType.VideoStatus <> "" Then
            lblProgress.Text = "获取失败"
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' LoadVideo writes to controls from a worker thread; this disables the check that would
        ' otherwise throw on those calls.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        With cmbSupport
            .BeginUpdate()
            .Items.Clear()
            Dim i As Int16
            For i = 0 To UBound(VideoType.SupportVideo)
                .Items.Add(VideoType.SupportVideo(i))
            Next i
            ' SupportVideo needs at least one entry, or setting index 0 throws.
            .SelectedIndex = 0
            .EndUpdate()
        End With
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If GarvoVia.CheckVideoType(TextBox1.Text.Trim) <> SupportVideoType.Unknow Then
            ' The enum value is used as the list index, so SupportVideoType must follow the order
            ' of SupportVideo.
            cmbSupport.SelectedIndex = CInt(GarvoVia.CheckVideoType(TextBox1.Text.Trim))
        End If
    End Sub

    Private Sub TextBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox1.MouseDown
        TextBox1.Text = ""
    End Sub

#End Region

    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub

End Class
