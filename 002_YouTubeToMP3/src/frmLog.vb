Public Class frmLog

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        Dim str As String = Me.rtbLog.Text
        Try
            ' Copies the whole log, not the selection; an empty log or busy clipboard throws,
            ' which is ignored.
            My.Computer.Clipboard.SetText(str)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnOK_MyClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Me.Close()
    End Sub

End Class
