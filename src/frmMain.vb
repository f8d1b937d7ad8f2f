Option Compare Text
Option Explicit On
Option Strict On

Public Class frmMain
    Public exitcalledfromFileExit As Boolean

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If e.Cancel = True Then e.Cancel = False
        If exitcalledfromFileExit = True Then
            exitcalledfromFileExit = False
            Exit Sub
        End If
        Dim Response As DialogResult
        Response = MessageBox.Show("Are you sure you want to Exit the Zallerel Culvert Hydraulics program?" & vbCrLf & vbCrLf & "DATA NOT SAVED TO A FILE WILL BE LOST.", "Confirm Program Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        If Response = System.Windows.Forms.DialogResult.No Then
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim srect As Rectangle                  'Sets Form size to the working area of screen.
        srect = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea
        Me.Size = New Size(srect.Width - 20, srect.Height - 20)
        Me.Location = New Point(10, 10)

        StartupInitialization()
        Panel1.SendToBack()
    End Sub


    Private Sub TailwaterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TailwaterToolStripMenuItem.Click

    End Sub

    Private Sub ChannelCrossSectionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChannelCrossSectionToolStripMenuItem.Click
        ShowTheTailWaterXSectionForm()
    End Sub

    Public Sub ShowTheTailWaterXSectionForm()

        If frmTailwaterXSection1.Visible = False Then
            frmTailwaterXSection1.ShowTheForm()
        End If
        If frmTailwaterXSection1.WindowState = FormWindowState.Minimized Then
            frmTailwaterXSection1.WindowState = FormWindowState.Normal
        End If
        frmTailwaterXSection1.BringToFront()
    End Sub

    Private Sub dgTWXSection_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub OpenFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem.Click
        ShowTheFileOpenDialog()
    End Sub

    Public Sub ShowTheFileOpenDialog()
        Dim [OF] As New OpenFileDialog
        Dim TestString As String = ""

Opn1:   [OF].Filter = "ICH Files (*.ich)|*.ich|All Files (*.*)|*.*"
        [OF].FilterIndex = 1
        [OF].Multiselect = False
        If [OF].ShowDialog = System.Windows.Forms.DialogResult.OK Then
            FileOpen(1, [OF].FileName, OpenMode.Input)
            If Not EOF(1) Then Input(1, TestString) Else TestString = ""
            If InStr(1, TestString, "IOWACULVERTHYDRAULICSSOFTWAREIDOTCHS", CompareMethod.Text) > 0 Then
                If Not EOF(1) Then Input(1, TestString) Else TestString = ""
                If InStr(1, TestString, "ENGLISHUNITS", CompareMethod.Text) > 0 Then
                    Me.Cursor = Cursors.WaitCursor
                    OpenAICHDAtaFile2([OF].FileName)
                    FileTitle = [OF].SafeFileName
                    UpdateFileNameOpenOnForm(FileTitle)
                    Me.Cursor = Cursors.Default
                Else
                    MessageBox.Show("The file selected is a Zallerel Culvert Hydraulics software data file, but not for the English Units version of the program. You might try the Metric Units version of the program.")
                    FileClose(1)
                    GoTo Opn1
                End If
            Else
                MessageBox.Show("The file selected does not appear to be an Zallerel Culvert Hydraulics software data file.")
                FileClose(1)
                GoTo Opn1
            End If
        End If
    End Sub

    Private Sub IdentificationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IdentificationToolStripMenuItem.Click
        If frmSiteIdentification1.Visible = False Then frmSiteIdentification1.ShowTheForm()
        If frmSiteIdentification1.WindowState = FormWindowState.Minimized Then
            frmSiteIdentification1.WindowState = FormWindowState.Normal
        End If
        frmSiteIdentification1.BringToFront()
    End Sub

    Private Sub RatingCurveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RatingCurveToolStripMenuItem.Click

        ShowTheTailWaterRatingCurveForm()

    End Sub

    Public Sub ShowTheTailWaterRatingCurveForm()
        If frmTailWaterRatingCurve1.Visible = False Then frmTailWaterRatingCurve1.ShowTheForm()
        If frmTailWaterRatingCurve1.WindowState = FormWindowState.Minimized Then
            frmTailWaterRatingCurve1.WindowState = FormWindowState.Normal
        End If
        frmTailWaterRatingCurve1.BringToFront()
    End Sub

    Private Sub QDepthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QDepthToolStripMenuItem.Click

        ShowTheTailwaterQDepthForm()

    End Sub

    Public Sub ShowTheTailwaterQDepthForm()
        If frmTailwaterQDepth1.Visible = False Then frmTailwaterQDepth1.ShowTheForm()
        If frmTailwaterQDepth1.WindowState = FormWindowState.Minimized Then
            frmTailwaterQDepth1.WindowState = FormWindowState.Normal
        End If
        frmTailwaterQDepth1.BringToFront()
    End Sub

    Private Sub ToolStripMenuItemZallerelRunoffChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemZallerelRunoffChart.Click
        ShowTheZallerelRunOffChart()
    End Sub

    Public Sub ShowTheZallerelRunOffChart()
        If frmZallerelRunoffChart1.Visible = False Then
            frmZallerelRunoffChart1.ShowTheForm()
        End If
        If frmZallerelRunoffChart1.WindowState = FormWindowState.Minimized Then
            frmZallerelRunoffChart1.WindowState = FormWindowState.Normal
        End If
        frmZallerelRunoffChart1.BringToFront()
        frmZallerelRunoffChart1.SizeGridHeightToMatchRows()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim VT As New frmViewDataTables

        VT.Show()

    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If HaveOpenFile = True Then
            SaveTheDataToAFile(FullFileName)
        Else
            Dim [OF] As New SaveFileDialog
            [OF].Filter = "ICH Files (*.ich)|*.ich|All Files (*.*)|*.*"
            [OF].FilterIndex = 1
            If [OF].ShowDialog = System.Windows.Forms.DialogResult.OK Then
                SaveTheDataToAFile([OF].FileName)
            End If
        End If
    End Sub

    Public Sub SaveTheDataToAFile(ByVal FileName As String)
        'FileName is the full file name.
        FileOpen(1, FileName, OpenMode.Output)
        modFileHandling.SaveTheDataToAFile(FileName)
        Dim dlga As New OpenFileDialog
        dlga.FileName = FileName
        FileTitle = dlga.SafeFileName
        UpdateFileNameOpenOnForm(FileTitle)
    End Sub

    Public Sub UpdateFileNameOpenOnForm(ByRef TheFileName As String)
        Dim TheText As String = "Zallerel Culvert Hydraulics V4.0"
        If TheFileName.Trim <> "" Then
            TheText += " - " & TheFileName.Trim
        End If
        Me.Text = TheText
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Dim Response As DialogResult
        Response = MessageBox.Show("New will clear all existing data from the program." & " Data that has not been saved to a file will be lost." & vbCrLf & vbCrLf & "Would you like to continue with New?", "Confirm New", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        If Response = System.Windows.Forms.DialogResult.No Then Exit Sub
        ResetProjectOnFileOpenOrFileNew()
        FileTitle = ""
        HaveOpenFile = False
        UpdateFileNameOpenOnForm(FileTitle)
    End Sub

    Private Sub EVTAZOStandardDesignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EVTAZOStandardDesignToolStripMenuItem.Click
        ShowTheNORNETIAStandardDesignForm()
    End Sub

    Public Sub ShowTheNORNETIAStandardDesignForm()
        If frmNORNETIAStandardDesigns1.Visible = False Then frmNORNETIAStandardDesigns1.ShowTheForm()
        If frmNORNETIAStandardDesigns1.WindowState = FormWindowState.Minimized Then
            frmNORNETIAStandardDesigns1.WindowState = FormWindowState.Normal
        End If
        frmNORNETIAStandardDesigns1.BringToFront()
    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub NEScourHoleDesignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEScourHoleDesignToolStripMenuItem.Click
        ShowTheNEScourHoleDesignForm()
    End Sub
    Public Sub ShowTheNEScourHoleDesignForm()
        If frmNEScourHoleDesign1.Visible = False Then frmNEScourHoleDesign1.ShowTheForm()
        If frmNEScourHoleDesign1.WindowState = FormWindowState.Minimized Then
            frmNEScourHoleDesign1.WindowState = FormWindowState.Normal
        End If
        frmNEScourHoleDesign1.BringToFront()
    End Sub

    Private Sub TaperedInletDesignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TaperedInletDesignToolStripMenuItem.Click
        ShowTheTaperInletDesignForm()
    End Sub
    Public Sub ShowTheTaperInletDesignForm()
        If frmTaperedInletDesign1.Visible = False Then frmTaperedInletDesign1.ShowTheForm()
        If frmTaperedInletDesign1.WindowState = FormWindowState.Minimized Then
            frmTaperedInletDesign1.WindowState = FormWindowState.Normal
        End If
        frmTaperedInletDesign1.BringToFront()
    End Sub

    Private Sub DropInletDesignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropInletDesignToolStripMenuItem.Click
        ShowTheDropInletDesignForm()
    End Sub
    Public Sub ShowTheDropInletDesignForm()
        If frmDropInletDesign1.Visible = False Then frmDropInletDesign1.ShowTheForm()
        If frmDropInletDesign1.WindowState = FormWindowState.Minimized Then
            frmDropInletDesign1.WindowState = FormWindowState.Normal
        End If
        frmDropInletDesign1.BringToFront()
    End Sub

    Private Sub GeneralDesignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralDesignToolStripMenuItem.Click
        ShowTheGeneralDesignForm()
    End Sub

    Public Sub ShowTheGeneralDesignForm()
        If frmGeneralDesign1.Visible = False Then frmGeneralDesign1.ShowTheForm()
        If frmGeneralDesign1.WindowState = FormWindowState.Minimized Then
            frmGeneralDesign1.WindowState = FormWindowState.Normal
        End If
        frmGeneralDesign1.BringToFront()
    End Sub

    Public Sub ShowTheNEPlungeBasinDesignForm()
        If frmNEPlungeBasinDesign1.Visible = False Then frmNEPlungeBasinDesign1.ShowTheForm()
        If frmNEPlungeBasinDesign1.WindowState = FormWindowState.Minimized Then
            frmNEPlungeBasinDesign1.WindowState = FormWindowState.Normal
        End If
        frmNEPlungeBasinDesign1.BringToFront()
    End Sub

    Private Sub NEPlungeBasinDesignToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NEPlungeBasinDesignToolStripMenuItem.Click
        ShowTheNEPlungeBasinDesignForm()
    End Sub

    Private Sub HEC14StripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HEC14StripMenuItem.Click
        ShowTheHEC14RiprapBasinDesignForm()
    End Sub

    Public Sub ShowTheHEC14RiprapBasinDesignForm()
        If frmHEC14RiprapBasinDesign1.Visible = False Then frmHEC14RiprapBasinDesign1.ShowTheForm()
        If frmHEC14RiprapBasinDesign1.WindowState = FormWindowState.Minimized Then
            frmHEC14RiprapBasinDesign1.WindowState = FormWindowState.Normal
        End If
        frmHEC14RiprapBasinDesign1.BringToFront()
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim [OF] As New SaveFileDialog
        [OF].Filter = "ICH Files (*.ich)|*.ich|All Files (*.*)|*.*"
        [OF].FilterIndex = 1
        If [OF].ShowDialog = System.Windows.Forms.DialogResult.OK Then
            SaveTheDataToAFile([OF].FileName)
        End If
    End Sub

    Private Sub DesignQTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesignQTableToolStripMenuItem.Click
        ShowAForm(frmDesignQTable1)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Dim Response As DialogResult
        Response = MessageBox.Show("Are you sure you want to Exit the Zallerel Culvert Hydraulics program?" & vbCrLf & vbCrLf & "DATA NOT SAVED TO A FILE WILL BE LOST.", "Confirm Program Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
        exitcalledfromFileExit = False
        If Response = System.Windows.Forms.DialogResult.No Then
        Else
            exitcalledfromFileExit = True
            Me.Close()
        End If

    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        On Error GoTo gotstart
        Help.ShowHelp(Me, "ZallerelCulvertHydraulicsUserManualv4_0.pdf")
        Exit Sub
gotstart:
        MsgBox(Err.Number & ", " & Err.Description)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        On Error GoTo gotstart
        frmAbout.LoadTextBox()
        ShowAForm(frmAbout)
        Exit Sub
gotstart:
        MsgBox(Err.Number & ", " & Err.Description)
    End Sub

End Class
