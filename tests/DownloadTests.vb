Imports System.ComponentModel
Imports System.Reflection
Imports YouTube_To_MP3

''' <summary>Downloads of the web stand-in's watch links, converted to audio, and the video search.</summary>
Public Class DownloadTests

    ''' <summary>
    ''' App.Start runs under a lock and returns at once after its first call, so every test instance
    ''' can call it and the form and proxy are set up only once per run.
    ''' </summary>
    Public Sub New()
        App.Start()
    End Sub

    ''' <summary>The stand-in's watch link for a title of its catalogue.</summary>
    Private Shared Function Link(ByVal title As String) As String
        ' A title's watch id is the first 11 characters of the Base64 SHA-1 of its UTF-8 bytes,
        ' with + and / swapped for - and _, so the tests reach a catalogue entry from its title
        ' alone.
        Using s = Security.Cryptography.SHA1.Create()
            Dim id = Convert.ToBase64String(s.ComputeHash(Text.Encoding.UTF8.GetBytes(title))).Substring(0, 11)
            Return "http://www.youtube.com/watch?v=" & id.Replace("+", "-").Replace("/", "_")
        End Using
    End Function

    ''' <summary>Does what adds a row, answers the Advanced dialog (when asked) and the unregistered note.</summary>
    Private Shared Function Add(ByVal action As Action) As MyListviewItem
        ' The row count before the action is the index the new row takes, as long as rows are
        ' appended at the end.
        Dim n = OnUi(Function() Main.ListView_Download.Items.Count)
        ' Later, not OnUi: the action opens modal dialogs, and a blocking Invoke would not return
        ' until they closed, so the answers below could never be sent.
        Later(action)
        ' The Advanced dialog is awaited only while its skip setting is off; otherwise Answer
        ' would time out after 30 seconds.
        If Not func.Config_ConvertAdvDontAskMe Then Answer(Of frmAdv)(Sub(f) Raise(f.btnCancel, "OnClick"))
        ' The unregistered note is expected on every call, so a run where it does not show ends in
        ' a TimeoutException.
        Answer(Of frmUnregNote)(Sub(f) Raise(f.btnLater, "OnClick"))
        WaitFor(Function() Main.ListView_Download.Items.Count > n, "no row was added")
        Return OnUi(Function() CType(Main.ListView_Download.Items(n), MyListviewItem))
    End Function

    ''' <summary>Opens the download list's menu on the row and clicks an item.</summary>
    Private Shared Sub Menu(ByVal item As ToolStripMenuItem, ByVal row As MyListviewItem)
        ' Clearing the selection first makes the menu act on this row alone; Menu touches
        ' controls, so callers run it on the UI thread through OnUi or Later.
        Main.ListView_Download.SelectedItems.Clear()
        row.Selected = True
        ' Raising Opening lets the menu's handler set its items from the selection before the
        ' click, as a user opening the menu would.
        Raise(Main.CMS_Download, "OnOpening", New CancelEventArgs())
        item.PerformClick()
    End Sub

    Private Shared Function Search(ByVal box As TextBox, ByVal words As String) As String()
        OnUi(Sub()
                 box.Text = words
                 Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
             End Sub)
        ' The search is over once the button is enabled again and the loading picture is hidden;
        ' the titles are read only then.
        WaitFor(Function() Main.btnSearch.Enabled AndAlso Not Main.picSearchLoading.Visible, "the search did not end")
        Return OnUi(Function() Main.ListView_Search.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
    End Function

    <Fact>
    Public Sub EnterInTheUrlBoxDownloadsAndConvertsThirtyPercentUnderTheTitle()
        Dim mp3 = IO.Path.Combine(func.Config_ConvertPath, "Morning Piano Tone.mp3")
        ' Deleting first makes the duration probe below read this run's file, not one left by an
        ' earlier run.
        IO.File.Delete(mp3)
        OnUi(Sub() Main.txtURL.Text = Link("Morning Piano Tone"))
        Dim row = Add(Sub() Raise(Main.txtURL, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        WaitFor(Function() row.ConvertStatus = ConvertStatus.Complete, "the conversion did not complete", 30)
        OnUi(Sub() Assert.Equal({"Morning Piano Tone", Lang.sComplete}, {row.SubItems(1).Text, row.SubItems(2).Text}))
        ' Without Singleline, .* stays on one line, so the log's last two lines must be one ending
        ' in Downloading and one ending in Complete.
        Assert.Matches("Downloading\r\n.*Complete\r\n$", row.DownloadLog)
        Dim seconds As Double
        ' Up to 20 probes 200 ms apart; a failed parse leaves seconds at 0, so an unfinished file
        ' makes the loop try again.
        For i = 1 To 20 ' ffmpeg tells of completion just before it closes the file
            Dim p = Process.Start(New ProcessStartInfo("ffprobe", "-v error -show_entries format=duration -of csv=p=0 """ & mp3.Replace("\", "/") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Double.TryParse(p.StandardOutput.ReadToEnd(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, seconds)
            If seconds > 5 Then Exit For
            Threading.Thread.Sleep(200)
        Next
        ' 0.3 × 20 s is 6 s, and the range allows a second either way.
        Assert.InRange(seconds, 5.0, 7.0) ' 30 % of the 20 s source
        ' Removing the row keeps the next tests' row indexes from depending on this one.
        OnUi(Sub() Main.ListView_Download.Items.Remove(row))
    End Sub

    <Fact>
    Public Sub WordsInTheSearchTabListExactlyTheMatchingTitles()
        ' The lower-case "tone" matches the capitalised Tone in both titles, and the list must
        ' hold exactly these, in this order.
        Assert.Equal({"Evening Violin Tone", "Morning Piano Tone"}, Search(Main.txtSearchKey, "tone"))
        Assert.Equal({"Café Bell Chime"}, Search(Main.txtSearchKey, "chime"))
    End Sub

    <Fact>
    Public Sub PlainWordsInTheUrlBoxSearchAndNoMatchLeavesAnEmptyList()
        ' Plain words in the URL box run a search and switch to the Search tab instead of adding a
        ' download row.
        Assert.Equal({"Ocean Drum Loop"}, Search(Main.txtURL, "drum"))
        Assert.Equal(frmMain.TabStatus.Search, OnUi(Function() Main.CurrentTab))
        ' A search with no match leaves an empty list, not the previous search's results.
        Assert.Empty(Search(Main.txtURL, "no such words"))
    End Sub

    <Fact>
    Public Sub ADoubleClickedResultDownloadsItsWatchLinkUnderItsTitle()
        Search(Main.txtSearchKey, "ocean drum")
        ' The double click acts on the selected result, so the first one is selected beforehand.
        OnUi(Sub() Main.ListView_Search.Items(0).Selected = True)
        Dim row = Add(Sub() Raise(Main.ListView_Search, "OnDoubleClick"))
        ' The row's URL is the result's watch link, which equals the link Link builds from the
        ' title.
        Assert.Equal(Link("Ocean Drum Loop"), row.URL)
        WaitFor(Function() row.ConvertStatus = ConvertStatus.Complete, "the conversion did not complete", 30)
        Assert.True(IO.File.Exists(IO.Path.Combine(func.Config_ConvertPath, "Ocean Drum Loop.mp3")))
        ' After the download the result's image index is 1.
        Assert.Equal(1, OnUi(Function() Main.ListView_Search.Items(0).ImageIndex))
        OnUi(Sub() Main.ListView_Download.Items.Remove(row))
    End Sub

    <Fact>
    Public Sub AnUnknownLinkEndsInTheErrorStatusWithItsLog()
        ' A watch link whose id is not in the catalogue, so the download fails.
        OnUi(Sub() Main.txtURL.Text = "http://www.youtube.com/watch?v=unknownxxxx")
        Dim row = Add(Sub() Raise(Main.btnStart, "OnClick"))
        WaitFor(Function() row.DownloadStatus = DownloadStatus.Error, "no error status", 30)
        Assert.Equal(Lang.sError, OnUi(Function() row.SubItems(2).Text))
        Dim log As String = Nothing
        ' Later because the log window is modal; Answer reads its text and closes it with OK.
        Later(Sub() Menu(Main.ShowLogToolStripMenuItem, row))
        Answer(Of frmLog)(Sub(f)
                              log = f.rtbLog.Text
                              Raise(f.btnOK, "OnClick")
                          End Sub)
        Assert.Contains("Connecting to http://www.youtube.com/watch?v=unknownxxxx", log)
        Assert.Contains("Get resource faild!", log)
        ' A failed download starts no conversion, so the convert log stays Nothing.
        Assert.Null(row.ConvertLog)
        OnUi(Sub() Main.ListView_Download.Items.Remove(row))
    End Sub

    <Fact>
    Public Sub StopEndsTheSelectedDownloadStartRunsItAgainAndRemoveAsksFirst()
        OnUi(Sub() Main.txtURL.Text = Link("Evening Violin Tone"))
        Dim row = Add(Sub() Raise(Main.txtURL, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        WaitFor(Function() row.ConvertStatus = ConvertStatus.Complete, "the conversion did not complete", 30)
        ' Start and then Stop in one UI call, so the restarted download is aborted before it can
        ' finish.
        OnUi(Sub()
                 Menu(Main.StartToolStripMenuItem, row)
                 Menu(Main.StopToolStripMenuItem, row)
             End Sub)
        WaitFor(Function() row.DownloadStatus = DownloadStatus.Stop, "Stop did not stop the download", 30)
        Assert.EndsWith("Abort download" & vbCrLf, row.DownloadLog)
        OnUi(Sub() Menu(Main.StartToolStripMenuItem, row))
        WaitFor(Function() row.DownloadStatus = DownloadStatus.Complete, "Start did not run the stopped download", 30)
        ' The first pass answers Cancel and the row must stay; the second answers OK and the row
        ' must be gone.
        For Each yes In {False, True}
            Later(Sub() Menu(Main.RemoveToolStripMenuItem, row))
            Answer(Of frmConfirmationYesNo)(Sub(f) Raise(If(yes, f.btnOK, f.btnCancel), "OnClick"))
            Assert.Equal(Not yes, OnUi(Function() Main.ListView_Download.Items.Contains(row)))
        Next
    End Sub

    <Fact>
    Public Sub CYoutubeTakesHd720ForMp4AndLargeForFlvAndLendsFlvWhereNoHdIsListed()
        ' The violin title's page lists an hd720 format and the piano title's does not.
        Dim hd As New GarvoVia.cYoutube(Link("Evening Violin Tone"))
        hd.GetInfo()
        Assert.Matches("videoplayback\?.*itag=22&quality=hd720$", hd.Video_Url_MP4)
        Assert.Matches("videoplayback\?.*itag=35&quality=large$", hd.Video_Url_FLV)
        Dim sd As New GarvoVia.cYoutube(Link("Morning Piano Tone"))
        sd.GetInfo()
        Assert.Matches("videoplayback\?.*itag=35&quality=large$", sd.Video_Url_FLV)
        ' With no hd720 entry, the MP4 URL falls back to the FLV one.
        Assert.Equal(sd.Video_Url_FLV, sd.Video_Url_MP4)
    End Sub

    <Fact>
    Public Sub ConvertClassifiesFfmpegLinesByHowTheyStartAndTheLastMatchWins()
        Dim row As New MyListviewItem("t", "u")
        Dim convert As New VideoConvert(row)
        ' OutputDataHandler is non-public, so it is found by reflection and invoked with a Nothing
        ' sender.
        Dim handler = GetType(VideoConvert).GetMethod("OutputDataHandler", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' Lines are fed in order and the status checked after each; a later line overrides an
        ' earlier one even after Error, as the size= line after the empty one shows.
        For Each c In {("frame=   12 fps=0.0", ConvertStatus.Converting), ("video:0kB audio:95kB", ConvertStatus.Complete),
                       ("  Stream #0:0: Audio: mp3", ConvertStatus.Complete), ("size=  96kB time=00:00:06.06", ConvertStatus.Converting),
                       ("Unknown encoder 'x'", ConvertStatus.Error), ("", ConvertStatus.Error),
                       ("size=  96kB", ConvertStatus.Converting), ("Could not convert", ConvertStatus.Error)}
            ' DataReceivedEventArgs has no public constructor, so it is built by reflection around
            ' the line's text.
            Dim e = Activator.CreateInstance(GetType(DataReceivedEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {c.Item1}, Nothing)
            handler.Invoke(convert, {Nothing, e})
            Assert.Equal(c.Item2, row.ConvertStatus)
        Next
    End Sub

End Class
