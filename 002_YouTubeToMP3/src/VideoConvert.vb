''' <summary>
''' Converts one list item's input file to an audio file by running an external process with
''' ffmpeg-style options, mirroring status and log text onto the list item. The constructor takes
''' the input path from the item. StartConvert builds the output path and command line, then blocks
''' until the process exits. Meanwhile, OutputDataHandler reads the process's error stream line by
''' line and maps line prefixes to a status. ShowLog appends timestamped entries.
''' </summary>
Class VideoConvert

    Private Convert_ListviewItem As MyListviewItem
    Private Convert_InputFile As String
    Private Convert_OutputFile As String
    Private Convert_Status As ConvertStatus

    'Log storage
    Private Convert_Log As String
    ''' <summary>
    ''' Reading returns the output field, while writing only forwards to the item, so the field must
    ''' be set first, as StartConvert does.
    ''' </summary>
    Public Property FullNameMusic() As String
        Get
            Return (Me.Convert_OutputFile)
        End Get
        Set(ByVal Value As String)
            Me.Convert_ListviewItem.FullNameMusic = Value
        End Set
    End Property
    ''' <summary>
    ''' Every status change goes to both the field and the list item, so the item tracks progress
    ''' while the process runs.
    ''' </summary>
    Public Property VideoConvertStatus() As ConvertStatus
        Get
            Return (Me.Convert_Status)
        End Get
        Set(ByVal Value As ConvertStatus)
            Me.Convert_Status = Value
            Me.Convert_ListviewItem.ConvertStatus = Value
        End Set
    End Property
    Public Property VideoConvertLog() As String
        Get
            Return (Me.Convert_Log)
        End Get
        Set(ByVal Value As String)
            Me.Convert_Log = Value
            Me.Convert_ListviewItem.ConvertLog = Value
        End Set
    End Property
    Public Sub New(ByVal My_Listview_Item As MyListviewItem)

        Convert_ListviewItem = My_Listview_Item
        Me.Convert_InputFile = Me.Convert_ListviewItem.FullName

    End Sub
    Public Sub StartConvert()

        Try
            ShowLog("Converting...")
            ' Output name is the input's base name plus the configured extension: "clip.flv" with
            ' "mp3" gives "clip.mp3", after the folder part from CheckFolderPath.
            Me.Convert_OutputFile = CheckFolderPath(Config_ConvertPath) & System.IO.Path.GetFileNameWithoutExtension(Me.Convert_InputFile) & "." & Config_ConvertAudioExtName
            FullNameMusic = Me.Convert_OutputFile
            ShowLog(FullNameMusic)
            Dim cChannel As String
            ' Only the exact text "Stereo" gives 2 channels; anything else, including "stereo",
            ' gives 1.
            If Config_ConvertAudioChannel = "Stereo" Then
                cChannel = 2
            Else
                cChannel = 1
            End If

            ' Bit rate gets "000" appended, e.g. "128" becomes -ab 128000; the encoder name is
            ' lower-cased.
            Dim Audio_Para As String = Space(1) & _
                "-acodec " & Config_ConvertAudioEncoder.ToLower & Space(1) & _
                "-ab " & Config_ConvertAudioBitRate & "000" & Space(1) & _
                "-ar " & Config_ConvertAudioSampleRate & Space(1) & _
                "-ac " & cChannel

            ' Paths are quoted so spaces survive; -vn drops video and -y overwrites an existing
            ' output file.
            Dim CommandLine As String = Space(1) & _
                "-i" & Space(1) & _
                """" & Me.Convert_InputFile & """" & Audio_Para & Space(1) & "-vn -y" & Space(1) & _
                """" & Me.Convert_OutputFile & """"

            Try
                Dim ConvertProccess As New Process
                With ConvertProccess

                    .StartInfo.FileName = (Application.StartupPath.Trim) & "\ZenvitorConvert.dll"
                    .StartInfo.UseShellExecute = False
                    .StartInfo.RedirectStandardError = True
                    .StartInfo.RedirectStandardOutput = True
                    .StartInfo.CreateNoWindow = True
                    .StartInfo.Arguments = CommandLine

                End With
                ' Progress arrives on the error stream, so this handler must be attached before
                ' BeginErrorReadLine starts reading.
                AddHandler ConvertProccess.ErrorDataReceived, AddressOf OutputDataHandler
                ConvertProccess.Start()
                ' Priority can only be set once the process is running; a failure here lands in
                ' the catch below and marks the job as Error.
                ConvertProccess.PriorityClass = ProcessPriorityClass.BelowNormal
                ConvertProccess.BeginErrorReadLine()
                ' The parameterless wait also waits for the redirected error stream to finish
                ' being read.
                ConvertProccess.WaitForExit()
                ConvertProccess.Close()
                ConvertProccess.Dispose()

            Catch ex As Exception
                VideoConvertStatus = ConvertStatus.Error
                ShowLog(ex.Message)
            End Try

        Catch ex As Exception
            ShowLog(ex.Message)
        End Try

    End Sub
    Private Sub OutputDataHandler(ByVal sendingProcess As Object, ByVal outLine As System.Diagnostics.DataReceivedEventArgs)

        Try
            If Not String.IsNullOrEmpty(outLine.Data) Then
                Dim line As String = outLine.Data
                ' "frame" or "size" means Converting, "video" means Complete, "Could" or "Unknown"
                ' means Error; the last matching line decides the final status, and other lines
                ' are ignored.
                If line.StartsWith("frame") _
                                        Or line.StartsWith("size") _
                                        Or line.StartsWith("Could") _
                                        Or line.StartsWith("video") _
                                        Or line.StartsWith("Unknown") Then
                    If line.StartsWith("frame") Or line.StartsWith("size") Then
                        VideoConvertStatus = ConvertStatus.Converting
                    ElseIf line.StartsWith("video") Then
                        VideoConvertStatus = ConvertStatus.Complete
                    Else
                        VideoConvertStatus = ConvertStatus.Error
                    End If
                End If
            End If
        Catch ex As Exception
            ShowLog(ex.Message)
        End Try


    End Sub
    Private Sub ShowLog(ByVal log As String)

        ' Appending through the property pushes the whole log to the list item each time.
        VideoConvertLog += Now & " " & log & vbNewLine

    End Sub

End Class
