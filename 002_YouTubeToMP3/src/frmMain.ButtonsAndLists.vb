' Partial form code for the main window that strips the standard frame, lays out the download,
' music and search lists, lets the user drag the window by its top panel, and reacts to its
' buttons. Init must run after the form's handle exists, because NoneBorder calls SetWindowLong on
' Me.Handle. URLs typed by the user go through Add_To_Download into AddToDownload, where each new
' MyListviewItem starts its own download; local files go through AddLocalFile into _AddLocalFile,
' which converts them on a worker thread. The flags ismove, mouse_offset and showUnregNote are
' shared across these handlers, and the remaining handlers swap button images for the normal,
' hover and pressed states.
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '-----------------窗体变为无标题栏--------------------
    Private Sub NoneBorder()

        ' GWL_STYLE selects the window style slot for SetWindowLong.
        Const GWL_STYLE As Integer = (-16)

        Dim WS_SYSMENU As Integer = &H80000
        Dim WS_MINIMIZEBOX As Integer = 131072

        ' Starting from 0 replaces the whole style rather than adding to it. The result is 0 Or
        ' &H80000 Or &H20000 = &HA0000, so the caption and border bits are dropped while the
        ' system menu and minimize box are kept.
        Dim lngStyle As Integer

        lngStyle = 0

        SetWindowLong(New HandleRef(Me, Me.Handle), GWL_STYLE, lngStyle Or WS_SYSMENU Or WS_MINIMIZEBOX)
    End Sub

    '---------------启动初始化--------------
    Sub Init()
        ' Any exception here is swallowed, so a failure partway through silently skips the rest of
        ' the setup below it.
        Try
            NotifyIcon1.Text = func.AppName

            Me.Height = func.frmHeightSmall ''窗体高度

            NoneBorder()

            With ListView_Download
                ' The two-argument If falls back to Color.Empty when the configured colour is
                ' Nothing; the same pattern applies to the location.
                .BackColor = If(func.Listview_bgColor, Color.Empty)
                ' All three list views get the same location, so they sit on top of each other and
                ' only the visible one shows.
                .Location = If(func.Listview_location, Point.Empty)

                With .Columns
                    .Add("#", 20)
                    .Add("File Name", 190)
                    .Add("Progress", 110)
                End With
            End With

            With ListView_MyMusic
                .BackColor = If(func.Listview_bgColor, Color.Empty)
                .Location = If(func.Listview_location, Point.Empty)

                With .Columns
                    .Add("File Name", 220)
                    .Add("Size", 80)
                End With
                ' My Music and Search start hidden, leaving the download list as the one shown
                ' after Init.
                .Visible = False
            End With

            With ListView_Search
                .BackColor = If(func.Listview_bgColor, Color.Empty)
                .Location = If(func.Listview_location, Point.Empty)

                With .Columns
                    .Add("File Name", 300)
                End With
                .Visible = False
            End With

            With PictureBox_Start
                .Height = 240
                .Width = 326
                .Image = My.Resources.start_pic
                ' With AutoSize the control resizes to the image, so the Height and Width set just
                ' above are overridden once the image is assigned.
                .SizeMode = PictureBoxSizeMode.AutoSize
            End With
        Catch ex As Exception

        End Try
    End Sub


#Region "框体移动"

    Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Top.MouseDown
        ismove = True
        ' Stores the cursor's distance from the form's top-left corner in screen coordinates. For
        ' example, with the form at (100,50) and the cursor at (130,60), the offset is (30,10).
        mouse_offset = New Point(MousePosition.X - Me.Left, MousePosition.Y - Me.Top)
    End Sub

    Private Sub frmMain_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Top.MouseUp
        ismove = False
    End Sub

    Private Sub frmMain_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Top.MouseMove
        Try
            ' Dragging works with either the left or the right button, and only while ismove is
            ' set by a MouseDown on Panel_Top.
            If ismove AndAlso (e.Button = Windows.Forms.MouseButtons.Left Or e.Button = Windows.Forms.MouseButtons.Right) Then
                Dim p As Point = Sender.findform.MousePosition
                ' Subtracting the stored offset keeps the grab point under the cursor. With offset
                ' (30,10) and the cursor at (200,90), the form moves to (170,80).
                p.Offset(-mouse_offset.X, -mouse_offset.Y)
                Me.Location = p
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


    '----------------清空程序生成的临时文件------------------
    Sub ClearDownloadTempDirectory()
        Try
            Dim filedir As String = func.Path_DownloadTempDirectory
            If IO.Directory.Exists(filedir) Then
                Dim fileNames() As String = IO.Directory.GetFiles(filedir)

                ' Only files directly inside the temp directory are deleted; subdirectories are
                ' left alone.
                For Each filePath In fileNames
                    ' Each file has its own Try, so one locked or undeletable file does not stop
                    ' the rest from being removed.
                    Try
                        IO.File.Delete(filePath)
                    Catch ex As Exception

                    End Try
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    '-------------------退出程序--------------------
    Sub AppExit()
        Try
            ' The tray icon is hidden first so it does not linger in the notification area after
            ' the process ends.
            NotifyIcon1.Visible = False

            Me.Hide()  ''隐藏窗体
            func.SaveConfig()

            ClearDownloadTempDirectory()
            ' Passes reg注册.用户的邮件 to func.RP.StartReport as the last step before exit.
            func.RP.StartReport(reg注册.用户的邮件)
        Catch ex As Exception
        Finally
            End
        End Try
    End Sub

    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        Me.WindowState = FormWindowState.Minimized
        func.frmMain_Status = FrmMainStatus.min
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' When asking is enabled, a Cancel in frmCloseAction aborts the close completely; any
        ' other result continues to the tray-or-exit choice below.
        If func.Config_AskWhenClose Then
            If frmCloseAction.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Closing to tray only hides the form and records the hidden state; the process keeps
        ' running and the balloon tip shows for 1000 ms.
        If func.Config_AppCloseToTray Then
            Me.Hide()
            func.frmMain_Status = FrmMainStatus.hide
            NotifyIcon1.ShowBalloonTip(1000, func.AppName, Lang.msg6, ToolTipIcon.Info)
        Else
            AppExit()
        End If
    End Sub

    Private Sub btnMin_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMin.MouseDown
        ' The mini, max, volume, info-close, options and help buttons follow one image scheme:
        ' suffix 1 is the normal image (set on leave and on release), 2 is hover (set on enter),
        ' and 3 is pressed (set on mouse down).
        btnMin.Image = My.Resources.main_mini3

    End Sub

    Private Sub btnMin_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.MouseEnter
        btnMin.Image = My.Resources.main_mini2
    End Sub

    Private Sub btnMin_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.MouseLeave
        btnMin.Image = My.Resources.main_mini1
    End Sub

    Private Sub btnMin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnMin.MouseUp

        btnMin.Image = My.Resources.main_mini1
    End Sub

    Private Sub btnClose_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnClose.MouseDown
        btnClose.Image = My.Resources.main_max3
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter
        btnClose.Image = My.Resources.main_max2
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.Image = My.Resources.main_max1
    End Sub

    Private Sub btnClose_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnClose.MouseUp
        btnClose.Image = My.Resources.main_max1
    End Sub

    Private Sub btnVolumeUp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnVolumeUp.MouseDown
        btnVolumeUp.Image = My.Resources.volume_up3
    End Sub

    Private Sub btnVolumeUp_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolumeUp.MouseEnter
        btnVolumeUp.Image = My.Resources.volume_up2
    End Sub

    Private Sub btnVolumeUp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolumeUp.MouseLeave
        btnVolumeUp.Image = My.Resources.volume_up1
    End Sub

    Private Sub btnVolumeUp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnVolumeUp.MouseUp
        btnVolumeUp.Image = My.Resources.volume_up1
    End Sub

    Private Sub btnVolumeDown_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnVolumeDown.MouseDown
        btnVolumeDown.Image = My.Resources.volume_down3
    End Sub

    Private Sub btnVolumeDown_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolumeDown.MouseEnter
        btnVolumeDown.Image = My.Resources.volume_down2
    End Sub

    Private Sub btnVolumeDown_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolumeDown.MouseLeave
        btnVolumeDown.Image = My.Resources.volume_down1
    End Sub

    Private Sub btnVolumeDown_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnVolumeDown.MouseUp
        btnVolumeDown.Image = My.Resources.volume_down1
    End Sub

    Private Sub btnRemove_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.MouseLeave
        ' Only leave and release are handled for btnRemove here, and both restore the normal
        ' image.
        btnRemove.Image = My.Resources.main_list_remove1
    End Sub

    Private Sub btnRemove_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnRemove.MouseUp
        btnRemove.Image = My.Resources.main_list_remove1
    End Sub

    Private Sub btnSearch_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSearch.MouseDown
        ' The search button uses the same main_search_button23 image for both hover and pressed.
        btnSearch.Image = My.Resources.main_search_button23
    End Sub

    Private Sub btnSearch_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.MouseEnter
        btnSearch.Image = My.Resources.main_search_button23
    End Sub

    Private Sub btnSearch_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.MouseLeave
        btnSearch.Image = My.Resources.main_search_button1
    End Sub

    Private Sub btnSearch_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnSearch.MouseUp
        btnSearch.Image = My.Resources.main_search_button1
    End Sub

    Private Sub btnInfoClose_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnInfoClose.MouseDown
        btnInfoClose.Image = My.Resources.main_infobox_close3
    End Sub

    Private Sub btnInfoClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfoClose.MouseEnter
        btnInfoClose.Image = My.Resources.main_infobox_close2
    End Sub

    Private Sub btnInfoClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfoClose.MouseLeave
        btnInfoClose.Image = My.Resources.main_infobox_close1
    End Sub

    Private Sub btnInfoClose_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnInfoClose.MouseUp
        btnInfoClose.Image = My.Resources.main_infobox_close1
    End Sub

    Private Sub btnOptions_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOptions.MouseDown
        btnOptions.Image = My.Resources.main_options3
    End Sub

    Private Sub btnOptions_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.MouseEnter
        btnOptions.Image = My.Resources.main_options2
    End Sub

    Private Sub btnOptions_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.MouseLeave
        btnOptions.Image = My.Resources.main_options1
    End Sub

    Private Sub btnOptions_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnOptions.MouseUp
        btnOptions.Image = My.Resources.main_options1
    End Sub

    Private Sub btnHelp_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnHelp.MouseDown
        btnHelp.Image = My.Resources.main_help3
    End Sub

    Private Sub btnHelp_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.MouseEnter
        btnHelp.Image = My.Resources.main_help2
    End Sub

    Private Sub btnHelp_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.MouseLeave
        btnHelp.Image = My.Resources.main_help1
    End Sub

    Private Sub btnHelp_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnHelp.MouseUp
        btnHelp.Image = My.Resources.main_help1
    End Sub

    Private Sub picLogo_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLogo.MouseDown
        ' The logo uses logo2 for both hover and pressed, and logo1 otherwise.
        picLogo.Image = My.Resources.logo2
    End Sub

    Private Sub picLogo_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.MouseEnter
        picLogo.Image = My.Resources.logo2
    End Sub

    Private Sub picLogo_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogo.MouseLeave
        picLogo.Image = My.Resources.logo1
    End Sub

    Private Sub picLogo_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picLogo.MouseUp
        picLogo.Image = My.Resources.logo1
    End Sub


#Region "开始下载列表"

    Sub Add_To_Download()
        Try
            Dim URL As String = Me.txtURL.Text.Trim

            ' An empty or whitespace-only entry does nothing.
            If URL = "" Then Exit Sub

            ' Only text containing a watch link or a user-page path is treated as a download.
            ' Anything else becomes a search key, the search tab is selected, and Search runs.
            If URL.Contains("youtube.com/watch?") Or URL.Contains("youtube.com/user/") Then
                ' The untrimmed text box contents are passed on, not the trimmed URL checked
                ' above.
                AddToDownload(Me.txtURL.Text)
            Else
                txtSearchKey.Text = URL
                ChangeTabStatus(TabStatus.search)
                Search()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' 添加到下载列表
    ''' </summary>
    ''' <param name="URL"></param>
    ''' <param name="Title">添加后创建的item的名称</param>
    ''' <remarks></remarks>
    Public Sub AddToDownload(ByVal URL As String, Optional ByVal Title As String = "")
        Try
            ' Both dialogs are modal and run before the item is created. frmAdv appears unless the
            ' don't-ask option is set, and frmUnregNote appears on every call while reg注册.软件是否注册
            ' is False.
            If func.Config_ConvertAdvDontAskMe = False Then
                frmAdv.ShowDialog()
            End If


            If reg注册.软件是否注册 = False Then
                frmUnregNote.ShowDialog()
            End If

            HideStartPic()

            If Title = "" Then
                ' The default title joins the current year, month, day, hour, minute and second
                ' with no separators and no zero-padding.
                Title = Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second
            End If

            Dim item As New MyListviewItem(Title, URL)
            With ListView_Download
                .BeginUpdate()
                ' The item is added to the list before StartDownload is called, so it is already
                ' visible when the download begins.
                .Items.AddRange(New ListViewItem() {item})
                .EndUpdate()
            End With

            item.StartDownload()
            ChangeTabStatus(TabStatus.download)

        Catch ex As Exception

        End Try
    End Sub

    Sub StopDownload()
        With ListView_Download

            ' Returns without doing anything when nothing is selected. The For Each below casts
            ' each selected item to MyListviewItem, so every item in this list must be of that
            ' type.
            If .SelectedItems.Count = 0 Then Exit Sub

            For Each m As MyListviewItem In .SelectedItems
                m.StopDownload()
            Next

        End With
    End Sub

    Sub StartDownload()
        With ListView_Download

            If .SelectedItems.Count = 0 Then Exit Sub

            For Each m As MyListviewItem In .SelectedItems
                m.StartDownload()
            Next

        End With
    End Sub

    ''' <summary>
    ''' 删除选定的文件
    ''' </summary>
    ''' <remarks></remarks>
    Sub Remove()
        With ListView_Download

            If .SelectedItems.Count = 0 Then Exit Sub

            ' When Config_DownloadAskDelete is set, the items are removed only if the user answers
            ' yes to Lang.msg7. Otherwise they are removed immediately.
            If func.Config_DownloadAskDelete Then
                If func.myMsgBoxYesNo(Lang.msg7) Then
                    _remove()
                End If
            Else
                _remove()
            End If

        End With
    End Sub

    Sub _remove()
        Try
            With ListView_Download

                .BeginUpdate()
                For Each item As MyListviewItem In .SelectedItems
                    ' Removes the items from the list only; no file on disk is touched, unlike
                    ' _delete in My Music.
                    .Items.Remove(item)
                Next
                .EndUpdate()

            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region


#Region "MyMusic"


    Sub Delete()
        Try
            With ListView_MyMusic

                If .SelectedItems.Count = 0 Then Exit Sub

                Dim SelectedItemCount As Integer = .SelectedItems.Count

                ' The "#" placeholder in Lang.msg8 is replaced by the selection count; for
                ' example, three selected files turn "#" into "3".
                Dim msg As String = Lang.msg8.Replace("#", SelectedItemCount) '是否删除所选的 XXX 个文件，

                If func.Config_MymusicDeleteAsk Then
                    If func.myMsgBoxYesNo(msg) Then
                        _delete()
                    End If
                Else
                    _delete()
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Sub _delete()
        Try
            With ListView_MyMusic
                ' Walks from the last index down to 0, so removing an item never shifts the
                ' indices still to be visited.
                Dim i As Int16 = .Items.Count - 1
                Do While i >= 0
                    If .Items.Item(i).Selected Then
                        Try
                            ' Each item's Tag holds the file path. The file is deleted before the
                            ' item is removed, so if the delete throws, the item stays in the list
                            ' and the loop moves on.
                            Dim fname As String = .Items.Item(i).Tag.ToString.Trim
                            System.IO.File.Delete(fname)

                            .Items.Item(i).Remove()
                        Catch ex As Exception

                        End Try
                    End If

                    i = i - 1
                Loop
            End With
        Catch ex As Exception
        End Try
    End Sub


    Sub AddLocalFile()
        Try
            Dim fd As New OpenFileDialog()
            With fd
                .Title = Lang.msg9
                ' The dialog accepts only .flv files, one at a time.
                .Filter = "YouTube video|*.flv"
                .Multiselect = False
                showUnregNote = False

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    _AddLocalFile(.FileName)

                    showUnregNote = False
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Sub _AddLocalFile(ByVal fileName As String)
        Try
            If func.Config_ConvertAdvDontAskMe = False Then
                With frmAdv
                    .ShowDialog()
                End With
            End If

            ' showUnregNote limits the unregistered note to once per reset of the flag: once
            ' shown, it is set True, and later calls skip the note until the flag is cleared
            ' again.
            If reg注册.软件是否注册 = False AndAlso Not showUnregNote Then
                With frmUnregNote
                    .ShowDialog()
                    showUnregNote = True
                End With
            End If

            ' The list shows the file name without its extension, while FullName keeps the full
            ' path for the converter.
            Dim item As MyListviewItem = New MyListviewItem(IO.Path.GetFileNameWithoutExtension(fileName))
            item.FullName = fileName

            With ListView_Download
                .BeginUpdate()
                .Items.AddRange(New ListViewItem() {item})
                .EndUpdate()

                ' Conversion runs on a new thread, started only after the item is in the list, so
                ' the UI thread is not blocked while the item's progress can be shown.
                Dim co As VideoConvert = New VideoConvert(item)
                Dim thread As Threading.Thread = New Threading.Thread(AddressOf co.StartConvert)
                thread.Start()
            End With
        Catch ex As Exception

        End Try
    End Sub

    Sub LoadMyMusic()
        ' _LoadMyMusic runs on a separate thread, so LoadMyMusic returns immediately without
        ' waiting for the list to load.
        Dim thread As Threading.Thread = New Threading.Thread(AddressOf _LoadMyMusic)
        thread.Start()
    End Sub
#End Region

End Class
