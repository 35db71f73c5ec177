Imports YouTube_To_MP3

''' <summary>
''' Settings kept in config.ini, the close-button choice, the tray and the five languages, used as a
''' user would. Each test puts config.ini and the language back as they were.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Taken in the constructor, so it holds config.ini as it was before this test ran.
    ''' </summary>
    Private ReadOnly Before As String

    Public Sub New()
        App.Start()
        Before = IO.File.ReadAllText(func.Config_FileName)
    End Sub

    ''' <summary>
    ''' Reads the file rather than the func fields, so asserts see only what was actually written.
    ''' </summary>
    Private Shared Function Saved(ByVal section As String, ByVal key As String) As String
        Return ini.GetINI(section, key, "", func.Config_FileName)
    End Function

    ''' <summary>Puts config.ini back and reads it, as a start does.</summary>
    Private Sub Restore()
        ' The file is rewritten first, so ReadConfig brings the in-memory settings back in line
        ' with it.
        IO.File.WriteAllText(func.Config_FileName, Before)
        func.ReadConfig()
    End Sub

    <Fact>
    Public Sub OptionsOkSavesTheChoicesForReadConfigAndCancelLeavesThem()
        Try
            ' Options is modal; Later opens it and Answer changes two boxes and presses OK, which
            ' should save them.
            Later(Sub() Main.OptionsToolStripMenuItem.PerformClick())
            Answer(Of frmOptions)(Sub(f)
                                      f.cb_Download_RemoveAsk.Checked = False
                                      f.cbDownloadPlaySound.Checked = False
                                      Raise(f.btnOK, "OnClick")
                                  End Sub)
            ' The second opening changes a different box but cancels, so that change must not
            ' reach the file.
            Later(Sub() Main.OptionsToolStripMenuItem.PerformClick())
            Answer(Of frmOptions)(Sub(f)
                                      f.cb_Mymusic_DeleteAsk.Checked = False
                                      Raise(f.btnCancel, "OnClick")
                                  End Sub)
            ' Both fields are set to True first, so only values read from the file can turn them
            ' False.
            func.Config_DownloadAskDelete = True : func.Config_ConvertPlaySound = True
            func.ReadConfig()
            ' The first two come from the saved OK and the third is untouched by the Cancel.
            Assert.Equal({False, False, True}, {func.Config_DownloadAskDelete, func.Config_ConvertPlaySound, func.Config_MymusicDeleteAsk})
        Finally
            Restore()
        End Try
    End Sub

    <Fact>
    Public Sub AdvancedOkWithAnotherProfileMakesTheNextConversionUseIt()
        Dim item As MyListviewItem = Nothing
        Try
            ' The link-click event is raised with the label's first link, as a click on it would.
            Later(Sub() Raise(Main.llAdv, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Main.llAdv.Links(0))))
            Dim adv As frmAdv = Answer(Of frmAdv)(Sub(f)
                                                      f.cbbFormats.SelectedItem = "OGG"
                                                      f.cbb_A_SampleRate.SelectedItem = "48000"
                                                      f.cbb_A_Channel.SelectedItem = "Mono"
                                                      f.cbDontAskMe.Checked = True
                                                      Raise(f.btnOK, "OnClick")
                                                  End Sub)
            ' Seven formats with OGG as the last one, at index 6, which is the DefaultIndex
            ' expected next.
            Assert.Equal(7, adv.cbbFormats.Items.Count)
            ' Choosing OGG also saves its encoder and extension, and the ticked box saves
            ' AdvNotAsk.
            Assert.Equal({"6", "48000", "Mono", "LIBVORBIS", "ogg", "True"}, {Saved("Convert", "DefaultIndex"), Saved("Convert", "AudioSampleRate"), Saved("Convert", "AudioChannels"), Saved("Convert", "AudioEncoder"), Saved("Convert", "ExtName"), Saved("Main", "AdvNotAsk")})

            ' "Don't ask me again" is ticked, so only the unregistered note may come before the row.
            Dim rows As ListView.ListViewItemCollection = Main.ListView_Download.Items
            ' The count before adding is where the new row will land, at index n.
            Dim n As Integer = OnUi(Function() rows.Count)
            Later(Sub() Main._AddLocalFile(IO.Path.Combine(Root, "stubs/media/Ocean Drum Loop.flv")))
            ' An unregistered run may show frmUnregNote before the row appears, so the wait ends
            ' on either one.
            WaitFor(Function() rows.Count > n OrElse Application.OpenForms.OfType(Of frmUnregNote)().Any(Function(f) f.Visible), "the file was not added")
            ' If the row is still missing at this point, the note is what is blocking, and Later
            ' dismisses it.
            If OnUi(Function() rows.Count = n) Then Answer(Of frmUnregNote)(Sub(f) Raise(f.btnLater, "OnClick"))
            WaitFor(Function() rows.Count > n, "the file was not added")
            item = OnUi(Function() rows(n))
            WaitFor(Function() item.ConvertStatus = ConvertStatus.Complete, "the conversion did not complete")

            ' ffprobe prints one line per stream as codec|rate|channels with no keys; a mono 48
            ' kHz Vorbis file gives "vorbis|48000|1".
            Dim probe As New ProcessStartInfo("ffprobe", "-v error -show_entries stream=codec_name,sample_rate,channels -of compact=p=0:nk=1 """ & item.FullNameMusic.Replace("\", "/") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Assert.EndsWith(".ogg", item.FullNameMusic)
            Assert.Equal("vorbis|48000|1", Process.Start(probe).StandardOutput.ReadToEnd().Trim())
        Finally
            ' Settings are put back first, then the row is removed and its output file deleted,
            ' when a row was found.
            Restore()
            If item IsNot Nothing Then
                OnUi(Sub() item.Remove())
                IO.File.Delete(item.FullNameMusic)
            End If
        End Try
    End Sub

    <Fact>
    Public Sub CloseButtonAsksThenHidesToTheTrayWhoseMenuAndDoubleClickShowTheWindow()
        Try
            ' Asking is on at the start, so the close button shows frmCloseAction, and Cancel
            ' keeps the window.
            Later(Sub() Raise(Main.btnClose, "OnClick"))
            Answer(Of frmCloseAction)(Sub(f) Raise(f.btnCancel, "OnClick"))
            Assert.True(Main.Visible)

            Later(Sub() Raise(Main.btnClose, "OnClick"))
            Answer(Of frmCloseAction)(Sub(f)
                                          ' Choosing minimize and "don't ask" should both be saved
                                          ' and should hide the window.
                                          f.rbMinimize.Checked = True
                                          f.cbDontAskMe.Checked = True
                                          Raise(f.btnOK, "OnClick")
                                      End Sub)
            WaitFor(Function() Not Main.Visible, "the window did not go to the tray")
            Assert.Equal({"False", "True"}, {Saved("Main", "AskWhenClose"), Saved("Main", "CloseToTray")})
            ' The tray menu's Open item brings the window back.
            OnUi(Sub() Main.OpenToolStripMenuItem.PerformClick())
            Assert.True(Main.Visible)

            ' Asking is off now, so the close button goes straight to the tray.
            OnUi(Sub() Raise(Main.btnClose, "OnClick"))
            Assert.False(Main.Visible)
            ' A left double-click on the tray icon also shows the window.
            OnUi(Sub() Raise(Main.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)))
            Assert.True(Main.Visible)
        Finally
            ' Restore turns asking back on, and ShowMain leaves the window visible for the tests
            ' that follow.
            Restore()
            OnUi(Sub() Main.ShowMain())
        End Try
    End Sub

    <Fact>
    Public Sub WhatExitSavesTheNextStartReadsBackFromConfigIni()
        Try
            ' These values are saved, then replaced in memory, so the asserts can only pass if
            ' ReadConfig takes them from config.ini.
            func.Config_AppLanguage = "Italian" : func.Config_ConvertAudioParmID = 4 : func.Config_ConvertAudioExtName = "ac3" : func.Config_Volume = 40
            func.SaveConfig()
            func.Config_AppLanguage = "English" : func.Config_ConvertAudioParmID = 0 : func.Config_ConvertAudioExtName = "mp3" : func.Config_Volume = 100
            func.ReadConfig()
            Assert.Equal({"Italian", "4", "ac3", "40"}, {func.Config_AppLanguage, CStr(func.Config_ConvertAudioParmID), func.Config_ConvertAudioExtName, CStr(func.Config_Volume)})
        Finally
            Restore()
        End Try
    End Sub

    <Fact>
    Public Sub ChoosingFrenchAppliesFrenchXmlToEveryWindowAndIsKept()
        Dim fr As New Xml.XmlDocument
        fr.Load(IO.Path.Combine(Root, "002_YouTubeToMP3/src/Language/French.xml"))
        ' Finds the first attribute with that name anywhere in French.xml and trims its value.
        Dim t As Func(Of String, String) = Function(a) fr.SelectSingleNode("//@" & a).Value.Trim()
        ' Item 0 is English and item 1 is French, as the checks below and the Finally show.
        Dim menu As ToolStripMenuItem() = OnUi(Function() Main.LanguageToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem)().ToArray())
        Dim row As New MyListviewItem("row")
        Try
            OnUi(Sub() menu(1).PerformClick())
            ' The menu items read the names listed in Lang.Language, in the same order.
            Assert.Equal(Lang.Language, menu.Select(Function(m) m.Text))
            Assert.All(menu, Sub(m) Assert.NotNull(m.Image))
            Assert.Equal({False, True}, {menu(0).Checked, menu(1).Checked})
            ' The Options menu text is the XML string with "..." added, and the choice is saved
            ' under Main/Language.
            Assert.Equal({t("tabDownload"), t("listFileName"), t("oText") & "...", t("o1"), t("mAbout"), "French"},
                         OnUi(Function() New String() {Main.lbl_tab_download.Text, Main.ListView_Download.Columns(1).Text, Main.OptionsToolStripMenuItem.Text, YouTube_To_MP3.My.MyProject.Forms.frmOptions.cb_Download_RemoveAsk.Text, YouTube_To_MP3.My.MyProject.Forms.frmAbout.MyForm1.Title, Saved("Main", "Language")}))

            ' The confirmation a removal asks for speaks French too; No keeps the row.
            OnUi(Sub() Main.ListView_Download.Items.Add(row).Selected = True)
            Later(Sub() Raise(Main.llRemove, "OnClick"))
            Dim ask As frmConfirmationYesNo = Answer(Of frmConfirmationYesNo)(Sub(f) Raise(f.btnCancel, "OnClick"))
            Assert.Equal({t("msg7"), t("btnYes"), t("btnNo")}, {ask.lblMsg.Text, ask.btnOK.Title, ask.btnCancel.Title})
            ' Cancel is the No button, so the row must still belong to a list.
            Assert.NotNull(row.ListView)
        Finally
            ' Removing the row and choosing English in Finally leaves the window as the other
            ' tests expect.
            OnUi(Sub()
                     row.Remove()
                     menu(0).PerformClick()
                 End Sub)
        End Try
        Assert.Equal({"Download", "English"}, {Main.lbl_tab_download.Text, Saved("Main", "Language")})
    End Sub

    <Fact>
    Public Sub GetIniGivesTheDefaultForAMissingKeySectionOrFile()
        Assert.Equal("x", ini.GetINI("Main", "NoSuchKey", "x", func.Config_FileName))
        Assert.Equal("x", ini.GetINI("NoSuchSection", "Language", "x", func.Config_FileName))
        ' A file that does not exist also gives the default rather than an error.
        Assert.Equal("x", ini.GetINI("Main", "Language", "x", func.Path_Basic & "no-such.ini"))
    End Sub

    <Fact>
    Public Sub ReadLanguageKeepsTheOldStringsWhenTheFileLacksItsNodesOrIsMissing()
        ' formats.xml is embedded beside the languages but has none of their nodes.
        For Each name As String In {"formats", "Klingon"}
            ' Neither name supplies the nodes, so every string must stay English.
            OnUi(Sub() Lang.ReadLanguage(name))
            Assert.Equal({"Download", "Download", "Options..."}, {Lang.tabDownload, Main.lbl_tab_download.Text, Main.OptionsToolStripMenuItem.Text})
        Next
    End Sub

    <Fact>
    Public Sub FolderCanWriteRefusesAFolderThatCannotBeWritten()
        ' /proc cannot be written, while the convert folder the program uses must be writable.
        Assert.False(func.FolderCanWrite("/proc"))
        Assert.True(func.FolderCanWrite(func.Config_ConvertPath))
    End Sub

End Class
