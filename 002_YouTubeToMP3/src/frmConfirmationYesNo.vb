''' <summary>
''' Yes/No confirmation dialog: the caller sets the trimmed Prompt text before showing it, and the
''' dialog beeps when it loads.
''' </summary>
Public Class frmConfirmationYesNo
    Public WriteOnly Property Prompt() As String
        Set(ByVal value As String)
            Me.lblMsg.Text = value.Trim
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        ' Setting DialogResult closes a form shown with ShowDialog, so no Close call is needed
        ' here.
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.MyClick
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub frmConfirmationYesNo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Beep()
    End Sub
End Class
