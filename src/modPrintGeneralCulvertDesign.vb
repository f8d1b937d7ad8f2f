' Builds a landscape printout or print preview of the general culvert design: four sections, each
' made of header label rows and data rows, followed by legend lines. SendToPrinter fills the
' module-level section list in order 0 to 3 before printing starts. The PrintDocument then raises
' BeginPrint once and PrintPage once per page. Sections 0 to 2 are drawn only on the first page.
' Section 3 and the legend can run over several pages, and the page handler tracks how far each
' has got through PrintDone and lastDataLinePrinted. GetHeaderLabels and GetCulvertDesignData
' branch on the same section index to build matching headers and data.
Option Compare Text

Module modPrintGeneralCulvertDesign
    ''' <summary>
    ''' The four section records, in the order they are printed. The page handler reads them by
    ''' index, so section 3 must stay last.
    ''' </summary>
    Private CPD As New List(Of CulvertTypePrintDataGeneralDesign)
    ''' <summary>
    ''' True only while the first page of a print run is being drawn. It gates the one-time setup
    ''' and the first three sections.
    ''' </summary>
    Private FirstPage As Boolean
    ''' <summary>
    ''' The legend lines printed after the last section. The object is replaced in every BeginPrint
    ''' so that its progress index starts fresh.
    ''' </summary>
    Private TrailLabels As CulvertTrailingLinesPrintData
    Public Sub SendToPrinter(DoPreview As Boolean)
        ' Module-level state persists between print jobs, so the section list is rebuilt on every
        ' call, and pd_BeginPrint resets the first-page flag and the trailing labels for each job.
        CPD = New List(Of CulvertTypePrintDataGeneralDesign)
        ' The index picks the matching Select Case branch in both GetHeaderLabels and
        ' GetCulvertDesignData.
        Dim cpdd As New CulvertTypePrintDataGeneralDesign
        cpdd.CulvertTypeIndex = 0
        GetHeaderLabels(cpdd.HeaderLabels, cpdd.CulvertTypeIndex, cpdd.HeaderLines)
        GetCulvertDesignData(cpdd.CulvertTypeIndex, cpdd.ResultsLines)
        CPD.Add(cpdd)
        cpdd = New CulvertTypePrintDataGeneralDesign
        cpdd.CulvertTypeIndex = 1
        GetHeaderLabels(cpdd.HeaderLabels, cpdd.CulvertTypeIndex, cpdd.HeaderLines)
        GetCulvertDesignData(cpdd.CulvertTypeIndex, cpdd.ResultsLines)
        CPD.Add(cpdd)
        cpdd = New CulvertTypePrintDataGeneralDesign
        cpdd.CulvertTypeIndex = 2
        GetHeaderLabels(cpdd.HeaderLabels, cpdd.CulvertTypeIndex, cpdd.HeaderLines)
        GetCulvertDesignData(cpdd.CulvertTypeIndex, cpdd.ResultsLines)
        CPD.Add(cpdd)
        cpdd = New CulvertTypePrintDataGeneralDesign
        cpdd.CulvertTypeIndex = 3
        GetHeaderLabels(cpdd.HeaderLabels, cpdd.CulvertTypeIndex, cpdd.HeaderLines)
        GetCulvertDesignData(cpdd.CulvertTypeIndex, cpdd.ResultsLines)
        ' Of the four sections, only section 3 is given the allowable headwater elevation text.
        cpdd.AllowableHeadWaterElevation = frmGeneralDesign1.txtAllowableHeadwaterElevation.Text.Trim
        CPD.Add(cpdd)
        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            pd.PrinterSettings.PrinterName = SelectedPrinter
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            AddHandler pd.BeginPrint, AddressOf pd_BeginPrint
            ' Landscape orientation gives room for the fifteen columns of the results section.
            pd.DefaultPageSettings.Landscape = True
            If DoPreview Then
                Dim prevC As New System.Windows.Forms.PrintPreviewDialog
                prevC.Document = pd
                ' ShowDialog blocks while the preview renders the pages, and that rendering raises
                ' BeginPrint and PrintPage.
                prevC.ShowDialog()
                prevC.Dispose()
            Else
                pd.Print()
            End If
            pd.Dispose()
        Catch ex As Exception
            ' Any failure, such as an unknown printer name, is shown to the user rather than
            ' passed to the caller.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub pd_BeginPrint(sender As Object, e As Drawing.Printing.PrintEventArgs)
        ' Runs at the start of each print run, so the preview and the real print each start again
        ' from the first page and the first legend line.
        FirstPage = True
        TrailLabels = New CulvertTrailingLinesPrintData
        GetTheTrailingLabels(TrailLabels)
    End Sub
    Private Sub pd_PrintPage(sender As Object, ev As Drawing.Printing.PrintPageEventArgs)
        ' Changed 16May2011 to print general design which is culvert 3 so start at index 3 to culvert count -1 (3 to 4-1 = 3 - 3)
        Dim Start As Single = ev.MarginBounds.Top
        ' The site header starts halfway down the top margin. For example, with a top margin of
        ' 100 it starts at 50; if the header ends above 100, the body is moved down to 100.
        Dim YPos As Single = Start / 2
        Call PrintSiteIDHeader(YPos, ev)
        If YPos < Start Then
            YPos = Start
        End If
        If FirstPage Then
            ' This setup happens once per run. It attaches the current page arguments, sets the
            ' column layout and header height, and clears each section's progress.
            For Each cpdd As CulvertTypePrintDataGeneralDesign In CPD
                cpdd.ev = ev
                cpdd.DeterimineTheColumns()
                cpdd.GetHeightOfHeaderPrint()
                cpdd.PrintDone = False
                cpdd.lastDataLinePrinted = -1
            Next
            ' YPos advances through each call, so the order of these calls is the vertical order
            ' on the page.
            Call CPD(0).PrintTheHeader(YPos, True)
            Call CPD(0).PrintTheDataLines(YPos, True)
            Call CPD(1).PrintTheHeader(YPos, True)
            Call CPD(1).PrintTheDataLines(YPos, True)
            Call CPD(2).PrintTheHeader(YPos, True)
            Call CPD(2).PrintTheDataLines(YPos, True)
        End If
        If FirstPage Then
            FirstPage = False
        End If
        ' With four sections, LastIndex is 3, so the loop below handles only the results section.
        Dim LastIndex As Integer = CPD.Count - 1
        ev.HasMorePages = False
        For i As Integer = 3 To LastIndex   ' So if index is 3 to 4-1
            If CPD(i).PrintDone = False Then
                CPD(i).ev = ev
                ' If the header does not fit in the space left, the page ends before anything is
                ' drawn, so the header is never split across pages.
                If YPos + CPD(i).HeaderPrintHeight > ev.MarginBounds.Bottom Then
                    ev.HasMorePages = True
                    Exit Sub
                End If
                ' The header is drawn again on each page where the section continues, so later
                ' pages still have column titles.
                CPD(i).PrintTheHeader(YPos, True)
                CPD(i).PrintTheDataLines(YPos, True)
                ' PrintDone still False means not all data lines fit on this page; the next
                ' PrintPage call returns to this section.
                If CPD(i).PrintDone = False Then
                    ev.HasMorePages = True
                    Exit Sub
                End If
            End If
        Next
        ' Reached only when every section is finished; the legend is printed next.
        ev.HasMorePages = False
        LastIndex = TrailLabels.TrailingLabels.Count - 1
        TrailLabels.ev = ev
        ' Starts one past the legend line recorded as last printed on an earlier page, so no line
        ' is printed twice.
        For i As Integer = TrailLabels.lastDataLinePrinted + 1 To LastIndex
            Call TrailLabels.PrintAResultLine(YPos, i)
            ' The check comes after the line is drawn, so that line stays on this page. The i <
            ' LastIndex test stops an empty extra page when the final line crosses the bottom margin.
            If YPos > ev.MarginBounds.Bottom AndAlso i < LastIndex Then
                ev.HasMorePages = True
                TrailLabels.lastDataLinePrinted = i
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Replaces the caller's TheseLines with a new list but only appends to HeaderLabels. An index
    ''' outside 0 to 3 adds nothing and leaves TheseLines empty.
    ''' </summary>
    Public Sub GetHeaderLabels(ByRef HeaderLabels As List(Of String), ByRef CulvertNum As Integer, ByRef TheseLines As List(Of XSectionValues))
        TheseLines = New List(Of XSectionValues)
        Dim XSV As XSectionValues
        Dim units As String = ""
        ' Only sections 0 and 2 get a title line. Sections 1 and 3 print under the titles above
        ' them.
        Select Case CulvertNum
            Case 0
                HeaderLabels.Add("GENERAL CULVERT DESIGN")
                XSV = New XSectionValues
                XSV.ALine.Add("Allowable Headwater Elevation (ft)")
                XSV.ALine.Add("Inlet Invert Elevation (ft)")
                XSV.ALine.Add("Outlet Invert Elevation (ft)")
                XSV.ALine.Add("Culvert Barrel Length (ft)")
                TheseLines.Add(XSV)
            Case 1
                XSV = New XSectionValues
                XSV.ALine.Add("Culvert Type")
                XSV.ALine.Add("Inlet Type")
                XSV.ALine.Add("Manning n")
                XSV.ALine.Add("Ke")
                TheseLines.Add(XSV)
            Case 2
                ' The combo index starts at 0 and culvert type numbers start at 1, so the first
                ' entry maps to type 1.
                Dim culvertType As DataRow = GetCulvertTypesDataRow(frmGeneralDesign1.cmboCulvertType.SelectedIndex + 1)
                Dim numParams As Integer = 0
                numParams = CInt(culvertType("NumSizeParameters"))
                units = "(inches)"
                ' A displayunits value of 2 means sizes are shown in feet; any other value keeps
                ' inches.
                If culvertType("displayunits") = 2 Then
                    units = "(feet)"
                End If
                If frmGeneralDesign1.radbtnStandardSize.Checked Then
                    HeaderLabels.Add("EVTAZO Standard Size")
                    XSV = New XSectionValues
                    ' The header is two rows, so this first column is blank on top and reads
                    ' "Barrels" below, above the barrel-count data.
                    XSV.ALine.Add("") 'Number of Barrels
                    XSV.ALine.Add(culvertType("Size1Text"))
                    ' A standard size shows at most two dimension columns, whatever
                    ' NumSizeParameters is, which matches the cap in GetCulvertDesignData.
                    If numParams > 1 Then
                        XSV.ALine.Add(culvertType("Size2Text"))
                    End If
                    TheseLines.Add(XSV)
                    XSV = New XSectionValues
                    XSV.ALine.Add("Barrels")
                    XSV.ALine.Add(units)
                    If numParams > 1 Then
                        XSV.ALine.Add(units)
                    End If
                    TheseLines.Add(XSV)
                Else
                    HeaderLabels.Add("User Defined Size")
                    XSV = New XSectionValues
                    XSV.ALine.Add("") 'Number of Barrels
                    XSV.ALine.Add(culvertType("Size1Text"))
                    ' A user-defined size has 1, 2 or 5 dimension columns. For example,
                    ' NumSizeParameters = 3 gives Size1Text to Size5Text, or six entries counting
                    ' the barrels column.
                    If numParams > 1 Then
                        XSV.ALine.Add(culvertType("Size2Text"))
                    End If
                    If numParams > 2 Then
                        XSV.ALine.Add(culvertType("Size3Text"))
                        XSV.ALine.Add(culvertType("Size4Text"))
                        XSV.ALine.Add(culvertType("Size5Text"))
                    End If
                    TheseLines.Add(XSV)
                    XSV = New XSectionValues
                    XSV.ALine.Add("Barrels")
                    XSV.ALine.Add(units)
                    If numParams > 1 Then
                        XSV.ALine.Add(units)
                    End If
                    If numParams > 2 Then
                        XSV.ALine.Add(units)
                        XSV.ALine.Add(units)
                        XSV.ALine.Add(units)
                    End If
                    TheseLines.Add(XSV)
                End If
            Case 3
                ' Three stacked rows of 15 entries form each column heading. For example, the
                ' first column reads "Return", then "Period", then "(Years)".
                XSV = New XSectionValues
                XSV.ALine.Add("Return")
                XSV.ALine.Add("")
                XSV.ALine.Add("TW")
                XSV.ALine.Add("HW")
                XSV.ALine.Add("HW")
                XSV.ALine.Add("Exit")
                XSV.ALine.Add("I.C. HW")
                XSV.ALine.Add("I.C.")
                XSV.ALine.Add("O.C. HW")
                XSV.ALine.Add("O.C.")
                XSV.ALine.Add("Exit Vel.")
                XSV.ALine.Add("Exit Vel.")
                XSV.ALine.Add("Crit.")
                XSV.ALine.Add("Normal")
                XSV.ALine.Add("")
                TheseLines.Add(XSV)
                XSV = New XSectionValues
                XSV.ALine.Add("Period")
                XSV.ALine.Add("Q")
                XSV.ALine.Add("Depth")
                XSV.ALine.Add("Elev.")
                XSV.ALine.Add("H")
                XSV.ALine.Add("Vel.")
                XSV.ALine.Add("Elev.")
                XSV.ALine.Add("H")
                XSV.ALine.Add("Elev.")
                XSV.ALine.Add("H")
                XSV.ALine.Add("I.C.")
                XSV.ALine.Add("O.C.")
                XSV.ALine.Add("Depth")
                XSV.ALine.Add("Depth")
                XSV.ALine.Add("Hydraulic")
                TheseLines.Add(XSV)
                XSV = New XSectionValues
                XSV.ALine.Add("(Years)")
                XSV.ALine.Add("(ft^3/s)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("(ft/s)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("(ft/s)")
                XSV.ALine.Add("(ft/s)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("(ft)")
                XSV.ALine.Add("Slope")
                TheseLines.Add(XSV)
        End Select
    End Sub
    ''' <summary>
    ''' Appends to TheseLines and never clears it. For each section it produces the data rows that
    ''' go under the headers from GetHeaderLabels.
    ''' </summary>
    Public Sub GetCulvertDesignData(ByRef CulvertNum As Integer, ByRef TheseLines As List(Of XSectionValues))
        Dim XSV As XSectionValues
        Dim numCols As Integer = 0
        Dim numDataRows As Integer = 0
        Dim col As Integer = 0
        Dim Data As String = 0
        Dim aRow As DataRow
        Select Case CulvertNum
            Case 0
                XSV = New XSectionValues
                XSV.ALine.Add(frmGeneralDesign1.txtAllowableHeadwaterElevation.Text.Trim)
                XSV.ALine.Add(frmGeneralDesign1.txtInletInvertElevation.Text.Trim)
                XSV.ALine.Add(frmGeneralDesign1.txtOutletInvertElevation.Text.Trim)
                XSV.ALine.Add(frmGeneralDesign1.txtCulvertBarrelLength.Text.Trim)
                TheseLines.Add(XSV)
            Case 1
                XSV = New XSectionValues
                XSV.ALine.Add(frmGeneralDesign1.cmboCulvertType.Text.Trim)
                XSV.ALine.Add(frmGeneralDesign1.cmboInletType.Text.Trim)
                XSV.ALine.Add(frmGeneralDesign1.txtManningN.Text.Trim)
                XSV.ALine.Add(frmGeneralDesign1.txtKe.Text.Trim)
                TheseLines.Add(XSV)
            Case 2
                ' This must use the same combo-to-type mapping as GetHeaderLabels so that the data
                ' matches the size labels printed above it.
                Dim culvertTypeNumber As Integer = frmGeneralDesign1.cmboCulvertType.SelectedIndex + 1
                Dim culvertType As DataRow = GetCulvertTypesDataRow(culvertTypeNumber)
                Dim numParams As Integer = CInt(culvertType("NumSizeParameters"))
                ' The standard-size combo index is also turned into a number starting at 1 before
                ' the lookup.
                Dim standardSizeIndex As Integer = frmGeneralDesign1.cmboEVTAZOStandardSizes.SelectedIndex + 1
                Dim numBars As Integer
                If frmGeneralDesign1.radbtnStandardSize.Checked Then
                    numBars = GetNumberOfStandardBarrels(culvertTypeNumber, standardSizeIndex)
                    XSV = New XSectionValues
                    XSV.ALine.Add(ConvertNumberOfBarrelsToText(numBars))
                    ' The cap keeps the data at two dimension columns, the same count as the
                    ' standard-size header.
                    If numParams > 2 Then numParams = 2
                    For col = 0 To numParams - 1
                        XSV.ALine.Add(GetStandardSizeDisplayUnits(culvertTypeNumber, standardSizeIndex, col).ToString)
                    Next
                    TheseLines.Add(XSV)
                Else
                    ' Index 0 of the barrels combo means one barrel.
                    numBars = frmGeneralDesign1.cmboNumberOfBarrels.SelectedIndex + 1
                    XSV = New XSectionValues
                    XSV.ALine.Add(ConvertNumberOfBarrelsToText(numBars))
                    XSV.ALine.Add(frmGeneralDesign1.txtSize1.Text.Trim)
                    ' The text boxes are read in the same 1, 2 or 5 column pattern as the
                    ' user-defined header.
                    If numParams > 1 Then XSV.ALine.Add(frmGeneralDesign1.txtSize2.Text.Trim)
                    If numParams > 2 Then
                        XSV.ALine.Add(frmGeneralDesign1.txtSize3.Text.Trim)
                        XSV.ALine.Add(frmGeneralDesign1.txtSize4.Text.Trim)
                        XSV.ALine.Add(frmGeneralDesign1.txtSize5.Text.Trim)
                    End If
                    TheseLines.Add(XSV)
                End If
            Case 3
                ' With no results yet, one row of blanks with one entry per table column is still
                ' added. For example, 15 columns give 15 empty strings, so the section prints an
                ' empty row under its headers.
                If GeneralDesignResultsDataTable.Rows.Count < 1 Then
                    numCols = GeneralDesignResultsDataTable.Columns.Count - 1
                    XSV = New XSectionValues
                    For col = 0 To numCols
                        XSV.ALine.Add("")
                    Next
                    TheseLines.Add(XSV)
                    Exit Select
                End If
                numCols = GeneralDesignResultsDataTable.Columns.Count - 1
                numDataRows = GeneralDesignResultsDataTable.Rows.Count - 1
                ' Each results row becomes one print row, with its cells converted to text in
                ' column order. DBNull cells become empty strings.
                For rw As Integer = 0 To numDataRows
                    XSV = New XSectionValues
                    aRow = GeneralDesignResultsDataTable.Rows(rw)
                    For col = 0 To numCols
                        Data = aRow(col).ToString
                        XSV.ALine.Add(Data)
                    Next
                    TheseLines.Add(XSV)
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Adds eleven legend lines in print order. Lines that start with two spaces are indented
    ''' sub-entries under "Hydraulic Slope" or "Normal Depth". BeginPrint calls this on a new
    ''' object, so the list never holds duplicates.
    ''' </summary>
    Public Sub GetTheTrailingLabels(ByRef TLs As CulvertTrailingLinesPrintData)
        Dim Data As String = "TW: Tailwater, HW Elev.: Headwater elevation at the inlet, HW H: Height of headwater above the inside top of culvert, at the inlet"
        TLs.TrailingLabels.Add(Data)
        Data = "I.C.: Inlet control, O.C.: Outlet control, Crit.: Critical, Vel.: Velocity"
        TLs.TrailingLabels.Add(Data)
        Data = "Hydraulic Slope"
        TLs.TrailingLabels.Add(Data)
        Data = "  Steep: Normal Depth < Critical Depth"
        TLs.TrailingLabels.Add(Data)
        Data = "  Mild: Normal Depth > Critical Depth"
        TLs.TrailingLabels.Add(Data)
        Data = "  Critical: Normal Depth = Critical Depth"
        TLs.TrailingLabels.Add(Data)
        Data = "  Horizontal: Inlet Invert Elevation = Outlet Invert Elevation"
        TLs.TrailingLabels.Add(Data)
        Data = "  Adverse: Inlet Invert Elevation < Outlet Invert Elevation"
        TLs.TrailingLabels.Add(Data)
        Data = "Normal Depth"
        TLs.TrailingLabels.Add(Data)
        Data = "  Undefined(1): Normal depth is not defined for horizontal or adverse slopes."
        TLs.TrailingLabels.Add(Data)
        Data = "  Undefined(2): Maximum Q for open channel flow is < Q."
        TLs.TrailingLabels.Add(Data)
    End Sub
End Module
