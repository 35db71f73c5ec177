Imports YouTube_To_MP3

''' <summary>
''' These checks run against the single program that App.Start brings up for each test.
''' </summary>
Public Class StartTests

    Public Sub New()
        App.Start()
    End Sub

    <Fact>
    Public Sub TheMainWindowOpensWithItsListsPlayerAndTray()
        OnUi(Sub()
                 Assert.True(Main.Visible)
                 ' The download list has three columns and seven status images, and the tray icon
                 ' shows at start.
                 Assert.Equal(3, Main.ListView_Download.Columns.Count)
                 Assert.Equal(7, Main.ImageList_Download.Images.Count)
                 Assert.True(Main.NotifyIcon1.Visible)
                 Assert.NotNull(Main.MyPlayer1.Listview_MyMusic)
             End Sub)
    End Sub

    <Fact>
    Public Sub EveryDialogOpensFromWhereTheProgramOpensIt()
        ' Each dialog is opened from its own menu item, link or logo and closed at once; About is
        ' reached from three different places.
        Later(Sub() Main.OptionsToolStripMenuItem.PerformClick())
        Answer(Of frmOptions)(Sub(f) f.Close())
        Later(Sub() Raise(Main.llAdv, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Main.llAdv.Links(0))))
        Answer(Of frmAdv)(Sub(f) f.Close())
        Later(Sub() Main.RegisterToolStripMenuItem.PerformClick())
        Answer(Of frmReg)(Sub(f) f.Close())
        Later(Sub() Raise(Main.picLogo, "OnClick"))
        Answer(Of frmAbout)(Sub(f) f.Close())
        Later(Sub() Main.AboutToolStripMenuItem1.PerformClick())
        Answer(Of frmAbout)(Sub(f) f.Close())
    End Sub

End Class
