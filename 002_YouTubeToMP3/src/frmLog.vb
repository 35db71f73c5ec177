''' <summary>
''' Log viewer: a menu item copies the whole log text to the clipboard, and OK closes the window.
''' </summary>
Public Class frmLog

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        ' Clipboard errors are ignored, so a failed copy just does nothing.
        Try
            My.Computer.Clipboard.SetText(Me.rtbLog.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOK_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Me.Close()
    End Sub

End Class
