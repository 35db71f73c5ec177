' Lets the user choose whether closing the app minimizes it to the tray or exits. Load beeps and
' preselects the radio button matching Config_AppCloseToTray. OK stores that choice and the
' ask-again flag, saves the config, and returns OK, while Cancel returns Cancel without changing
' any setting.
Imports YouTube_To_MP3.func

Public Class frmCloseAction

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.MyClick
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmCloseAction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Beep()

        If Config_AppCloseToTray Then
            rbMinimize.Checked = True
            rbExit.Checked = False
        Else
            rbMinimize.Checked = False
            rbExit.Checked = True
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.MyClick

        If rbExit.Checked Then
            Config_AppCloseToTray = False
        Else
            Config_AppCloseToTray = True
        End If

        Config_AskWhenClose = Not cbDontAskMe.Checked

        ' Runs only after both settings are assigned, so this one call persists them together.
        SaveConfig()

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
