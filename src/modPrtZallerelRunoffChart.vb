Option Strict On
Option Explicit On

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data

Module modPrtZallerelRunoffChart
#Region "Page Printing Region - everything in this region pertains to printing"
    'PURPOSE: This Module printing of project information to printer
    Dim printFont As Font

    ''' <summary>
    ''' Builds a one-page report from frmZallerelRunoffChart1 and ZallerelRunoffChartDT. Any exception,
    ''' including one from an invalid printer name, is shown in a message box and not rethrown.
    ''' </summary>
    Public Sub SendToPrinter(ByVal DoPreview As Boolean)
        Try
            Dim pd As New PrintDocument
            pd.PrinterSettings.PrinterName = SelectedPrinter
            ' HasMorePages is never set, so each print is one page. The heading block and the
            ' whole table must fit within it.
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            If DoPreview Then
                Dim ppvw As PrintPreviewDialog
                ppvw = New PrintPreviewDialog
                ppvw.Document = pd
                ppvw.ShowDialog()
                ppvw.Dispose()
            Else
                pd.Print()
            End If
            pd.Dispose()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim lm As Single = ev.MarginBounds.Left
        Dim tm As Single = ev.MarginBounds.Top
        Dim ypos As Single = 0

        ' PrintMainTitle must run first. It leaves ypos at the Chart Q line, and PrintQEstimates
        ' starts from there.
        PrintMainTitle(ypos, ev)
        PrintQEstimates(ypos, ev)

    End Sub 'pd_PrintPage

    Private Sub PrintMainTitle(ByRef ypos As Single, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim printText As String
        Dim leftmargin As Single = ev.MarginBounds.Left
        Dim topmargin As Single = ev.MarginBounds.Top
        Dim printFont As New Font("Times New Roman", 12)
        Dim lineHeight As Single = 0
        Dim LabelWidth As Single = 0
        Dim LabelXPos As Single = 0
        Dim sform As New StringFormat
        Dim slabel As String = ""

        ypos = topmargin

        ' Rows are spaced at 1.1 times the font height. Section breaks use 1.8 times that.
        lineHeight = CSng(1.1 * printFont.GetHeight(ev.Graphics))
        printText = "ZALLEREL RUNOFF CHART"
        ev.Graphics.DrawString(printText, printFont, Brushes.Black, leftmargin, ypos, sform)

        ypos = CSng(ypos + 1.8 * lineHeight)
        printText = "Drainage Area:  " & frmZallerelRunoffChart1.txtDrainageAreaAcres.Text.Trim() & "  Acres"
        ev.Graphics.DrawString(printText, printFont, Brushes.Black, leftmargin, ypos, sform)

        ' When the selection radio button is checked, the list choices are printed. Otherwise the
        ' user's description and LF are printed.
        If frmZallerelRunoffChart1.radbtnSelect.Checked Then

            slabel = "Land Use:"
            LabelWidth = ev.Graphics.MeasureString(slabel, printFont, 1000, StringFormat.GenericTypographic).Width

            ypos = CSng(ypos + 1.8 * lineHeight)
            printText = "Land Use: " & frmZallerelRunoffChart1.cmboIRCLandUse.Text.Trim()
            ev.Graphics.DrawString(printText, printFont, Brushes.Black, leftmargin, ypos, sform)

            slabel = "Slope:"
            ' Right-aligns "Slope:" so its colon ends where "Land Use:" ends. For example, with
            ' "Land Use:" 60 wide and "Slope:" 35 wide, the text starts 25 right of the margin.
            LabelXPos = leftmargin + LabelWidth - ev.Graphics.MeasureString(slabel, printFont, 1000, StringFormat.GenericTypographic).Width

            ypos = CSng(ypos + lineHeight)
            printText = slabel & " " & frmZallerelRunoffChart1.cmboIRCSlope.Text.Trim()
            ev.Graphics.DrawString(printText, printFont, Brushes.Black, LabelXPos, ypos, sform)

            slabel = "LF:"
            LabelXPos = leftmargin + LabelWidth - ev.Graphics.MeasureString(slabel, printFont, 1000, StringFormat.GenericTypographic).Width

            ypos = CSng(ypos + lineHeight)
            printText = slabel & " " & frmZallerelRunoffChart1.lblLFFactor.Text.Trim()
            ev.Graphics.DrawString(printText, printFont, Brushes.Black, LabelXPos, ypos, sform)

        Else

            ypos = CSng(ypos + 1.8 * lineHeight)
            printText = "User Land Use/Slope Description: " & frmZallerelRunoffChart1.txtDescription.Text.Trim()
            ev.Graphics.DrawString(printText, printFont, Brushes.Black, leftmargin, ypos, sform)

            LabelXPos = leftmargin

            ypos = CSng(ypos + lineHeight)
            printText = "User LF:  " & frmZallerelRunoffChart1.txtUserLF.Text.Trim()
            ev.Graphics.DrawString(printText, printFont, Brushes.Black, LabelXPos, ypos, sform)

        End If

        LabelXPos = leftmargin
        ypos = CSng(ypos + 1.8 * lineHeight)

        printText = "Chart Q:  " & frmZallerelRunoffChart1.lblChartQ.Text.Trim() & "  cfs"
        ev.Graphics.DrawString(printText, printFont, Brushes.Black, LabelXPos, ypos, sform)
        printFont.Dispose()
        sform.Dispose()

    End Sub

    Private Sub PrintQEstimates(ByRef ypos As Single, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim dataypos As Double = ypos
        Dim leftmargin As Single = ev.MarginBounds.Left
        Dim topmargin As Single = ev.MarginBounds.Top
        Dim printFont As New Font("Times New Roman", 12)
        Dim lineHeight As Single = 0
        Dim leftright As Single = 0
        Dim sform As New StringFormat
        Dim slabel As String
        Dim nThissingleColWidth As Single
        Dim ncoldataptr As Integer
        Dim nMaxRowsToPrint As Integer
        Dim nMaxColsToPrint As Integer
        Dim nPrintArray(,) As String
        Dim nrowdataptr As Integer
        Dim nprintrowptr As Integer
        Dim nxleft() As Single
        Dim nAdjColWidthsptr As Single
        Dim nCenterNumberscolptr As Single
        Dim ystart As Single
        Dim ythishtR1 As Single
        Dim ystart1 As Single
        Dim TopLf As Point
        Dim TopRt As Point
        Dim tlinewidth As Single
        Dim pen1 As Pen

        lineHeight = CSng(1.1 * printFont.GetHeight(ev.Graphics))
        leftright = leftmargin
        dataypos = dataypos + 1.8 * lineHeight
        slabel = "RESULTS"
        ev.Graphics.DrawString(slabel, printFont, Brushes.Black, leftright, CSng(dataypos), sform)

        ' There is one array row per data row plus two header rows. With 5 data rows the indexes
        ' run 0 to 6. An empty table leaves only the headers, and the data loop below does not
        ' run.
        nMaxRowsToPrint = ZallerelRunoffChartDT.Rows.Count - 1
        nMaxRowsToPrint = nMaxRowsToPrint + 2 'adjustment for two nPrintArray(,) header row references
        nMaxColsToPrint = ZallerelRunoffChartDT.Columns.Count - 1 'starting at zero for column indexing
        ' The header text below fills columns 0 to 2, so the table needs at least three columns.
        ' With fewer, these assignments throw.
        ReDim nPrintArray(nMaxRowsToPrint, nMaxColsToPrint)

        nPrintArray(0, 0) = "Return Period"
        nPrintArray(0, 1) = "Frequency Factor"
        nPrintArray(0, 2) = "Q"
        nPrintArray(1, 0) = "(years)"
        nPrintArray(1, 1) = "FF"
        nPrintArray(1, 2) = "(ft^3/s)"

        ' Data rows start at index 2, after the two header rows.
        nprintrowptr = 2 'started with two for adjustment from zero start and two rows for headers
        For Each dRow As DataRow In ZallerelRunoffChartDT.Rows
            For ncoldataptr = 0 To nMaxColsToPrint
                ' Cells are copied by column position. DBNull becomes an empty string.
                nPrintArray(nprintrowptr, ncoldataptr) = dRow.Item(ncoldataptr).ToString()
            Next
            nprintrowptr = nprintrowptr + 1
        Next

        ' The width of "FF" is used as the gap added to each column.
        Dim nminimumadjmargin As Single = ev.Graphics.MeasureString("FF", printFont, 1000, sform).Width
        ReDim nxleft(0 To nMaxColsToPrint + 1) 'redim to column adjustments to printing. Table pointers run from 0 to n+1 to include
        '    xleft(0)value as well as all calculated adjusted values.
        nxleft(0) = leftmargin 'initialize first xleft position in array
        For ncoldataptr = 0 To nMaxColsToPrint
            'Begin table setting adjustments for proper alignment on page
            nAdjColWidthsptr = 0 'initialize the adjustment to the cellwidth of the print column
            For nrowdataptr = 0 To nMaxRowsToPrint
                nThissingleColWidth = ev.Graphics.MeasureString(nPrintArray(nrowdataptr, ncoldataptr), printFont, 1000, sform).Width
                If nThissingleColWidth > nAdjColWidthsptr Then nAdjColWidthsptr = nThissingleColWidth
            Next nrowdataptr
            ' Each column edge is the previous edge plus the widest cell in that column plus the
            ' gap. For example, with the left margin at 100, a widest cell of 80 and a gap of 20,
            ' the next edge is at 200.
            nxleft(ncoldataptr + 1) = nxleft(ncoldataptr) + nAdjColWidthsptr + nminimumadjmargin 'adds the minimum margin between columns plus
        Next ncoldataptr
        'the max print string width.
        'Reset variables for next loop
        ystart1 = 0
        ythishtR1 = 0
        tlinewidth = 0
        nCenterNumberscolptr = 0
        ystart = 0

        ystart = ev.Graphics.MeasureString("F", printFont, 1000, sform).Height
        ' The padding between a rule and the text is 20% of the text height.
        ystart = CSng(0.2 * ystart)

        pen1 = New Pen(Drawing.Color.Black, 1)

        dataypos = dataypos + lineHeight

        'Top of Table Line
        ystart1 = CSng(dataypos)
        TopLf.X = CInt(nxleft(0))
        TopLf.Y = CInt(ystart1)
        TopRt.X = CInt(nxleft(nMaxColsToPrint + 1))
        TopRt.Y = CInt(ystart1)
        ' tlinewidth keeps the y of the top rule so the vertical lines can start there later.
        tlinewidth = ystart1
        ev.Graphics.DrawLine(pen1, TopLf, TopRt)
        'Account for spacing between the top of table line and the heading rows
        ystart1 = ystart1 + ystart

        'Begin Heading Printing
        For nrowdataptr = 0 To 1
            'Records centering, measuring, one row at a time at all indexed columns.
            For ncoldataptr = 0 To nMaxColsToPrint
                'Centers in xleft cell, first printing all points at row 0.
                nCenterNumberscolptr = ev.Graphics.MeasureString(nPrintArray(nrowdataptr, ncoldataptr), printFont).Width
                ' Centers the text in the cell: the midpoint of the two edges minus half the text
                ' width.
                leftright = ((nxleft(ncoldataptr + 1) + nxleft(ncoldataptr)) / 2) - (nCenterNumberscolptr / 2)
                ev.Graphics.DrawString(nPrintArray(nrowdataptr, ncoldataptr), printFont, Brushes.Black, leftright, CSng(ystart1), sform)

            Next ncoldataptr
            'Each loop represents a row - moves down to the next heading row.
            ystart1 = ystart1 + lineHeight
        Next nrowdataptr
        'Account for added spacing between print and heading row
        ystart1 = ystart1 + ystart

        'Line below the heading rows
        TopLf.X = CInt(nxleft(0))
        TopLf.Y = CInt(ystart1)
        TopRt.X = CInt(nxleft(nMaxColsToPrint + 1))
        TopRt.Y = CInt(ystart1)
        ev.Graphics.DrawLine(pen1, TopLf, TopRt)

        'Start printing rest of table
        'code that loops thru heading rows to the end of the data table to be printed.
        For nrowdataptr = 2 To nMaxRowsToPrint
            'print row data between lines
            ystart1 = ystart1 + ystart
            For ncoldataptr = 0 To nMaxColsToPrint
                nCenterNumberscolptr = ev.Graphics.MeasureString(nPrintArray(nrowdataptr, ncoldataptr), printFont).Width
                leftright = ((nxleft(ncoldataptr + 1) + nxleft(ncoldataptr)) / 2) - (nCenterNumberscolptr / 2)
                ev.Graphics.DrawString(nPrintArray(nrowdataptr, ncoldataptr), printFont, Brushes.Black, leftright, CSng(ystart1), sform)

            Next ncoldataptr

            ' The rule under each row is drawn at the advanced y, so it sits below that row's
            ' text.
            ystart1 = ystart1 + lineHeight 'This sets up the next row of print data further down the page.

            'Horizontal line below the row
            TopLf.X = CInt(nxleft(0))
            TopLf.Y = CInt(ystart1)
            TopRt.X = CInt(nxleft(nMaxColsToPrint + 1))
            TopRt.Y = CInt(ystart1)
            ev.Graphics.DrawLine(pen1, TopLf, TopRt)
        Next nrowdataptr

        'Bottom of the table for the vertical lines
        ythishtR1 = ystart1

        ' Draws one vertical line per column edge, nMaxColsToPrint + 2 lines in all. Each runs
        ' from the top rule to the last row's rule.
        For nrowdataptr = 0 To nMaxColsToPrint + 1
            TopLf.X = CInt(nxleft(nrowdataptr))
            TopLf.Y = CInt(tlinewidth)
            TopRt.X = CInt(nxleft(nrowdataptr))
            TopRt.Y = CInt(ythishtR1)
            ev.Graphics.DrawLine(pen1, TopLf, TopRt)

        Next nrowdataptr
        pen1.Dispose()
        printFont.Dispose()
        sform.Dispose()
    End Sub
#End Region 'Page_Printe

End Module
