Imports System.Net
Imports System.Threading.Tasks
Imports YouTube_To_MP3

''' <summary>
''' Registration and the update check through the running program, then the rules they rest on.
''' Tries stay unregistered: no key is made.
''' </summary>
Public Class RegistrationTests

    ''' <summary>
    ''' A 25-digit key that no test registers; every place it is used expects it to be refused or
    ''' kept as written.
    ''' </summary>
    Private Const WrongKey As String = "1234567890123456789012345"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so App.Start runs before every test in this
    ''' class.
    ''' </summary>
    Public Sub New()
        App.Start()
    End Sub

    ''' <summary>
    ''' Runs open on the UI thread like Later; the event is set once open has returned, that is once
    ''' the dialog it showed has left its modal loop and can be shown again.
    ''' </summary>
    Private Function Opened(ByVal open As Action) As Threading.ManualResetEvent
        ' The event starts unset, so a WaitOne on it blocks until open has returned.
        Dim back As New Threading.ManualResetEvent(False)
        Later(Sub()
                  Try
                      open()
                  Finally
                      ' Set in Finally so that an open that throws still releases the waiter
                      ' instead of holding it for the whole timeout.
                      back.Set()
                  End Try
              End Sub)
        Return back
    End Function

    ''' <summary>Clicks Register in the open dialog and returns the message it gave.</summary>
    Private Function Register(ByVal reg As frmReg, ByVal mail As String, ByVal key As String) As String
        ' Both fields are filled on the UI thread before the click, so the Register handler reads
        ' them.
        OnUi(Sub()
                 reg.邮件地址.Text = mail
                 reg.输入序列号.Text = key
             End Sub)
        ' The click shows a modal message box and does not return until it closes, so it goes
        ' through Opened rather than being waited on here.
        Dim back = Opened(Sub() Raise(reg.btnReg, "OnClick"))
        Dim box As frmConfirmationOKonly = Answer(Of frmConfirmationOKonly)(Sub(f) Raise(f.btnOk, "OnClick"))
        ' Only true once the box is closed and btnReg's handler has returned, within 30 seconds.
        Assert.True(back.WaitOne(30000))
        ' The box is closed by now, but its label still holds the prompt it showed.
        Return OnUi(Function() box.lbl_Prompt.Text)
    End Function

    <Fact>
    Public Sub TheRegisterDialogRefusesAnEmptyEmailAndAWrongKeyAndSavesNothing()
        ' Removing the file first lets the last check show that nothing in this test wrote it.
        IO.File.Delete(func.Reg_FileName)
        ' The menu item shows frmReg modally, so this returns only after btnLater closes it below.
        Dim back = Opened(Sub() Main.RegisterToolStripMenuItem.PerformClick())
        Dim reg As frmReg = Nothing
        ' Polls until a visible frmReg exists, since the dialog opens on the UI thread some time
        ' after the click.
        WaitFor(Function()
                    reg = Application.OpenForms.OfType(Of frmReg)().FirstOrDefault(Function(x) x.Visible)
                    Return reg IsNot Nothing
                End Function, "frmReg did not open")
        Assert.Equal(func.AppSupportEmail, OnUi(Function() reg.llEmail.Text))
        ' An empty address is refused before the key matters; the language string marks its line
        ' breaks with "#".
        Assert.Equal(Lang.rInvalidEmail.Replace("#", vbCrLf), Register(reg, "", WrongKey))
        ' A well-formed address gets past the address check, so this message comes from the key
        ' itself.
        Assert.Equal(Lang.rInvalidLicense, Register(reg, "user@example.org", WrongKey))
        Assert.False(reg注册.软件是否注册)
        Assert.False(IO.File.Exists(func.Reg_FileName))
        ' Closing the dialog lets the menu handler return and sets back.
        Later(Sub() Raise(reg.btnLater, "OnClick"))
        Assert.True(back.WaitOne(30000))
    End Sub

    <Fact>
    Public Sub AStoredWrongOrEmptyKeyLeavesItUnregisteredAndClearingThenChangesNothing()
        ' Whatever happens, the registration file is deleted so later tests start without it.
        Try
            ini.WriteINI("Reg", "UserName", "user@example.org", func.Reg_FileName)
            ' Each key is written and then read back by 检查程序是否已经注册, so the flag reflects the file,
            ' not a value in memory.
            For Each key In {WrongKey, ""}
                ini.WriteINI("Reg", "License", key, func.Reg_FileName)
                reg注册.检查程序是否已经注册()
                Assert.False(reg注册.软件是否注册)
            Next
            ini.WriteINI("Reg", "License", WrongKey, func.Reg_FileName)
            ' With a wrong key stored, 清除注册信息 must leave both stored values as they were.
            reg注册.清除注册信息()
            Assert.Equal("user@example.org", ini.GetINI("Reg", "UserName", "", func.Reg_FileName))
            Assert.Equal(WrongKey, ini.GetINI("Reg", "License", "", func.Reg_FileName))
        Finally
            IO.File.Delete(func.Reg_FileName)
        End Try
    End Sub

    <Fact>
    Public Sub TheUpdateCheckFollowsTheFeedsVersionAndDebugFlag()
        ' The script is run from App.Root and gets its port, an app id and a debug flag through
        ' the environment.
        Dim newer As New ProcessStartInfo("bash", "stubs/web-standin.sh") With {.WorkingDirectory = App.Root, .UseShellExecute = False, .RedirectStandardOutput = True}
        newer.EnvironmentVariables("PORT") = "8768"
        ' The feed reports an id one above the program's, for example 11 when AppID is 10, so the
        ' check must treat it as newer.
        newer.EnvironmentVariables("APPID") = CStr(func.AppID + 1)
        newer.EnvironmentVariables("APPDEBUG") = "True"
        Dim p As Process = Process.Start(newer)
        ' Draining the output before waiting keeps a full pipe from stopping the script from
        ' exiting.
        p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        ' The proxy and both flags are kept so that Finally can put them back, whatever the
        ' asserts do.
        Dim proxy As IWebProxy = WebRequest.DefaultWebProxy, debug As Boolean = func.Debug, detected As Boolean = func.DetectedNewVersion
        Try
            ' Every WebRequest now goes through the local port the script was given.
            WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:8768")
            ' Run off the test thread because the check shows a Yes/No dialog that Answer then
            ' cancels.
            Dim check As Task = Task.Run(AddressOf Main.CheckedUpdate)
            Answer(Of frmConfirmationYesNo)(Sub(f) Raise(f.btnCancel, "OnClick"))
            Assert.True(check.Wait(30000))
            Assert.True(func.DetectedNewVersion)
            Assert.True(func.Debug)
            ' The debug flag from the feed is both applied and written to config.ini as the string
            ' "True".
            Assert.Equal("True", ini.GetINI("Main", "AppDebug", "", func.Config_FileName))
            Assert.True(OnUi(Function() Main.Visible))

            ' With the real proxy back, the same check must clear both flags, which shows that
            ' each check sets them afresh.
            WebRequest.DefaultWebProxy = proxy
            Main.CheckedUpdate()
            Assert.False(func.DetectedNewVersion)
            Assert.False(func.Debug)
        Finally
            WebRequest.DefaultWebProxy = proxy
            func.Debug = debug
            func.DetectedNewVersion = detected
        End Try
    End Sub

    <Fact>
    Public Sub TheHelpMenuShowsAboutWithNameAndVersionAndHomePageAndOpenFolderReachTheOpener()
        ' About is modal, so back is only set once OK has closed it.
        Dim back = Opened(Sub() Main.AboutToolStripMenuItem.PerformClick())
        Dim about As frmAbout = Answer(Of frmAbout)(Sub(f) Raise(f.btnOK, "OnClick"))
        Assert.True(back.WaitOne(30000))
        Assert.Equal("YouTube To MP3" & vbCrLf & "V1.4.1(Build 03/18/2011)" & vbCrLf & "Copyright 2007-2011", OnUi(Function() about.lblApp.Text))
        ' The opener stand-in is found in the current folder and logs beside itself.
        Dim log As String = IO.Path.Combine(Environment.CurrentDirectory, "xdg-open.log")
        ' Starting from no log means the two expected lines can only come from these two clicks.
        IO.File.Delete(log)
        OnUi(Sub()
                 Main.HomePageToolStripMenuItem.PerformClick()
                 Main.OpenFolderToolStripMenuItem.PerformClick()
             End Sub)
        WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllLines(log).Length = 2, "the opener was not asked twice")
        Assert.Contains("opener stand-in asked to open: " & func.AppWebsite, IO.File.ReadAllLines(log))
        ' The folder path is expected in the log with its backslashes turned to forward slashes.
        Assert.Contains("opener stand-in asked to open: " & func.Config_ConvertPath.Replace("\", "/"), IO.File.ReadAllLines(log))
    End Sub

    <Fact>
    Public Sub TheKeyCheckAndTheUsageReportHashAlike()
        ' The report object is built with the program's name and version, yet its hash of the same
        ' address must match the key check's.
        Dim rp As New Report(func.AppName, func.AppVersion)
        Assert.Equal(reg注册.我的新加密方式("user@example.org"), rp.我的新加密方式("user@example.org"))
    End Sub

End Class
