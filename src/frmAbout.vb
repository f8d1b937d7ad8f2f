''' <summary>
''' Help > About: the program's title, version and public-domain notice.
''' </summary>
Public Class frmAbout

    ''' <summary>
    ''' Fills the text box from the assembly's own information.
    ''' </summary>
    Public Sub LoadTextBox()
        Me.Text = "About " & My.Application.Info.Title
        txtAbout.Text = My.Application.Info.Title & vbCrLf &
            "Version " & My.Application.Info.Version.ToString(2) & vbCrLf & vbCrLf &
            My.Application.Info.Copyright
    End Sub

End Class
