Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports YouTube_To_MP3

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts YouTube To MP3 once for the tests as the program does: frmMain's default instance run on
''' a UI thread of its own (Load, then Shown), its web requests sent through the web stand-in. The
''' tests act on it as a user would, by raising the events of its controls.
''' </summary>
Public Module App
    Public ReadOnly Root As String = FindRoot()
    Public Const Proxy As String = "http://127.0.0.1:8765"
    Private ReadOnly Shown As New ManualResetEvent(False)
    Private Started As Boolean

    Private Function FindRoot() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(d, "README.md"))
            d = IO.Path.GetDirectoryName(d.TrimEnd("/"c))
        Loop
        Return d
    End Function

    ''' <summary>frmMain's default instance on the UI thread (My.Forms keeps one per thread).</summary>
    Public Main As frmMain

    ''' <summary>Starts the web stand-in on its default port unless it already answers.</summary>
    Public Sub StartWebStandIn()
        Dim p As Process = Process.Start(New ProcessStartInfo("bash", "stubs/web-standin.sh") With {.WorkingDirectory = Root, .UseShellExecute = False, .RedirectStandardOutput = True})
        Console.WriteLine(p.StandardOutput.ReadToEnd())
        p.WaitForExit()
        WebRequest.DefaultWebProxy = New WebProxy(Proxy)
    End Sub

    Public Sub Start()
        SyncLock Shown
            If Started Then Return
            Started = True
            StartWebStandIn()
            ' The program runs its converter from Application.StartupPath, the test host's folder here.
            Dim conv As String = IO.Path.Combine(Application.StartupPath, "ZenvitorConvert.dll"), built As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZenvitorConvert.dll")
            If Not IO.File.Exists(conv) OrElse IO.File.ReadAllText(conv) <> IO.File.ReadAllText(built) Then IO.File.Copy(built, conv, True)
            ' The tests start from the defaults, and save what they change in a folder of their own.
            IO.File.Delete(func.Config_FileName)
            func.Config_ConvertPath = IO.Path.Combine(IO.Path.GetTempPath(), "ytmp3-tests-" & Process.GetCurrentProcess().Id)
            Dim ui As New Thread(Sub()
                                     Main = YouTube_To_MP3.My.MyProject.Forms.frmMain
                                     AddHandler Main.Shown, Sub() Shown.Set()
                                     Application.Run(Main)
                                 End Sub)
            ui.SetApartmentState(ApartmentState.STA)
            ui.IsBackground = True
            ui.Start()
            Assert.True(Shown.WaitOne(60000), "frmMain did not show")
            ' The start's update check rewrites config.ini once, with AppDebug; the tests' writes must not cross it.
            WaitFor(Function() ini.GetINI("Main", "AppDebug", "", func.Config_FileName) <> "", "the start's update check did not end")
        End SyncLock
    End Sub

    Public Sub OnUi(ByVal action As Action)
        Main.Invoke(action)
    End Sub

    Public Function OnUi(Of T)(ByVal fn As Func(Of T)) As T
        Return DirectCast(Main.Invoke(fn), T)
    End Function

    ''' <summary>Runs action on the UI thread without waiting, for what opens a modal window.</summary>
    Public Sub Later(ByVal action As Action)
        Main.BeginInvoke(action)
    End Sub

    ''' <summary>Raises a control's event the way a user's input does, through its On... method.</summary>
    Public Sub Raise(ByVal target As Object, ByVal onMethod As String, Optional ByVal e As EventArgs = Nothing)
        Dim m As MethodInfo = target.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        m.Invoke(target, {If(e, EventArgs.Empty)})
    End Sub

    Public Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String, Optional ByVal seconds As Integer = 60)
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until OnUi(condition)
            If Now > deadline Then Throw New TimeoutException(what)
            Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>Waits for a window of type T to show, then answers it on the UI thread.</summary>
    Public Function Answer(Of T As Form)(ByVal reply As Action(Of T), Optional ByVal seconds As Integer = 30) As T
        Dim f As T = Nothing
        WaitFor(Function()
                    f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                    Return f IsNot Nothing
                End Function, GetType(T).Name & " did not open", seconds)
        Later(Sub() reply(f))
        WaitFor(Function() Not f.Visible AndAlso Not f.Modal, GetType(T).Name & " did not close", seconds)
        Return f
    End Function
End Module
