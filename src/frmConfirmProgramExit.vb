''' <summary>
''' Records an exit confirmation choice in UserSelection (1 for No, 2 for Yes) and only hides
''' itself, so the caller reads the value from this same instance afterwards.
''' </summary>
Public Class frmConfirmProgramExit

    Public CalledFrom As Integer
    Public UserSelection As Integer
    ' 0 = User quit
    ' 1 = User selected No
    ' 2 = User selected Yes

    Sub SetTheOptions()
        ' Reset to 0 so a dismissal without either button reads as a quit.
        UserSelection = 0
        btnDontExit.Focus()
    End Sub

    Public Sub Done()
        Me.Hide()
    End Sub

    Private Sub btnExitProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitProgram.Click
        UserSelection = 2
        Done()
    End Sub

    Private Sub btnDontExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDontExit.Click
        UserSelection = 1
        Done()
    End Sub

End Class
