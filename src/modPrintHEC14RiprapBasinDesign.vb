' Prints a two-column-style report of the HEC-14 riprap basin design form, split into six sections
' that are each held as a PrintDataType3 with title labels, column-heading rows and data rows.
' SendToPrinter fills the module list CPD with sections 0 to 5 by calling GetHeaderLabels and
' GetCulvertDesignData for each index, reading the form's controls and the design results table at
' that moment. It then builds a PrintDocument and either previews or prints it. On each page
' pd_PrintPage draws the site header and, only while the shared FirstPage flag is set, prepares
' every section against the current page and draws them in index order. The BeginPrint handler
' sets FirstPage again for each job, so a preview and a later print each get the sections.
Option Compare Text

Imports System.Drawing.Printing

Module modPrintHEC14RiprapBasinDesign
    ''' <summary>
    ''' Set True by the BeginPrint handler and cleared at the end of pd_PrintPage, so the sections
    ''' are drawn only during the first PrintPage call of each print or preview job.
    ''' </summary>
    Private FirstPage As Boolean

    ''' <summary>
    ''' One entry per report section, stored in index order 0 to 5; pd_PrintPage reads CPD(0)
    ''' through CPD(5) by position, so the list must hold exactly these six entries in this order
    ''' when a job starts.
    ''' </summary>
    Private CPD As New List(Of PrintDataType3)

    ''' <summary>
    ''' Captures all report text from the form before any printing starts, so the pages show the
    ''' values as they were when this was called, not as they are when the page is rendered.
    ''' </summary>
    Public Sub SendToPrinter(ByVal DoPreview As Boolean)

        ' A fresh list on every call keeps repeated prints from appending a second set of six
        ' sections after the first.
        CPD = New List(Of PrintDataType3)
        Dim CD As PrintDataType3

        ' CulvertTypeIndex must be set before the two fill calls, because both choose their
        ' content with a Select Case on it; the same pattern repeats for indexes 1 to 5.
        CD = New PrintDataType3
        CD.CulvertTypeIndex = 0
        ' GetHeaderLabels only calls Add on HeaderLabels, so the section needs a non-Nothing list
        ' there, while HeaderLines is replaced with a new list through the ByRef parameter.
        GetHeaderLabels(CD.HeaderLabels, CD.CulvertTypeIndex, CD.HeaderLines)
        ' ResultsLines is likewise replaced with a new list, so any data rows left from an earlier
        ' build of this object are discarded.
        GetCulvertDesignData(CD.CulvertTypeIndex, CD.ResultsLines)
        CPD.Add(CD)

        CD = New PrintDataType3
        CD.CulvertTypeIndex = 1
        GetHeaderLabels(CD.HeaderLabels, CD.CulvertTypeIndex, CD.HeaderLines)
        GetCulvertDesignData(CD.CulvertTypeIndex, CD.ResultsLines)
        CPD.Add(CD)

        CD = New PrintDataType3
        CD.CulvertTypeIndex = 2
        GetHeaderLabels(CD.HeaderLabels, CD.CulvertTypeIndex, CD.HeaderLines)
        GetCulvertDesignData(CD.CulvertTypeIndex, CD.ResultsLines)
        CPD.Add(CD)

        CD = New PrintDataType3
        CD.CulvertTypeIndex = 3
        GetHeaderLabels(CD.HeaderLabels, CD.CulvertTypeIndex, CD.HeaderLines)
        GetCulvertDesignData(CD.CulvertTypeIndex, CD.ResultsLines)
        CPD.Add(CD)

        CD = New PrintDataType3
        CD.CulvertTypeIndex = 4
        GetHeaderLabels(CD.HeaderLabels, CD.CulvertTypeIndex, CD.HeaderLines)
        GetCulvertDesignData(CD.CulvertTypeIndex, CD.ResultsLines)
        CPD.Add(CD)

        CD = New PrintDataType3
        CD.CulvertTypeIndex = 5
        GetHeaderLabels(CD.HeaderLabels, CD.CulvertTypeIndex, CD.HeaderLines)
        GetCulvertDesignData(CD.CulvertTypeIndex, CD.ResultsLines)
        CPD.Add(CD)

        ' Any exception raised while setting up, previewing or printing is shown to the user as a
        ' message box and is not passed on to the caller.
        Try
            Dim pd As PrintDocument = New PrintDocument
            ' SelectedPrinter is the printer name chosen elsewhere in the program; the preview
            ' path uses it as well, since the dialog renders this same document.
            pd.PrinterSettings.PrinterName = SelectedPrinter
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            ' Reset for each job so the sections are drawn on the first page of each new print or
            ' preview job.
            AddHandler pd.BeginPrint, Sub(s As Object, e As PrintEventArgs) FirstPage = True
            ' ShowDialog blocks until the preview window is closed; the preview renders the
            ' document through its own print job, so BeginPrint and pd_PrintPage run while the
            ' dialog is open.
            If DoPreview Then
                Dim ppvw As New PrintPreviewDialog
                ppvw.Document = pd
                ppvw.ShowDialog()
                ppvw.Dispose()
            Else
                pd.Print()
            End If
            ' Reached only after Print returns or the preview dialog has closed, so the document
            ' is no longer in use when it is disposed.
            pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Called once per page; the vertical position starts in the top margin area so the site header
    ''' can sit above the margin, and the report sections are drawn below it.
    ''' </summary>
    Private Sub pd_PrintPage(sender As Object, ev As PrintPageEventArgs)
        Dim YLoc As Single = ev.MarginBounds.Top

        ' Example: with MarginBounds.Top of 100 the site header is given a starting position of
        ' 50, half of the top margin.
        Dim ReservedSpace As Single = YLoc / 2
        PrintSiteIDHeader(ReservedSpace, ev)

        ' After the site header is drawn the position is raised to at least the top margin, so
        ' with Top of 100 any value below 100 becomes 100 and the sections never start inside the
        ' margin.
        If ReservedSpace < YLoc Then ReservedSpace = YLoc 'set a minimum starting location

        ' The sections are drawn only on the first page of a job; any later PrintPage call in the
        ' same job draws just the site header.
        If FirstPage Then

            ' Every section is given this page's event arguments, its columns and header height
            ' are worked out, and its PrintDone flag is cleared before any section is drawn.
            For Each pd In CPD
                pd.ev = ev
                pd.DeterimineTheColumns()
                pd.GetHeightOfHeaderPrint()
                pd.PrintDone = False
            Next

            ' Sections are drawn header first, then data lines, in index order 0 to 5, and each
            ' call is handed the same ReservedSpace variable.
            CPD(0).PrintTheHeader(ReservedSpace, True)
            CPD(0).PrintTheDataLines(ReservedSpace, True)

            CPD(1).PrintTheHeader(ReservedSpace, True)
            CPD(1).PrintTheDataLines(ReservedSpace, True)

            CPD(2).PrintTheHeader(ReservedSpace, True)
            CPD(2).PrintTheDataLines(ReservedSpace, True)

            CPD(3).PrintTheHeader(ReservedSpace, True)
            CPD(3).PrintTheDataLines(ReservedSpace, True)

            CPD(4).PrintTheHeader(ReservedSpace, True)
            CPD(4).PrintTheDataLines(ReservedSpace, True)

            CPD(5).PrintTheHeader(ReservedSpace, True)
            CPD(5).PrintTheDataLines(ReservedSpace, True)
        End If

        ' Cleared after the first page so the sections are not drawn again until BeginPrint sets
        ' the flag for the next job.
        If FirstPage Then FirstPage = False

    End Sub

    ''' <summary>
    ''' Fills the heading part of one section chosen by CulvertNum: adds title text to HeaderLabels
    ''' and builds column-heading rows in TheseLines. For indexes 0 to 3 the last heading row has
    ''' the same column count as the data row GetCulvertDesignData builds for that index, so the two
    ''' line up. Sections 4 and 5 get no heading rows, and section 5 gets no title either.
    ''' </summary>
    Public Sub GetHeaderLabels(ByRef HeaderLabels As List(Of String), ByRef CulvertNum As Integer, ByRef TheseLines As List(Of LineColumns))

        ' A new list is returned for every index, so sections with no heading rows get an empty
        ' list rather than Nothing.
        TheseLines = New List(Of LineColumns)

        Dim TheLine As LineColumns
        Dim TheColumn As LineColumn

        Dim unitsText As String = ""

        Select Case CulvertNum
            Case 0
                HeaderLabels.Add("HEC-14 RIPRAP BASIN DESIGN")

                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Inlet Invert Elevation (ft)"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Outlet Invert Elevation (ft)"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Culvert Barrel Length (ft)"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

            Case 1
                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Culvert Type"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Inlet Type"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Manning n"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Ke"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

            Case 2

                ' The combo's zero-based SelectedIndex plus one is the value passed to the culvert
                ' type lookup; GetCulvertDesignData uses the same conversion, so headings and
                ' values describe the same culvert type.
                Dim culvertRow As DataRow = GetCulvertTypesDataRow(frmHEC14RiprapBasinDesign1.cmboCulvertType.SelectedIndex + 1)

                Dim numParameters As Integer = 0

                ' NumSizeParameters sets how many size columns appear; only the tests for more
                ' than 1 and more than 2 change the layout.
                numParameters = CInt(culvertRow.Item("NumSizeParameters"))

                ' Units default to inches and switch to feet only when the row's displayunits
                ' value equals 2; the chosen text is then repeated under every size column.
                unitsText = "(inches)"

                If culvertRow.Item("displayunits") = 2 Then 'English Units
                    unitsText = "(feet)"
                End If


                ' The same radio button picks the branch in GetCulvertDesignData, so standard-size
                ' headings always pair with standard-size values.
                If frmHEC14RiprapBasinDesign1.radbtnStandardSize.Checked Then

                    HeaderLabels.Add("EVTAZO Standard Size")

                    ' The first heading row leaves its first cell blank over the barrels column
                    ' and names each size; the second row puts Barrels in that first column and
                    ' the units under each size.
                    TheLine = New LineColumns

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = ""
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = culvertRow.Item("Size1Text")
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    ' Standard sizes show at most two size columns whatever NumSizeParameters is,
                    ' matching the cap of 2 applied to the standard-size values.
                    If numParameters > 1 Then
                        TheColumn = New LineColumn
                        TheColumn.ColumnText = culvertRow.Item("Size2Text")
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    End If

                    TheseLines.Add(TheLine)

                    TheLine = New LineColumns

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = "Barrels"
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = unitsText
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    If numParameters > 1 Then

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = unitsText
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    End If

                    TheseLines.Add(TheLine)

                Else
                    HeaderLabels.Add("User Defined Size")

                    TheLine = New LineColumns

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = ""
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = culvertRow.Item("Size1Text")
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    If numParameters > 1 Then
                        TheColumn = New LineColumn
                        TheColumn.ColumnText = culvertRow.Item("Size2Text")
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    End If

                    ' Above two parameters all three remaining sizes are added together, so a
                    ' user-defined heading row has 2, 3 or 6 columns; for example
                    ' NumSizeParameters of 3 gives a blank cell plus five size names.
                    If numParameters > 2 Then
                        TheColumn = New LineColumn
                        TheColumn.ColumnText = culvertRow.Item("Size3Text")
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = culvertRow.Item("Size4Text")
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = culvertRow.Item("Size5Text")
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    End If

                    TheseLines.Add(TheLine)


                    TheLine = New LineColumns

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = "Barrels"
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = unitsText
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    If numParameters > 1 Then

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = unitsText
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    End If

                    If numParameters > 2 Then

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = unitsText
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = unitsText
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = unitsText
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    End If

                    TheseLines.Add(TheLine)

                End If

            Case 3
                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Design Q (ft^3/s)"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = "Tailwater Depth (ft)"
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

            ' The results section has only a title; its rows carry their own label text in their
            ' first column.
            Case 4
                HeaderLabels.Add("RESULTS")

            Case 5

        End Select

        Exit Sub

    End Sub

    ''' <summary>
    ''' Fills the data rows of one section chosen by CulvertNum, taking the text from the form's
    ''' controls, with values trimmed of spaces. Sections 0 to 3 give one row whose columns line up
    ''' under the headings from GetHeaderLabels. Sections 4 and 5 give label and value pairs, the
    ''' label aligned right and the value aligned left so they meet in the middle.
    ''' </summary>
    Public Sub GetCulvertDesignData(ByRef CulvertNum As Integer, ByRef TheseLines As List(Of LineColumns))

        TheseLines = New List(Of LineColumns)

        Dim TheLine As LineColumns
        Dim TheColumn As LineColumn

        Select Case CulvertNum
            Case 0
                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtInletInvertElevation.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtOutletInvertElevation.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtCulvertBarrelLength.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

            Case 1
                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.cmboCulvertType.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.cmboInletType.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtManningN.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtKe.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

            Case 2

                ' The same one-based conversion as in GetHeaderLabels, used both for the type row
                ' and for the standard-size lookups below.
                Dim selectedCulvertTypeIndex As Integer = frmHEC14RiprapBasinDesign1.cmboCulvertType.SelectedIndex + 1

                Dim culvertRow As DataRow = GetCulvertTypesDataRow(selectedCulvertTypeIndex)

                Dim numParameters As Integer = CInt(culvertRow.Item("NumSizeParameters"))

                ' The standard-size combo position is converted to a one-based index in the same
                ' way and is passed to the barrel count and size lookups.
                Dim selectedSizeIndex As Integer = frmHEC14RiprapBasinDesign1.cmboEVTAZOStandardSizes.SelectedIndex + 1

                If frmHEC14RiprapBasinDesign1.radbtnStandardSize.Checked Then

                    ' For standard sizes the barrel count comes from a lookup by culvert type and
                    ' size instead of from the barrels combo.
                    Dim numBarrels As Integer = GetNumberOfStandardBarrels(selectedCulvertTypeIndex, selectedSizeIndex)

                    TheLine = New LineColumns

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = ConvertNumberOfBarrelsToText(numBarrels)
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    ' Example: NumSizeParameters of 3 is capped to 2, the loop runs for i = 0 and
                    ' 1, and the row has three columns, matching the three standard-size headings.
                    If numParameters > 2 Then numParameters = 2
                    For i As Integer = 0 To numParameters - 1

                        TheColumn = New LineColumn
                        ' Each size value is requested by its zero-based parameter position i and
                        ' turned into text with ToString.
                        TheColumn.ColumnText = GetStandardSizeDisplayUnits(selectedCulvertTypeIndex, selectedSizeIndex, i).ToString
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    Next

                    TheseLines.Add(TheLine)

                Else

                    ' For user-defined sizes the barrel count is the combo position plus one, so
                    ' the first entry, at index 0, means one barrel.
                    Dim numBarrels As Integer = frmHEC14RiprapBasinDesign1.cmboNumberOfBarrels.SelectedIndex + 1

                    TheLine = New LineColumns

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = ConvertNumberOfBarrelsToText(numBarrels)
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtSize1.Text.Trim
                    TheColumn.ColumnAlignment = "Center"
                    TheLine.TheColumns.Add(TheColumn)

                    If numParameters > 1 Then
                        TheColumn = New LineColumn
                        TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtSize2.Text.Trim
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    End If

                    ' The three extra sizes are added together under the same test as in the
                    ' headings, so the row again has 2, 3 or 6 columns.
                    If numParameters > 2 Then
                        TheColumn = New LineColumn
                        TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtSize3.Text.Trim
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtSize4.Text.Trim
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)

                        TheColumn = New LineColumn
                        TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtSize5.Text.Trim
                        TheColumn.ColumnAlignment = "Center"
                        TheLine.TheColumns.Add(TheColumn)
                    End If

                    TheseLines.Add(TheLine)

                End If

            Case 3
                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtDesignQ.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.txtTailwaterDepth.Text.Trim
                TheColumn.ColumnAlignment = "Center"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

            ' Each pair takes its caption from a form label and its value from the matching result
            ' label, so the printout shows the captions exactly as the form displays them.
            Case 4
                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.Label4.Text.Trim
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.lblMinimumWidthAtInlet.Text.Trim
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.Label8.Text.Trim
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.lblCalculatedRiprapSize.Text.Trim
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)


                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.Label9.Text.Trim
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.lblRecommendedRiprapSizeClass.Text.Trim
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

                TheLine = New LineColumns

                TheColumn = New LineColumn
                ' A caption row with an empty value cell acts as a subheading for the two approach
                ' thickness rows that follow.
                TheColumn.ColumnText = "APPROACH RIPRAP THICKNESS"
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = ""
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)


                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.Label11.Text.Trim
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.lblApproachCalculatedRiprapThickness.Text.Trim
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.Label12.Text.Trim
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.lblApproachRecommendedRiprapThickness.Text.Trim
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

                TheLine = New LineColumns

                TheColumn = New LineColumn
                ' A second subheading row of the same shape introduces the basin and apron
                ' thickness rows.
                TheColumn.ColumnText = "BASIN/APRON RIPRAP THICKNESS"
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = ""
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)


                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.Label14.Text.Trim
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.lblBasinCalculatedRiprapThickness.Text.Trim
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

                TheLine = New LineColumns

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.Label15.Text.Trim
                TheColumn.ColumnAlignment = "Right"
                TheLine.TheColumns.Add(TheColumn)

                TheColumn = New LineColumn
                TheColumn.ColumnText = frmHEC14RiprapBasinDesign1.lblBasinRecommendedRiprapThickness.Text.Trim
                TheColumn.ColumnAlignment = "Left"
                TheLine.TheColumns.Add(TheColumn)

                TheseLines.Add(TheLine)

            Case 5
                ' One label and value row per results table row, in the table's order; an empty
                ' table leaves this section with no data lines.
                For Each row As DataRow In Hec14DesignResultsDataTable.Rows

                    TheLine = New LineColumns

                    TheColumn = New LineColumn
                    ' ToString turns a DBNull field into an empty string, so a missing name or
                    ' value prints as a blank cell instead of failing.
                    TheColumn.ColumnText = row("ParameterName").ToString.Trim
                    TheColumn.ColumnAlignment = "Right"
                    TheLine.TheColumns.Add(TheColumn)

                    TheColumn = New LineColumn
                    TheColumn.ColumnText = row("ParameterValue").ToString.Trim
                    TheColumn.ColumnAlignment = "Left"
                    TheLine.TheColumns.Add(TheColumn)

                    TheseLines.Add(TheLine)
                Next

        End Select

        Exit Sub

    End Sub

End Module
