Imports System.Globalization

''' <summary>
''' Site identification, the design Q windows, the tailwater windows and the NE scour hole, each
''' driven through its menu item and window; then the checks and the tailwater hydraulics they rest
''' on.
''' </summary>
Public Class SiteDesignQTailwaterTests

    ''' <summary>
    ''' The running main window, taken from the project's default form instance; every test opens
    ''' its windows through this form's menu items.
    ''' </summary>
    Private ReadOnly MainForm As frmMain

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so EnsureStarted runs before every
    ''' test, and the main window is read only after it.
    ''' </summary>
    Public Sub New()
        EnsureStarted()
        MainForm = Global.ICHB1.My.MyProject.Forms.frmMain
    End Sub

    ' The trapezoid used by the tailwater tests: bottom 20 ft wide at 100, 1:1 sides up to 110,
    ' n = 0.04, channel slope 0.001.
    Private Shared ReadOnly Trapezoid As String() = {"0,110,0.04", "10,100,", "30,100,", "40,110,"}

    ''' <summary>Manning's Q = 1.486/n A R^(2/3) S^(1/2) for a trapezoid of bottom b and side z:1.</summary>
    Private Shared Function ManningQ(y As Double, Optional b As Double = 20, Optional z As Double = 1, Optional n As Double = 0.04) As Double
        ' For y = 3 with the defaults, A = (20 + 3) × 3 = 69 and P = 20 + 6√2 ≈ 28.49, the area
        ' the rating-curve test expects at elevation 103.
        Dim A As Double = (b + z * y) * y
        Dim P As Double = b + 2 * y * Math.Sqrt(1 + z * z)
        ' The slope is fixed at 0.001, so the result matches a section only when that section was
        ' set with the same channel slope, as every caller here does.
        Return 1.486 / n * A * (A / P) ^ (2.0 / 3.0) * Math.Sqrt(0.001)
    End Function

    ''' <summary>Fills the cross-section grid's table with "station,elevation,n" points.</summary>
    Private Shared Sub SetSection(slope As String, lob As String, rob As String, ParamArray pts As String())
        ' Clearing first makes each call replace the section rather than add to it; the rows keep
        ' the text exactly as given.
        TWDataTable.Rows.Clear()
        For Each p In pts
            ' Each point needs two commas: "10,100," splits into three fields with an empty n,
            ' while a point with fewer fields would fail when f(2) is read.
            Dim f = p.Split(","c)
            Dim r = TWDataTable.NewRow()
            r("Station") = f(0) : r("Elevation") = f(1) : r("ManningN") = f(2)
            TWDataTable.Rows.Add(r)
        Next
        ' The checks read the slope and bank stations from these boxes, as the empty-slope error
        ' in CrossSectionChecksRejectBadEntries shows; empty bank stations are accepted.
        frmTailwaterXSection1.txtChannelSlope.Text = slope
        frmTailwaterXSection1.txtLeftOverBankStation.Text = lob
        frmTailwaterXSection1.txtRightOverBankStation.Text = rob
    End Sub

    ''' <summary>
    ''' Making the cell current and then leaving only that cell selected gives paste and insert a
    ''' single row to act at.
    ''' </summary>
    Private Shared Sub SelectRow(dg As DataGridView, row As Integer)
        dg.CurrentCell = dg.Rows(row).Cells(0)
        dg.ClearSelection()
        dg.Rows(row).Cells(0).Selected = True
    End Sub

    ''' <summary>
    ''' Mono's grid starts a new-row edit when rows go into its empty table and later commits it as
    ''' blank rows; dropping that edit and linking the grid afresh, as start-up does, puts the grid
    ''' in step with the table before its selection picks the row to paste or insert at.
    ''' </summary>
    Private Shared Sub Relink(dg As DataGridView, table As DataTable, link As Action)
        ' The grid's binding context yields the currency manager for this table; cancelling its
        ' edit drops the pending new row before the grid is unbound and linked again.
        CType(dg.BindingContext(table), CurrencyManager).CancelCurrentEdit()
        dg.DataSource = Nothing
        link()
    End Sub

    ''' <summary>Answers the modal Insert Rows dialog, once it is up, as a user would.</summary>
    Private Shared Sub AnswerInsertRows(count As String)
        ' A WinForms timer ticks on the UI thread and the modal dialog's message loop keeps it
        ' ticking, so it must be started before the call that opens the dialog.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d = Application.OpenForms.OfType(Of frmInsertRows)().FirstOrDefault()
                               ' Ticks before the dialog exists or is shown do nothing, and
                               ' polling goes on every 50 ms.
                               If d Is Nothing OrElse Not d.Visible Then Return
                               ' Stopping before answering keeps a later tick from typing into the
                               ' dialog a second time.
                               t.Stop()
                               TestStart.Type(d.txtNumberOfRows, count)
                               d.btnInsert.PerformClick()
                           End Sub
        t.Start()
    End Sub

    Private Shared Function RowText(r As DataRow) As String
        ' Empty fields leave only the separators: a three-column row with no values reads "||",
        ' and Station 10, Elevation 100 with no n reads "10|100|".
        Return String.Join("|", r.ItemArray)
    End Function

    Private Shared Sub Near(expected As Double, text As String, Optional tol As Double = 0.006)
        ' The current culture with NumberStyles.Number lets grouped text such as "1,234.56" parse;
        ' the default tolerance 0.006 covers a value shown rounded to two decimals, whose error is
        ' at most 0.005.
        Assert.InRange(Double.Parse(text, NumberStyles.Number, CultureInfo.CurrentCulture), expected - tol, expected + tol)
    End Sub

    <Fact>
    Public Sub SiteIdentificationKeepsItsEntriesWhenClosedAndReopened()
        MainForm.IdentificationToolStripMenuItem.PerformClick()
        Dim f = frmSiteIdentification1
        Dim boxes = {f.txtFileNumber, f.txtDesignNumber, f.txtCounty, f.txtProject, f.txtProjectNumber, f.txtStructureLocation, f.txtStream, f.txtDesigner}
        For i = 0 To boxes.Length - 1
            TestStart.Type(boxes(i), "entry " & i)
        Next
        ' Closing must hide the window rather than dispose it, so the entries stay in its boxes.
        f.Close()
        Assert.False(f.IsDisposed)
        Assert.False(f.Visible)
        MainForm.IdentificationToolStripMenuItem.PerformClick()
        ' The menu item shows the same instance again rather than building a new one.
        Assert.Same(f, frmSiteIdentification1)
        Assert.True(f.Visible)
        For i = 0 To boxes.Length - 1
            Assert.Equal("entry " & i, boxes(i).Text)
        Next
    End Sub

    <Fact>
    Public Sub ZallerelRunoffChartComputesTheDesignQs()
        MainForm.ToolStripMenuItemZallerelRunoffChart.PerformClick()
        Dim f = frmZallerelRunoffChart1
        f.radbtnSelect.Checked = True
        f.cmboIRCLandUse.SelectedIndex = 1   ' Permanent Pasture
        f.cmboIRCSlope.SelectedIndex = 2     ' Hilly
        ' The land-use and slope choices put an LF of 0.5 on the label, the factor used in every Q
        ' below.
        Assert.Equal("0.5", f.lblLFFactor.Text)
        TestStart.Type(f.txtDrainageAreaAcres, "10")
        f.btnComputeQs.PerformClick()

        ' 10 acres lies on the chart segment from 8 to 70 acres: Q = K A^C.
        Dim chartQ As Double = 7.227231496 * 10 ^ 0.770168688
        ' chartQ ≈ 7.227 × 5.891 ≈ 42.57, so the label must read "43".
        Assert.Equal(FormatNumber(chartQ, 0), f.lblChartQ.Text)
        Dim ff = {0.5, 0.7, 0.8, 1.0, 1.2}
        For i = 0 To ff.Length - 1
            ' Row i holds 0.5 × ff(i) × chartQ rounded to whole units; the fourth row, 0.5 × 1.0 ×
            ' 42.57 ≈ 21.3, reads "21".
            Assert.Equal((0.5 * ff(i) * chartQ).ToString("N0"), CStr(f.dgvZallerelRunoffChart.Rows(i).Cells("Q").Value))
        Next
    End Sub

    <Fact>
    Public Sub DesignQTablePastesAndInsertsRows()
        MainForm.DesignQTableToolStripMenuItem.PerformClick()
        Dim dg = frmDesignQTable1.dgDesignQTable
        ' Reset restores the eight-row table (first column 2, 5, 10, 25, 50, 100, 200, 500, Q
        ' blank), the same layout FileNewClearsEveryWindow asserts after File > New.
        ResetDesignQTableOnFileOpenOrFileNew()
        Relink(dg, DesignQTableDT, AddressOf LinkDesignQTableToFormGrid)

        ' The grid's context menu items Paste and Insert Rows.
        SelectRow(dg, 1)
        ' A comma and a tab separate the fields of the two lines, and the trailing line break adds
        ' no row, so the count becomes 8 + 2 = 10.
        Clipboard.SetText("5, 320" & vbCrLf & "10" & vbTab & "450" & vbCrLf)
        frmDesignQTable1.PasteFromClipBoard()
        ' Pasting inserts the lines before the selected row instead of overwriting it: the first
        ' column now runs 2, 5, 10, 5, 10, 25 and on.
        Assert.Equal(10, DesignQTableDT.Rows.Count)
        Assert.Equal("5|320", RowText(DesignQTableDT.Rows(1)))
        Assert.Equal("10|450", RowText(DesignQTableDT.Rows(2)))

        SelectRow(dg, 3)
        AnswerInsertRows("3")
        ' Three blank rows go in before row 3, ahead of the "5" row that was at row 1 before the
        ' paste.
        frmDesignQTable1.TryInsertBlankRows()
        Assert.Equal(13, DesignQTableDT.Rows.Count)
        For r = 3 To 5
            Assert.Equal("|", RowText(DesignQTableDT.Rows(r)))
        Next
        ' That old "5" row, pushed from row 3 to row 6 by the three blank rows.
        Assert.Equal("5|", RowText(DesignQTableDT.Rows(6)))
    End Sub

    <Fact>
    Public Sub ChannelCrossSectionPastesInsertsRowsAndPlots()
        MainForm.ChannelCrossSectionToolStripMenuItem.PerformClick()
        Dim f = frmTailwaterXSection1
        ' One remaining point gives the paste a row to select; slope and banks are left empty
        ' until the plot.
        SetSection("", "", "", "40,110,")
        Relink(f.dgTWXSection, TWDataTable, AddressOf LinkTWTabletoFormGrid)

        ' The grid's context menu items Paste and Insert Rows (the Paste button is hidden).
        SelectRow(f.dgTWXSection, 0)
        ' A comma and a space separate the fields here; the second and third lines have no n,
        ' leaving that field empty.
        Clipboard.SetText("0,110,0.04" & vbCrLf & "10 100" & vbCrLf & "30 100" & vbCrLf)
        f.PasteFromClipBoard()
        ' The three pasted rows go before the existing 40,110 row: 1 + 3 = 4.
        Assert.Equal(4, TWDataTable.Rows.Count)
        Assert.Equal("0|110|0.04", RowText(TWDataTable.Rows(0)))
        Assert.Equal("10|100|", RowText(TWDataTable.Rows(1)))

        ' One row with nothing after it once trimmed is still a row.
        SelectRow(f.dgTWXSection, 1)
        Clipboard.SetText("5" & vbTab & "103" & vbTab & "0.04" & vbCrLf)
        f.PasteFromClipBoard()
        Assert.Equal(5, TWDataTable.Rows.Count)
        ' Stations now read 0, 5, 10, 30, 40.
        Assert.Equal("5|103|0.04", RowText(TWDataTable.Rows(1)))

        SelectRow(f.dgTWXSection, 2)
        AnswerInsertRows("2")
        ' Two blank rows go in at row 2, ahead of station 10, for 7 rows in all.
        f.TryInsertBlankRows()
        Assert.Equal(7, TWDataTable.Rows.Count)
        Assert.Equal("||", RowText(TWDataTable.Rows(2)))
        Assert.Equal("||", RowText(TWDataTable.Rows(3)))

        ' Plot checks the data (dropping the blank rows) and draws it.
        TestStart.Type(f.txtChannelSlope, "0.001")
        f.Button1.PerformClick()
        Assert.True(f.HasPlotDone)
        ' The blank rows are gone and the stations keep their order.
        Assert.Equal("0|5|10|30|40", String.Join("|", TWDataTable.Rows.Cast(Of DataRow).Select(Function(r) r("Station"))))
    End Sub

    <Fact>
    Public Sub RatingCurveTabulatesManningAndExportsIt()
        ' The section goes in before the window opens; the rating curve reads the shared
        ' cross-section table.
        SetSection("0.001", "", "", Trapezoid)
        MainForm.RatingCurveToolStripMenuItem.PerformClick()
        Dim f = frmTailWaterRatingCurve1
        TestStart.Type(f.txtTWRatingCurveStepSize, "3")
        f.btnComputePlotRatingCurve.PerformClick()

        Assert.True(f.HasPlotDone)
        Assert.Equal("Area" & vbCrLf & "(ft^2)", TWRatingCurveDT.Columns("Area").Caption)
        Assert.Equal("Area" & vbCrLf & "(ft^2)", f.dgvTailwaterRatingCurve.Columns(4).HeaderText)
        ' 100, 103, 106, 109, then the closing row at the lower bank top, 110.
        Assert.Equal(5, TWRatingCurveDT.Rows.Count)
        Assert.Equal("110.00", CStr(TWRatingCurveDT.Rows(4)("Elevation")))
        ' The closing row is at depth 10, so its Q equals ManningQ(10).
        Near(ManningQ(10), TWRatingCurveDT.Rows(4)("Q"))
        Dim r = TWRatingCurveDT.Rows(1)
        Dim q3 = ManningQ(3)
        Assert.Equal("103.00|3.00", r("Elevation") & "|" & r("Depth"))
        Near(q3, r("Q"))
        ' Velocity is Q / A with A = 69 from the trapezoid at depth 3.
        Near(q3 / 69, r("Velocity"))
        Assert.Equal("69.00", CStr(r("Area")))
        ' Conveyance is K = Q / √S with S = 0.001.
        Near(q3 / Math.Sqrt(0.001), r("Conveyance"))

        Dim file = Path.Combine(Path.GetTempPath(), "ttw_ratingcurve.txt")
        ExportTheRatingCurveTable(file)
        Dim lines = IO.File.ReadAllLines(file)
        ' The file is deleted before any assert, so a failing check leaves nothing in the temp
        ' folder.
        IO.File.Delete(file)
        Assert.Contains("TAILWATER RATING CURVE TABLE", lines)
        Assert.Contains("Step Size (ft):, 3", lines)
        Assert.Contains("(feet), (feet), (ft^3/s), (ft/s), (ft^2), (ft^3/s)", lines)
        ' The 103.00 line splits on ", " into six fields in the header's order: elevation, depth,
        ' Q, velocity, area, conveyance.
        Dim v = lines.Single(Function(l) l.StartsWith("103.00, ")).Split({", "}, StringSplitOptions.None)
        Assert.Equal(6, v.Length)
        Near(q3, v(2))
        Near(q3 / Math.Sqrt(0.001), v(5))
        ' Exactly five lines follow the units header, one per table row.
        Assert.Equal(5, lines.Length - 1 - Array.IndexOf(lines, "(feet), (feet), (ft^3/s), (ft/s), (ft^2), (ft^3/s)"))
    End Sub

    <Fact>
    Public Sub QDepthFindsDepthForQAndQForDepth()
        SetSection("0.001", "", "", Trapezoid)
        MainForm.QDepthToolStripMenuItem.PerformClick()
        Dim f = frmTailwaterQDepth1

        f.RaBtnGivenQ.Checked = True
        ' TWQDepthDT is shared, so each case starts from an empty table holding only its own row.
        TWQDepthDT.Rows.Clear()
        ' Columns are Q, depth and elevation; Q at depth 2, written to six decimals, must come
        ' back as depth 2.00 and elevation 100 + 2.
        TWQDepthDT.Rows.Add(ManningQ(2).ToString("F6"), "", "")
        f.btnCompute.PerformClick()
        Assert.Equal("2.00|102.00", TWQDepthDT.Rows(0)("Depth") & "|" & TWQDepthDT.Rows(0)("Elevation"))

        f.radbtnGivenDepth.Checked = True
        TWQDepthDT.Rows.Clear()
        ' Given depth 4, the compute fills in Q and the elevation 104.00.
        TWQDepthDT.Rows.Add("", "4", "")
        f.btnCompute.PerformClick()
        Near(ManningQ(4), TWQDepthDT.Rows(0)("Q"))
        Assert.Equal("104.00", CStr(TWQDepthDT.Rows(0)("Elevation")))
    End Sub

    <Fact>
    Public Sub NEScourHoleFillsTailwaterDepthAndComputesTheHole()
        SetSection("0.001", "", "", Trapezoid)
        MainForm.NEScourHoleDesignToolStripMenuItem.PerformClick()
        Dim f = frmNEScourHoleDesign1

        TestStart.Type(f.txtDesignQ, ManningQ(2).ToString("F6"))
        ' Blanking the box first means the 2.00 seen afterwards comes from the compute, which uses
        ' the trapezoid set above.
        TestStart.Type(f.txtTailWaterDepth, "")
        f.cmdComputeTWDepths.PerformClick()
        Assert.Equal("2.00", f.txtTailWaterDepth.Text)

        ' Q = 300 with diameter 4 and the tailwater depth of 2 just filled in.
        TestStart.Type(f.txtDesignQ, "300")
        TestStart.Type(f.txtNEScourHoleCulvertDiam, "4")
        f.cmdCompute.PerformClick()
        ' E = 4: F = E/2 gives A = 2E + 6F = 20, C = 3E + 6F = 24; F = E gives 32 and 36.
        Assert.Equal({"20.00", "24.00", "4.00", "2.00"}, {f.lblADim.Text, f.lblCDim.Text, f.lblEDim.Text, f.lblFDim.Text})
        Assert.Equal({"32.00", "36.00", "4.00", "4.00"}, {f.lblADim1.Text, f.lblCDim1.Text, f.lblEDim1.Text, f.lblFDim1.Text})
        ' D50 = C S^2 / TW (Q / S^2.5)^(4/3), C = 0.0125 and 0.0082; thickness 2 D50, at least 3 ft for class B.
        Dim d1 = 0.0125 * 16 / 2 * (300 / 32) ^ (4.0 / 3.0)
        Dim d2 = 0.0082 * 16 / 2 * (300 / 32) ^ (4.0 / 3.0)
        ' With S = 4 and TW = 2, Q / S^2.5 = 300 / 32 = 9.375 and 9.375^(4/3) ≈ 19.77, so d1 ≈ 0.1
        ' × 19.77 ≈ 1.98 with thickness 3.95, above 3 ft and kept as the recommendation.
        Assert.Equal({d1.ToString("N2"), (2 * d1).ToString("N2"), "Class B Riprap", (2 * d1).ToString("N2")},
                     {f.lblD50Calc.Text, f.lblThicknessCalc.Text, f.lblD50Recommend.Text, f.lblThicknessRecommend.Text})
        ' d2 ≈ 0.0656 × 19.77 ≈ 1.30 gives a thickness of 2.59, under 3 ft, so the recommended
        ' thickness rises to 3.00.
        Assert.Equal({d2.ToString("N2"), (2 * d2).ToString("N2"), "Class B Riprap", "3.00"},
                     {f.lblD50Calc1.Text, f.lblThicknessCalc1.Text, f.lblD50Recommend1.Text, f.lblThicknessRecommend1.Text})
    End Sub

    ''' <summary>Runs CheckTailwaterDataisValid on a section and returns its message ("" if none).</summary>
    Private Shared Function TailwaterError(lob As String, rob As String, ParamArray pts As String()) As String
        ' The slope is always "0.001", so only the points and bank stations decide the result.
        SetSection("0.001", lob, rob, pts)
        Dim isErr As Boolean, msg As String = ""
        CheckTailwaterDataisValid(isErr, msg)
        ' The flag must be set exactly when a message comes back.
        Assert.Equal(msg <> "", isErr)
        Return msg
    End Function

    <Fact>
    Public Sub CrossSectionChecksRejectBadEntries()
        SetSection("", "", "", Trapezoid)
        Dim isErr As Boolean, msg As String = ""
        ' Even with a valid trapezoid, the missing slope is the error reported.
        CheckTailwaterDataisValid(isErr, msg)
        Assert.Equal("Error in Channel Slope: You must enter a value for Channel Slope.", msg)

        Assert.Equal("There are no Cross-Section values.", TailwaterError("", ""))
        ' Rows are counted from 1, so the unreadable station in the second point is reported as
        ' row 2.
        Assert.Equal("Error in Station value in row 2: The value entered for Station can not be evaluated as a number. Please re-enter.",
                     TailwaterError("", "", "0,110,0.04", "x,100,"))
        Assert.Equal("Error in Manning N value in row 1: The value entered for Manning N must be > 0, Please re-enter.",
                     TailwaterError("", "", "0,110,0", "10,100,"))
        Assert.Equal("The Cross-Section must have at least 2 stations.", TailwaterError("", "", "0,110,0.04"))
        ' The repeated station, 10, is named in the message.
        Assert.Equal("Station value must continously increase. Check Station values of 10",
                     TailwaterError("", "", "0,110,0.04", "10,100,", "10,101,", "40,110,"))
        ' A bank station must match a station in the table; 5 lies between 0 and 10.
        Assert.Equal("Left Overbank Station must be a Cross-Section Station.", TailwaterError("5", "", Trapezoid))
        Assert.Equal("Left Overbank Station can not be the first or last station.", TailwaterError("0", "", Trapezoid))
        Assert.Equal("Right Overbank Station can not be the first or last station.", TailwaterError("", "40", Trapezoid))
        Assert.Equal("Right Overbank Station must be larger than Left Overbank Station.", TailwaterError("30", "10", Trapezoid))
        ' Bank stations at 10 and 30, both inner stations and in order, pass with no message.
        Assert.Equal("", TailwaterError("10", "30", Trapezoid))
    End Sub

    <Fact>
    Public Sub DesignAndTailwaterChecksRejectBadEntries()
        Dim isErr As Boolean, msg As String = ""
        Dim z = frmZallerelRunoffChart1
        z.radbtnSelect.Checked = True
        ' 0.5 acres is below the minimum of 1 that the check enforces.
        z.txtDrainageAreaAcres.Text = "0.5"
        CheckRunoffChartDataIsValid(isErr, msg)
        Assert.True(isErr)
        Assert.Equal("Error in Drainage Area: The value entered for Drain Area must be >= 1, Please re-enter.", msg)
        z.txtDrainageAreaAcres.Text = "10"
        ' With Specify chosen, the user's LF is checked instead, and 1.5 exceeds 1.
        z.radbtnSpecify.Checked = True
        z.txtUserLF.Text = "1.5"
        CheckRunoffChartDataIsValid(isErr, msg)
        Assert.Equal("Error in LF value entered: The value entered for LF must be <= 1, Please re-enter.", msg)
        ' Select is put back so later tests find the default choice.
        z.radbtnSelect.Checked = True

        ' isErr is cleared before the check so the Assert.True that follows reflects this check
        ' alone.
        isErr = False
        frmTailWaterRatingCurve1.txtTWRatingCurveStepSize.Text = "0"
        CheckTailwaterRatingCurveisValid(isErr, msg)
        Assert.True(isErr)
        Assert.Equal("Error in Step Size: The value entered for Step Size must be > 0, Please re-enter.", msg)

        isErr = False
        TWQDepthDT.Rows.Clear()
        TWQDepthDT.Rows.Add("10", "", "")
        TWQDepthDT.Rows.Add("-1", "", "")
        ' The first row passes; the second, -1, is reported as row 2.
        CheckGivenQDataIsValid(isErr, msg)
        Assert.True(isErr)
        Assert.Equal("Error in Q value in row 2: The value entered for Q must be >= 0, Please re-enter.", msg)

        Dim s = frmNEScourHoleDesign1
        s.txtDesignQ.Text = "100"
        ' Q and diameter are valid here, so the zero tailwater depth is the error.
        s.txtTailWaterDepth.Text = "0"
        s.txtNEScourHoleCulvertDiam.Text = "4"
        CheckNEScourHoleDesignDataisValid(isErr, msg)
        Assert.True(isErr)
        Assert.Equal("Error in Tailwater Depth: The value entered for Tailwater Depth must be > 0, Please re-enter.", msg)
        s.txtTailWaterDepth.Text = "2"
        ' With the depth now valid, the empty diameter is reported next.
        s.txtNEScourHoleCulvertDiam.Text = ""
        CheckNEScourHoleDesignDataisValid(isErr, msg)
        Assert.Equal("Error in Culvert Diameter or Span: You must enter a value for Culvert Diameter or Span.", msg)
    End Sub

    ''' <summary>Q = K sqrt(S) from the checked, segmented section at a water elevation.</summary>
    Private Shared Function SectionQ(elevation As Double, ByRef area As Double) As Double
        Dim isErr As Boolean, msg As String = ""
        ' The section must pass the check before it is split into segments; if it fails, the
        ' assert shows the message.
        CheckTailwaterDataisValid(isErr, msg)
        Assert.False(isErr, msg)
        TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()
        Dim k As Double
        ' Area and conveyance come back through the ByRef arguments for the given water elevation.
        TailWaterCrossSectionData1.ComputeAreaConveyanceForWaterElevation(elevation, area, k)
        ' Q = K √S, with the slope read back from the section data.
        Return k * Math.Sqrt(TailWaterCrossSectionData1.ChannelSlope)
    End Function

    <Fact>
    Public Sub TailwaterFlowFollowsManningWithRoughnessZonesAndBankStations()
        Dim area As Double

        ' One roughness: the trapezoid at depth 2.
        SetSection("0.001", "", "", Trapezoid)
        ' Depth 2 on the trapezoid gives A = (20 + 2) × 2 = 44.
        Assert.Equal(ManningQ(2), SectionQ(102, area), 0.000001)
        Assert.Equal(44.0, area, 0.000000001)

        ' n changes at station 20: each side is its own sub area (A = 22, P = 10 + 2 sqrt 2), the
        ' dividing line adding no wetted perimeter.
        SetSection("0.001", "", "", "0,110,0.04", "10,100,", "20,100,0.02", "30,100,", "40,110,")
        ' A^(5/3) / P^(2/3) is A R^(2/3) with R = A / P; the two halves differ only in n.
        Dim half As Double = 22 ^ (5.0 / 3.0) / (10 + 2 * Math.Sqrt(2)) ^ (2.0 / 3.0) * Math.Sqrt(0.001)
        Assert.Equal(1.486 / 0.04 * half + 1.486 / 0.02 * half, SectionQ(102, area), 0.000001)
        ' The split leaves the total area unchanged: 22 + 22 = 44.
        Assert.Equal(44.0, area, 0.000000001)

        ' Water below the bank tops (105) at 10 and 40: the pockets at 104 beyond them carry
        ' nothing, leaving the main channel, a trapezoid of bottom 10 and 2:1 sides, 4.5 deep.
        SetSection("0.001", "10", "40", "0,106,0.035", "5,104,", "10,105,", "20,100,", "30,100,", "40,105,", "45,104,", "50,106,")
        ' The sides rise 5 ft (100 to 105) over 10 ft of station, hence 2:1, so at 104.5 A = (10 +
        ' 2 × 4.5) × 4.5 = 85.5.
        Assert.Equal(ManningQ(4.5, 10, 2, 0.035), SectionQ(104.5, area), 0.000001)
        ' The area leaves out the pockets at stations 5 and 45 too, though the water stands 0.5
        ' above them.
        Assert.Equal(85.5, area, 0.000000001)
    End Sub

End Class
