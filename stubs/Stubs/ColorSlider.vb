' Stand-in for the outside control ApowersfotTrackbar.ColorSlider, MyPlayer's seek bar: the members
' MyPlayer sets and reads. It draws a plain bar and thumb, and its Value follows a click or drag.
Imports System.Drawing
Imports System.Windows.Forms

Namespace ApowersfotTrackbar
    Public Class ColorSlider
        Inherits Control

        Private _Value As Integer = 0
        Private _Maximum As Integer = 100

        Public Property BarInnerColor As Color = Color.SteelBlue
        Public Property BarOuterColor As Color = Color.SteelBlue
        Public Property BarPenColor As Color = Color.Navy
        Public Property ElapsedInnerColor As Color = Color.Navy
        Public Property ElapsedOuterColor As Color = Color.Navy
        Public Property ThumbInnerColor As Color = Color.DodgerBlue
        Public Property ThumbOuterColor As Color = Color.DodgerBlue
        Public Property BorderRoundRectSize As Size
        Public Property ThumbRoundRectSize As Size
        Public Property ThumbSize As Integer = 7
        Public Property DrawFocusRectangle As Boolean
        Public Property DrawSemitransparentThumb As Boolean
        Public Property MouseEffects As Boolean
        Public Property MouseWheelBarPartitions As Integer = 10
        Public Property LargeChange As UInteger = 5
        Public Property SmallChange As UInteger = 1

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Maximum As Integer
            Get
                Return _Maximum
            End Get
            Set(ByVal value As Integer)
                _Maximum = Math.Max(0, value)
                If _Value > _Maximum Then _Value = _Maximum
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _Value
            End Get
            Set(ByVal value As Integer)
                _Value = Math.Max(0, Math.Min(_Maximum, value))
                Invalidate()
            End Set
        End Property

        Private Sub FollowMouse(ByVal x As Integer)
            Dim track As Integer = Math.Max(1, Width - ThumbSize)
            Value = CInt(Math.Round((x - ThumbSize / 2) * _Maximum / track))
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then FollowMouse(e.X)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then FollowMouse(e.X)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim bar As New Rectangle(0, Height \ 2 - 2, Width - 1, 4)
            Dim x As Integer = If(_Maximum = 0, 0, CInt(CLng(Width - ThumbSize) * _Value / _Maximum))
            Using b As New SolidBrush(BarInnerColor), el As New SolidBrush(ElapsedInnerColor), th As New SolidBrush(ThumbInnerColor), p As New Pen(BarPenColor)
                e.Graphics.FillRectangle(b, bar)
                e.Graphics.FillRectangle(el, New Rectangle(0, bar.Y, x, bar.Height))
                e.Graphics.DrawRectangle(p, bar)
                e.Graphics.FillRectangle(th, New Rectangle(x, 0, ThumbSize, Height - 1))
            End Using
            MyBase.OnPaint(e)
        End Sub
    End Class
End Namespace
