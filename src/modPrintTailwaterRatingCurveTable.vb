' Prints the tailwater rating curve table held in TWRatingCurveDT as a ruled grid. On the first
' page pd_PrintPage prints the title and converts the table into AllLines: two header rows from
' the column captions, then one entry per non-blank data row. It also measures the column edges
' into xcol. Every page then redraws the header and prints rows until the bottom margin is passed.
' lastlineprinted carries the last printed index between pages, and pd_BeginPrint resets it
' together with FirstPage so each job starts at the first data row.
Option Compare Text
Option Explicit On

Imports System.Drawing.Printing

Friend Module modPrintTailwaterRatingCurveTable

    ''' <summary>
    ''' Entries 0 and 1 hold the two header rows; entries from 2 on hold data rows, one string per
    ''' column.
    ''' </summary>
    Private AllLines As New List(Of XSectionValues)
    Private FirstPage As Boolean

    ''' <summary>
    ''' xcol(0) is the left margin and xcol(j+1) is the right edge of column j, so seven slots fit
    ''' at most six columns.
    ''' </summary>
    Private xcol(6) As Single
    Private lastlineprinted As Integer

    Public Sub SendToPrinter(ByVal DoPreview As Boolean)

        Try

            'Setup printing document
            Dim pd As PrintDocument = New PrintDocument()
            pd.PrinterSettings.PrinterName = SelectedPrinter
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            AddHandler pd.BeginPrint, AddressOf pd_BeginPrint

            'See if I want to preview the print and then show it if yes
            If DoPreview = True Then
                Dim ppvw As New PrintPreviewDialog
                ppvw.Document = pd
                ppvw.ShowDialog()
                ppvw.Dispose()
            Else
                'Send document to the printer.
                pd.Print()
            End If
            pd.Dispose()
        Catch ex As Exception
            ' Setup, preview or print failures are reported in a message box rather than raised.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub pd_BeginPrint(ByVal sender As System.Object, ByVal ev As PrintEventArgs)
        'Not designed for multiple pages, but adding logic just in case.
        FirstPage = True
        ' Starting at 1 makes the first page print from index 2, past the two header rows.
        lastlineprinted = 1
    End Sub

    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim ypos As Single
        ypos = ev.MarginBounds.Top
        PrintSiteIDHeader(ypos, ev)

        ' Title, table lines and column edges are built once per job; later pages reuse them.
        If FirstPage = True Then
            PrintMainTitle(ypos, ev)
            GetTableLines(AllLines)
            xcol(0) = ev.MarginBounds.Left
            GetColumnSpacing(xcol, AllLines, ev)
        End If

        PrintTableHeader(ypos, xcol, AllLines, ev)
        If FirstPage = True Then
            FirstPage = False
        End If

        Dim ie As Integer = 0
        Dim icount As Integer = 0
        ie = AllLines.Count - 1
        ev.HasMorePages = False
        ' The overflow test runs after a row is drawn, so the row that crosses the bottom margin
        ' stays on this page, and the next page resumes at lastlineprinted + 1. If the last row
        ' crosses the margin, no further page is requested.
        For icount = lastlineprinted + 1 To ie
            PrintDataPoint(ypos, xcol, AllLines(icount), ev)
            If ypos > ev.MarginBounds.Bottom Then

                'See if it makes sense to print multiple pages.
                If icount < ie Then
                    ev.HasMorePages = True
                    lastlineprinted = icount
                    Return
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Moves ypos, passed by reference, past an 11 pt underlined title and a 10 pt step-size line
    ''' read from the rating curve form. The table header starts where it leaves ypos.
    ''' </summary>
    Public Sub PrintMainTitle(ByRef ypos As Single, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim xpos As Single = ev.MarginBounds.Left
        Dim thefont As New Font("Times New Roman", 11)
        Dim linespacing As Single = 0
        Dim thestringformat As New StringFormat
        linespacing = 1 * ev.Graphics.MeasureString("F", thefont).Height
        ypos = ypos + linespacing
        Dim tstring As String = "TAILWATER RATING CURVE"
        ev.Graphics.DrawString(tstring, thefont, Brushes.Black, xpos, ypos, thestringformat)

        ypos = ypos + linespacing
        Dim linewidth As Single = 1 * ev.Graphics.MeasureString(tstring, thefont, 10000, StringFormat.GenericTypographic).Width
        Dim UnderlinePen As New Pen(Color.Black, 1)
        Dim Uspoint1 As New Point
        Dim Uspoint2 As New Point
        Uspoint1.X = xpos
        Uspoint1.Y = ypos
        Uspoint2.X = xpos + linewidth
        Uspoint2.Y = ypos
        ev.Graphics.DrawLine(UnderlinePen, Uspoint1, Uspoint2)

        thefont.Dispose()
        thefont = New Font("Times New Roman", 10)
        linespacing = 1 * ev.Graphics.MeasureString("F", thefont).Height
        ypos = ypos + 0.2 * linespacing
        tstring = "Step Size (ft): " & frmTailWaterRatingCurve1.txtTWRatingCurveStepSize.Text.Trim
        ev.Graphics.DrawString(tstring, thefont, Brushes.Black, xpos, ypos, thestringformat)
        ypos = ypos + 1.2 * linespacing
        thefont.Dispose()
        thestringformat.Dispose()
        UnderlinePen.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces the list passed by reference, which here is the module field. Each column caption
    ''' is split at a carriage return: the part before it goes into the first header row and the
    ''' part after into the second. A caption without a carriage return leaves index 1 out of range.
    ''' </summary>
    Public Sub GetTableLines(ByRef AllLines As List(Of XSectionValues))

        AllLines = New List(Of XSectionValues)
        'Get columnheadings for top line.
        Dim TopLine As New XSectionValues
        Dim ic As Integer
        For ic = 0 To TWRatingCurveDT.Columns.Count - 1
            Dim colnames() As String = TWRatingCurveDT.Columns(ic).Caption.Split(vbCr)
            TopLine.ALine.Add(colnames(0).Trim)
        Next
        AllLines.Add(TopLine)

        'Get columnheadings for second line.
        TopLine = New XSectionValues
        For ic = 0 To TWRatingCurveDT.Columns.Count - 1
            Dim colnames() As String = TWRatingCurveDT.Columns(ic).Caption.Split(vbCr)
            TopLine.ALine.Add(colnames(1).Trim)
        Next
        AllLines.Add(TopLine)

        'Get values now in tabular format.
        Dim iaddedline As Boolean = False
        ' Data rows whose cells are all blank after trimming are left out.
        For Each drwx As DataRow In TWRatingCurveDT.Rows
            iaddedline = False
            TopLine = New XSectionValues
            For Each Item As Object In drwx.ItemArray
                Dim strItemValue As String = CStr(Item)
                TopLine.ALine.Add(strItemValue.Trim & "")
                If strItemValue.Trim <> "" Then
                    iaddedline = True
                End If
            Next
            If iaddedline Then
                AllLines.Add(TopLine)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each column's width is its widest text over all lines, headers included, padded by the width
    ''' of "FF". For example, XCol(0)=100, a widest cell of 40 and padding of 12 give XCol(1)=152.
    ''' </summary>
    Public Sub GetColumnSpacing(ByRef XCol() As Single, ByRef AllLines As List(Of XSectionValues), ByVal ev As PrintPageEventArgs)

        Dim ie As Integer = AllLines.Count - 1
        Dim je As Integer = AllLines(0).ALine.Count - 1
        Dim i As Integer = 0
        Dim j As Integer = 0

        Dim MaxColLen As Single
        Dim CheckLen As Single
        Dim PrintFont As New Font("Times New Roman", 9)
        Dim lineheight As Single = ev.Graphics.MeasureString("FF", PrintFont).Width 'measure string based upon font

        For j = 0 To je

            MaxColLen = 0.0
            For i = 0 To ie
                CheckLen = ev.Graphics.MeasureString(AllLines(i).ALine(j), PrintFont).Width
                If CheckLen > MaxColLen Then
                    MaxColLen = CheckLen
                End If
            Next i
            XCol(j + 1) = XCol(j) + MaxColLen + lineheight

        Next j

        PrintFont.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the header rows from the module-level AllLines, not from the TopLine parameter. Draws
    ''' a rule above, both caption rows right-aligned, a rule below and vertical separators at every
    ''' xcol edge. Pages after the first get one line height of space first, since no title precedes
    ''' the header.
    ''' </summary>
    Public Sub PrintTableHeader(ByRef ypos As Single, ByRef XCol() As Single, ByVal TopLine As List(Of XSectionValues), ByVal ev As PrintPageEventArgs)

        Dim xpos As Single = ev.MarginBounds.Left
        Dim PrintFont As New Font("Times New Roman", 9)
        Dim lineheight As Single = 0
        Dim CheckLen As Single = 0
        Dim thestringformat As New StringFormat
        lineheight = 1 * ev.Graphics.MeasureString("F", PrintFont).Height
        Dim ypos1 As Single
        Dim xpos1 As Single
        Dim lineblank As Single = ev.Graphics.MeasureString("FF", PrintFont).Width

        If FirstPage = False Then
            ypos = ypos + lineheight
        End If

        Dim UnderlinePen As New Pen(Color.Black, 1)
        Dim pt1 As New Point
        Dim pt2 As New Point
        pt1.X = XCol(0)
        pt1.Y = ypos
        pt2.X = XCol(XCol.GetUpperBound(0))
        pt2.Y = ypos
        ev.Graphics.DrawLine(UnderlinePen, pt1, pt2)
        ypos1 = ypos
        ypos = ypos + 0.2 * lineheight

        Dim col As Integer
        Dim cw As Single
        Dim stringtoprint As String
        Dim i As Integer
        Dim pheights As XSectionValues = New XSectionValues
        For i = 0 To 1
            pheights = AllLines(i)
            For col = 0 To pheights.ALine.Count - 1
                cw = ev.Graphics.MeasureString(pheights.ALine(col).ToString, PrintFont).Width
                ' Right-aligns the cell so its text ends half the padding before the column's
                ' right edge.
                xpos1 = XCol(col + 1) - cw - lineblank / 2
                stringtoprint = pheights.ALine(col).ToString.Trim
                ev.Graphics.DrawString(stringtoprint, PrintFont, Brushes.Black, xpos1, ypos, thestringformat)
            Next

            ypos = ypos + 1.2 * lineheight
        Next

        pt1.X = XCol(0)
        pt1.Y = ypos
        pt2.X = XCol(XCol.GetUpperBound(0))
        pt2.Y = ypos
        ev.Graphics.DrawLine(UnderlinePen, pt1, pt2)
        For col = 0 To XCol.GetUpperBound(0)
            pt1.X = XCol(col)
            pt1.Y = ypos1
            pt2.X = XCol(col)
            pt2.Y = ypos
            ev.Graphics.DrawLine(UnderlinePen, pt1, pt2)
        Next
        PrintFont.Dispose()
        thestringformat.Dispose()
        UnderlinePen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws one row under the rule left by the header or the previous row, then its own bottom
    ''' rule and separators. ypos advances by 0.2 plus 1.2 line heights.
    ''' </summary>
    Public Sub PrintDataPoint(ByRef ypos As Single, ByRef XCol() As Single, ByVal TopLine As XSectionValues, ByVal ev As PrintPageEventArgs)

        Dim xpos As Single = ev.MarginBounds.Left
        Dim PrintFont As New Font("Times New Roman", 9)
        Dim lineheight As Single = 0
        Dim CheckLen As Single = 0
        Dim thestringformat As New StringFormat
        lineheight = 1 * ev.Graphics.MeasureString("F", PrintFont).Height
        Dim ypos1 As Single
        Dim xpos1 As Single

        Dim UnderlinePen As New Pen(Color.Black, 1)
        Dim pt1 As Point
        Dim pt2 As Point

        Dim lineblank As Single = ev.Graphics.MeasureString("FF", PrintFont).Width

        ypos1 = ypos
        ypos = ypos + 0.2 * lineheight

        Dim col As Integer
        Dim cw As Single
        Dim stringtoprint As String
        For col = 0 To TopLine.ALine.Count - 1

            cw = ev.Graphics.MeasureString(TopLine.ALine(col).ToString, PrintFont).Width
            xpos1 = XCol(col + 1) - cw - lineblank / 2
            stringtoprint = TopLine.ALine(col).ToString.Trim
            ev.Graphics.DrawString(stringtoprint, PrintFont, Brushes.Black, xpos1, ypos, thestringformat)
        Next

        ypos = ypos + 1.2 * lineheight

        pt1 = New Point
        pt2 = New Point
        pt1.X = XCol(0)
        pt1.Y = ypos
        pt2.X = XCol(XCol.GetUpperBound(0))
        pt2.Y = ypos
        ev.Graphics.DrawLine(UnderlinePen, pt1, pt2)
        For col = 0 To XCol.GetUpperBound(0)
            pt1.X = XCol(col)
            pt1.Y = ypos1
            pt2.X = XCol(col)
            pt2.Y = ypos
            ev.Graphics.DrawLine(UnderlinePen, pt1, pt2)
        Next
        PrintFont.Dispose()
        thestringformat.Dispose()
        UnderlinePen.Dispose()
    End Sub

End Module
