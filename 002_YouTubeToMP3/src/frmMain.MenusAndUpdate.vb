' Event handlers for the main window's context menus, search and URL boxes, volume popup and
' update check, most of which hand off to routines elsewhere in frmMain or to func. Each context
' menu's Opening handler enables items from the current selection, so the click handlers that
' follow mostly act on selected items. Volume buttons only move tbVolume, whose change handler
' pushes the value into MyPlayer1 and func.Config_Volume. CheckedUpdate reads the XML at
' func.WebUpdate, may clear registration, saves the debug flag and, on a newer AppID, uses
' Me.Invoke to run the upgrade prompt, which can start the updater and end the program.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Listview Download"

    ''' <summary>
    ''' Opens the Tag of each selected search result through func.OpenWeb, reading Tag as a String;
    ''' the Try wraps the whole loop, so one failure silently skips every remaining selection.
    ''' </summary>
    Private Sub OpenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem1.Click
        Try
            With ListView_Search
                If .SelectedItems.Count = 0 Then
                    Exit Sub
                End If
                For i As Short = 0 To .Items.Count - 1
                    If .Items.Item(i).Selected Then
                        Dim webInfo As String = .Items.Item(i).Tag
                        func.OpenWeb(webInfo)
                    End If
                Next
            End With
        Catch ex As Exception

        End Try


    End Sub

    Private Sub PlayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayToolStripMenuItem.Click
        Play()
    End Sub

    Private Sub OpenFolderToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderToolStripMenuItem1.Click
        func.OpenFolder(func.Config_ConvertPath)
    End Sub

    ''' <summary>
    ''' Starts label editing on each selected My Music item; ListViewItem.BeginEdit throws
    ''' InvalidOperationException when the list's LabelEdit is off, and the empty Catch hides that.
    ''' </summary>
    Private Sub RenameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem.Click
        Try
            With ListView_MyMusic
                For i As Short = 0 To .Items.Count - 1
                    If .Items.Item(i).Selected Then
                        .Items.Item(i).BeginEdit()
                    End If
                Next
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Delete()
    End Sub

#End Region

#Region "Listview Download"
    ''' <summary>
    ''' Enter in the URL box queues the URL the same way btnStart does.
    ''' </summary>
    Private Sub txtURL_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtURL.KeyDown
        If e.KeyCode = Keys.Enter Then
            Add_To_Download()

        End If
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region "Listview Search"
    Private Sub txtSearchLocal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearchLocal.KeyDown
        If e.KeyCode = Keys.Enter Then
            SearchLocal()
        End If
    End Sub

    Private Sub ListView_Search_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_Search.DoubleClick
        AddToDownloadFromSearch()
    End Sub
#End Region


#Region "Volume"
    ''' <summary>
    ''' The volume panel acts as a popup: it closes when the trackbar loses focus or, through
    ''' Panel_Download_Click, when the download panel is clicked.
    ''' </summary>
    Private Sub tbVolume_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbVolume.LostFocus
        Panel_Volume.Visible = False
    End Sub

    ''' <summary>
    ''' Handling ValueChanged as well as Scroll lets the programmatic changes made by the volume
    ''' buttons reach the player and the saved setting too; if assigning MyPlayer1.Volume throws,
    ''' func.Config_Volume is left unchanged.
    ''' </summary>
    Private Sub tbVolume_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbVolume.Scroll, tbVolume.ValueChanged
        Try
            MyPlayer1.Volume = tbVolume.Value
            func.Config_Volume = tbVolume.Value
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnVolumeUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolumeUp.Click
        ' Steps up by 5 and snaps to 100 near the top: with Maximum 100, 50 becomes 55 and 97
        ' becomes 100; at Maximum nothing happens.
        If tbVolume.Value < tbVolume.Maximum Then
            If tbVolume.Value + 5 >= tbVolume.Maximum Then
                tbVolume.Value = 100
            Else
                tbVolume.Value += 5
            End If
        End If
    End Sub

    Private Sub btnVolumeDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVolumeDown.Click
        Try
            ' Steps down by 5 and snaps to 0: 40 becomes 35 and 3 becomes 0; at Minimum nothing
            ' happens.
            If tbVolume.Value > tbVolume.Minimum Then
                If tbVolume.Value - 5 <= 0 Then
                    tbVolume.Value = 0
                Else
                    tbVolume.Value -= 5
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Panel_Download_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_Download.Click
        If Panel_Volume.Visible Then
            Panel_Volume.Visible = False
        End If
    End Sub

    Private Sub btnSearchLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchLocal.Click
        SearchLocal()
    End Sub
#End Region

#Region "SimplifiedMenu"
    Private Sub HomePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HomePageToolStripMenuItem.Click
        func.OpenWeb(func.AppWebsite)
    End Sub


    ''' <summary>
    ''' Plays the first selected download: the file name of its FullNameMusic path is matched
    ''' against My Music item texts, added as a new selected item with the full path in Tag when
    ''' absent, or every item with that text is selected when present; then MyPlayer1 loads the
    ''' path. Earlier My Music selections stay selected, and any exception, including a failed
    ''' LoadMP3, is swallowed.
    ''' </summary>
    Sub Play_When_Complete()
        Try
            With ListView_Download
                If .SelectedItems.Count = 0 Then
                    Exit Sub
                End If
                Dim listItem As MyListviewItem
                listItem = .SelectedItems.Item(0)
                Dim fn As String = listItem.FullNameMusic
                ' For a path ending in "\song.mp3" the title compared and shown is "song.mp3".
                Dim fnTitle As String = IO.Path.GetFileName(fn)
                Dim flag As Boolean = False
                With ListView_MyMusic
                    For j As Short = 0 To .Items.Count - 1
                        If .Items.Item(j).Text = fnTitle Then
                            flag = True
                            Exit For
                        End If
                    Next
                    If flag = False Then
                        Dim newItem As New ListViewItem
                        With newItem
                            .Tag = fn
                            .Text = fnTitle
                            .Selected = True
                        End With
                        .Items.AddRange(New ListViewItem() {newItem})
                    Else
                        For Each lvitem As ListViewItem In .Items
                            If lvitem.Text = fnTitle Then
                                lvitem.Selected = True
                            End If
                        Next
                    End If
                End With
                MyPlayer1.FullName = fn
                MyPlayer1.LoadMP3()

            End With
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ListView_Download_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView_Download.DoubleClick
        Play_When_Complete()
    End Sub

    Private Sub Play_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Play_ToolStripMenuItem.Click
        Play_When_Complete()
    End Sub

#End Region

    ''' <summary>
    ''' Searching on every text change means the Enter handler in txtSearchLocal_KeyDown repeats a
    ''' search already run for the same text.
    ''' </summary>
    Private Sub txtSearchLocal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchLocal.TextChanged
        SearchLocal()
    End Sub


    ''' <summary>
    ''' Remove and Show Log need only a selection, but Play is enabled only when the first selected
    ''' item's ConvertStatus is Complete, so Play_When_Complete is offered just for finished
    ''' conversions; that item is cast to MyListviewItem.
    ''' </summary>
    Private Sub CMS_Download_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMS_Download.Opening
        With ListView_Download
            If .SelectedItems.Count = 0 Then
                Play_ToolStripMenuItem.Enabled = False
                RemoveToolStripMenuItem.Enabled = False
                ShowLogToolStripMenuItem.Enabled = False
            Else
                RemoveToolStripMenuItem.Enabled = True
                ShowLogToolStripMenuItem.Enabled = True
                Dim lvitem As MyListviewItem = .SelectedItems.Item(0)
                If lvitem.ConvertStatus = ConvertStatus.Complete Then
                    Play_ToolStripMenuItem.Enabled = True
                Else
                    Play_ToolStripMenuItem.Enabled = False
                End If
            End If
        End With
    End Sub

    Private Sub CMS_MyMusic_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMS_MyMusic.Opening
        With ListView_MyMusic
            If .SelectedItems.Count = 0 Then
                PlayToolStripMenuItem.Enabled = False
                DeleteToolStripMenuItem.Enabled = False
                RenameToolStripMenuItem.Enabled = False
            Else
                PlayToolStripMenuItem.Enabled = True
                DeleteToolStripMenuItem.Enabled = True
                RenameToolStripMenuItem.Enabled = True
            End If
        End With
    End Sub

    Private Sub CMS_Search_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMS_Search.Opening
        With ListView_Search
            If .SelectedItems.Count = 0 Then
                AddToDownloadToolStripMenuItem.Enabled = False
                OpenToolStripMenuItem1.Enabled = False
            Else
                AddToDownloadToolStripMenuItem.Enabled = True
                OpenToolStripMenuItem1.Enabled = True
            End If
        End With
    End Sub

#Region "Update"
    ''' <summary>
    ''' Parameterless delegate type matching the signature of _CheckUpdateComplete.
    ''' </summary>
    Private Delegate Sub DelegateCheckComplete()
    Enum TabStatus
        Download
        MyMusic
        Search
    End Enum
    ''' <summary>
    ''' Waits two seconds, then loads the XML with XmlResolver set to Nothing so no external DTDs or
    ''' entities are fetched. A missing root or child element, an AppDebug value CBool cannot
    ''' convert, or a load failure all fall into the Catch and leave DetectedNewVersion False.
    ''' </summary>
    Public Sub CheckedUpdate()
        System.Threading.Thread.Sleep(2000)
        Try
            Dim XMLDoc As New System.Xml.XmlDocument
            Dim XMLNode As System.Xml.XmlNode

            XMLDoc.XmlResolver = Nothing
            XMLDoc.Load(func.WebUpdate)

            XMLNode = XMLDoc.SelectSingleNode("Zenvitor")
            With XMLNode
                Dim VerNum As String = .Item("AppID").InnerText.Trim
                Dim AppUsers As String = .Item("AppUsers").InnerText.Trim
                func.Debug = CBool(.Item("AppDebug").InnerText.Trim)
                ' Entries are not trimmed after splitting, so from "a, b" the second entry is " b"
                ' with its leading space and compares exactly.
                func.DenyUsers = AppUsers.Split(",")
                ' When reg注册.软件是否注册 is true and reg注册.用户的邮件 equals an entry, reg注册.清除注册信息 is
                ' called once and the loop stops.
                If reg注册.软件是否注册 Then
                    If Not func.DenyUsers Is Nothing Then
                        For Each u In func.DenyUsers
                            If reg注册.用户的邮件 = u Then
                                reg注册.清除注册信息()
                                Exit For
                            End If
                        Next
                    End If
                End If

                ' Written before the version test, so the debug flag is saved even when no newer
                ' version is found.
                ini.WriteINI("Main", "AppDebug", func.Debug, func.Config_FileName)
                ' On a newer AppID the whole fetched document is saved to func.Update_FileName and
                ' the flag is set before Me.Invoke, because the prompt reads it; Invoke runs the
                ' call on the form's UI thread and blocks here until it returns.
                If VerNum > func.AppID Then
                    XMLDoc.Save(func.Update_FileName)
                    func.DetectedNewVersion = True
                    Me.Invoke(CheckUpdateComplete)

                Else
                    func.DetectedNewVersion = False
                End If
            End With

        Catch ex As Exception
            func.DetectedNewVersion = False
        End Try

    End Sub
    ''' <summary>
    ''' Beeps and asks; on Yes starts the updater and stops with End, which terminates the process
    ''' without raising the form's closing events, so NotifyIcon1 is hidden first to keep its tray
    ''' icon from lingering.
    ''' </summary>
    Private Sub _CheckUpdateComplete()
        If func.DetectedNewVersion Then
            Beep()
            If func.myMsgBoxYesNo("A new version of " & func.AppName & " is available." & vbNewLine & "Do you want to upgrade now?") Then
                Dim ps As New Process
                ' With a framework key present the updater runs directly; otherwise the app's own
                ' executable, named from AppName without spaces ("Foo Bar" gives "FooBar.exe"), is
                ' started with the updater name as its argument.
                If InstalledDotNet() Then
                    ps.StartInfo.FileName = "ZenvitorUpdate.exe"
                Else
                    ps.StartInfo.FileName = func.AppName.Replace(" ", "") & ".exe"
                    ps.StartInfo.Arguments = "ZenvitorUpdate.exe"
                End If
                ps.Start()
                NotifyIcon1.Visible = False
                End
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the existence of each key matters: OpenSubKey returns Nothing for a missing key, opened
    ''' keys are closed at once, and the result is True if any of the three is present.
    ''' </summary>
    Private Function InstalledDotNet() As Boolean
        Dim reg20, reg30, reg35 As Microsoft.Win32.RegistryKey
        Dim HKLM As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine
        reg20 = HKLM.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v2.0.50727", False)
        reg30 = HKLM.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.0", False)
        reg35 = HKLM.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5", False)
        For Each k In {reg20, reg30, reg35}
            If k IsNot Nothing Then k.Close()
        Next
        If reg20 Is Nothing And reg30 Is Nothing And reg35 Is Nothing Then
            Return False
        Else
            Return True
        End If

    End Function

#End Region


    Private Sub btnOpenConvertFolder_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btnOpenConvertFolder.LinkClicked
        func.OpenFolder(func.Config_ConvertPath)
    End Sub


    ''' <summary>
    ''' Reuses the upgrade prompt when an earlier CheckedUpdate found a newer version, calling it
    ''' directly since a menu click already runs on the UI thread; otherwise shows Lang.msg10.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        If func.DetectedNewVersion Then
            _CheckUpdateComplete()
        Else
            func.myMsgBox(Lang.msg10, frmConfirmationOKonly.Stly.OKImage)
        End If
    End Sub

    Private Sub btnStart_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.MyClick
        Add_To_Download()
    End Sub

    ''' <summary>
    ''' Shows the default frmOptions instance modally, centred over this form; only its OK button
    ''' writes the settings back.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        frmOptions.StartPosition = FormStartPosition.CenterParent
        frmOptions.ShowDialog()
    End Sub
End Class
