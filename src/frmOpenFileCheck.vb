''' <summary>
''' Holds the user's choice in UserSelection (0 after SetTheOptions, 1 save, 2 don't save) and hides
''' instead of closing, so the caller can still read it.
''' </summary>
Public Class frmOpenFileCheck

    Public CalledFrom As Integer
    Public UserSelection As Integer

    Sub SetTheOptions()
        UserSelection = 0

        btnDontSaveFile.Focus()
    End Sub

    Sub Done()
        Me.Hide()
    End Sub


    Private Sub btnSaveFile_Click(sender As Object, e As EventArgs) Handles btnSaveFile.Click
        UserSelection = 1
        Done()
    End Sub

    Private Sub btnDontSaveFile_Click(sender As Object, e As EventArgs) Handles btnDontSaveFile.Click
        UserSelection = 2
        Done()
    End Sub
End Class
