''' <summary>
''' A skinned button built from a left cap image, a background panel, a right cap image and a title
''' label. Mouse events on any of these parts swap the images and the title colour between normal,
''' hover and pressed looks. Clicks on them are forwarded as a single MyClick event. Setting Title
''' also resizes the control to fit the text.
''' </summary>
<System.ComponentModel.DefaultEvent("MyClick"), System.ComponentModel.DefaultProperty("Title")> _
Public Class UC_Start_Button
    Public Event MyClick(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Property Title() As String
        Get
            Return lblTitle.Text.Trim
        End Get
        Set(ByVal Value As String)
            Me.lblTitle.Text = Value.Trim
            Me.Label1.Text = Value.Trim
            ' Width is Label1's current width plus both cap images plus 3 pixels; e.g. a 40-pixel
            ' label with 10-pixel caps gives 63, which the check below raises to 80.
            Width = Label1.Width + PictureBoxLeft.Width + PictureBoxRight.Width + 3
            If Width < 80 Then
                Width = 80
            End If
        End Set
    End Property

    ''' <summary>
    ''' The sender passed on is whichever inner part was clicked, so MyClick handlers may not get
    ''' the button itself.
    ''' </summary>
    Private Sub UC_Start_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, PictureBoxLeft.Click, PictureBoxRight.Click, PanelBG.Click, lblTitle.Click
        RaiseEvent MyClick(sender, e)
    End Sub

    ''' <summary>
    ''' MouseUp restores the normal look rather than the hover look, so a pointer still over the
    ''' button after release shows normal until the next MouseEnter.
    ''' </summary>
    Private Sub UC_Start_Button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, PictureBoxLeft.MouseDown, PictureBoxRight.MouseDown, lblTitle.MouseDown, PanelBG.MouseDown
        PictureBoxLeft.Image = My.Resources.btn_down_left
        PictureBoxRight.Image = My.Resources.btn_down_right
        PanelBG.BackgroundImage = My.Resources.btn_down_bg
        lblTitle.ForeColor = Color.FromArgb(189, 189, 189)
    End Sub

    ''' <summary>
    ''' Moving between inner parts raises MouseLeave on one and then MouseEnter on the next, so the
    ''' hover look wins.
    ''' </summary>
    Private Sub UC_Start_Button_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter, PictureBoxLeft.MouseEnter, PictureBoxRight.MouseEnter, lblTitle.MouseEnter, PanelBG.MouseEnter
        PictureBoxLeft.Image = My.Resources.btn_enter_left
        PictureBoxRight.Image = My.Resources.btn_enter_right
        PanelBG.BackgroundImage = My.Resources.btn_enter_bg
        lblTitle.ForeColor = Color.FromArgb(223, 223, 223)
    End Sub

    Private Sub UC_Start_Button_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave, PictureBoxLeft.MouseLeave, PictureBoxRight.MouseLeave, lblTitle.MouseLeave, PanelBG.MouseLeave
        PictureBoxLeft.Image = My.Resources.btn_normal_left
        PictureBoxRight.Image = My.Resources.btn_normal_right
        PanelBG.BackgroundImage = My.Resources.btn_normal_bg
        lblTitle.ForeColor = Color.FromArgb(243, 243, 243)
    End Sub

    ''' <summary>
    ''' Same result as MouseLeave.
    ''' </summary>
    Private Sub UC_Start_Button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, PictureBoxLeft.MouseUp, PictureBoxRight.MouseUp, lblTitle.MouseUp, PanelBG.MouseUp
        PictureBoxLeft.Image = My.Resources.btn_normal_left
        PictureBoxRight.Image = My.Resources.btn_normal_right
        PanelBG.BackgroundImage = My.Resources.btn_normal_bg
        lblTitle.ForeColor = Color.FromArgb(243, 243, 243)
    End Sub
End Class
