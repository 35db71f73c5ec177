''' <summary>
''' Shows a beeping message box with a single OK button. Callers set Prompt for the label text and
''' ImageStly to pick the error or OK icon. Both properties are write-only, and OK simply closes the
''' form.
''' </summary>
Public Class frmConfirmationOKonly

    Public WriteOnly Property Prompt() As String
        Set(ByVal value As String)
            lbl_Prompt.Text = value
        End Set
    End Property

    Public Enum Stly
        ErrorImage
        OKImage
    End Enum

    Public WriteOnly Property ImageStly() As Stly
        Set(ByVal value As Stly)
            ' Any exception while loading the resource image is swallowed, so the form still shows
            ' and the picture stays as it was.
            Try
                Select Case value
                    Case Stly.OKImage
                        picMain.Image = My.Resources.MsgOKImage
                    Case Stly.ErrorImage
                        picMain.Image = My.Resources.MsgErrorImage
                End Select
            Catch ex As Exception

            End Try
        End Set
    End Property

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.MyClick
        Me.Close()
    End Sub

    Private Sub frmConfirmationOKonly_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Beep()
    End Sub
End Class
