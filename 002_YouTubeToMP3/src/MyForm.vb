' Acts as a custom title bar: it shows a caption, lets the user drag the window assigned to Form
' by pressing on Panel_Top and moving, and closes that window from btnClose. Dragging runs through
' three panel mouse events that share ismove and mouse_offset, so MouseDown must come before
' MouseMove for a drag to start, and MouseUp ends it. The close button swaps its image on hover,
' press and release.
Imports System.ComponentModel
Imports System.Drawing

Public Class MyForm

#Region "属性"
    <Description("设置窗体标题")> _
    <DefaultValue("Trim Video")> _
    <Category("外观")> _
    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal Value As String)
            lblTitle.Text = Value
        End Set
    End Property

    <Description("设置欲关闭或移动的窗体")> _
    <DefaultValue("Trim Video")> _
    <Category("外观")> _
    Public Property Form() As Form
        Get
            Return _form
        End Get
        Set(ByVal Value As Form)
            _form = Value
        End Set
    End Property

#End Region

    Private mouse_offset As Point
    Private ismove As Boolean = False
    Private _form As Form

    Public Sub New()
        InitializeComponent()
        AddHandler Panel_Top.MouseDown, AddressOf Panel_Top_MouseDown
    End Sub

    Private Sub Panel_Top_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ismove = True
            ' Stores the cursor's distance from the window's top-left corner: a cursor at
            ' (500,300) over a window at (450,280) gives (50,20). If Form is unset, the exception
            ' is swallowed and nothing moves.
            mouse_offset = New Point(MousePosition.X - _form.Left, MousePosition.Y - _form.Top)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Panel_Top_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel_Top.MouseUp
        ismove = False
    End Sub

    Private Sub Panel_Top_MouseMove(ByVal Sender As Object, ByVal e As MouseEventArgs) Handles Panel_Top.MouseMove
        Dim point As Point
        Try
            If ismove AndAlso ((e.Button = MouseButtons.Left) Or (e.Button = MouseButtons.Right)) Then
                point = Sender.findform.MousePosition
                ' Subtracting the stored offset keeps the grab point under the cursor, so moving
                ' to (600,350) places the window at (550,330).
                point.Offset(-mouse_offset.X, -mouse_offset.Y)
                _form.Location = point
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnClose.MouseDown
        Me.btnClose.Image = My.Resources.main_max3
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseEnter
        Me.btnClose.Image = My.Resources.main_max2
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        Me.btnClose.Image = My.Resources.main_max1
    End Sub

    Private Sub btnClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnClose.MouseUp
        Me.btnClose.Image = My.Resources.main_max1
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        _form.Close()
    End Sub

End Class
