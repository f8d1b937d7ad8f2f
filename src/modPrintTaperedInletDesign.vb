' Prints or previews, in landscape, a two-table report for a tapered inlet design. The first table
' repeats the design inputs read from the design form, and the second lists every row of the
' design results table. SendToPrinter fills CPD with one CulvertTypePrintData2 per table, using
' GetHeaderLabels for the headings and GetCulvertDesignData for the rows, before any page event
' runs. pd_BeginPrint then resets the shared page state: FirstPage and each table's PrintDone and
' lastDataLinePrinted. pd_PrintPage prints the inputs table on the first page only, continues the
' results table across pages, and ends with a note under it.
Option Compare Text

Module modPrintTaperedInletDesign
    ''' <summary>
    ''' Tables in print order: index 0 is the inputs table, printed once, and entries from index 1
    ''' on are results tables that may run across several pages.
    ''' </summary>
    Private CPD As New List(Of CulvertTypePrintData2)
    ''' <summary>
    ''' Set by pd_BeginPrint and cleared after the first page, so the column layout and the inputs
    ''' table happen once per job.
    ''' </summary>
    Private FirstPage As Boolean
    Private MinDistanceToEnd As Single
    Public Sub SendToPrinter(DoPreview As Boolean)
        ' The list is rebuilt on every call, so each print reflects the current form values and
        ' results.
        CPD = New List(Of CulvertTypePrintData2)
        Dim CAD As CulvertTypePrintData2
        '--------------------------------------------------------------------------------
        CAD = New CulvertTypePrintData2
        ' Index 0 selects the four-column input headings and a single row read from the form.
        CAD.CulvertTypeIndex = 0
        'Load up the table
        'First, get the headers
        GetHeaderLabels(CAD.HeaderLabels, CAD.CulvertTypeIndex, CAD.HeaderLines)
        'Next get the design data
        GetCulvertDesignData(CAD.CulvertTypeIndex, CAD.ResultsLines)
        CPD.Add(CAD)
        '--------------------------------------------------------------------------------
        CAD = New CulvertTypePrintData2
        ' Index 1 selects the eleven-column results headings and one row per results row.
        CAD.CulvertTypeIndex = 1
        'Load up the table
        'First, get the headers
        GetHeaderLabels(CAD.HeaderLabels, CAD.CulvertTypeIndex, CAD.HeaderLines)
        'Next get the design data
        GetCulvertDesignData(CAD.CulvertTypeIndex, CAD.ResultsLines)
        CPD.Add(CAD)


        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            pd.PrinterSettings.PrinterName = SelectedPrinter
            AddHandler pd.BeginPrint, AddressOf pd_BeginPrint
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            pd.DefaultPageSettings.Landscape = True

            If DoPreview Then
                Dim pre As New PrintPreviewDialog
                pre.Document = pd
                ' ShowDialog blocks until the preview closes, so pd is disposed only after the
                ' preview is done with it.
                pre.ShowDialog()
                pre.Dispose()
            Else
                pd.Print()
            End If
            pd.Dispose()

        Catch ex As Exception
            ' Errors from setting up or printing the document are only reported in a message box;
            ' building the tables above is outside this Try, so errors there reach the caller.
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ' Each job on the document, including a print started from the preview, produces the input
    ' table and column layout again on its first page and starts its tables from the first row.
    Private Sub pd_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs)
        FirstPage = True
        For Each C As CulvertTypePrintData2 In CPD
            C.lastDataLinePrinted = -1
            C.PrintDone = False
        Next
    End Sub

    Private Sub pd_PrintPage(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim TopOfPage As Single = ev.MarginBounds.Top
        ' The site header starts halfway down the top margin; with a top margin of 100, it starts
        ' at 50.
        Dim YPos As Single = TopOfPage / 2
        Call PrintSiteIDHeader(YPos, ev)
        ' The body never starts inside the top margin, whatever position the header leaves.
        If YPos < TopOfPage Then YPos = TopOfPage
        If FirstPage Then
            For Each C As CulvertTypePrintData2 In CPD
                ' Each table gets this page's event arguments before its columns are worked out;
                ' columns are computed only on the first page, and later pages reuse that layout.
                C.ev = ev
                C.DeterimineTheColumns()
            Next
            ' The inputs table prints only here, and its PrintDone is never checked, so it never
            ' forces another page.
            CPD(0).PrintTheHeader(YPos, True) 'Design input header
            CPD(0).PrintTheDataLines(YPos, True) 'Design input data
            '----------------------------------------------------------------------------------
        End If

        If FirstPage Then FirstPage = False

        ' Assume this page ends the job unless a results table runs out of room below.
        ev.HasMorePages = False
        For J As Integer = 1 To CPD.Count - 1
            ' Tables finished on earlier pages are skipped, and a continuing table repeats its
            ' header at the top of each new page.
            If CPD(J).PrintDone = False Then
                CPD(J).ev = ev
                CPD(J).PrintTheHeader(YPos, True) 'Design results header
                CPD(J).PrintTheDataLines(YPos, True) 'Design results data
                ' PrintDone still False means the page filled up, so another page is requested and
                ' the handler returns; the note below prints only once every results table is
                ' complete.
                If CPD(J).PrintDone = False Then
                    ev.HasMorePages = True
                    Exit Sub
                End If
            End If
        Next

        Dim ThisTextString As String = "Z and L are the minimum drop and length. The minimum barrel slope will result in super-critical flow. Steeper barrel slopes may be used."
        Dim x As Single = ev.MarginBounds.Left
        Dim PrintFont As New Font("Times New Roman", 10)
        Dim WidthOfALine As Single = 0
        Dim SF As New StringFormat

        ' The line height is the height of "F", and the note sits 0.8 of a line below the last
        ' table line; a 16-unit line height puts it 12.8 units down.
        WidthOfALine = 1 * ev.Graphics.MeasureString("F", PrintFont).Height
        YPos = YPos + 0.8 * WidthOfALine
        ev.Graphics.DrawString(ThisTextString, PrintFont, Brushes.Black, x, YPos, SF)
        PrintFont.Dispose()
        SF.Dispose()
    End Sub

    ''' <summary>
    ''' CulvertNum 0 adds a title plus two heading rows of four cells, and CulvertNum 1 adds three
    ''' heading rows of eleven cells with no title. Any other value leaves the headings empty.
    ''' TheseLines is replaced with a new list, while HeaderLabels is appended to, so it must
    ''' already exist.
    ''' </summary>
    Public Sub GetHeaderLabels(ByRef HeaderLabels As List(Of String), ByRef CulvertNum As Integer, ByRef TheseLines As List(Of XSectionValues))
        'Get the lables for the columns
        'CulvertNum=0 is the design input, CulvertNum=1 is the design results
        TheseLines = New List(Of XSectionValues)
        Dim XS As XSectionValues
        Select Case CulvertNum
            Case 0
                HeaderLabels.Add("Tapered Inlet Design")

                XS = New XSectionValues
                XS.ALine.Add("Q")
                XS.ALine.Add("H-Minimum")
                XS.ALine.Add("H-Maximum")
                XS.ALine.Add("Multiple")
                TheseLines.Add(XS)

                XS = New XSectionValues
                XS.ALine.Add("(ft^3/s)")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("Barrels")
                TheseLines.Add(XS)


            ' Each results heading reads down the three rows, so the second column is "Number / of
            ' / Barrels"; the blank first cell sits over the selection marker column.
            Case 1
                XS = New XSectionValues
                XS.ALine.Add("")
                XS.ALine.Add("Number")
                XS.ALine.Add("Inlet")
                XS.ALine.Add("Inlet")
                XS.ALine.Add("Inlet")
                XS.ALine.Add("Barrel")
                XS.ALine.Add("Barrel")
                XS.ALine.Add("Minimum")
                XS.ALine.Add("Minimum")
                XS.ALine.Add("Minimum")
                XS.ALine.Add("Barrel")
                TheseLines.Add(XS)

                XS = New XSectionValues
                XS.ALine.Add("Selected")
                XS.ALine.Add("of")
                XS.ALine.Add("Width")
                XS.ALine.Add("Height")
                XS.ALine.Add("H")
                XS.ALine.Add("Width")
                XS.ALine.Add("Height")
                XS.ALine.Add("Z")
                XS.ALine.Add("L")
                XS.ALine.Add("Barrel")
                XS.ALine.Add("Depth")
                TheseLines.Add(XS)

                XS = New XSectionValues
                XS.ALine.Add("Design")
                XS.ALine.Add("Barrels")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("(feet)")
                XS.ALine.Add("Slope(%)")
                XS.ALine.Add("(feet)")
                TheseLines.Add(XS)


        End Select
    End Sub

    ''' <summary>
    ''' Rows are appended to TheseLines, which must already exist. CulvertNum 0 yields one input
    ''' row, and CulvertNum 1 yields one row per results row.
    ''' </summary>
    Public Sub GetCulvertDesignData(ByRef CulvertNum As Integer, ByRef TheseLines As List(Of XSectionValues))
        'Get the data for the table
        'CulvertNum=0 is the design input, CulvertNum=1 is the design results
        Dim XS As XSectionValues
        Dim NumColumns As Integer = 0
        Dim Col As Integer = 0
        Dim Row As Integer = 0
        Dim ThisCell As String = CStr(0)
        Dim DR As DataRow
        Select Case CulvertNum


            Case 0
                XS = New XSectionValues
                ' Form text is copied trimmed, without parsing, so a blank field prints blank.
                XS.ALine.Add(frmTaperedInletDesign1.txtQAuto.Text.Trim)
                XS.ALine.Add(frmTaperedInletDesign1.txtHMinAuto.Text.Trim)
                XS.ALine.Add(frmTaperedInletDesign1.txtHMaxAuto.Text.Trim)
                If frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked Then
                    XS.ALine.Add("YES")
                Else
                    XS.ALine.Add("NO")
                End If

                TheseLines.Add(XS)

            Case 1

                ' With no results, one row of eleven blank cells keeps the results table printable
                ' under its headings.
                If modTaperedInletDesign.TaperedInletDesignResultsDT.Rows.Count < 1 Then
                    XS = New XSectionValues
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    XS.ALine.Add("")
                    TheseLines.Add(XS)
                Else

                    ' This is the last column index, so every column of the results table is
                    ' printed in table order; that order decides which heading each value falls
                    ' under.
                    NumColumns = modTaperedInletDesign.TaperedInletDesignResultsDT.Columns.Count - 1
                    'Now loop through the DT's rows
                    For Row = 0 To modTaperedInletDesign.TaperedInletDesignResultsDT.Rows.Count - 1
                        XS = New XSectionValues 'Create a new print object
                        'This next row is the results data row
                        DR = modTaperedInletDesign.TaperedInletDesignResultsDT.Rows(Row)
                        For Col = 0 To NumColumns
                            ThisCell = DR(Col).ToString
                            ' The first column becomes a marker. "False", in any letter case,
                            ' prints blank, and any other value prints ">>>". A row whose cells
                            ' are True, 2 and so on prints as ">>>", "2", and so on.
                            If Col = 0 Then 'Filter out the FALSES
                                If ThisCell.Trim.ToUpper = "FALSE" Then
                                    ThisCell = ""
                                Else
                                    ThisCell = ">>>"
                                End If
                            End If
                            XS.ALine.Add(ThisCell)
                        Next
                        TheseLines.Add(XS)
                    Next
                End If
        End Select
    End Sub

End Module
