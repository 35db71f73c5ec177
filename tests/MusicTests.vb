Imports System.ComponentModel
Imports System.IO
Imports YouTube_To_MP3

''' <summary>Local .flv conversion, My music and the player, each test in a music folder of its own.</summary>
Public Class MusicTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so each test gets a fresh GUID-named folder and
    ''' sees only its own files.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "music7-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly SavedPath As String

    Public Sub New()
        App.Start()
        ' The output path is shared with the other test classes, so it is saved here and put back
        ' in Dispose.
        SavedPath = func.Config_ConvertPath
        Directory.CreateDirectory(Dir)
        func.Config_ConvertPath = Dir
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The player button is clicked first, then My music reloads from the restored path, so the
        ' list no longer shows this folder when it is deleted.
        OnUi(Sub() Raise(Main.MyPlayer1.btnPlayStop, "OnClick"))
        func.Config_ConvertPath = SavedPath
        OnUi(Sub() Main._LoadMyMusic())
        Directory.Delete(Dir, True)
    End Sub

    Private Function Tone(ByVal name As String, Optional ByVal seconds As Integer = 2) As String
        Dim f As String = Path.Combine(Dir, name)
        ' A silent mono 22050 Hz source of the given length at 16 kbit/s; ffmpeg picks the output
        ' format from the extension, so this helper makes both .flv and .mp3 files.
        Process.Start("ffmpeg", "-v error -f lavfi -i anullsrc=r=22050:cl=mono -t " & seconds & " -b:a 16k """ & f & """").WaitForExit()
        Return f
    End Function

    ''' <summary>Opens the My music tab by its label, as a user does, and waits for the list to load.</summary>
    Private Sub OpenMyMusic()
        OnUi(Sub()
                 ' Clearing the size label first makes the wait below see this load, not text left
                 ' by an earlier one.
                 Main.lblTotalSize.Text = ""
                 ' Both events a mouse click raises, MouseDown before Click, in the order a real
                 ' click gives them.
                 Raise(Main.lbl_tab_music, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                 Raise(Main.lbl_tab_music, "OnClick")
             End Sub)
        WaitFor(Function() Main.lblTotalSize.Text <> "", "My music did not load")
    End Sub

    Private Sub Choose(ByVal ParamArray names() As String)
        OnUi(Sub()
                 For Each it As ListViewItem In Main.ListView_MyMusic.Items
                     ' Every item is set, so items not named are deselected, and with no names
                     ' nothing stays selected.
                     it.Selected = names.Contains(it.Text)
                 Next
             End Sub)
    End Sub

    ''' <summary>Drops a file on the download list; answers the Advanced dialog and the unregistered note if it shows.</summary>
    Private Function Drop(ByVal file As String) As MyListviewItem
        ' The row is found by its full file path, not by index, so rows from other drops do not
        ' matter.
        Dim row As Func(Of MyListviewItem) = Function() Main.ListView_Download.Items.OfType(Of MyListviewItem)().FirstOrDefault(Function(i) i.FullName = file)
        ' Later because the drop opens modal dialogs; the data carries one path as FileDrop.
        Later(Sub() Raise(Main.ListView_Download, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.All, DragDropEffects.Link)))
        ' The Advanced dialog is awaited on every drop, so callers turn its skip setting off
        ' first.
        Answer(Of frmAdv)(Sub(f) f.Close())
        ' Either the row or the unregistered note may come first, so the wait accepts both instead
        ' of waiting for a note that may not show.
        WaitFor(Function() row() IsNot Nothing OrElse Application.OpenForms.OfType(Of frmUnregNote)().Any(Function(f) f.Visible), "no row")
        ' No row yet means the note is up, so it is answered before the row is awaited.
        If OnUi(row) Is Nothing Then Answer(Of frmUnregNote)(Sub(f) Raise(f.btnLater, "OnClick"))
        WaitFor(Function() row() IsNot Nothing, "no row")
        Return OnUi(row)
    End Function

    <Fact>
    Public Sub ADroppedFlvBecomesAudioInTheOutputFolderAndPlaysFromItsRow()
        Dim ask As Boolean = func.Config_ConvertAdvDontAskMe
        ' Turned off so the Advanced dialog shows for both drops, and restored once both are done.
        func.Config_ConvertAdvDontAskMe = False
        Dim bad As String = Path.Combine(Dir, "bad.flv")
        ' Plain text under an .flv name fails to convert, so its row ends in Error while its log
        ' still holds the Converting line.
        File.WriteAllText(bad, "not a video")
        Dim badRow As MyListviewItem = Drop(bad), row As MyListviewItem = Drop(Tone("tone.flv"))
        func.Config_ConvertAdvDontAskMe = ask
        ' The two conversions may end in either order, so one wait checks both.
        WaitFor(Function() row.ConvertStatus = ConvertStatus.Complete AndAlso badRow.ConvertStatus = ConvertStatus.Error, "conversions did not end")
        Assert.True(File.Exists(Path.Combine(Dir, "tone.mp3")))
        Assert.Contains("Converting...", badRow.ConvertLog)
        OnUi(Sub()
                 row.Selected = True
                 Raise(Main.CMS_Download, "OnOpening", New CancelEventArgs())
                 ' A local file's row has no download: Stop and Start leave it as it is.
                 Main.StopToolStripMenuItem.PerformClick()
                 Main.StartToolStripMenuItem.PerformClick()
                 ' Lang.sComplete is the text shown in the row; "Complete" is the enum value's
                 ' name.
                 Assert.Equal({Lang.sComplete, "Complete"}, {row.SubItems(2).Text, row.ConvertStatus.ToString()})
                 ' Play opens the converted file in the player and selects it in My music.
                 Main.Play_ToolStripMenuItem.PerformClick()
                 Assert.EndsWith("tone.mp3", Main.MyPlayer1.FullName)
                 Assert.Equal("tone.mp3", Main.ListView_MyMusic.SelectedItems(0).Text)
                 row.Selected = False
                 badRow.Selected = True
                 Raise(Main.CMS_Download, "OnOpening", New CancelEventArgs())
                 ' The failed row has no audio, so the menu leaves Play disabled for it.
                 Assert.False(Main.Play_ToolStripMenuItem.Enabled)
                 Main.ListView_Download.Items.Remove(row)
                 Main.ListView_Download.Items.Remove(badRow)
             End Sub)
    End Sub

    <Fact>
    Public Sub MyMusicListsTheAudioOfAnyCaseWithCountAndTotalSize()
        ' New Byte(1535) holds 1536 bytes, 1.5 KiB, and New Byte(2047) 2048 bytes, 2 KiB; together
        ' 3584 bytes, 3.5 KiB, and the .txt counts in neither list nor total.
        File.WriteAllBytes(Path.Combine(Dir, "a.mp3"), New Byte(1535) {})
        File.WriteAllBytes(Path.Combine(Dir, "B.WAV"), New Byte(2047) {})
        File.WriteAllBytes(Path.Combine(Dir, "c.txt"), New Byte(99) {})
        OpenMyMusic()
        OnUi(Sub()
                 ' The upper-case .WAV is listed too, so extensions match regardless of case.
                 Assert.Equal({"a.mp3 1.5KiB", "B.WAV 2KiB"}, Main.ListView_MyMusic.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & " " & i.SubItems(1).Text))
                 Assert.Equal(Lang.msg3 & " 2", Main.lblTotalCount.Text)
                 Assert.Equal(Lang.msg4 & " 3.5KiB", Main.lblTotalSize.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub RenamingInPlaceKeepsTheExtensionAndRenamesTheFile()
        File.WriteAllText(Path.Combine(Dir, "song.mp3"), "")
        OpenMyMusic()
        For Each name In {"tune", "air.mp3"}
            ' "tune" gets the .mp3 added, while "air.mp3" keeps its own and does not become
            ' air.mp3.mp3.
            OnUi(Sub() Raise(Main.ListView_MyMusic, "OnAfterLabelEdit", New LabelEditEventArgs(0, name)))
            Dim shown As String = OnUi(Function() Main.ListView_MyMusic.Items(0).Text)
            Assert.Equal(Path.GetFileNameWithoutExtension(name) & ".mp3", shown)
            ' The folder holds only the one file, so each rename moves it rather than copying it.
            Assert.Equal({shown}, Directory.GetFiles(Dir).Select(Function(f) Path.GetFileName(f)))
        Next
        ' Onto an existing file the rename fails, and the row keeps its name and path.
        File.WriteAllText(Path.Combine(Dir, "taken.mp3"), "")
        OnUi(Sub()
                 ' A rename onto a taken name fails, and both the row's text and its Tag path stay
                 ' the old ones.
                 Raise(Main.ListView_MyMusic, "OnAfterLabelEdit", New LabelEditEventArgs(0, "taken"))
                 Assert.Equal({"air.mp3", Path.Combine(Dir, "air.mp3")}, {Main.ListView_MyMusic.Items(0).Text, CStr(Main.ListView_MyMusic.Items(0).Tag)})
             End Sub)
    End Sub

    <Fact>
    Public Sub PlayingTakesTheFilesLengthAsTheSeekBarsMaximum()
        ' 65 s needs a minutes part: 1 min 5 s, shown as 00:01:05.
        Tone("long.mp3", 65)
        OpenMyMusic()
        Choose("long.mp3")
        OnUi(Sub()
                 Raise(Main.ListView_MyMusic, "OnDoubleClick")
                 Assert.Equal(65, Main.MyPlayer1.TrackBar_PlayerMain.Maximum)
                 Assert.Equal("00:00:00 / 00:01:05", Main.MyPlayer1.lblTime.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub FormatOutputSizeStepsBy1024()
        ' Below 1024 the unit is B; 1536 / 1024 is 1.5 KiB, and 1048576 is 1024 × 1024, shown as
        ' 1MiB with no decimals.
        Assert.Equal("500B", func.Format_Output_Size(500))
        Assert.Equal("1.5KiB", func.Format_Output_Size(1536))
        Assert.Equal("1MiB", func.Format_Output_Size(1048576))
    End Sub

    <Fact>
    Public Sub MusicCanAddedIgnoresTheExtensionsCase()
        Assert.True(func.MusicCanAdded("x.MP3"))
        Assert.True(func.MusicCanAdded("x.Ogg"))
        ' Only the last extension counts, and a bare "mp3" has none.
        Assert.False(func.MusicCanAdded("x.mp3.txt"))
        Assert.False(func.MusicCanAdded("mp3"))
    End Sub

    <Fact>
    Public Sub DeletingAdjacentRowsRemovesEachAfterItsCountedConfirmation()
        For Each n In {"a.mp3", "b.mp3", "c.mp3"}
            File.WriteAllText(Path.Combine(Dir, n), "")
        Next
        OpenMyMusic()
        Choose("a.mp3", "b.mp3")
        Dim ask As Boolean = func.Config_MymusicDeleteAsk
        ' Turned on so the counted confirmation shows, and restored after it is answered.
        func.Config_MymusicDeleteAsk = True
        ' Later because the confirmation is modal; Opening is raised before the click so the
        ' menu's items follow the selection.
        Later(Sub()
                  Raise(Main.CMS_MyMusic, "OnOpening", New CancelEventArgs())
                  Main.DeleteToolStripMenuItem.PerformClick()
              End Sub)
        Dim msg As String = ""
        Answer(Of frmConfirmationYesNo)(Sub(f)
                                            msg = f.lblMsg.Text
                                            Raise(f.btnOK, "OnClick")
                                        End Sub)
        func.Config_MymusicDeleteAsk = ask
        ' The # in the message is replaced by the number of selected rows, here 2.
        Assert.Equal(Lang.msg8.Replace("#", "2"), msg)
        ' Both the list and the folder must hold only c.mp3, so each chosen row was removed and
        ' its file deleted.
        Assert.Equal({"c.mp3"}, OnUi(Function() Main.ListView_MyMusic.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()))
        Assert.Equal({"c.mp3"}, Directory.GetFiles(Dir).Select(Function(f) Path.GetFileName(f)))
    End Sub

    <Fact>
    Public Sub PreviousFromTheThirdTrackPlaysTheSecondAndFromTheFirstTheFirstAgain()
        ' The files are made out of order, yet 2.mp3 is expected at index 1, so the list shows
        ' them in name order.
        Dim second As String = Tone("2.mp3")
        Tone("1.mp3")
        Tone("3.mp3")
        OpenMyMusic()
        Choose("3.mp3")
        OnUi(Sub()
                 Raise(Main.ListView_MyMusic, "OnDoubleClick")
                 Raise(Main.MyPlayer1.btnPlayPre, "OnClick")
             End Sub)
        ' Playback starts after the click returns, so the test polls _isPlaying for up to 5
        ' seconds.
        WaitFor(Function() Main.MyPlayer1._isPlaying, "the previous track did not start", 5)
        OnUi(Sub()
                 Assert.Equal(1, Main.MyPlayer1.Listview_SelectIndex)
                 Assert.Equal(second, Main.MyPlayer1.FullName)
             End Sub)
        Choose("1.mp3")
        OnUi(Sub()
                 Raise(Main.ListView_MyMusic, "OnDoubleClick")
                 Raise(Main.MyPlayer1.btnPlayPre, "OnClick")
             End Sub)
        WaitFor(Function() Main.MyPlayer1._isPlaying, "the first track did not start again", 5)
        ' Previous on the first track stays at index 0 and plays it again instead of wrapping to
        ' the last one.
        OnUi(Sub() Assert.Equal(0, Main.MyPlayer1.Listview_SelectIndex))
    End Sub

End Class
