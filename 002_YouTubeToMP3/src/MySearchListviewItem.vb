' List view row carrying a title and URL beside its displayed text.
Imports System.Windows.Forms

Public Class MySearchListviewItem
    Inherits ListViewItem
    Public Property Title() As String
    Public Property Url() As String
End Class
