<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as Sub Main does after the splash: the main window is shown, so
''' frmMain_Load runs StartupInitialization. Every test works on that one running program.
''' </summary>
Friend Module TestStart

    Private started As Boolean

    Friend Sub EnsureStarted()
        If started Then Return
        ' An exception in a window's event goes to the test, not to a dialog that would block it.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Global.ICHB1.My.MyProject.Forms.frmMain.Show()
        Application.DoEvents()
        started = True
    End Sub

    ''' <summary>Sets a text box as a user typing into it would.</summary>
    Friend Sub Type(box As TextBox, text As String)
        box.Focus()
        box.Text = text
    End Sub

End Module
