' Subclasses ListViewEx only to turn on double buffering, which reduces redraw flicker.
Imports System.Windows.Forms

Public Class MyListView
    Inherits ListViewEmbeddedControls.ListViewEx

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub

End Class
