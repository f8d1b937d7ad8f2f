''' <summary>
''' Splash window; its picture and title come entirely from the designer.
''' </summary>
Public Class frmSplash
    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
