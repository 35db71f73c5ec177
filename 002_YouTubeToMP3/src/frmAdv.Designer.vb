<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdv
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
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cbb_A_BitRate = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbb_A_Channel = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cbb_A_Encoder = New System.Windows.Forms.ComboBox
        Me.cbb_A_SampleRate = New System.Windows.Forms.ComboBox
        Me.txtConvertDirectory = New System.Windows.Forms.TextBox
        Me.lbloutput = New System.Windows.Forms.Label
        Me.lblprofile = New System.Windows.Forms.Label
        Me.cbbFormats = New System.Windows.Forms.ComboBox
        Me.cbDontAskMe = New System.Windows.Forms.CheckBox
        Me.btnBrowse = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnCancel = New Global.YouTube_To_MP3.UC_Button
        Me.btnOK = New Global.YouTube_To_MP3.UC_Button
        Me.MyForm1 = New Global.YouTube_To_MP3.MyForm
        CType(Me.btnBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoEllipsis = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(208, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "Bit Rate:"
        '
        'Label9
        '
        Me.Label9.AutoEllipsis = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(18, 141)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 44
        Me.Label9.Text = "Sample Rate:"
        '
        'cbb_A_BitRate
        '
        Me.cbb_A_BitRate.BackColor = System.Drawing.Color.White
        Me.cbb_A_BitRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_A_BitRate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbb_A_BitRate.FormattingEnabled = True
        Me.cbb_A_BitRate.Location = New System.Drawing.Point(289, 167)
        Me.cbb_A_BitRate.Name = "cbb_A_BitRate"
        Me.cbb_A_BitRate.Size = New System.Drawing.Size(57, 21)
        Me.cbb_A_BitRate.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoEllipsis = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(18, 170)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(91, 13)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Encoder:"
        '
        'cbb_A_Channel
        '
        Me.cbb_A_Channel.BackColor = System.Drawing.Color.White
        Me.cbb_A_Channel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_A_Channel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbb_A_Channel.FormattingEnabled = True
        Me.cbb_A_Channel.Location = New System.Drawing.Point(289, 138)
        Me.cbb_A_Channel.Name = "cbb_A_Channel"
        Me.cbb_A_Channel.Size = New System.Drawing.Size(57, 21)
        Me.cbb_A_Channel.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoEllipsis = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(208, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Channel:"
        '
        'cbb_A_Encoder
        '
        Me.cbb_A_Encoder.BackColor = System.Drawing.Color.White
        Me.cbb_A_Encoder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_A_Encoder.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbb_A_Encoder.FormattingEnabled = True
        Me.cbb_A_Encoder.Location = New System.Drawing.Point(115, 166)
        Me.cbb_A_Encoder.Name = "cbb_A_Encoder"
        Me.cbb_A_Encoder.Size = New System.Drawing.Size(86, 21)
        Me.cbb_A_Encoder.TabIndex = 5
        '
        'cbb_A_SampleRate
        '
        Me.cbb_A_SampleRate.BackColor = System.Drawing.Color.White
        Me.cbb_A_SampleRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbb_A_SampleRate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbb_A_SampleRate.FormattingEnabled = True
        Me.cbb_A_SampleRate.Location = New System.Drawing.Point(115, 139)
        Me.cbb_A_SampleRate.Name = "cbb_A_SampleRate"
        Me.cbb_A_SampleRate.Size = New System.Drawing.Size(86, 21)
        Me.cbb_A_SampleRate.TabIndex = 3
        '
        'txtConvertDirectory
        '
        Me.txtConvertDirectory.BackColor = System.Drawing.Color.White
        Me.txtConvertDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtConvertDirectory.Location = New System.Drawing.Point(115, 55)
        Me.txtConvertDirectory.Name = "txtConvertDirectory"
        Me.txtConvertDirectory.ReadOnly = True
        Me.txtConvertDirectory.Size = New System.Drawing.Size(231, 20)
        Me.txtConvertDirectory.TabIndex = 1
        '
        'lbloutput
        '
        Me.lbloutput.AutoSize = True
        Me.lbloutput.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lbloutput.Location = New System.Drawing.Point(18, 57)
        Me.lbloutput.Name = "lbloutput"
        Me.lbloutput.Size = New System.Drawing.Size(45, 13)
        Me.lbloutput.TabIndex = 50
        Me.lbloutput.Text = "Output:"
        '
        'lblprofile
        '
        Me.lblprofile.AutoSize = True
        Me.lblprofile.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblprofile.Location = New System.Drawing.Point(18, 89)
        Me.lblprofile.Name = "lblprofile"
        Me.lblprofile.Size = New System.Drawing.Size(41, 13)
        Me.lblprofile.TabIndex = 53
        Me.lblprofile.Text = "Profile:"
        '
        'cbbFormats
        '
        Me.cbbFormats.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbbFormats.FormattingEnabled = True
        Me.cbbFormats.Location = New System.Drawing.Point(115, 85)
        Me.cbbFormats.Name = "cbbFormats"
        Me.cbbFormats.Size = New System.Drawing.Size(231, 21)
        Me.cbbFormats.TabIndex = 2
        '
        'cbDontAskMe
        '
        Me.cbDontAskMe.AutoEllipsis = True
        Me.cbDontAskMe.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cbDontAskMe.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbDontAskMe.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cbDontAskMe.Location = New System.Drawing.Point(18, 241)
        Me.cbDontAskMe.Name = "cbDontAskMe"
        Me.cbDontAskMe.Size = New System.Drawing.Size(132, 17)
        Me.cbDontAskMe.TabIndex = 7
        Me.cbDontAskMe.Text = "Don't ask me again"
        Me.cbDontAskMe.UseVisualStyleBackColor = False
        '
        'btnBrowse
        '
        Me.btnBrowse.BackColor = System.Drawing.Color.White
        Me.btnBrowse.Image = My.Resources.Resources.folder1
        Me.btnBrowse.Location = New System.Drawing.Point(325, 57)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(20, 16)
        Me.btnBrowse.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.btnBrowse.TabIndex = 60
        Me.btnBrowse.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.line
        Me.PictureBox1.Location = New System.Drawing.Point(8, 221)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(356, 2)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(268, 236)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 26)
        Me.btnCancel.TabIndex = 62
        Me.btnCancel.Title = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnOK.Location = New System.Drawing.Point(192, 236)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(70, 26)
        Me.btnOK.TabIndex = 61
        Me.btnOK.Title = "OK"
        '
        'MyForm1
        '
        Me.MyForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyForm1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.MyForm1.Form = Me
        Me.MyForm1.Location = New System.Drawing.Point(0, 0)
        Me.MyForm1.Name = "MyForm1"
        Me.MyForm1.Size = New System.Drawing.Size(372, 279)
        Me.MyForm1.TabIndex = 52
        Me.MyForm1.Title = "Advanced Setting"
        '
        'frmAdv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(372, 279)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cbb_A_BitRate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbb_A_Channel)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.cbb_A_Encoder)
        Me.Controls.Add(Me.cbDontAskMe)
        Me.Controls.Add(Me.cbb_A_SampleRate)
        Me.Controls.Add(Me.cbbFormats)
        Me.Controls.Add(Me.lblprofile)
        Me.Controls.Add(Me.txtConvertDirectory)
        Me.Controls.Add(Me.lbloutput)
        Me.Controls.Add(Me.MyForm1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmAdv"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAdv"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        CType(Me.btnBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbb_A_BitRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbb_A_Channel As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbb_A_Encoder As System.Windows.Forms.ComboBox
    Friend WithEvents cbb_A_SampleRate As System.Windows.Forms.ComboBox
    Friend WithEvents txtConvertDirectory As System.Windows.Forms.TextBox
    Friend WithEvents lbloutput As System.Windows.Forms.Label
    Friend WithEvents MyForm1 As Global.YouTube_To_MP3.MyForm
    Friend WithEvents lblprofile As System.Windows.Forms.Label
    Friend WithEvents cbbFormats As System.Windows.Forms.ComboBox
    Friend WithEvents cbDontAskMe As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents btnCancel As Global.YouTube_To_MP3.UC_Button
    Friend WithEvents btnOK As Global.YouTube_To_MP3.UC_Button
End Class
