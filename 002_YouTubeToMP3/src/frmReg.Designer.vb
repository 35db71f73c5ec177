<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReg
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReg))
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.邮件地址 = New System.Windows.Forms.TextBox()
        Me.输入序列号 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel_Reg = New System.Windows.Forms.Panel()
        Me.lblRegInfo = New System.Windows.Forms.Label()
        Me.llEmail = New System.Windows.Forms.LinkLabel()
        Me.MyForm1 = New YouTube_To_MP3.MyForm()
        Me.btnLater = New YouTube_To_MP3.UC_Button()
        Me.btnOrder = New YouTube_To_MP3.UC_Button()
        Me.btnReg = New YouTube_To_MP3.UC_Button()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Reg.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDesc
        '
        Me.lblDesc.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblDesc.Location = New System.Drawing.Point(24, 51)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(331, 54)
        Me.lblDesc.TabIndex = 3
        Me.lblDesc.Text = "Registration can enable you to use full function of the software and keep you info" & _
            "rmed about upgrades, new information of our products."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(3, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "1. E-mail Address:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(134, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "2. Registration Code:"
        '
        '邮件地址
        '
        Me.邮件地址.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.邮件地址.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.邮件地址.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.邮件地址.Location = New System.Drawing.Point(6, 25)
        Me.邮件地址.Name = "邮件地址"
        Me.邮件地址.Size = New System.Drawing.Size(306, 20)
        Me.邮件地址.TabIndex = 13
        '
        '输入序列号
        '
        Me.输入序列号.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.输入序列号.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.输入序列号.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.输入序列号.Location = New System.Drawing.Point(6, 64)
        Me.输入序列号.Name = "输入序列号"
        Me.输入序列号.Size = New System.Drawing.Size(306, 20)
        Me.输入序列号.TabIndex = 14
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 222)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(356, 2)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 62
        Me.PictureBox1.TabStop = False
        '
        'Panel_Reg
        '
        Me.Panel_Reg.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Panel_Reg.Controls.Add(Me.Label3)
        Me.Panel_Reg.Controls.Add(Me.输入序列号)
        Me.Panel_Reg.Controls.Add(Me.邮件地址)
        Me.Panel_Reg.Controls.Add(Me.Label1)
        Me.Panel_Reg.Location = New System.Drawing.Point(21, 124)
        Me.Panel_Reg.Name = "Panel_Reg"
        Me.Panel_Reg.Size = New System.Drawing.Size(332, 89)
        Me.Panel_Reg.TabIndex = 66
        '
        'lblRegInfo
        '
        Me.lblRegInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.lblRegInfo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblRegInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lblRegInfo.Location = New System.Drawing.Point(20, 149)
        Me.lblRegInfo.Name = "lblRegInfo"
        Me.lblRegInfo.Size = New System.Drawing.Size(332, 40)
        Me.lblRegInfo.TabIndex = 67
        Me.lblRegInfo.Text = "lblRegInfo"
        Me.lblRegInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'llEmail
        '
        Me.llEmail.AutoSize = True
        Me.llEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.llEmail.Location = New System.Drawing.Point(79, 105)
        Me.llEmail.Name = "llEmail"
        Me.llEmail.Size = New System.Drawing.Size(132, 13)
        Me.llEmail.TabIndex = 69
        Me.llEmail.TabStop = True
        Me.llEmail.Text = "support@softvendor.example"
        '
        'MyForm1
        '
        Me.MyForm1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyForm1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.MyForm1.Form = Me
        Me.MyForm1.Location = New System.Drawing.Point(0, 0)
        Me.MyForm1.Name = "MyForm1"
        Me.MyForm1.Size = New System.Drawing.Size(372, 272)
        Me.MyForm1.TabIndex = 0
        Me.MyForm1.Title = "Register"
        '
        'btnLater
        '
        Me.btnLater.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLater.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnLater.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnLater.Location = New System.Drawing.Point(284, 232)
        Me.btnLater.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnLater.Name = "btnLater"
        Me.btnLater.Size = New System.Drawing.Size(72, 26)
        Me.btnLater.TabIndex = 71
        Me.btnLater.Title = "Later"
        '
        'btnOrder
        '
        Me.btnOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOrder.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnOrder.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnOrder.Location = New System.Drawing.Point(169, 232)
        Me.btnOrder.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(111, 26)
        Me.btnOrder.TabIndex = 70
        Me.btnOrder.Title = "Order Now"
        '
        'btnReg
        '
        Me.btnReg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReg.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.btnReg.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.btnReg.Location = New System.Drawing.Point(69, 232)
        Me.btnReg.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnReg.Name = "btnReg"
        Me.btnReg.Size = New System.Drawing.Size(96, 26)
        Me.btnReg.TabIndex = 71
        Me.btnReg.Title = "Register"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(227, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(24, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 72
        Me.Label2.Text = "Support:"
        '
        'frmReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(372, 272)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnReg)
        Me.Controls.Add(Me.btnOrder)
        Me.Controls.Add(Me.btnLater)
        Me.Controls.Add(Me.llEmail)
        Me.Controls.Add(Me.lblRegInfo)
        Me.Controls.Add(Me.Panel_Reg)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.MyForm1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmReg"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmUnregNote"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(80, Byte), Integer))
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Reg.ResumeLayout(False)
        Me.Panel_Reg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MyForm1 As YouTube_To_MP3.MyForm
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents 邮件地址 As System.Windows.Forms.TextBox
    Friend WithEvents 输入序列号 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Reg As System.Windows.Forms.Panel
    Friend WithEvents lblRegInfo As System.Windows.Forms.Label
    Friend WithEvents llEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents btnLater As YouTube_To_MP3.UC_Button
    Friend WithEvents btnReg As YouTube_To_MP3.UC_Button
    Friend WithEvents btnOrder As YouTube_To_MP3.UC_Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
