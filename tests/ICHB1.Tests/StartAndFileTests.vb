Imports System.Reflection

''' <summary>
''' The program's start (splash, main window, child windows, data tables) and the File menu's
''' New, Save As and Open, driven through the menu items with their dialogs answered as a user
''' would.
''' </summary>
Public Class StartAndFileTests

    ''' <summary>
    ''' The running main window, whose menu items drive File &gt; New, Save As and Open.
    ''' </summary>
    Private ReadOnly MainForm As frmMain

    Public Sub New()
        EnsureStarted()
        MainForm = Global.ICHB1.My.MyProject.Forms.frmMain
    End Sub

    ''' <summary>
    ''' Runs answer on the first visible window of the given Mono type name (MessageBoxForm, or
    ''' DialogForm for the file dialogs) once it is shown modally. Dispose the timer after the click.
    ''' </summary>
    Private Shared Function WhenShown(typeName As String, answer As Action(Of Form)) As System.Windows.Forms.Timer
        ' Polling every 100 ms on the UI thread, the timer keeps ticking inside the modal loop of
        ' the window it waits for, so it must be started before the click that opens it.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' Matching on the runtime type name reaches Mono's internal window
                               ' types; hidden windows of that type are skipped.
                               Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.GetType().Name = typeName)
                               If d Is Nothing Then Return
                               ' Stopping first keeps the answer from running twice.
                               t.Stop()
                               answer(d)
                           End Sub
        t.Start()
        ' The caller owns the timer and disposes it, here through Using blocks that end after the
        ' click returns.
        Return t
    End Function

    ''' <summary>Types a full path into Mono's file dialog and clicks its Open/Save button.</summary>
    Private Shared Function AnswerFileDialog(fileName As String) As System.Windows.Forms.Timer
        Return WhenShown("DialogForm",
            Sub(d)
                ' Reflection reads Mono's private fields: the dialog window's "owner" field holds
                ' the FileDialog, whose own private fields hold the name box and the Open/Save
                ' button.
                Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
                Dim dialog = d.GetType().GetField("owner", flags).GetValue(d)
                ' A full path makes the dialog's current folder irrelevant.
                CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = fileName
                CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
            End Sub)
    End Function

    ''' <summary>File > New, answering Yes to its confirmation.</summary>
    Private Sub FileNew()
        ' The answering timer starts before the menu click because the confirmation blocks until
        ' it is answered.
        Using WhenShown("MessageBoxForm", Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Yes").PerformClick())
            MainForm.NewToolStripMenuItem.PerformClick()
        End Using
    End Sub

    ''' <summary>One text entry on each window, with the value typed into it.</summary>
    Private Shared Function TextEntries() As (Box As TextBox, Text As String)()
        ' The same list drives filling, the emptiness check after File > New and the snapshot, so
        ' an entry added here is covered by all three; values such as "Main St, Ames" carry commas
        ' through save and open.
        Return {
            (frmSiteIdentification1.txtFileNumber, "F-12"), (frmSiteIdentification1.txtProject, "Main St, Ames"), (frmSiteIdentification1.txtDesigner, "J. Doe"),
            (frmDesignQTable1.txtDesignQTableMethod, "Regression, 2013"),
            (frmTailwaterXSection1.txtLeftOverBankStation, "10"), (frmTailwaterXSection1.txtRightOverBankStation, "30"), (frmTailwaterXSection1.txtChannelSlope, "0.001"),
            (frmTailWaterRatingCurve1.txtTWRatingCurveStepSize, "0.5"),
            (frmZallerelRunoffChart1.txtDrainageAreaAcres, "640"), (frmZallerelRunoffChart1.txtDescription, "Pasture"), (frmZallerelRunoffChart1.txtUserLF, "0.8"),
            (frmNORNETIAStandardDesigns1.txtTotalQ, "250"), (frmNORNETIAStandardDesigns1.txtHMax, "9"), (frmNORNETIAStandardDesigns1.txtHMin, "3"), (frmNORNETIAStandardDesigns1.txtInletInvertElev, "95.5"),
            (frmTaperedInletDesign1.txtQAuto, "300"), (frmTaperedInletDesign1.txtHMaxAuto, "8"), (frmTaperedInletDesign1.txtHMinAuto, "4"),
            (frmDropInletDesign1.txtDesignQ, "200"), (frmDropInletDesign1.txtAllowableHeadwaterElevation, "110"), (frmDropInletDesign1.txtWeirElevation, "104"),
            (frmDropInletDesign1.txtBarrelLength, "90"), (frmDropInletDesign1.txtBarrelOutletElevation, "96"), (frmDropInletDesign1.txtTailwaterDepth, "2"), (frmDropInletDesign1.txtBarrelInletElevation, "98"),
            (frmGeneralDesign1.txtInletInvertElevation, "100"), (frmGeneralDesign1.txtOutletInvertElevation, "98"), (frmGeneralDesign1.txtCulvertBarrelLength, "80"), (frmGeneralDesign1.txtAllowableHeadwaterElevation, "106"),
            (frmNEScourHoleDesign1.txtDesignQ, "120"), (frmNEScourHoleDesign1.txtTailWaterDepth, "1.5"), (frmNEScourHoleDesign1.txtNEScourHoleCulvertDiam, "48"),
            (frmNEPlungeBasinDesign1.txtInletInvertElevation, "101"), (frmNEPlungeBasinDesign1.txtOutletInvertElevation, "99"), (frmNEPlungeBasinDesign1.txtCulvertBarrelLength, "60"),
            (frmNEPlungeBasinDesign1.txtDesignQ, "90"), (frmNEPlungeBasinDesign1.txtTailwaterDepth, "1.2"),
            (frmHEC14RiprapBasinDesign1.txtInletInvertElevation, "102"), (frmHEC14RiprapBasinDesign1.txtOutletInvertElevation, "97"), (frmHEC14RiprapBasinDesign1.txtCulvertBarrelLength, "70"),
            (frmHEC14RiprapBasinDesign1.txtDesignQ, "110"), (frmHEC14RiprapBasinDesign1.txtTailwaterDepth, "1.8")}
    End Function

    Private Shared Sub AddRow(dt As DataTable, ParamArray values As Object())
        ' The ParamArray reaches Rows.Add as one value array, one value per column in order.
        dt.Rows.Add(values)
    End Sub

    ''' <summary>Fills every window: its text entries, grids, choices and check boxes.</summary>
    Private Shared Sub FillEveryWindow()
        ' Index 2 differs from the 0 that File > New restores, so the round trip can tell the two
        ' apart.
        frmGeneralDesign1.cmboCulvertType.SelectedIndex = 2
        For Each e In TextEntries()
            TestStart.Type(e.Box, e.Text)
        Next
        TestStart.Type(frmGeneralDesign1.txtManningN, "0.013")
        ' The Design Q tailwater row starts with a Boolean ahead of three text values.
        AddRow(DesignQTailwaterDT, True, "100", "150", "2.5")
        ' Rows 0 and 5 must already exist, so the fill relies on the eight-row table that File >
        ' New leaves.
        DesignQTableDT.Rows(0)("Q") = "150"
        DesignQTableDT.Rows(5)("Q") = "400"
        AddRow(TWDataTable, "0", "110", "0.04") : AddRow(TWDataTable, "10", "100", "") : AddRow(TWDataTable, "30", "100", "")
        AddRow(TWRatingCurveDT, "101", "1", "50", "2.1", "24", "900")
        ' Each choice from here on is the opposite of what File > New restores (given Q, Select,
        ' unchecked barrels, compute headwater elevation), so a setting lost in the round trip
        ' shows up.
        frmTailwaterQDepth1.radbtnGivenDepth.Checked = True
        AddRow(TWQDepthDT, "100", "2", "")
        With frmZallerelRunoffChart1
            .radbtnSpecify.Checked = True
            .cmboIRCLandUse.SelectedIndex = 1
            .cmboIRCSlope.SelectedIndex = 2
        End With
        ' Row 0 of the runoff chart table must already exist; the fill only changes its Q.
        ZallerelRunoffChartDT.Rows(0)("Q") = "55"
        frmNORNETIAStandardDesigns1.chkIncludeMultipleBarrels.Checked = True
        frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked = True
        frmDropInletDesign1.chkIncludeMultipleBarrels.Checked = True
        frmDropInletDesign1.radbtnComputeMinimumWeirWidths.Checked = True
    End Sub

    Private Shared Function Named(box As TextBox) As String
        ' Form and box name together tell which window's entry was left behind when an assert
        ' fails.
        Return box.FindForm().Name & "." & box.Name
    End Function

    Private Shared Function Rows(dt As DataTable) As String
        ' Rows are joined by ";" and fields by "|", so the reset Design Q table reads "2|;5|;10|"
        ' and on.
        Return String.Join(";", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>Everything FillEveryWindow sets, as one text, for comparing before and after.</summary>
    Private Shared Function Snapshot() As String
        ' Text is trimmed, so surrounding spaces do not count as a difference; the tables and
        ' choices follow in a fixed order.
        Return String.Join(vbLf, TextEntries().Select(Function(e) Named(e.Box) & "=" & e.Box.Text.Trim)) & vbLf &
            String.Join(vbLf, Rows(DesignQTailwaterDT), Rows(DesignQTableDT), Rows(TWDataTable), Rows(TWRatingCurveDT), Rows(TWQDepthDT), Rows(ZallerelRunoffChartDT),
                frmGeneralDesign1.cmboCulvertType.SelectedIndex, frmGeneralDesign1.txtManningN.Text.Trim, frmTailwaterQDepth1.radbtnGivenDepth.Checked,
                frmZallerelRunoffChart1.radbtnSpecify.Checked, frmZallerelRunoffChart1.cmboIRCLandUse.SelectedIndex, frmZallerelRunoffChart1.cmboIRCSlope.SelectedIndex,
                frmNORNETIAStandardDesigns1.chkIncludeMultipleBarrels.Checked, frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked,
                frmDropInletDesign1.chkIncludeMultipleBarrels.Checked, frmDropInletDesign1.radbtnComputeMinimumWeirWidths.Checked)
    End Function

    <Fact>
    Public Sub StartShowsTheMainWindowItsChildWindowsAndTheDataTables()
        Dim splash As New frmSplash
        splash.Show()
        Assert.StartsWith("Ver. 4.0", splash.lblVersion.Text)
        ' OnClick is protected, so it is invoked through reflection as a click on the splash would
        ' be; the splash must then be disposed.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(splash, {EventArgs.Empty})
        Assert.True(splash.IsDisposed)

        Assert.True(MainForm.Visible)
        Assert.True(MainForm.IsMdiContainer)
        Assert.Equal({"File", "Site", "Design Q's", "Tailwater", "Culvert", "Erosion", "Help", "About"},
                     MainForm.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        Dim children As Form() = {frmTailwaterXSection1, frmSiteIdentification1, frmTailWaterRatingCurve1, frmTailwaterQDepth1, frmZallerelRunoffChart1,
            frmNORNETIAStandardDesigns1, frmNEScourHoleDesign1, frmTaperedInletDesign1, frmDropInletDesign1, frmGeneralDesign1, frmNEPlungeBasinDesign1,
            frmHEC14RiprapBasinDesign1, frmDesignQTable1}
        ' Each of the thirteen child windows must be an MDI child of the main window.
        For Each child In children
            Assert.Same(MainForm, child.MdiParent)
        Next
        Assert.NotNull(frmSelectPrinter1)

        ' The culvert type table and the type choice list both hold six entries.
        Assert.Equal(6, CulvertTypesDT.Rows.Count)
        Assert.Equal(6, frmGeneralDesign1.cmboCulvertType.Items.Count)
        For Each dt In {StandardConcretePipeSizesDT, CulvertInletsDT, NORNETIAStandardDesignParametersDT, TaperedInletParametersDT, DropInletParametersDT}
            Assert.NotEmpty(dt.Rows)
        Next
        ' The grid is bound to the table object itself.
        Assert.Same(DesignQTableDT, frmDesignQTable1.dgDesignQTable.DataSource)
    End Sub

    <Fact>
    Public Sub FileNewClearsEveryWindow()
        ' The first File > New gives a known start, since FillEveryWindow relies on the reset
        ' tables.
        FileNew()
        FillEveryWindow()
        FileNew()

        Assert.Empty(TextEntries().Where(Function(e) e.Box.Text <> "").Select(Function(e) Named(e.Box)))
        ' The Design Q table goes back to its eight rows with Q blank rather than emptying.
        Assert.Equal("2|;5|;10|;25|;50|;100|;200|;500|", Rows(DesignQTableDT))
        For Each dt In {DesignQTailwaterDT, TWDataTable, TWRatingCurveDT, TWQDepthDT}
            Assert.Empty(dt.Rows)
        Next
        ' The runoff chart rows stay, each with Q blank.
        Assert.All(ZallerelRunoffChartDT.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("", CStr(r("Q"))))
        Assert.Equal(0, frmGeneralDesign1.cmboCulvertType.SelectedIndex)
        Assert.True(frmTailwaterQDepth1.RaBtnGivenQ.Checked)
        Assert.True(frmZallerelRunoffChart1.radbtnSelect.Checked)
        Assert.False(frmNORNETIAStandardDesigns1.chkIncludeMultipleBarrels.Checked Or frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked Or
                     frmDropInletDesign1.chkIncludeMultipleBarrels.Checked)
        Assert.True(frmDropInletDesign1.radbtnComputeHeadwaterElevation.Checked)
        ' No file counts as open, and the title carries no file name.
        Assert.False(HaveOpenFile)
        Assert.Equal("Zallerel Culvert Hydraulics V4.0", MainForm.Text)
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub SaveAsThenOpenReadsEveryWindowBack(boxWithNoSizeChosen As Boolean)
        ' A fresh Guid in the name keeps runs from reading each other's files.
        Dim ichFile = Path.Combine(Path.GetTempPath(), "ichb1_" & Guid.NewGuid().ToString("N") & ".ich")
        Try
            FileNew()
            FillEveryWindow()
            If boxWithNoSizeChosen Then
                ' A box size that is not in the size table is still saved as width, height and barrels.
                frmGeneralDesign1.cmboCulvertType.SelectedIndex = 0
                frmGeneralDesign1.cmboEVTAZOStandardSizes.SelectedIndex = -1
            End If
            ' The snapshot is taken before saving, so the opened data is compared with what was
            ' entered.
            Dim saved = Snapshot()
            Using AnswerFileDialog(ichFile)
                MainForm.SaveAsToolStripMenuItem.PerformClick()
            End Using
            Assert.True(File.Exists(ichFile))
            FileNew()
            ' Differing after File > New shows that the later match comes from reading the file.
            Assert.NotEqual(saved, Snapshot())

            Using AnswerFileDialog(ichFile)
                MainForm.OpenFileToolStripMenuItem.PerformClick()
            End Using
            Assert.Equal(saved, Snapshot())
            Assert.True(HaveOpenFile)
            ' Opening marks a file as open and adds " - " and its name to the title.
            Assert.Equal("Zallerel Culvert Hydraulics V4.0 - " & Path.GetFileName(ichFile), MainForm.Text)
        Finally
            ' File > New in Finally leaves the windows empty for other tests even when an assert
            ' fails; then the file is deleted.
            FileNew()
            File.Delete(ichFile)
        End Try
    End Sub

End Class
