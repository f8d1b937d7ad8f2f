' Builds and prints a one-page report of the NE plunge basin design shown on
' frmNEPlungeBasinDesign1. SendToPrinter creates six PrintDataType3 sections, indices 0 through 5,
' and stores them in the module-level CPD list. GetHeaderLabels fills each section's title labels
' and column header rows, and GetCulvertDesignData fills its value rows from the form's controls.
' A PrintDocument is then sent to a preview dialog or straight to the printer, and pd_PrintPage
' draws the site header and then all six sections in order, passing one vertical position from
' each to the next. The FirstPage flag is set by BeginPrint and cleared after the first page.
Option Compare Text

Imports System.Drawing.Printing

Module modPrintNEPlungeBasinDesign

    ''' <summary>
    ''' Shared between the BeginPrint lambda, which sets it, and pd_PrintPage, which reads it and
    ''' then clears it.
    ''' </summary>
    Dim FirstPage As Boolean
    ''' <summary>
    ''' Holds the six report sections in print order. pd_PrintPage indexes entries 0 to 5 directly,
    ''' so the list must hold at least six entries before a page is drawn.
    ''' </summary>
    Dim CPD As New List(Of PrintDataType3)

    Public Sub SendToPrinter(ByVal DoPreview As Boolean)
        ' Replaced on every call. Add appends, so without this a second print would leave the
        ' previous call's sections at indices 0 to 5, and pd_PrintPage would draw stale data.
        CPD = New List(Of PrintDataType3)

        ' One variable is reused, but a new instance is created before each section is filled, so
        ' every list entry is a separate object.
        Dim cpdHidden As PrintDataType3
        cpdHidden = New PrintDataType3
        ' The index picks the matching Select Case branch in both builders: 0 site elevations and
        ' length, 1 culvert and inlet type, 2 size and barrels, 3 flow and tailwater, 4 pipe
        ' diameters and exit velocity, 5 basin dimensions.
        cpdHidden.CulvertTypeIndex = 0

        ' GetHeaderLabels calls Add on HeaderLabels without creating it, so a new PrintDataType3
        ' must already hold that list. HeaderLines is passed ByRef and replaced with a fresh list
        ' of header rows.
        GetHeaderLabels(cpdHidden.HeaderLabels, cpdHidden.CulvertTypeIndex, cpdHidden.HeaderLines)
        ' Values are read from the form here, when the sections are built. The printout shows the
        ' form as it was when SendToPrinter ran, not as it is when the page is rendered.
        GetCulvertDesignData(cpdHidden.CulvertTypeIndex, cpdHidden.ResultsLines)
        CPD.Add(cpdHidden)

        cpdHidden = New PrintDataType3
        cpdHidden.CulvertTypeIndex = 1
        GetHeaderLabels(cpdHidden.HeaderLabels, cpdHidden.CulvertTypeIndex, cpdHidden.HeaderLines)
        GetCulvertDesignData(cpdHidden.CulvertTypeIndex, cpdHidden.ResultsLines)
        CPD.Add(cpdHidden)

        cpdHidden = New PrintDataType3
        cpdHidden.CulvertTypeIndex = 2
        GetHeaderLabels(cpdHidden.HeaderLabels, cpdHidden.CulvertTypeIndex, cpdHidden.HeaderLines)
        GetCulvertDesignData(cpdHidden.CulvertTypeIndex, cpdHidden.ResultsLines)
        CPD.Add(cpdHidden)

        cpdHidden = New PrintDataType3
        cpdHidden.CulvertTypeIndex = 3
        GetHeaderLabels(cpdHidden.HeaderLabels, cpdHidden.CulvertTypeIndex, cpdHidden.HeaderLines)
        GetCulvertDesignData(cpdHidden.CulvertTypeIndex, cpdHidden.ResultsLines)
        CPD.Add(cpdHidden)

        cpdHidden = New PrintDataType3
        cpdHidden.CulvertTypeIndex = 4
        GetHeaderLabels(cpdHidden.HeaderLabels, cpdHidden.CulvertTypeIndex, cpdHidden.HeaderLines)
        GetCulvertDesignData(cpdHidden.CulvertTypeIndex, cpdHidden.ResultsLines)
        CPD.Add(cpdHidden)

        ' Section 5 gets a title but no header rows from GetHeaderLabels. Its label and value
        ' pairs all come from GetCulvertDesignData.
        cpdHidden = New PrintDataType3
        cpdHidden.CulvertTypeIndex = 5
        GetHeaderLabels(cpdHidden.HeaderLabels, cpdHidden.CulvertTypeIndex, cpdHidden.HeaderLines)
        GetCulvertDesignData(cpdHidden.CulvertTypeIndex, cpdHidden.ResultsLines)
        CPD.Add(cpdHidden)

        ' Any exception from printer setup, preview or printing is shown to the user as a message
        ' and is not rethrown, so the caller cannot tell whether printing succeeded.
        Try
            Using pd As New PrintDocument
                ' The printer is chosen from the SelectedPrinter value before printing or
                ' previewing begins.
                pd.PrinterSettings.PrinterName = SelectedPrinter
                ' BeginPrint runs at the start of every print job, including the job the preview
                ' dialog runs to render its pages. Each job therefore starts with FirstPage True
                ' and draws the tables.
                AddHandler pd.BeginPrint, Sub(s As Object, e As PrintEventArgs) FirstPage = True
                ' Every page of the job, in preview or on paper, is drawn by pd_PrintPage from the
                ' sections already stored in CPD.
                AddHandler pd.PrintPage, AddressOf pd_PrintPage
                ' The preview renders through the same PrintPage handler. Printing from inside the
                ' preview dialog starts a new job, and BeginPrint resets the flag for it.
                If DoPreview = True Then
                    Using ppvw As New PrintPreviewDialog
                        ppvw.Document = pd
                        ppvw.ShowDialog()
                    End Using
                Else
                    ' Prints directly to the selected printer, with no dialog.
                    pd.Print()
                End If
            End Using
        Catch ex As Exception
            ' Only the exception text is shown. The document is still disposed by the Using block
            ' as the exception leaves it.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the whole report on one page. ev.HasMorePages is never set and stays at its default of
    ''' False, so each job ends after this call.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim YPos As Single
        Dim TopMargin As Single

        'Set regular text printing position.
        TopMargin = ev.MarginBounds.Top

        ' The site header starts halfway into the top margin. For example, a top margin of 100
        ' places it at 50.
        YPos = TopMargin / 2

        ' The check after this call compares YPos with the margin, so the header's drawing is
        ' expected to leave YPos at its lower edge.
        PrintSiteIDHeader(YPos, ev)

        ' Tables never start above the margin. With a margin of 100, a header ending at 80 moves
        ' YPos to 100, and a header ending at 120 leaves it at 120.
        If YPos < TopMargin Then YPos = TopMargin

        ' Tables are drawn only while FirstPage is True, and it is cleared after the first call.
        ' Any later PrintPage call in the same print job draws only the site header.
        ' BeginPrint resets the flag, so each new print or preview starts with the full page.
        If FirstPage = True Then
            ' Each section first gets this page's event arguments, which give it the page's
            ' graphics and bounds. Its column layout and header height are then worked out before
            ' any section is drawn.
            For Each ThisCPD As PrintDataType3 In CPD
                ThisCPD.ev = ev

                ThisCPD.DeterimineTheColumns()
                ThisCPD.GetHeightOfHeaderPrint()

                ' Cleared on each section before drawing, so no section carries a finished state
                ' over from an earlier page or job.
                ThisCPD.PrintDone = False
            Next

            ' Sections are drawn in a fixed order, each header followed by its data. The same YPos
            ' is passed through all of them, so each section starts where the one before it ended.
            CPD(0).PrintTheHeader(YPos, True)
            CPD(0).PrintTheDataLines(YPos, True)

            CPD(1).PrintTheHeader(YPos, True)
            CPD(1).PrintTheDataLines(YPos, True)

            CPD(2).PrintTheHeader(YPos, True)
            CPD(2).PrintTheDataLines(YPos, True)

            CPD(3).PrintTheHeader(YPos, True)
            CPD(3).PrintTheDataLines(YPos, True)

            CPD(4).PrintTheHeader(YPos, True)
            CPD(4).PrintTheDataLines(YPos, True)

            CPD(5).PrintTheHeader(YPos, True)
            CPD(5).PrintTheDataLines(YPos, True)

        End If

        ' Cleared here, after the tables, so the order is kept: BeginPrint sets the flag, the
        ' first page uses it, and later pages skip the tables.
        If FirstPage = True Then FirstPage = False

    End Sub

    ''' <summary>
    ''' Appends title strings to HeaderLabels without clearing it first, and replaces TheseLines
    ''' with a new list of header rows. CulvertNum is passed ByRef but never changed. An index
    ''' outside 0 to 5 adds no labels and leaves an empty row list.
    ''' </summary>
    Public Sub GetHeaderLabels(ByRef HeaderLabels As List(Of String), ByRef CulvertNum As Integer, ByRef TheseLines As List(Of LineColumns))

        TheseLines = New List(Of LineColumns)

        Dim TheseColumns As LineColumns
        Dim ThisColumn As LineColumn
        Dim Units As String = ""

        Select Case CulvertNum

            ' One title and a single header row of three columns, in the same order as the three
            ' values built in GetCulvertDesignData case 0.
            Case 0
                'Site Information
                HeaderLabels.Add("NE PLUNGE BASIN DESIGN")

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Inlet Invert Elevation (ft)"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Outlet Invert Elevation (ft)"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Culvert Barrel Length (ft)"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

            ' No title label for this section, only a four-column header row matching the four
            ' values in the data case.
            Case 1
                'Culvert Information

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Culvert Type"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Inlet Type"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Manning n"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Ke"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                TheseLines.Add(TheseColumns)

            Case 2
                ' The combo's zero-based SelectedIndex plus one is used as the culvert type key.
                ' For example, the third entry (index 2) looks up row 3.
                Dim CTRow As DataRow = GetCulvertTypesDataRow(frmNEPlungeBasinDesign1.cmboCulvertType.SelectedIndex + 1)
                Dim NumSizes As Integer = 0
                ' NumSizeParameters decides how many size columns appear in both header rows.
                NumSizes = CTRow("NumSizeParameters")
                Units = "(inches)"
                ' A displayunits value of 2 switches the unit label to feet. Any other value keeps
                ' inches.
                If CTRow("displayunits") = 2 Then Units = "(feet)"


                Dim UseStandardSize As Boolean = frmNEPlungeBasinDesign1.radbtnStandardSize.Checked


                ' Both branches build two header rows. The first row names the size columns above
                ' a blank first column. The second row puts "Barrels" in that first column and the
                ' unit label under each size column.
                If UseStandardSize = True Then
                    HeaderLabels.Add("EVTAZO Standard Size")

                    TheseColumns = New LineColumns
                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = ""
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = CTRow("Size1Text")
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    ' The standard-size header shows at most two size columns. This matches the
                    ' data side, which caps NumSizes at 2 for standard sizes.
                    If NumSizes > 1 Then
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = CTRow("Size2Text")
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    End If

                    TheseLines.Add(TheseColumns)

                    TheseColumns = New LineColumns
                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = "Barrels"
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = Units
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    If NumSizes > 1 Then
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = Units
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    End If
                    TheseLines.Add(TheseColumns)
                Else
                    ' The user-defined header shows one, two or five size columns. NumSizes of 1
                    ' gives one column, 2 gives two, and anything above 2 adds Size3 to Size5
                    ' together, so a NumSizes of 3 gives five columns.
                    HeaderLabels.Add("User Defined Size")

                    TheseColumns = New LineColumns
                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = ""
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = CTRow("Size1Text")
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    If NumSizes > 1 Then
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = CTRow("Size2Text")
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    End If

                    If NumSizes > 2 Then
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = CTRow("Size3Text")
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)

                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = CTRow("Size4Text")
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)

                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = CTRow("Size5Text")
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    End If

                    TheseLines.Add(TheseColumns)

                    ' The units row repeats the same size-count tests, so each unit label sits
                    ' under a size column.
                    TheseColumns = New LineColumns
                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = "Barrels"
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = Units
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    If NumSizes > 1 Then
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = Units
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    End If

                    If NumSizes > 2 Then
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = Units
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)

                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = Units
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)

                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = Units
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    End If

                    TheseLines.Add(TheseColumns)

                End If

            ' A single header row of two columns, matching the design flow and tailwater values.
            Case 3
                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Design Q (ft^3/s)"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Tailwater Depth (ft)"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)
            ' A three-column header row for the two pipe diameters and the exit velocity read from
            ' the form's result labels.
            Case 4
                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Equivalent Pipe Diameter (in)"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Design Pipe Diameter (in.)"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Exit Velocity (ft/s)"
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

            ' Section 5 gets only its title here. Its rows are label and value pairs built in
            ' GetCulvertDesignData.
            Case 5
                HeaderLabels.Add("BASIN DIMENSIONS")

        End Select

    End Sub

    ''' <summary>
    ''' Replaces TheseLines with value rows built from the trimmed text of the form's controls. For
    ''' each index, the number of columns has to match the header rows from GetHeaderLabels, or the
    ''' values will not line up under their labels.
    ''' </summary>
    Public Sub GetCulvertDesignData(ByRef CulvertNum As Integer, ByRef TheseLines As List(Of LineColumns))
        TheseLines = New List(Of LineColumns)


        Dim TheseColumns As LineColumns
        Dim ThisColumn As LineColumn

        Select Case CulvertNum

            Case 0
                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtInletInvertElevation.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtOutletInvertElevation.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtCulvertBarrelLength.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)
            Case 1
                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.cmboCulvertType.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.cmboInletType.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtManningN.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtKe.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)
            Case 2
                ' Uses the same lookup as GetHeaderLabels. Both builders read the culvert type
                ' combo, so they agree only if the form does not change between the two calls.
                Dim CTIndex As Integer = frmNEPlungeBasinDesign1.cmboCulvertType.SelectedIndex + 1
                Dim CTRow As DataRow = GetCulvertTypesDataRow(CTIndex)
                Dim NumSizes As Integer = 0
                NumSizes = CTRow("NumSizeParameters")

                ' The zero-based standard size selection plus one. It is passed with the culvert
                ' type key to the standard size lookups.
                Dim SizeIndex As Integer = frmNEPlungeBasinDesign1.cmboEVTAZOStandardSizes.SelectedIndex + 1

                Dim UseStandardSize As Boolean = frmNEPlungeBasinDesign1.radbtnStandardSize.Checked
                Dim NumBarrels As Integer

                If UseStandardSize = True Then
                    ' For a standard size, the barrel count comes from the size lookup, not from
                    ' the number-of-barrels combo.
                    NumBarrels = GetNumberOfStandardBarrels(CTIndex, SizeIndex)

                    TheseColumns = New LineColumns
                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = ConvertNumberOfBarrelsToText(NumBarrels)
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    ' Capped at 2 to match the standard-size header. For example, a NumSizes of 5
                    ' still loops only for i = 0 and 1.
                    If NumSizes > 2 Then NumSizes = 2

                    ' The index i is zero-based and picks which size parameter
                    ' GetStandardSizeDisplayUnits returns. Its result is converted to text for
                    ' display.
                    For i As Integer = 0 To NumSizes - 1
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = GetStandardSizeDisplayUnits(CTIndex, SizeIndex, i).ToString
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    Next
                    TheseLines.Add(TheseColumns)
                Else
                    ' For a user-defined size, the barrel count is the combo's zero-based
                    ' SelectedIndex plus one, so the first entry means one barrel.
                    NumBarrels = frmNEPlungeBasinDesign1.cmboNumberOfBarrels.SelectedIndex + 1

                    TheseColumns = New LineColumns
                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = ConvertNumberOfBarrelsToText(NumBarrels)
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    ThisColumn = New LineColumn
                    ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtSize1.Text.Trim
                    ThisColumn.ColumnAlignment = "Center"
                    TheseColumns.TheColumns.Add(ThisColumn)

                    ' Adds the same number of size values as the user-defined header has size
                    ' columns: txtSize1 always, txtSize2 when NumSizes exceeds 1.
                    If NumSizes > 1 Then
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtSize2.Text.Trim
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    End If

                    ' Above 2, all three remaining size boxes are added together, giving five
                    ' values to match the five header columns.
                    If NumSizes > 2 Then
                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtSize3.Text.Trim
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)

                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtSize4.Text.Trim
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)

                        ThisColumn = New LineColumn
                        ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtSize5.Text.Trim
                        ThisColumn.ColumnAlignment = "Center"
                        TheseColumns.TheColumns.Add(ThisColumn)
                    End If
                    TheseLines.Add(TheseColumns)

                End If
            ' Design flow and tailwater depth are taken from text boxes as the user typed them,
            ' trimmed.
            Case 3
                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtDesignQ.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.txtTailwaterDepth.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)
            ' These three values come from result labels on the form, so they show whatever the
            ' form last displayed.
            Case 4
                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblEquivalentPipeDiameter.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblDesignPipeDiameter.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblExitVelocity.Text.Trim
                ThisColumn.ColumnAlignment = "Center"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)
            ' Each row holds two columns. The label is right-aligned and the value left-aligned,
            ' so the two meet at the column boundary.
            Case 5 'NE Plunge Basin Design
                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Riprap Size, D-50, (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ' The D-50 size and the riprap class are shown together in one cell, joined by "
                ' or ".
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblRiprapSize.Text.Trim & " or " & frmNEPlungeBasinDesign1.lblRiprapClass.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Riprap Thickness (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblRiprapThickness.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "A (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblADim.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "C (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblCDim.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "E (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblEDim.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "T (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblTDim.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "F (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblFDim.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "W (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblWDim.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

                TheseColumns = New LineColumns
                ThisColumn = New LineColumn
                ThisColumn.ColumnText = "Total Length (ft)"
                ThisColumn.ColumnAlignment = "Right"
                TheseColumns.TheColumns.Add(ThisColumn)

                ThisColumn = New LineColumn
                ThisColumn.ColumnText = frmNEPlungeBasinDesign1.lblTotalLength.Text.Trim
                ThisColumn.ColumnAlignment = "Left"
                TheseColumns.TheColumns.Add(ThisColumn)
                TheseLines.Add(TheseColumns)

        End Select

    End Sub


End Module
