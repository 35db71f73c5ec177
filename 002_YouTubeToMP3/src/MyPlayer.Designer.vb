<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyPlayer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyPlayer))
        Me.Panel_Player = New System.Windows.Forms.Panel()
        Me.Panel_TrackBar = New System.Windows.Forms.Panel()
        Me.TrackBar_PlayerMain = New ApowersfotTrackbar.ColorSlider()
        Me.btnVolume = New System.Windows.Forms.PictureBox()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.btnPlayNext = New System.Windows.Forms.PictureBox()
        Me.btnPlayPre = New System.Windows.Forms.PictureBox()
        Me.btnPlayPause = New System.Windows.Forms.PictureBox()
        Me.btnPlayStop = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Loop = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Player.SuspendLayout()
        Me.Panel_TrackBar.SuspendLayout()
        CType(Me.btnVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPlayNext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPlayPre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPlayPause, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPlayStop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_Player
        '
        Me.Panel_Player.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Player.Controls.Add(Me.Panel_TrackBar)
        Me.Panel_Player.Controls.Add(Me.btnVolume)
        Me.Panel_Player.Controls.Add(Me.lblTime)
        Me.Panel_Player.Controls.Add(Me.btnPlayNext)
        Me.Panel_Player.Controls.Add(Me.btnPlayPre)
        Me.Panel_Player.Controls.Add(Me.btnPlayPause)
        Me.Panel_Player.Controls.Add(Me.btnPlayStop)
        Me.Panel_Player.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Player.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Panel_Player.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Player.Name = "Panel_Player"
        Me.Panel_Player.Size = New System.Drawing.Size(434, 52)
        Me.Panel_Player.TabIndex = 7
        '
        'Panel_TrackBar
        '
        Me.Panel_TrackBar.BackgroundImage = CType(resources.GetObject("Panel_TrackBar.BackgroundImage"), System.Drawing.Image)
        Me.Panel_TrackBar.Controls.Add(Me.TrackBar_PlayerMain)
        Me.Panel_TrackBar.Location = New System.Drawing.Point(190, 19)
        Me.Panel_TrackBar.Name = "Panel_TrackBar"
        Me.Panel_TrackBar.Size = New System.Drawing.Size(204, 15)
        Me.Panel_TrackBar.TabIndex = 96
        '
        'TrackBar_PlayerMain
        '
        Me.TrackBar_PlayerMain.BackColor = System.Drawing.Color.Transparent
        Me.TrackBar_PlayerMain.BarInnerColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.TrackBar_PlayerMain.BarOuterColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(163, Byte), Integer), CType(CType(193, Byte), Integer))
        Me.TrackBar_PlayerMain.BarPenColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.TrackBar_PlayerMain.BorderRoundRectSize = New System.Drawing.Size(1, 1)
        Me.TrackBar_PlayerMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TrackBar_PlayerMain.DrawFocusRectangle = False
        Me.TrackBar_PlayerMain.DrawSemitransparentThumb = False
        Me.TrackBar_PlayerMain.ElapsedInnerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.TrackBar_PlayerMain.ElapsedOuterColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(85, Byte), Integer))
        Me.TrackBar_PlayerMain.LargeChange = CType(5UI, UInteger)
        Me.TrackBar_PlayerMain.Location = New System.Drawing.Point(5, 1)
        Me.TrackBar_PlayerMain.MouseEffects = False
        Me.TrackBar_PlayerMain.MouseWheelBarPartitions = 100000
        Me.TrackBar_PlayerMain.Name = "TrackBar_PlayerMain"
        Me.TrackBar_PlayerMain.Size = New System.Drawing.Size(194, 11)
        Me.TrackBar_PlayerMain.SmallChange = CType(1UI, UInteger)
        Me.TrackBar_PlayerMain.TabIndex = 93
        Me.TrackBar_PlayerMain.ThumbInnerColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TrackBar_PlayerMain.ThumbOuterColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.TrackBar_PlayerMain.ThumbRoundRectSize = New System.Drawing.Size(1, 1)
        Me.TrackBar_PlayerMain.ThumbSize = 7
        Me.TrackBar_PlayerMain.Value = 0
        '
        'btnVolume
        '
        Me.btnVolume.Image = CType(resources.GetObject("btnVolume.Image"), System.Drawing.Image)
        Me.btnVolume.Location = New System.Drawing.Point(403, 19)
        Me.btnVolume.Name = "btnVolume"
        Me.btnVolume.Size = New System.Drawing.Size(17, 15)
        Me.btnVolume.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnVolume.TabIndex = 95
        Me.btnVolume.TabStop = False
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Location = New System.Drawing.Point(246, 6)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(105, 13)
        Me.lblTime.TabIndex = 94
        Me.lblTime.Text = "00:00:00 / 00:00:00"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPlayNext
        '
        Me.btnPlayNext.Image = CType(resources.GetObject("btnPlayNext.Image"), System.Drawing.Image)
        Me.btnPlayNext.Location = New System.Drawing.Point(134, 9)
        Me.btnPlayNext.Name = "btnPlayNext"
        Me.btnPlayNext.Size = New System.Drawing.Size(42, 29)
        Me.btnPlayNext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnPlayNext.TabIndex = 3
        Me.btnPlayNext.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPlayNext, "Next")
        '
        'btnPlayPre
        '
        Me.btnPlayPre.Image = CType(resources.GetObject("btnPlayPre.Image"), System.Drawing.Image)
        Me.btnPlayPre.Location = New System.Drawing.Point(96, 7)
        Me.btnPlayPre.Name = "btnPlayPre"
        Me.btnPlayPre.Size = New System.Drawing.Size(38, 32)
        Me.btnPlayPre.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnPlayPre.TabIndex = 2
        Me.btnPlayPre.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPlayPre, "Previous")
        '
        'btnPlayPause
        '
        Me.btnPlayPause.Image = CType(resources.GetObject("btnPlayPause.Image"), System.Drawing.Image)
        Me.btnPlayPause.Location = New System.Drawing.Point(50, 5)
        Me.btnPlayPause.Name = "btnPlayPause"
        Me.btnPlayPause.Size = New System.Drawing.Size(46, 36)
        Me.btnPlayPause.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnPlayPause.TabIndex = 1
        Me.btnPlayPause.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPlayPause, "Play/Pause")
        '
        'btnPlayStop
        '
        Me.btnPlayStop.Image = CType(resources.GetObject("btnPlayStop.Image"), System.Drawing.Image)
        Me.btnPlayStop.Location = New System.Drawing.Point(7, 7)
        Me.btnPlayStop.Name = "btnPlayStop"
        Me.btnPlayStop.Size = New System.Drawing.Size(43, 32)
        Me.btnPlayStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnPlayStop.TabIndex = 0
        Me.btnPlayStop.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnPlayStop, "Stop")
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer_Loop
        '
        Me.Timer_Loop.Interval = 1000
        '
        'MyPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Panel_Player)
        Me.Name = "MyPlayer"
        Me.Size = New System.Drawing.Size(434, 52)
        Me.Panel_Player.ResumeLayout(False)
        Me.Panel_Player.PerformLayout()
        Me.Panel_TrackBar.ResumeLayout(False)
        CType(Me.btnVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPlayNext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPlayPre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPlayPause, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPlayStop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel_Player As Panel
    Friend WithEvents TrackBar_PlayerMain As ApowersfotTrackbar.ColorSlider
    Friend WithEvents btnPlayNext As PictureBox
    Friend WithEvents btnPlayPre As PictureBox
    Friend WithEvents btnPlayPause As PictureBox
    Friend WithEvents btnPlayStop As PictureBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents lblTime As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Timer_Loop As Timer
    Friend WithEvents btnVolume As PictureBox
    Friend WithEvents Panel_TrackBar As Panel
End Class
