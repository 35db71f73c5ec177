' Wraps a DirectX AudioVideoPlayback Audio object in a player control that plays the files whose
' paths sit in the Tag of each item of Listview_MyMusic. Play, Pause, StopPlay and LoadMP3 share
' myAudio, hasAudio and _isPlaying, and the buttons call them and swap images. Timer1 moves
' TrackBar_PlayerMain one step per tick, so the bar value is the elapsed second count that GetTime
' formats and the seek converts. When a track ends, or is stopped without StopAll, Timer_Loop
' takes the list item after Listview_SelectIndex and calls LoadMP3, giving continuous playback
' down the list.
Imports System.IO
Public Class MyPlayer
    ''' <summary>
    ''' Late-bound holder for the current Audio object; Nothing before the first load and after
    ''' StopPlay, and disposed by LoadMP3 before a new file replaces it.
    ''' </summary>
    Private myAudio = Nothing
    ''' <summary>
    ''' Track length in whole seconds, taken from the Audio duration and used as the track bar
    ''' maximum.
    ''' </summary>
    Private _Duration As Long
    Public _isPlaying As Boolean = False
    Public FullName As String = ""
    ''' <summary>
    ''' Set by the stop button so the next StopPlay does not start Timer_Loop; StopPlay clears it
    ''' again and LoadMP3 resets it.
    ''' </summary>
    Public StopAll As Boolean = False
    ''' <summary>
    ''' True while myAudio holds an opened file, paused or playing; Play resumes that object instead
    ''' of reloading when it is set.
    ''' </summary>
    Private hasAudio As Boolean = False
    Public Listview_MyMusic As ListView
    ''' <summary>
    ''' Index of the item being played; Timer_Loop continues from the item after it.
    ''' </summary>
    Public Listview_SelectIndex As Integer = 0
    ''' <summary>
    ''' Formatted total length, cached once per load so each timer tick reuses it in the label.
    ''' </summary>
    Private _totalTime As String = "00:00:00"
    ''' <summary>
    ''' Marks the muted icon so the hover and press handlers of btnVolume leave it in place.
    ''' </summary>
    Private NoVolume As Boolean = False

    ''' <summary>
    ''' Maps v linearly onto the audio volume: 0 gives -5000 and 100 gives 0, for example 60 gives
    ''' -5000 + 3000 = -2000. Zero switches to the muted icon, and the first nonzero value after
    ''' that restores the normal one. Without a loaded track only the icon changes.
    ''' </summary>
    Public WriteOnly Property Volume() As Long
        Set(ByVal v As Long)
            Try
                If v = 0 Then
                    btnVolume.Image = My.Resources.vulome4
                    NoVolume = True
                Else
                    If NoVolume = True Then
                        btnVolume.Image = My.Resources.vulome1
                        NoVolume = False
                    End If
                End If
                If (myAudio IsNot Nothing) Then
                    myAudio.Volume = -5000 + v * 50
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Opens FullName and starts it from the beginning. The list colours are reset first and the
    ''' selected row highlighted, so the highlight moves even when the file then fails to open. A
    ''' missing or unreadable file returns early with _isPlaying False and Timer1 off, which leaves
    ''' the player idle.
    ''' </summary>
    Public Sub LoadMP3()
        Try
            StopAll = False
            Dim i As Int16 = 0
            With Listview_MyMusic
                .BeginUpdate()
                CurrentPlay_Index = Listview_SelectIndex
                For i = 0 To .Items.Count - 1
                    .Items(i).ForeColor = Color.Black
                    .Items(i).BackColor = Listview_bgColor
                Next
                .Items(Listview_SelectIndex).BackColor = CurrentPlay_BgColor
                .Items(Listview_SelectIndex).ForeColor = CurrentPlay_FrontColor
                .EndUpdate()
            End With
            _isPlaying = False
            TrackBar_PlayerMain.Value = 0
            lblTime.Text = "00:00:00 / 00:00:00"
            ' The previous Audio object is released before a new one takes its place.
            If (hasAudio = True) Then
                myAudio.Dispose()
                hasAudio = False
            End If
            Try
                If (File.Exists(FullName) = False) Then
                    ' Return leaves the whole Sub, not just this Try, so nothing after it runs.
                    Return
                End If
                myAudio = New Microsoft.DirectX.AudioVideoPlayback.Audio(FullName)
                hasAudio = True
                CurrentPlay_FullName = FullName
            Catch ex As Exception
                ' A file the player cannot open is not played.
                Log(ex.ToString, True)
                Return
            End Try
            _Duration = myAudio.Duration

        Catch ex As Exception
            Log(ex.ToString, True)
        End Try
        ' The bar counts seconds, so a 185.6 second file gives a maximum of 186 once Duration is
        ' rounded into the Long.
        TrackBar_PlayerMain.Maximum = _Duration
        _totalTime = GetTime(True)
        lblTime.Text = GetTime() & " / " & _totalTime
        Try
            ' Playback starts at the saved Config_Volume with the same mapping as the Volume
            ' property.
            myAudio.Volume = -5000 + Config_Volume * 50
            myAudio.Play()
        Catch ex As Exception
            Log(ex.ToString, True)
        End Try

        ' Timer1 now advances the bar from zero, one step per tick.
        Timer1.Enabled = True
        _isPlaying = True
        btnPlayPause.Image = My.Resources.main_play_pause1
    End Sub

    ''' <summary>
    ''' Keeps myAudio and hasAudio so Play resumes at the same position; does nothing when not
    ''' playing.
    ''' </summary>
    Public Sub Pause()
        Try
            If (_isPlaying = True) Then
                If (myAudio IsNot Nothing) Then
                    myAudio.Pause()
                    Timer1.Enabled = False
                    _isPlaying = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Formats the bar maximum, or its current value, as hh:mm:ss, treating the number as seconds.
    ''' For a non-negative count the last branch splits it, for example 3725 gives h = 1, then 3725
    ''' Mod 3600 = 125, so m = 125 \ 60 = 2 and s = 5, giving 01:02:05.
    ''' </summary>
    Public Function GetTime(Optional ByVal totalTime As Boolean = False) As String
        Try
            Dim T As Long
            If totalTime = True Then
                T = TrackBar_PlayerMain.Maximum
            Else
                T = TrackBar_PlayerMain.Value
            End If
            Dim h As Int16 = 0
            Dim m As Int16 = 0
            Dim s As Int16 = 0
            If (T \ 3600 < 0) Then
                If (T \ 60 < 0) Then
                    s = T
                Else
                    m = T \ 60
                    s = T Mod 60
                End If
            Else
                h = T \ 3600
                If (T Mod 3600 \ 60 < 0) Then
                    s = T
                Else
                    m = (T Mod 3600) \ 60
                    s = (T Mod 3600) Mod 60
                End If
            End If

            Return Format(h, "00") & ":" & Format(m, "00") & ":" & Format(s, "00")
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Releases the track and resets the bar, label and button. Unless the stop button set StopAll,
    ''' it starts Timer_Loop, which loads the next item; that is how the next button and the end of
    ''' a track advance. With no audio loaded nothing changes, StopAll included.
    ''' </summary>
    Public Sub StopPlay()
        Try
            If (myAudio IsNot Nothing) Then
                myAudio.Dispose()
                hasAudio = False
                Timer1.Enabled = False
                myAudio = Nothing
                _isPlaying = False
                btnPlayPause.Image = My.Resources.main_play_play1
                TrackBar_PlayerMain.Value = 0
                lblTime.Text = "00:00:00 / 00:00:00"
                If (StopAll = False) Then
                    Timer_Loop.Enabled = True
                Else
                    StopAll = False
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Resumes a paused track when hasAudio is set, otherwise loads FullName; when no file was
    ''' chosen yet it takes the first list item's Tag as the path and index 0. _isPlaying is set
    ''' before LoadMP3, which clears it and sets it again once playback starts.
    ''' </summary>
    Public Sub Play()
        Try
            If _isPlaying = False Then
                If (FullName <> "") Then
                    btnPlayPause.Image = My.Resources.main_play_pause1
                    _isPlaying = True
                    If (hasAudio = True) Then
                        myAudio.Play()
                        Timer1.Enabled = True
                    Else
                        LoadMP3()
                    End If
                Else
                    With Listview_MyMusic
                        If .Items.Count > 0 Then
                            Listview_SelectIndex = 0
                            FullName = .Items(0).Tag

                            If FullName <> "" Then
                                btnPlayPause.Image = My.Resources.main_play_pause1
                                _isPlaying = True
                                If (hasAudio = True) Then
                                    myAudio.Play()
                                    Timer1.Enabled = True
                                Else
                                    LoadMP3()
                                End If
                            End If
                        End If
                    End With
                End If
            End If


        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' One button toggles between the two states according to _isPlaying.
    ''' </summary>
    Private Sub btnPlayPause_Click(sender As Object, e As EventArgs) Handles btnPlayPause.Click
        If (_isPlaying = True) Then
            Pause()
        Else
            Play()
        End If

    End Sub

    ''' <summary>
    ''' StopAll keeps StopPlay from starting Timer_Loop, so stopping does not jump to the next
    ''' track.
    ''' </summary>
    Private Sub btnPlayStop_Click(sender As Object, e As EventArgs) Handles btnPlayStop.Click
        StopAll = True
        StopPlay()
    End Sub

    ''' <summary>
    ''' Image suffix 1 is the normal state, 2 hover and 3 pressed across these handlers; the pause
    ''' or play set is chosen to match _isPlaying.
    ''' </summary>
    Private Sub btnPlayPause_MouseDown(sender As Object, e As MouseEventArgs) Handles btnPlayPause.MouseDown
        If (_isPlaying = True) Then
            btnPlayPause.Image = My.Resources.main_play_pause3
        Else
            btnPlayPause.Image = My.Resources.main_play_play3
        End If
    End Sub

    Private Sub btnPlayPause_MouseHover(sender As Object, e As EventArgs) Handles btnPlayPause.MouseEnter
        If (_isPlaying = True) Then
            btnPlayPause.Image = My.Resources.main_play_pause2
        Else
            btnPlayPause.Image = My.Resources.main_play_play2
        End If
    End Sub

    Private Sub btnPlayPause_MouseLeave(sender As Object, e As EventArgs) Handles btnPlayPause.MouseLeave
        If (_isPlaying = True) Then
            btnPlayPause.Image = My.Resources.main_play_pause1
        Else
            btnPlayPause.Image = My.Resources.main_play_play1
        End If
    End Sub

    Private Sub btnPlayPause_MouseUp(sender As Object, e As MouseEventArgs) Handles btnPlayPause.MouseUp
        If (_isPlaying = True) Then
            btnPlayPause.Image = My.Resources.main_play_pause1
        Else
            btnPlayPause.Image = My.Resources.main_play_play1
        End If
    End Sub
    Private Sub btnPlayStop_MouseDown(sender As Object, e As MouseEventArgs) Handles btnPlayStop.MouseDown
        btnPlayStop.Image = My.Resources.main_play_stop3
    End Sub

    Private Sub btnPlayStop_MouseHover(sender As Object, e As EventArgs) Handles btnPlayStop.MouseEnter
        btnPlayStop.Image = My.Resources.main_play_stop2
    End Sub

    Private Sub btnPlayStop_MouseLeave(sender As Object, e As EventArgs) Handles btnPlayStop.MouseLeave
        btnPlayStop.Image = My.Resources.main_play_stop1
    End Sub

    Private Sub btnPlayStop_MouseUp(sender As Object, e As MouseEventArgs) Handles btnPlayStop.MouseUp
        btnPlayStop.Image = My.Resources.main_play_stop1
    End Sub
    Private Sub btnPlayPre_MouseDown(sender As Object, e As MouseEventArgs) Handles btnPlayPre.MouseDown
        btnPlayPre.Image = My.Resources.main_play_previous3
    End Sub

    Private Sub btnPlayPre_MouseHover(sender As Object, e As EventArgs) Handles btnPlayPre.MouseEnter
        btnPlayPre.Image = My.Resources.main_play_previous2
    End Sub

    Private Sub btnPlayPre_MouseLeave(sender As Object, e As EventArgs) Handles btnPlayPre.MouseLeave
        btnPlayPre.Image = My.Resources.main_play_previous1
    End Sub

    Private Sub btnPlayPre_MouseUp(sender As Object, e As MouseEventArgs) Handles btnPlayPre.MouseUp
        btnPlayPre.Image = My.Resources.main_play_previous1
    End Sub
    Private Sub btnPlayNext_MouseDown(sender As Object, e As MouseEventArgs) Handles btnPlayNext.MouseDown
        btnPlayNext.Image = My.Resources.main_play_next3
    End Sub

    Private Sub btnPlayNext_MouseHover(sender As Object, e As EventArgs) Handles btnPlayNext.MouseEnter
        btnPlayNext.Image = My.Resources.main_play_next2
    End Sub
    Private Sub btnPlayNext_MouseLeave(sender As Object, e As EventArgs) Handles btnPlayNext.MouseLeave
        btnPlayNext.Image = My.Resources.main_play_next1
    End Sub

    Private Sub btnPlayNext_MouseUp(sender As Object, e As MouseEventArgs) Handles btnPlayNext.MouseUp
        btnPlayNext.Image = My.Resources.main_play_next1
    End Sub

    Private Sub TrackBar_PlayerMain_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBar_PlayerMain.MouseUp
        Try
            If (_isPlaying = True) Then
                If (myAudio IsNot Nothing) Then
                    ' The bar value is in seconds and the seek position in 100-nanosecond units,
                    ' so second 42 becomes 420,000,000. Only a playing track is moved; a paused
                    ' one keeps its position while the bar shows the new value.
                    myAudio.SeekCurrentPosition(TrackBar_PlayerMain.Value * (10 ^ 7), Microsoft.DirectX.AudioVideoPlayback.SeekPositionFlags.AbsolutePositioning)
                End If
            End If
            frmMain.tbVolume.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each tick adds one second to the bar. At the maximum it enables Timer_Loop before StopPlay,
    ''' so the next item loads even when StopAll is set.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            If TrackBar_PlayerMain.Value >= TrackBar_PlayerMain.Maximum Then
                Timer1.Enabled = False
                TrackBar_PlayerMain.Value = 0
                lblTime.Text = "00:00:00 / " & _totalTime
                Timer_Loop.Enabled = True
                StopPlay()
            Else
                TrackBar_PlayerMain.Value += 1
                lblTime.Text = GetTime() & " / " & _totalTime
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the item after Listview_SelectIndex once nothing is playing and turns itself off.
    ''' While a track still plays, the loop passes without loading and the timer stays on to try
    ''' again on the next tick; at the last item it turns off and playback ends.
    ''' </summary>
    Private Sub Timer_Loop_Tick(sender As Object, e As EventArgs) Handles Timer_Loop.Tick
        Try
            With Listview_MyMusic
                Dim i As Int32 = 0
                If (.Items.Count > Listview_SelectIndex + 1) Then
                    For i = Listview_SelectIndex + 1 To .Items.Count - 1
                        If (_isPlaying = False) Then
                            FullName = .Items(i).Tag
                            Timer_Loop.Enabled = False
                            Listview_SelectIndex += 1
                            LoadMP3()
                            Exit For
                        End If
                    Next
                Else
                    Timer_Loop.Enabled = False
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MyPlayer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTime.Text = "00:00:00 / 00:00:00"
    End Sub

    Private Sub btnPlayNext_Click(sender As Object, e As EventArgs) Handles btnPlayNext.Click
        ' StopPlay without StopAll starts Timer_Loop, which plays the following item.
        StopPlay()
    End Sub
    Public Sub PrePlay()
        ' Subtracts two because StopPlay then starts Timer_Loop, which loads the item after
        ' Listview_SelectIndex, so the net move is one step back; for example index 3 becomes 1
        ' and Timer_Loop loads item 2. From the first item it stops at -1, so item 0 plays again;
        ' with no track loaded, StopPlay does nothing and the index stays.
        If (myAudio IsNot Nothing) Then Listview_SelectIndex = Math.Max(Listview_SelectIndex - 2, -1)
        StopPlay()
    End Sub
    Private Sub btnPlayPre_Click(sender As Object, e As EventArgs) Handles btnPlayPre.Click
        PrePlay()
    End Sub


    ''' <summary>
    ''' Shows the volume panel on the main form; Panel_Player_Click hides it again.
    ''' </summary>
    Private Sub btnVolume_Click(sender As Object, e As EventArgs) Handles btnVolume.Click
        With frmMain
            .Panel_Volume.Visible = True
            .tbVolume.Focus()
        End With
    End Sub

    Private Sub btnVolume_MouseDown(sender As Object, e As MouseEventArgs) Handles btnVolume.MouseDown
        ' While muted the icon stays on the muted image, here and in the three handlers below.
        If NoVolume = False Then
            btnVolume.Image = My.Resources.vulome3
        End If
    End Sub

    Private Sub btnVolume_MouseHover(sender As Object, e As EventArgs) Handles btnVolume.MouseEnter
        If NoVolume = False Then
            btnVolume.Image = My.Resources.vulome2
        End If
    End Sub

    Private Sub btnVolume_MouseLeave(sender As Object, e As EventArgs) Handles btnVolume.MouseLeave
        If NoVolume = False Then
            btnVolume.Image = My.Resources.vulome1
        End If
    End Sub

    Private Sub btnVolume_MouseUp(sender As Object, e As MouseEventArgs) Handles btnVolume.MouseUp
        If NoVolume = False Then
            btnVolume.Image = My.Resources.vulome1
        End If
    End Sub

    Private Sub Panel_Player_Click(sender As Object, e As EventArgs) Handles Panel_Player.Click
        With frmMain
            If .Panel_Volume.Visible = True Then
                .Panel_Volume.Visible = False
            End If
        End With

    End Sub
End Class
