''' <summary>
''' Prints the NE scour hole design report as one page built from three table blocks. SendToPrinter
''' first copies the form's inputs and both sets of results into the module list CPD, one
''' PrintDataType3 per block. GetHeaderLabels supplies each block's titles and column headings, and
''' GetCulvertDesignData supplies its body rows. Only after that does it create the PrintDocument.
''' pd_PrintPage reads CPD, prepares every block against the current page, and draws blocks 0, 1 and
''' 2 in that order. FirstPage ties the BeginPrint handler to pd_PrintPage, so the tables are drawn
''' once per print or preview job.
''' </summary>
Module modPrintNEScourHoleDesign
    ''' <summary>
    ''' Set True by the BeginPrint handler at the start of each job, and cleared once the first page
    ''' has been drawn.
    ''' </summary>
    Dim FirstPage As Boolean
    ''' <summary>
    ''' Blocks for the current job: index 0 holds the inputs, index 1 the half-span results and
    ''' index 2 the full-span results. pd_PrintPage indexes all three directly, so the list must
    ''' hold exactly these three when printing starts.
    ''' </summary>
    Dim CPD As New List(Of PrintDataType3)

    ''' <summary>
    ''' DoPreview True shows the page in a preview dialog, and False sends it straight to
    ''' SelectedPrinter. Exceptions from creating, previewing or printing the document are shown in
    ''' a message box rather than raised.
    ''' </summary>
    Public Sub SendToPrinter(ByVal DoPreview As Boolean)

        ' CPD is rebuilt on every call, so a second print shows the form's current values and not
        ' those of an earlier job.
        CPD = New List(Of PrintDataType3)

        Dim PD1 As New PrintDataType3

        ' The index set before the two fill calls selects which Select Case branch each of them
        ' takes.
        PD1.CulvertTypeIndex = 0
        ' Block 0 gets a title plus one heading line of three captions, which line up with the
        ' three input values that GetCulvertDesignData adds below.
        GetHeaderLabels(PD1.HeaderLabels, PD1.CulvertTypeIndex, PD1.HeaderLines)
        GetCulvertDesignData(PD1.CulvertTypeIndex, PD1.ResultsLines)
        CPD.Add(PD1)

        ' Each block needs a fresh object; reusing PD1 would add the same instance to CPD three
        ' times.
        PD1 = New PrintDataType3
        PD1.CulvertTypeIndex = 1
        GetHeaderLabels(PD1.HeaderLabels, PD1.CulvertTypeIndex, PD1.HeaderLines)
        GetCulvertDesignData(PD1.CulvertTypeIndex, PD1.ResultsLines)
        CPD.Add(PD1)

        PD1 = New PrintDataType3
        PD1.CulvertTypeIndex = 2
        GetHeaderLabels(PD1.HeaderLabels, PD1.CulvertTypeIndex, PD1.HeaderLines)
        GetCulvertDesignData(PD1.CulvertTypeIndex, PD1.ResultsLines)
        CPD.Add(PD1)

        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            pd.PrinterSettings.PrinterName = SelectedPrinter

            ' The module keeps this flag between jobs, and pd_PrintPage lays out tables only while it
            ' is True.
            AddHandler pd.BeginPrint, Sub(s As Object, e As System.Drawing.Printing.PrintEventArgs) FirstPage = True
            AddHandler pd.PrintPage, AddressOf pd_PrintPage

            ' The preview dialog drives the same BeginPrint and PrintPage handlers as a real
            ' print, so FirstPage is reset for each render.
            If DoPreview = True Then
                Dim objppdlg As New PrintPreviewDialog()
                objppdlg.Document = pd
                objppdlg.ShowDialog()
                objppdlg.Dispose()
            Else
                pd.Print()
            End If
            pd.Dispose()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the whole report on the first page of a job: the site header, then the three CPD
    ''' blocks. HasMorePages is never set, so the document ends after this page.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim ypos As Single = ev.MarginBounds.Top
        ' The site header starts halfway into the top margin; for example, a margin top of 100
        ' gives a TopOfPage of 50.
        Dim TopOfPage As Single = ypos / 2

        PrintSiteIDHeader(TopOfPage, ev)
        ' If the site header ended above the margin, move down to it so the tables never begin
        ' inside the top margin. A header that ends below the margin is left as it is.
        If TopOfPage < ypos Then
            TopOfPage = ypos
        End If

        If FirstPage = True Then
            ' Every block is given this page's event args and has its column and header-height
            ' setup run before any block is drawn. PrintDone is reset from any earlier job.
            For Each tempCPD In CPD
                tempCPD.ev = ev
                tempCPD.DeterimineTheColumns()
                tempCPD.GetHeightOfHeaderPrint()
                tempCPD.PrintDone = False
            Next

            ' Blocks are drawn strictly in the order 0, 1, 2, and each call receives the same
            ' TopOfPage variable. Reordering these calls changes the vertical order of the tables.
            CPD(0).PrintTheHeader(TopOfPage, True)
            CPD(0).PrintTheDataLines(TopOfPage, True)
            CPD(1).PrintTheHeader(TopOfPage, True)
            CPD(1).PrintTheDataLines(TopOfPage, True)
            CPD(2).PrintTheHeader(TopOfPage, True)
            CPD(2).PrintTheDataLines(TopOfPage, True)
        End If

        ' Because the flag is cleared after drawing, any further PrintPage call in the same job
        ' would print only the site header.
        If FirstPage = True Then
            FirstPage = False
        End If

    End Sub
    ''' <summary>
    ''' Appends the block title for CulvertNum to HeaderLabels and replaces TheseLines with a new
    ''' list of heading lines. HeaderLabels is added to rather than reassigned, so it must already
    ''' be a list. Only block 0 gets a heading line. For 1, 2 or any number outside 0 to 2,
    ''' TheseLines comes back empty, and numbers outside the range add no title either.
    ''' </summary>
    Sub GetHeaderLabels(ByRef HeaderLabels As List(Of String), ByRef CulvertNum As Integer, ByRef TheseLines As List(Of LineColumns))

        ' Assigning a new list through ByRef replaces the caller's HeaderLines and drops anything
        ' it held.
        TheseLines = New List(Of LineColumns)

        Select Case CulvertNum
            ' Case 0 To 0 matches only 0, the same as Case 0.
            Case 0 To 0

                HeaderLabels.Add("NE SCOUR HOLE DESIGN")
                Dim L As New LineColumns
                Dim C As New LineColumn
                C.ColumnText = "Design Q (cfs)"
                C.ColumnAlignment = "Center"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Tailwater Depth (ft)"
                C.ColumnAlignment = "Center"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Culvert Diameter or Span (ft)"
                C.ColumnAlignment = "Center"
                L.TheColumns.Add(C)

                TheseLines.Add(L)

            Case 1 To 1

                HeaderLabels.Add("SCOUR HOLE DEMENSIONS: for scour hole depressed 1/2 the culvert span")

            Case 2 To 2

                HeaderLabels.Add("SCOUR HOLE DEMENSIONS: for scour hole depressed the culvert span")

        End Select


    End Sub
    ''' <summary>
    ''' Fills TheseLines with the body rows for block CulvertNum, taking text straight from
    ''' frmNEScourHoleDesign1. Block 0 gets one row of three trimmed input values. Blocks 1 and 2
    ''' each get four rows of five cells: a dimension letter, its value, a description, a riprap
    ''' label and its value. Each of those rows pairs a basin dimension with a riprap quantity. Any
    ''' other number leaves the list empty.
    ''' </summary>
    Sub GetCulvertDesignData(ByRef CulvertNum As Integer, ByRef TheseLines As List(Of LineColumns))

        ' A new list replaces the caller's, so repeated calls never pile up rows.
        TheseLines = New List(Of LineColumns)

        Select Case CulvertNum

            Case 0 To 0


                Dim L As New LineColumns
                Dim C As New LineColumn
                ' Values are read from the form at this moment and trimmed, so later edits on the
                ' form do not change a CPD that has already been built.
                C.ColumnText = frmNEScourHoleDesign1.txtDesignQ.Text.Trim
                C.ColumnAlignment = "Center"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.txtTailWaterDepth.Text.Trim
                C.ColumnAlignment = "Center"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.txtNEScourHoleCulvertDiam.Text.Trim
                C.ColumnAlignment = "Center"
                L.TheColumns.Add(C)

                TheseLines.Add(L)

            ' Half-span results come from the result labels without the 1 suffix.
            Case 1 To 1

                ' Caption cells are marked Right and value cells left, which sets each caption
                ' against its value.
                Dim L As LineColumns
                Dim C As LineColumn


                ' Row A pairs basin width with the calculated D-50 size.
                L = New LineColumns
                C = New LineColumn
                C.ColumnText = "A (ft)"
                C.ColumnAlignment = "Right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblADim.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "basin width"
                C.ColumnAlignment = "Left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Calculated Riprap Size D-50 (ft)"
                C.ColumnAlignment = "right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblD50Calc.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                TheseLines.Add(L)

                ' Row C pairs basin length with the recommended D-50 size.
                L = New LineColumns
                C = New LineColumn
                C.ColumnText = "C (ft)"
                C.ColumnAlignment = "Right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblCDim.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "basin length"
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Recommended Riprap Size, D-50"
                C.ColumnAlignment = "right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblD50Recommend.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                TheseLines.Add(L)

                ' Row E (culvert diameter or span) pairs with the calculated thickness, and row F
                ' (basin depression) below it pairs with the recommended thickness.
                L = New LineColumns
                C = New LineColumn
                C.ColumnText = "E (ft)"
                C.ColumnAlignment = "Right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblEDim.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "culvert diameter or span"
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Calculated Riprap Thickness D (ft)"
                C.ColumnAlignment = "right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblThicknessCalc.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                TheseLines.Add(L)

                L = New LineColumns
                C = New LineColumn
                C.ColumnText = "F (ft)"
                C.ColumnAlignment = "Right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblFDim.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "basin depression"
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Recommended Riprap Thickness D (ft)"
                C.ColumnAlignment = "right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblThicknessRecommend.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                TheseLines.Add(L)


            ' The full-span block uses the same four-row, five-column layout as case 1, but every
            ' value comes from the labels ending in 1. Keep both cases in step when changing a
            ' row.
            Case 2 To 2
                Dim L As LineColumns
                Dim C As LineColumn


                L = New LineColumns
                C = New LineColumn
                C.ColumnText = "A (ft)"
                C.ColumnAlignment = "Right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblADim1.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "basin width"
                C.ColumnAlignment = "Left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Calculated Riprap Size D-50 (ft)"
                C.ColumnAlignment = "right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblD50Calc1.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                TheseLines.Add(L)

                L = New LineColumns
                C = New LineColumn
                C.ColumnText = "C (ft)"
                C.ColumnAlignment = "Right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblCDim1.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "basin length"
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Recommended Riprap Size, D-50"
                C.ColumnAlignment = "right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblD50Recommend1.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                TheseLines.Add(L)

                L = New LineColumns
                C = New LineColumn
                C.ColumnText = "E (ft)"
                C.ColumnAlignment = "Right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblEDim1.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "culvert diameter or span"
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Calculated Riprap Thickness D (ft)"
                C.ColumnAlignment = "right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblThicknessCalc1.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                TheseLines.Add(L)

                L = New LineColumns
                C = New LineColumn
                C.ColumnText = "F (ft)"
                C.ColumnAlignment = "Right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblFDim1.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "basin depression"
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = "Recommended Riprap Thickness D (ft)"
                C.ColumnAlignment = "right"
                L.TheColumns.Add(C)
                C = New LineColumn
                C.ColumnText = frmNEScourHoleDesign1.lblThicknessRecommend1.Text.Trim
                C.ColumnAlignment = "left"
                L.TheColumns.Add(C)
                TheseLines.Add(L)


        End Select


    End Sub

End Module
