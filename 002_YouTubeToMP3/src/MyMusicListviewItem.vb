' Plain list row for a music file. It carries a display title and a full name alongside the
' standard ListViewItem data, with no logic of its own.
Imports System

Public Class MyMusicListviewItem
    Inherits System.Windows.Forms.ListViewItem

    Private _title As String
    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property

    Private _fullname As String
    Public Property FullName() As String
        Get
            Return _fullname
        End Get
        Set(ByVal value As String)
            _fullname = value
        End Set
    End Property

End Class
