' Stand-in for Microsoft.DirectX.AudioVideoPlayback, the audio device MyPlayer plays through. It
' makes no sound: it keeps the play state and position, and Duration is the file's real length,
' read by Debian's ffprobe (the program's Windows path given with slashes: MONO_IOMAP maps file
' calls, not a process's arguments).
Namespace Microsoft.DirectX.AudioVideoPlayback
    Public Enum SeekPositionFlags
        AbsolutePositioning = 1
    End Enum

    Public Class Audio
        Implements IDisposable

        Private ReadOnly _Duration As Double
        Private _Position As Double
        Private _Playing As Boolean

        Public Property Volume As Integer

        Public Sub New(ByVal fileName As String)
            If Not System.IO.File.Exists(fileName) Then Throw New System.IO.FileNotFoundException(fileName)
            Dim info As New ProcessStartInfo("ffprobe", "-v error -show_entries format=duration -of csv=p=0 """ & fileName.Replace("\", "/") & """")
            info.UseShellExecute = False
            info.RedirectStandardOutput = True
            Using p As Process = Process.Start(info)
                Double.TryParse(p.StandardOutput.ReadToEnd().Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, _Duration)
                p.WaitForExit()
            End Using
        End Sub

        ''' <summary>The length in seconds.</summary>
        Public ReadOnly Property Duration As Double
            Get
                Return _Duration
            End Get
        End Property

        Public Sub Play()
            _Playing = True
        End Sub

        Public Sub Pause()
            _Playing = False
        End Sub

        ''' <summary>position in 100-nanosecond units.</summary>
        Public Sub SeekCurrentPosition(ByVal position As Double, ByVal flags As SeekPositionFlags)
            _Position = Math.Max(0, Math.Min(_Duration, position / 10000000.0))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _Playing = False
        End Sub
    End Class
End Namespace
