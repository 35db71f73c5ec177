' Fetches a video's direct file address, thumbnail, thumbnail address and title for a URL typed
' into the form, and shows them. A button click clears the outputs and runs LoadVideo on a new
' thread. LoadVideo asks GarvoVia for the info and, for YouTube links, takes the fields from
' cYoutube instead. That thread writes to the controls directly, which Form1_Load permits by
' switching off cross-thread call checks.
Imports System
Imports System.IO.Stream
Imports System.Net.IPAddress
Imports System.Web
Imports System.PerformanceData
Imports System.Security.Cryptography
Imports System.Threading

Public Class Form1

#Region " 属性窗体 "

    ''' <summary>
    ''' Only fills the site list on load; LoadVideo builds its own instance for each request.
    ''' </summary>
    Dim Video As New GarvoVia

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PictureBox1.Image = Nothing : rtbFlv.Clear : rtbPic.Clear : rtbTitle.Clear()
        lblProgress.Text = "获取中..."
        Dim T As New Threading.Thread(AddressOf LoadVideo)
        T.Start()
    End Sub

    Private Sub LoadVideo()
        Dim Video As New GarvoVia
        Video.VideoUrl = TextBox1.Text
        Video.GetInfo(TextBox1.Text, FromType.Download)
        If Video.VideoType = SupportVideoType.Youtube Then
            Dim ytb As New cYoutube(TextBox1.Text.Trim, FromType.Download)
            ytb.GetInfo()
            Video.VideoFlvUrl = ytb.Video_Url_FLV
            Video.VideoImage = ytb.Video_Image
            Video.VideoTitle = ytb.Video_Title
            Video.VideoImageUrl = ytb.Video_ImageUrl
            If ytb.Video_Error Then Video.VideoStatus = ytb.Video_Error_Message
        Else
            ' For other sites, if GetInfo left no file address, this falls back to YouTube_GetUrl
            ' with the flv format.
            If Video.VideoFlvUrl = "" Then
                Video.VideoFlvUrl = Video.YouTube_GetUrl(Video.VideoUrl, YouTubeVideoType.flv)
            End If
        End If

        PictureBox1.Image = Video.VideoImage : rtbFlv.Text = Video.VideoFlvUrl : rtbPic.Text = Video.VideoImageUrl
        rtbTitle.Text = Video.VideoTitle : lblProgress.Text = "完成"
        ' Any non-empty status replaces the "完成" label just set with "获取失败".
        If Video.VideoStatus <> "" Then
            lblProgress.Text = "获取失败"
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False

        With cmbSupport
            .BeginUpdate()
            .Items.Clear()
            Dim i As Int16
            ' UBound is inclusive, so every entry of SupportVideo is added, in array order.
            For i = 0 To UBound(Video.SupportVideo)
                .Items.Add(Video.SupportVideo(i))
            Next i
            .SelectedIndex = 0
            .EndUpdate()
        End With
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If GarvoVia.CheckVideoType(TextBox1.Text.Trim) <> SupportVideoType.Unknow Then
            ' The detected type's integer value is used as the list index, so SupportVideo's order
            ' must match SupportVideoType's order.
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
