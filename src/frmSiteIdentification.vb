''' <summary>
''' Shows itself modelessly, hides instead of closing when the user closes it so the instance stays
''' reusable, and prints through a shared printer-selection dialog.
''' </summary>
Public Class frmSiteIdentification

    Public Sub ShowTheForm()
        Me.Show()
    End Sub

    Private Sub frmSiteIdentification_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            ' Only user closes are cancelled; other close reasons, such as application shutdown,
            ' still close the form.
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmSiteIdentification_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 10
        Me.Top = 10
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        frmSelectPrinter1.WhichToPrint = WhatToPrint.SiteIdentification
        frmSelectPrinter1.ShowDialog()
    End Sub
End Class
