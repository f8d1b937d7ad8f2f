''' <summary>
''' Splash form that sets its title and the running assembly's version label on load, and closes
''' itself when the form surface is clicked.
''' </summary>
Public Class frmSplash

#Region "Procedures"

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

#Region "Set Captions on the form"

        Me.Text = "ICHB1 - "
        Me.Text = Me.Text & " Introduction:"
        lblVersion.Text = "Ver. " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & My.Application.Info.Version.Build


#End Region

    End Sub

    Private Sub frmSplash_Click(sender As Object, e As EventArgs) Handles MyBase.Click

        ' Clicks on child controls such as the version label do not raise this form's Click event.
        Me.Close()
    End Sub


#End Region

End Class
