<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCloseAction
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rbExit = New System.Windows.Forms.RadioButton
        Me.rbMinimize = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cbDontAskMe = New System.Windows.Forms.CheckBox
        Me.btnCancel = New YouTube_To_MP3.UC_Button
        Me.btnOK = New YouTube_To_MP3.UC_Button
        Me.MyForm1 = New YouTube_To_MP3.MyForm
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Panel1.Controls.Add(Me.rbExit)
        Me.Panel1.Controls.Add(Me.rbMinimize)
        Me.Panel1.Location = New System.Drawing.Point(16, 53)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 61)
        Me.Panel1.TabIndex = 0
        '
        'rbExit
        '
        Me.rbExit.AutoSize = True
        Me.rbExit.BackColor = System.Drawing.Color.Transparent
        Me.rbExit.Location = New System.Drawing.Point(25, 36)
        Me.rbExit.Name = "rbExit"
        Me.rbExit.Size = New System.Drawing.Size(86, 17)
        Me.rbExit.TabIndex = 18
        Me.rbExit.Text = "Exit program"
        Me.rbExit.UseVisualStyleBackColor = False
        '
        'rbMinimize
        '
        Me.rbMinimize.AutoSize = True
        Me.rbMinimize.BackColor = System.Drawing.Color.Transparent
        Me.rbMinimize.Checked = True
        Me.rbMinimize.Location = New System.Drawing.Point(25, 13)
        Me.rbMinimize.Name = "rbMinimize"
        Me.rbMinimize.Size = New System.Drawing.Size(137, 17)
        Me.rbMinimize.TabIndex = 17
        Me.rbMinimize.TabStop = True
        Me.rbMinimize.Text = "Minimize to system tray"
        Me.rbMinimize.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.line
        Me.PictureBox1.Location = New System.Drawing.Point(8, 126)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(356, 2)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 127
        Me.PictureBox1.TabStop = False
        '
        'cbDontAskMe
        '
        Me.cbDontAskMe.AutoEllipsis = True
        Me.cbDontAskMe.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.cbDontAskMe.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cbDontAskMe.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.cbDontAskMe.Location = New System.Drawing.Point(18, 140)
        Me.cbDontAskMe.Name = "cbDontAskMe"
        Me.cbDontAskMe.Size = New System.Drawing.Size(132, 17)
        Me.cbDontAskMe.TabIndex = 128
        Me.cbDontAskMe.Text = "Don't ask me again"
        Me.cbDontAskMe.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnCancel.Location = New System.Drawing.Point(263, 138)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 26)
        Me.btnCancel.TabIndex = 130
        Me.btnCancel.Title = "Cancel"
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnOK.Location = New System.Drawing.Point(187, 138)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(70, 26)
        Me.btnOK.TabIndex = 129
        Me.btnOK.Title = "OK"
        '
        'MyForm1
        '
        Me.MyForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyForm1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.MyForm1.Form = Me
        Me.MyForm1.Location = New System.Drawing.Point(0, 0)
        Me.MyForm1.Name = "MyForm1"
        Me.MyForm1.Size = New System.Drawing.Size(372, 180)
        Me.MyForm1.TabIndex = 50
        Me.MyForm1.Title = "Close Button Action"
        '
        'frmCloseAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(372, 180)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbDontAskMe)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MyForm1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCloseAction"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Close Button Action"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MyForm1 As YouTube_To_MP3.MyForm
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rbExit As System.Windows.Forms.RadioButton
    Friend WithEvents rbMinimize As System.Windows.Forms.RadioButton
    Friend WithEvents cbDontAskMe As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As YouTube_To_MP3.UC_Button
    Friend WithEvents btnOK As YouTube_To_MP3.UC_Button
End Class
