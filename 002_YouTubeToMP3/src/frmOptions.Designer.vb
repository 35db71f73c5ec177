<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.cbDownloadPlaySound = New System.Windows.Forms.CheckBox
        Me.cbPrompt = New System.Windows.Forms.CheckBox
        Me.cb_Mymusic_DeleteAsk = New System.Windows.Forms.CheckBox
        Me.cb_Download_RemoveAsk = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MyForm1 = New YouTube_To_MP3.MyForm
        Me.btnCancel = New YouTube_To_MP3.UC_Button
        Me.btnOK = New YouTube_To_MP3.UC_Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbDownloadPlaySound
        '
        Me.cbDownloadPlaySound.AutoEllipsis = True
        Me.cbDownloadPlaySound.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cbDownloadPlaySound.Checked = True
        Me.cbDownloadPlaySound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbDownloadPlaySound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbDownloadPlaySound.Location = New System.Drawing.Point(27, 106)
        Me.cbDownloadPlaySound.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbDownloadPlaySound.Name = "cbDownloadPlaySound"
        Me.cbDownloadPlaySound.Size = New System.Drawing.Size(321, 17)
        Me.cbDownloadPlaySound.TabIndex = 127
        Me.cbDownloadPlaySound.Text = "Play sound when task finished"
        Me.cbDownloadPlaySound.UseVisualStyleBackColor = False
        '
        'cbPrompt
        '
        Me.cbPrompt.AutoEllipsis = True
        Me.cbPrompt.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cbPrompt.Checked = True
        Me.cbPrompt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbPrompt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbPrompt.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cbPrompt.Location = New System.Drawing.Point(27, 129)
        Me.cbPrompt.Name = "cbPrompt"
        Me.cbPrompt.Size = New System.Drawing.Size(321, 17)
        Me.cbPrompt.TabIndex = 126
        Me.cbPrompt.Text = "Prompt a window when close the program."
        Me.cbPrompt.UseVisualStyleBackColor = False
        '
        'cb_Mymusic_DeleteAsk
        '
        Me.cb_Mymusic_DeleteAsk.AutoEllipsis = True
        Me.cb_Mymusic_DeleteAsk.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cb_Mymusic_DeleteAsk.Checked = True
        Me.cb_Mymusic_DeleteAsk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_Mymusic_DeleteAsk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb_Mymusic_DeleteAsk.Location = New System.Drawing.Point(27, 83)
        Me.cb_Mymusic_DeleteAsk.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_Mymusic_DeleteAsk.Name = "cb_Mymusic_DeleteAsk"
        Me.cb_Mymusic_DeleteAsk.Size = New System.Drawing.Size(321, 17)
        Me.cb_Mymusic_DeleteAsk.TabIndex = 124
        Me.cb_Mymusic_DeleteAsk.Text = "Confirm before deleteing files from my music"
        Me.cb_Mymusic_DeleteAsk.UseVisualStyleBackColor = False
        '
        'cb_Download_RemoveAsk
        '
        Me.cb_Download_RemoveAsk.AutoEllipsis = True
        Me.cb_Download_RemoveAsk.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cb_Download_RemoveAsk.Checked = True
        Me.cb_Download_RemoveAsk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_Download_RemoveAsk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cb_Download_RemoveAsk.Location = New System.Drawing.Point(27, 60)
        Me.cb_Download_RemoveAsk.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cb_Download_RemoveAsk.Name = "cb_Download_RemoveAsk"
        Me.cb_Download_RemoveAsk.Size = New System.Drawing.Size(321, 17)
        Me.cb_Download_RemoveAsk.TabIndex = 123
        Me.cb_Download_RemoveAsk.Text = "Confirm before removing download tasks"
        Me.cb_Download_RemoveAsk.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.line
        Me.PictureBox1.Location = New System.Drawing.Point(8, 171)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(356, 2)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 127
        Me.PictureBox1.TabStop = False
        '
        'MyForm1
        '
        Me.MyForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyForm1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.MyForm1.Form = Me
        Me.MyForm1.Location = New System.Drawing.Point(0, 0)
        Me.MyForm1.Name = "MyForm1"
        Me.MyForm1.Size = New System.Drawing.Size(372, 219)
        Me.MyForm1.TabIndex = 50
        Me.MyForm1.Title = "Options"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(264, 180)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 26)
        Me.btnCancel.TabIndex = 129
        Me.btnCancel.Title = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnOK.Location = New System.Drawing.Point(188, 180)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(70, 26)
        Me.btnOK.TabIndex = 128
        Me.btnOK.Title = "OK"
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(372, 219)
        Me.Controls.Add(Me.cbDownloadPlaySound)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cbPrompt)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cb_Mymusic_DeleteAsk)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cb_Download_RemoveAsk)
        Me.Controls.Add(Me.MyForm1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmOptions"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cb_Mymusic_DeleteAsk As System.Windows.Forms.CheckBox
    Friend WithEvents cb_Download_RemoveAsk As System.Windows.Forms.CheckBox
    Friend WithEvents MyForm1 As MyForm
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cbPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents cbDownloadPlaySound As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As YouTube_To_MP3.UC_Button
    Friend WithEvents btnOK As YouTube_To_MP3.UC_Button
End Class
