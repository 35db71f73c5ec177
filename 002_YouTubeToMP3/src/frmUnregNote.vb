' Prompt offering three choices, and each button closes this form first. Register then opens
' frmReg modally, order opens WebBuy through OpenWeb, and later just dismisses it.
Imports System.Windows.Forms
Imports System

Public Class frmUnregNote

    Private Sub btnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReg.MyClick
        Me.Close()
        frmReg.ShowDialog()
    End Sub

    Private Sub btnOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrder.MyClick
        Me.Close()
        OpenWeb(WebBuy)
    End Sub

    Private Sub btnLater_MyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLater.MyClick
        Me.Close()
    End Sub

End Class
