' Draws a skinned button from a left cap image, a right cap image, a tiled background panel and a
' caption label, and re-raises clicks on any of these pieces as one MyClick event. Each mouse
' handler listens on all five parts and swaps both caps, the background and the caption colour
' together, so the whole button shows one state. Setting Title also resizes the control to fit the
' text.
Imports System.ComponentModel
<DefaultEvent("MyClick"), DefaultProperty("Title")> _
Public Class UC_Button
    Public Delegate Sub MyClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    '定义一个点击事件
    Public Event MyClick As MyClickEventHandler


    Public Property Title() As String
        Get
            ' The getter trims, so the leading space added by the setter is not returned.
            Return lblTitle.Text.Trim
        End Get
        Set(ByVal value As String)
            lblTitle.Text = " " & value.Trim
            Label1.Text = " " & value.Trim
            ' Label1 gets the same text so its width can size the control, plus both caps and 3
            ' pixels of slack.
            Me.Width = Label1.Width + PictureBoxLeft.Width + PictureBoxRight.Width + 3

            ' Short titles are held to a 70-pixel minimum, e.g. a 40-pixel label with two 10-pixel
            ' caps gives 63, raised to 70.
            If Me.Width < 70 Then
                Me.Width = 70
            End If

            Me.Size = New Point(Me.Width, Me.Height)
        End Set
    End Property


    '设置一个事件函数出发控件的点击
    Private Sub UC_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, PictureBoxLeft.Click, PictureBoxRight.Click, lblTitle.Click, PanelBG.Click
        ' sender is whichever piece was clicked, not necessarily the button itself.
        RaiseEvent MyClick(sender, e)
    End Sub

    Private Sub UC_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, PictureBoxLeft.MouseDown, PictureBoxRight.MouseDown, lblTitle.MouseDown, PanelBG.MouseDown
        '鼠标按下效果
        PictureBoxLeft.Image = My.Resources.button_down_left
        PictureBoxRight.Image = My.Resources.button_down_right
        PanelBG.BackgroundImage = My.Resources.button_down_bg
        lblTitle.ForeColor = Color.FromArgb(151, 211, 249)
    End Sub
    Private Sub UC_Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, PictureBoxLeft.MouseEnter, PictureBoxRight.MouseEnter, lblTitle.MouseEnter, PanelBG.MouseEnter
        '移动效果
        PictureBoxLeft.Image = My.Resources.button_enter_left
        PictureBoxRight.Image = My.Resources.button_enter_right
        PanelBG.BackgroundImage = My.Resources.button_enter_bg
        lblTitle.ForeColor = Color.FromArgb(197, 197, 197)
    End Sub
    Private Sub UC_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, PictureBoxLeft.MouseLeave, PictureBoxRight.MouseLeave, lblTitle.MouseLeave, PanelBG.MouseLeave
        '鼠标离开
        PictureBoxLeft.Image = My.Resources.button_normal_left
        PictureBoxRight.Image = My.Resources.button_normal_right
        PanelBG.BackgroundImage = My.Resources.button_normal_bg
        lblTitle.ForeColor = Color.FromArgb(255, 255, 255)
    End Sub

    ''' <summary>
    ''' Release restores the normal look, not the hover look, even while the pointer is still over
    ''' the button.
    ''' </summary>
    Private Sub UC_Button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, PictureBoxLeft.MouseUp, PictureBoxRight.MouseUp, lblTitle.MouseUp, PanelBG.MouseUp
        '鼠标松开的效果
        PictureBoxLeft.Image = My.Resources.button_normal_left
        PictureBoxRight.Image = My.Resources.button_normal_right
        PanelBG.BackgroundImage = My.Resources.button_normal_bg
        lblTitle.ForeColor = Color.FromArgb(255, 255, 255)
    End Sub

End Class
