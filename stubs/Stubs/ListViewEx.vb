' Stand-in for the outside control ListViewEmbeddedControls.ListViewEx: MyListView inherits it and
' calls nothing else of it, so it is a plain ListView.
Namespace ListViewEmbeddedControls
    Public Class ListViewEx
        Inherits System.Windows.Forms.ListView
    End Class
End Namespace
