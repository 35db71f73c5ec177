' Runs the license registration dialog. On load it shows either the entry panel or a "registered
' for" label, depending on 软件是否注册. The register button checks the typed email and key through
' 验证注册码, then shows the same registered layout and sets 软件是否注册. The other buttons close the form,
' open the purchase page, or start a mailto to the support address.
Imports YouTube_To_MP3.frmConfirmationOKonly

Public Class frmReg

    Private Sub btnOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrder.MyClick
        Me.Close()
        ' The form closes first, then the purchase page opens.
        openWeb(WebBuy)
    End Sub


    Private Sub frmReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblRegInfo.Text = ""
        llEmail.Text = appSupportEmail
        ' The registered branch hides the order and register buttons and retitles the later button
        ' as OK, so closing is the only action left.
        If Not 软件是否注册 Then
            lblRegInfo.Visible = False
            Panel_Reg.Visible = True
        Else
            Panel_Reg.Visible = False
            With lblRegInfo
                .Text = rRegistredfor & " " & 用户的邮件
                .Visible = True
            End With
            btnOrder.Visible = False
            btnReg.Visible = False
            btnLater.Title = btnOk
        End If

    End Sub

    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.MyClick
        Dim 邮件, 序列号 As String
        邮件 = 邮件地址.Text.Trim
        序列号 = 输入序列号.Text.Trim

        ' Only an empty email stops here; an empty key is still passed to 验证注册码. Each # in the
        ' message becomes a line break.
        If 邮件 = "" Then
            myMsgBox(rInvalidEmail.Replace("#", vbCrLf), Stly.ErrorImage)
            Exit Sub
        End If

        If 验证注册码(邮件, 序列号, False) Then
            'check if is a registered key
            Panel_Reg.Visible = False
            With lblRegInfo
                ' The label shows 用户的邮件, not the trimmed entry 邮件.
                .Text = rRegistredfor & " " & 用户的邮件
                .Visible = True
            End With
            btnOrder.Visible = False
            btnReg.Visible = False

            btnLater.Title = btnOk
            软件是否注册 = True

        Else
            软件是否注册 = False
            myMsgBox(rInvalidLicense, Stly.ErrorImage)
            'invalid registeration key
        End If

    End Sub

    Private Sub Panel_Clear_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only a right click clears the registration through 清除注册信息.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            清除注册信息()
        End If
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llEmail.LinkClicked
        openWeb("mailto:" & appSupportEmail)
    End Sub

    Private Sub btnLater_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLater.MyClick
        Me.Close()
    End Sub
End Class
