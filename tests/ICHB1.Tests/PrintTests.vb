Imports System.Text.RegularExpressions

''' <summary>
''' Every report, filled through its window, printed without preview on the CUPS PDF printer "PDF"
''' and read back from the PDF it leaves in the spool folder.
''' </summary>
Public Class PrintTests

    Private Const PdfFolder As String = "/var/spool/cups-pdf/ichb1"

    Public Sub New()
        EnsureStarted()
    End Sub

    ''' <summary>
    ''' Does what the printer window's Print button does with "PDF" chosen and Preview unticked
    ''' (the window itself is opened modally, so it is driven here without showing it), then returns
    ''' the text of the PDF that comes out; pdftotext ends each page with a form feed. Other test
    ''' runs may print to the same folder meanwhile, so a fresh mark typed into tokenBox (by default
    ''' the station that the site header shows; upper case, as the font joins ff into one glyph)
    ''' picks out this print's PDF. With alsoFromPreview the report is then previewed and printed
    ''' with the preview's Print button, which must give the same PDF text.
    ''' </summary>
    Private Shared Function PrintAndRead(what As WhatToPrint, Optional tokenBox As TextBox = Nothing, Optional alsoFromPreview As Boolean = False) As String
        Dim token = "M" & Guid.NewGuid.ToString("N").Substring(0, 8).ToUpper
        Type(If(tokenBox, frmSiteIdentification1.txtStructureLocation), token)
        Dim seen As New HashSet(Of String)(Directory.GetFiles(PdfFolder, "*.pdf"))
        Assert.Contains("PDF", frmSelectPrinter1.cmboInstalledPrinters.Items.Cast(Of Object).Select(Function(o) o.ToString))
        frmSelectPrinter1.WhichToPrint = what
        frmSelectPrinter1.cmboInstalledPrinters.SelectedItem = "PDF"
        frmSelectPrinter1.chkPreviewThePrint.Checked = False
        frmSelectPrinter1.SendToPrinter()
        Dim text = ReadNewPdf(seen, token, what)
        If Not alsoFromPreview Then Return text

        ' Once the preview window has drawn the pages, its Print button prints its document, as on
        ' .NET with a standard print controller; Mono's button does not print yet, and its preview
        ' leaves a preview controller on the document.
        Dim pressPrint As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler pressPrint.Tick,
            Sub()
                Dim preview = Application.OpenForms.OfType(Of PrintPreviewDialog).FirstOrDefault
                If preview Is Nothing Then Return
                pressPrint.Stop()
                preview.PrintPreviewControl.Refresh()
                preview.Document.PrintController = New Drawing.Printing.StandardPrintController
                preview.Document.Print()
                preview.Close()
            End Sub
        pressPrint.Start()
        frmSelectPrinter1.chkPreviewThePrint.Checked = True
        frmSelectPrinter1.SendToPrinter()
        Assert.Equal(text, ReadNewPdf(seen, token, what))
        Return text
    End Function

    ''' <summary>Waits for a PDF, not in seen, that holds token, and returns its text.</summary>
    Private Shared Function ReadNewPdf(seen As HashSet(Of String), token As String, what As WhatToPrint) As String
        Dim deadline = DateTime.Now.AddSeconds(30)
        Do While DateTime.Now < deadline
            Threading.Thread.Sleep(200)
            For Each made In Directory.GetFiles(PdfFolder, "*.pdf").Where(Function(f) Not seen.Contains(f))
                ' A PDF is whole once its closing %%EOF is written.
                If Not File.ReadAllText(made).TrimEnd().EndsWith("%%EOF") Then Continue For
                seen.Add(made)
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & made & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text = p.StandardOutput.ReadToEnd()
                p.WaitForExit()
                If text.Contains(token) Then Return text
            Next
        Loop
        Throw New TimeoutException("No PDF came out for " & what.ToString)
    End Function

    ''' <summary>Text of one page (1-based) of a PrintAndRead result.</summary>
    Private Shared Function Page(text As String, number As Integer) As String
        Return text.Split(ChrW(12))(number - 1)
    End Function

    ''' <summary>
    ''' The words in count cells of a grid row from column firstCol on, as they lie along one line of
    ''' the printed table.
    ''' </summary>
    Private Shared Function RowPattern(grid As DataGridView, row As Integer, Optional firstCol As Integer = 0, Optional count As Integer = 99) As String
        Dim words = grid.Rows(row).Cells.Cast(Of DataGridViewCell).Skip(firstCol).Take(count).
            SelectMany(Function(c) Convert.ToString(c.Value).Split(" "c)).Where(Function(w) w <> "")
        Return String.Join("\s+", words.Select(Function(w) Regex.Escape(w)))
    End Function

    ''' <summary>
    ''' Chooses a culvert type, passing through another first so that the choice always reloads the
    ''' type's Manning n, inlets with their Ke, and sizes, whatever an earlier test left there.
    ''' </summary>
    Private Shared Sub ChooseCulvertType(combo As ComboBox, index As Integer)
        combo.SelectedIndex = If(index = 0, 1, 0)
        combo.SelectedIndex = index
    End Sub

    ''' <summary>Types a trapezoidal channel into the tailwater cross-section window.</summary>
    Private Shared Sub TypeCrossSection()
        frmTailwaterXSection1.Show()
        TWDataTable.Rows.Clear()
        For Each point In {"0 106 0.041", "30 101 0.035", "45 100 0.035", "60 101 0.041", "90 106 0.041"}
            TWDataTable.Rows.Add(point.Split(" "c))
        Next
        Type(frmTailwaterXSection1.txtChannelSlope, "0.0037")
        Type(frmTailwaterXSection1.txtLeftOverBankStation, "30")
        Type(frmTailwaterXSection1.txtRightOverBankStation, "60")
    End Sub

    <Fact>
    Public Sub SiteIdentification_PrintsTheTypedEntries()
        Dim f = frmSiteIdentification1
        f.Show()
        Type(f.txtFileNumber, "F-4417")
        Type(f.txtCounty, "Pottawattamie")
        Type(f.txtDesigner, "R. Okafor")

        Dim text = PrintAndRead(WhatToPrint.SiteIdentification)

        Assert.Contains("NORTHFIELD HIGHWAY AGENCY", text)
        Assert.Contains("F-4417", text)
        Assert.Contains("R. Okafor", text)
    End Sub

    <Fact>
    Public Sub ZallerelRunoffChart_PrintsTheAreaAndTheChartQ()
        Dim f = frmZallerelRunoffChart1
        f.Show()
        Type(f.txtDrainageAreaAcres, "457")
        f.radbtnSpecify.Checked = True
        Type(f.txtUserLF, "0.6")
        f.btnComputeQs.PerformClick()

        ' The description is typed by PrintAndRead, as the report has no site header.
        Dim text = PrintAndRead(WhatToPrint.ZallerelRunoffChart, f.txtDescription)

        Assert.Contains("ZALLEREL RUNOFF CHART", text)
        Assert.Contains("User Land Use/Slope Description: " & f.txtDescription.Text, text)
        Assert.Matches("Chart Q:\s+" & Regex.Escape(f.lblChartQ.Text) & "\s+cfs", text)
        Assert.Matches(RowPattern(f.dgvZallerelRunoffChart, 0), text)
    End Sub

    <Fact>
    Public Sub TailwaterCrossSectionTable_PrintsTheTypedPoints()
        TypeCrossSection()

        Dim text = PrintAndRead(WhatToPrint.TailwaterCrossSectionTable, alsoFromPreview:=True)

        Assert.Contains("TAILWATER CHANNEL CROSS-SECTION", text)
        Assert.Matches("Channel Slope \(ft/ft\):\s+0\.0037", text)
        Assert.Matches("45\s+100\s+0\.035", text)
    End Sub

    <Fact>
    Public Sub TailwaterCrossSectionPlot_PrintsTheManningNZones()
        TypeCrossSection()
        frmTailwaterXSection1.Button1.PerformClick()
        Assert.True(frmTailwaterXSection1.HasPlotDone)
        ' As the window's plot Print button sets them before it opens the printer window.
        modPrintTheTailwaterCrossSectionPlot.TWData = TailWaterCrossSectionData1
        modPrintTheTailwaterCrossSectionPlot.MarginScale = 12

        Dim text = PrintAndRead(WhatToPrint.TailwaterCrossSectionPlot)

        Assert.Contains("TAILWATER, CHANNEL CROSS-SECTION", text)
        Assert.Contains("0.041", text)
        Assert.Contains("LOB", text)
    End Sub

    ''' <summary>The rating curve window computed at a 0.75 ft step on the typed cross-section.</summary>
    Private Shared Function ComputeRatingCurve() As frmTailWaterRatingCurve
        TypeCrossSection()
        Dim f = frmTailWaterRatingCurve1
        f.Show()
        Type(f.txtTWRatingCurveStepSize, "0.75")
        f.btnComputePlotRatingCurve.PerformClick()
        Assert.True(f.HasPlotDone)
        Return f
    End Function

    <Fact>
    Public Sub TailwaterRatingCurveTable_PrintsTheComputedRows()
        Dim f = ComputeRatingCurve()

        Dim text = PrintAndRead(WhatToPrint.TailwaterRatingCurveTable, alsoFromPreview:=True)

        Assert.Contains("TAILWATER RATING CURVE", text)
        Assert.Matches("Step Size \(ft\):\s+0\.75", text)
        Assert.Matches(RowPattern(f.dgvTailwaterRatingCurve, f.dgvTailwaterRatingCurve.Rows.Count - 1), text)
    End Sub

    <Fact>
    Public Sub TailwaterRatingCurvePlot_PrintsTheAxes()
        Dim f = ComputeRatingCurve()
        ' As the window's plot Print button sets them before it opens the printer window.
        modPrintTailwaterRatingCurvePlot.TWRatingCurve = TailWaterRatingCurve1
        modPrintTailwaterRatingCurvePlot.MarginScale = 12

        Dim text = PrintAndRead(WhatToPrint.TailwaterRatingCurvePlot)

        Assert.Contains("TAILWATER RATING CURVE", text)
        Assert.Contains("Elevation (ft)", text)
        Assert.Contains("106", text)
    End Sub

    <Fact>
    Public Sub EvtazoStandardDesigns_PrintsResultsWithPipeDiametersInInches()
        Dim f = frmNORNETIAStandardDesigns1
        f.Show()
        Type(f.txtTotalQ, "275")
        Type(f.txtHMin, "2")
        Type(f.txtHMax, "9")
        Type(f.txtInletInvertElev, "1012.4")
        f.chkIncludeMultipleBarrels.Checked = True
        f.btnCompute.PerformClick()
        Assert.True(f.dgvStandardConcretePipe.Rows.Count > 0)

        Dim text = PrintAndRead(WhatToPrint.NORNETIACulvertDesign, alsoFromPreview:=True)

        Assert.Contains("IA DOT STANDARD DESIGNS", text)
        Assert.Contains("1012.4", text)
        Assert.Matches(RowPattern(f.dgvStandardConcretePipe, 0, 1), text)
        ' The units line under each pipe table's heading: Design, Barrels, then the diameter's unit.
        For Each title In {"Concrete Pipe", "Corrugated Metal Pipe"}
            Dim units = Regex.Match(text, "\n\s*" & title & "\s*\n(?:.*\n)*?\s*Design\s+Barrels\s+(\S+)")
            Assert.Equal("(inches)", units.Groups(1).Value)
        Next
    End Sub

    <Fact>
    Public Sub TaperedInletDesign_PrintsResultRowsOnThePageAfterTheFirst()
        Dim f = frmTaperedInletDesign1
        f.Show()
        Type(f.txtQAuto, "100")
        Type(f.txtHMinAuto, "-20")
        Type(f.txtHMaxAuto, "30")
        f.chkIncludeMultipleBarrels.Checked = True
        f.cmdComputeAuto.PerformClick()
        ' The 28 standard box sizes give at most 27 result rows, which fit on one page, so the
        ' computed rows are listed twice to make the results run onto a second page.
        Dim results = modTaperedInletDesign.TaperedInletDesignResultsDT
        For Each computed In results.Select()
            results.ImportRow(computed)
        Next

        Dim text = PrintAndRead(WhatToPrint.TaperedInletDesign, alsoFromPreview:=True)

        Assert.Contains("Tapered Inlet Design", Page(text, 1))
        Assert.Matches("100\s+-20\s+30\s+YES", Page(text, 1))
        Assert.Matches(RowPattern(f.dgvTaperedInletDesign, f.dgvTaperedInletDesign.Rows.Count - 1, 1, 8), Page(text, 2))
    End Sub

    <Fact>
    Public Sub GeneralCulvertDesign_PrintsTheComputedHeadwater()
        Dim f = frmGeneralDesign1
        f.Show()
        ChooseCulvertType(f.cmboCulvertType, 0)
        f.radbtnStandardSize.Checked = True
        DesignQTailwaterDT.Rows.Clear()
        DesignQTailwaterDT.Rows.Add(True, "50", "180", "2.5")
        Type(f.txtAllowableHeadwaterElevation, "")
        Type(f.txtInletInvertElevation, "96.25")
        Type(f.txtOutletInvertElevation, "95.1")
        Type(f.txtCulvertBarrelLength, "84")
        f.btnComputeCulvertHydralics.PerformClick()
        Assert.Equal(1, f.dgvGeneralCulvertResults.Rows.Count)

        Dim text = PrintAndRead(WhatToPrint.GeneralCulvertDesign, alsoFromPreview:=True)

        Assert.Contains("GENERAL CULVERT DESIGN", text)
        Assert.Matches("96\.25\s+95\.1\s+84", text)
        Assert.Matches(RowPattern(f.dgvGeneralCulvertResults, 0), text)
    End Sub

    <Fact>
    Public Sub NEScourHoleDesign_PrintsTheComputedDimensions()
        Dim f = frmNEScourHoleDesign1
        f.Show()
        Type(f.txtDesignQ, "140")
        Type(f.txtTailWaterDepth, "1.8")
        Type(f.txtNEScourHoleCulvertDiam, "4")
        f.cmdCompute.PerformClick()

        Dim text = PrintAndRead(WhatToPrint.NEScourHoleDesign, alsoFromPreview:=True)

        Assert.Contains("NE SCOUR HOLE DESIGN", text)
        Assert.Matches("140\s+1\.8\s+4", text)
        Assert.Contains(f.lblADim1.Text, text)
        Assert.Contains(f.lblD50Calc.Text, text)
    End Sub

    <Fact>
    Public Sub DesignQTable_PrintsTheTypedQsAndMethod()
        Dim f = frmDesignQTable1
        f.Show()
        DesignQTableDT.Select("ReturnPeriod = '50'")(0)("Q") = "1234"
        Type(f.txtDesignQTableMethod, "Regional regression, 2019")

        Dim text = PrintAndRead(WhatToPrint.DesignQTable, alsoFromPreview:=True)

        Assert.Contains("DESIGN Q TABLE", text)
        Assert.Matches("50\s+1234", text)
        Assert.Contains("Regional regression, 2019", text)
    End Sub

    <Fact>
    Public Sub QDepthTable_PrintsTheComputedDepth()
        TypeCrossSection()
        Dim f = frmTailwaterQDepth1
        f.Show()
        f.RaBtnGivenQ.Checked = True
        TWQDepthDT.Rows.Clear()
        Dim row = TWQDepthDT.NewRow
        row("Q") = "150"
        TWQDepthDT.Rows.Add(row)
        f.btnCompute.PerformClick()

        Dim text = PrintAndRead(WhatToPrint.QDepthCalcTable, alsoFromPreview:=True)

        Assert.Contains("TAILWATER: Q-DEPTH", text)
        Assert.Matches(RowPattern(f.dgvTailwaterQDepth, 0), text)
    End Sub

    <Fact>
    Public Sub DropInletDesign_PrintsTheBarrelDesigns()
        Dim f = frmDropInletDesign1
        f.Show()
        Type(f.txtDesignQ, "100")
        Type(f.txtAllowableHeadwaterElevation, "110")
        Type(f.txtWeirElevation, "108")
        Type(f.txtBarrelInletElevation, "100")
        Type(f.txtBarrelOutletElevation, "99")
        Type(f.txtBarrelLength, "100")
        Type(f.txtTailwaterDepth, "2")
        f.chkIncludeMultipleBarrels.Checked = False
        f.btnComputeBarrels.PerformClick()

        Dim text = PrintAndRead(WhatToPrint.DropInletDesign, alsoFromPreview:=True)

        Assert.Contains("Drop Inlet Design", text)
        Assert.Matches("Q \(ft\^3/s\)\s+100\s", text)
        Assert.Matches("Total Weir Length\(ft\):\s+" & Regex.Escape(f.lblBarrelWeirLength.Text), text)
        Assert.Matches(RowPattern(f.dgvConcreteBox, 0, 1), text)
    End Sub

    <Fact>
    Public Sub NEPlungeBasinDesign_PrintsTheBasin()
        Dim f = frmNEPlungeBasinDesign1
        f.Show()
        ' A 4 ft by 4 ft box, level and with its outlet under water, so the exit velocity is Q / 16.
        ChooseCulvertType(f.cmboCulvertType, Enumerable.Range(0, CulvertTypesDT.Rows.Count).First(Function(i) CInt(GetCulvertTypesDataRow(i + 1)("ShapeNum")) = 2))
        f.radbtnEnterBarrelSize.Checked = True
        f.cmboNumberOfBarrels.SelectedIndex = 0
        Dim size = If(GetCulvertDisplayUnitsNum(f.cmboCulvertType.SelectedIndex + 1) = 1, "48", "4")
        Type(f.txtSize1, size)
        Type(f.txtSize2, size)
        Type(f.txtInletInvertElevation, "100")
        Type(f.txtOutletInvertElevation, "100")
        Type(f.txtCulvertBarrelLength, "60")
        Type(f.txtDesignQ, "250")
        Type(f.txtTailwaterDepth, "5")
        f.cmdCompute.PerformClick()
        Assert.Equal("15.63", f.lblExitVelocity.Text)

        Dim text = PrintAndRead(WhatToPrint.NEPlungeBasinDesign, alsoFromPreview:=True)

        Assert.Contains("NE PLUNGE BASIN DESIGN", text)
        Assert.Matches("250\s+5\s", text)
        Assert.Matches(Regex.Escape(f.lblEquivalentPipeDiameter.Text) & "\s+" & f.lblDesignPipeDiameter.Text & "\s+15\.63", text)
        Assert.Matches("Total Length \(ft\)\s+" & Regex.Escape(f.lblTotalLength.Text), text)
    End Sub

    <Fact>
    Public Sub HEC14RiprapBasinDesign_PrintsTheBasinAndItsRiprap()
        Dim f = frmHEC14RiprapBasinDesign1
        f.Show()
        ' A 36 inch concrete pipe (culvert type 2) on a 1 % slope.
        ChooseCulvertType(f.cmboCulvertType, 1)
        f.radbtnEnterBarrelSize.Checked = True
        f.cmboNumberOfBarrels.SelectedIndex = 0
        Type(f.txtSize1, If(GetCulvertDisplayUnitsNum(2) = 1, "36", "3"))
        Type(f.txtManningN, "0.012")
        Type(f.txtInletInvertElevation, "101")
        Type(f.txtOutletInvertElevation, "100")
        Type(f.txtCulvertBarrelLength, "100")
        Type(f.txtDesignQ, "50")
        Type(f.txtTailwaterDepth, "1")
        f.btnCompute.PerformClick()
        Assert.NotEqual("", f.lblCalculatedRiprapSize.Text)

        Dim text = PrintAndRead(WhatToPrint.HEC14RiprapBasinDesign, alsoFromPreview:=True)

        Assert.Contains("HEC-14 RIPRAP BASIN DESIGN", text)
        Assert.Matches("Calculated Riprap Size D50 \(ft\)\s+" & Regex.Escape(f.lblCalculatedRiprapSize.Text), text)
        Assert.Matches(RowPattern(f.dgvResults, 2), text)
    End Sub

End Class
