''' <summary>
''' The About and Help menu items: the About window's text and the user manual handed to the help
''' viewer.
''' </summary>
Public Class AboutAndHelpTests

    Private ReadOnly MainForm As frmMain

    Public Sub New()
        EnsureStarted()
        MainForm = Global.ICHB1.My.MyProject.Forms.frmMain
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramTitleAndVersion()
        MainForm.AboutToolStripMenuItem.PerformClick()
        Dim about = Global.ICHB1.My.MyProject.Forms.frmAbout
        Assert.True(about.Visible)
        Assert.Equal("About Zallerel Culvert Hydraulics", about.Text)
        Assert.StartsWith("Zallerel Culvert Hydraulics" & vbCrLf & "Version 4.0" & vbCrLf, about.txtAbout.Text)
        about.Close()
    End Sub

    ''' <summary>
    ''' Mono's Help.ShowHelp starts $MONO_HELP_VIEWER (read at each call) with the file name as
    ''' given, so the stand-in viewer records that name resolved against its working folder.
    ''' </summary>
    <Fact>
    Public Sub HelpHandsTheUserManualBesideTheProgramToTheViewer()
        Dim work = Path.Combine(Path.GetTempPath(), "ichb1help_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        Dim record = Path.Combine(work, "arg.txt")
        Dim viewer = Path.Combine(work, "viewer.sh")
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$(pwd)/$1"" > """ & record & ".tmp"" && mv """ & record & ".tmp"" """ & record & """" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & viewer & """").WaitForExit()
        ' CodeBase, not Location: the test runner may run a shadow copy of the program.
        Dim programFolder = Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Dim oldFolder = Environment.CurrentDirectory
        Try
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
            Environment.CurrentDirectory = programFolder
            MainForm.HelpToolStripMenuItem.PerformClick()
            Dim waited = Diagnostics.Stopwatch.StartNew()
            While Not File.Exists(record) AndAlso waited.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(50)
            End While
        Finally
            Environment.CurrentDirectory = oldFolder
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
        End Try
        Dim manual = File.ReadAllText(record).Trim()
        Directory.Delete(work, True)
        Assert.Equal(Path.Combine(programFolder, "ZallerelCulvertHydraulicsUserManualv4_0.pdf"), manual)
        Assert.True(File.Exists(manual))
    End Sub

End Class
