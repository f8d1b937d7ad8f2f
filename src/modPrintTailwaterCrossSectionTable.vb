' Prints the tailwater channel cross-section table, either in a preview dialog or directly to the
' selected printer. SendToPrinter wires up pd_BeginPrint, which resets the paging state, and
' pd_PrintPage, which draws each page. Every page gets the site header. The first page alone also
' gets the title block and the one-time build of the table rows and column edges. Then each page
' gets the table header and as many data rows as fit. The module fields carry the row list, the
' column edges and the last row printed from one page to the next, so values computed on the first
' page are reused on every later one.
Option Compare Text

Imports System.Drawing.Printing

Public Module modPrintTailwaterCrossSectionTable
    ''' <summary>
    ''' These fields keep their values between PrintPage calls, which is how later pages know where
    ''' the table left off. They are reset when each print job begins.
    ''' </summary>
    Private FirstPage As Boolean

    Private AllLines As New List(Of XSectionValues)
    Private lastlineprinted As Integer

    ''' <summary>
    ''' Column edges: XCol(0) is the left margin and XCol(n+1) is the right edge of column n, sized
    ''' for the three table columns.
    ''' </summary>
    Private XCol(3) As Single

    Public Sub SendToPrinter(ByVal DoPreview As Boolean)
        'this procedure is called from the preview button and the print button
        'and sets things up for either preview or hard printing


        Try

            Dim pd As New PrintDocument()
            pd.PrinterSettings.PrinterName = SelectedPrinter

            ' BeginPrint fires at the start of each print job, including the one a preview runs,
            ' so paging always restarts from the first row.
            AddHandler pd.PrintPage, New PrintPageEventHandler(AddressOf pd_PrintPage)
            AddHandler pd.BeginPrint, New PrintEventHandler(AddressOf pd_BeginPrint)

            If DoPreview Then
                Using PrintPreviewDialog1 As PrintPreviewDialog = New PrintPreviewDialog()
                    PrintPreviewDialog1.Document = pd
                    PrintPreviewDialog1.ShowDialog()
                End Using


            Else
                pd.Print()

            End If
            pd.Dispose()

        Catch ex As Exception
            ' Any failure while setting up or printing is reported to the user instead of being
            ' thrown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal ev As PrintEventArgs)
        FirstPage = True
        lastlineprinted = 0
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        'top margin
        Dim YPos As Single

        ' Each page is laid out from the top margin down, and every print routine below advances
        ' YPos past what it drew.
        YPos = ev.MarginBounds.Top

        'first print site id header
        PrintSiteIDHeader(YPos, ev)


        If FirstPage Then
            'print the main heading
            PrintMainTitle(YPos, ev)

            'calculate the table values
            GetTableLines(AllLines)
            XCol(0) = ev.MarginBounds.Left
            GetColumnSpacing(XCol, AllLines, ev)
        End If
        'always print the header
        PrintTableHeader(YPos, XCol, AllLines(0), ev)


        ' FirstPage is cleared only after the header call, so PrintTableHeader still sees True on
        ' the first page and skips its extra spacing.
        If FirstPage Then
            FirstPage = False
        End If

        Dim MaxLines As Integer = 0
        Dim XPos As Single 'left margin
        Dim Lin As Integer = 0


        MaxLines = AllLines.Count - 1

        ev.HasMorePages = False
        ' Index 0 of AllLines is the heading line, so on the first page data starts at 1; on later
        ' pages it starts one past the row that ended the previous page. A row is drawn before the
        ' bottom check, so the row that crosses the bottom margin still prints on the current
        ' page, and a new page is requested only while rows remain. If no data rows were kept,
        ' MaxLines is 0 and only the header prints.
        For Lin = lastlineprinted + 1 To MaxLines
            PrintDataPoint(YPos, XCol, AllLines(Lin), ev)
            If YPos > ev.MarginBounds.Bottom AndAlso Lin < MaxLines Then
                ev.HasMorePages = True
                lastlineprinted = Lin
                Exit Sub
            Else
                'keep printing
            End If
        Next Lin
    End Sub

    Public Sub PrintMainTitle(ByRef ypos As Single, ByVal ev As PrintPageEventArgs)
        Dim Xpos As Single = ev.MarginBounds.Left
        Dim Str As String
        Dim Yinc As Single

        Dim ThisFont As New Font("Times New Roman", 12)

        Yinc = 1 * ev.Graphics.MeasureString("F", ThisFont).Height

        ypos = ypos + Yinc

        Dim sf As New StringFormat
        Str = "TAILWATER CHANNEL CROSS-SECTION"
        ev.Graphics.DrawString(Str, ThisFont, Brushes.Black, Xpos, ypos, sf)

        ypos = ypos + Yinc
        Dim Hline As Single = 0
        ' The rule under the title and the rule above the table both span the title's typographic
        ' width.
        Hline = 1 * ev.Graphics.MeasureString(Str, ThisFont, 10000, StringFormat.GenericTypographic).Width


        'draw horizontal line under the title
        Dim MyPen As New Pen(Color.Black, 1)
        Dim Point1 As New Point
        Dim Point2 As New Point


        Point1.X = Xpos
        Point1.Y = ypos

        Point2.X = Xpos + Hline
        Point2.Y = ypos

        ev.Graphics.DrawLine(MyPen, Point1, Point2)

        ThisFont.Dispose()
        ThisFont = New Font("Times New Roman", 10)

        Yinc = 1 * ev.Graphics.MeasureString("F", ThisFont).Height
        ' The parameter lines use a smaller font and are spaced 1.2 line heights apart.
        ypos = ypos + 0.2 * Yinc

        Str = "Channel Slope (ft/ft): " & frmTailwaterXSection1.txtChannelSlope.Text.Trim
        ev.Graphics.DrawString(Str, ThisFont, Brushes.Black, Xpos, ypos, sf)

        ypos = ypos + 1.2 * Yinc
        Str = "Left Over-Bank Station (ft): " & frmTailwaterXSection1.txtLeftOverBankStation.Text.Trim
        ev.Graphics.DrawString(Str, ThisFont, Brushes.Black, Xpos, ypos, sf)

        ypos = ypos + 1.2 * Yinc
        Str = "Right Over-Bank Station (ft): " & frmTailwaterXSection1.txtRightOverBankStation.Text.Trim
        ev.Graphics.DrawString(Str, ThisFont, Brushes.Black, Xpos, ypos, sf)

        ypos = ypos + 1.2 * Yinc

        'draw horizontal line above table

        Point1.X = Xpos
        Point1.Y = ypos

        Point2.X = Xpos + Hline
        Point2.Y = ypos

        ev.Graphics.DrawLine(MyPen, Point1, Point2)


        ypos = ypos + Yinc

        ThisFont.Dispose()
        sf.Dispose()
        MyPen.Dispose()
    End Sub

    ''' <summary>
    ''' Replaces the caller's list with a new one. Its first entry holds the three column headings,
    ''' followed by one entry for each row of TWDataTable that has at least one non-empty cell. Null
    ''' cells become empty strings, values are trimmed, and each kept entry holds one string per
    ''' table column in column order.
    ''' </summary>
    Public Sub GetTableLines(ByRef AllLines As List(Of XSectionValues))

        Dim VVar As String = "" 'dim variable value
        Dim NoData As Boolean

        'create collection
        AllLines = New List(Of XSectionValues)

        'create first line, which is the header
        Dim TmpD As New XSectionValues

        TmpD.ALine.Add("Station (ft)")
        TmpD.ALine.Add("Elevation (ft)")
        TmpD.ALine.Add("Manning n")
        AllLines.Add(TmpD)


        'TWDataTable is a globally defined table in modTailwater
        Dim row As DataRow
        Dim Var As Object 'variable

        NoData = False

        For Each row In TWDataTable.Rows
            NoData = False
            TmpD = New XSectionValues
            For Each Var In row.ItemArray
                If IsDBNull(Var) Then
                    VVar = ""
                Else
                    VVar = Var.ToString.Trim
                    If VVar Is Nothing Then VVar = ""
                End If
                TmpD.ALine.Add(VVar)
                ' NoData is set True by any non-empty cell, and only rows where that happened are
                ' added.
                If VVar <> "" Then
                    NoData = True
                End If
            Next Var
            'now we have the dataset built; if it holds any value then add it
            If NoData = True Then
                AllLines.Add(TmpD)
            End If
        Next row

    End Sub

    ''' <summary>
    ''' Expects XCol(0) to be set already and XCol to have at least one more slot than there are
    ''' columns. The column count is taken from the first line.
    ''' </summary>
    Public Sub GetColumnSpacing(ByRef XCol() As Single, ByRef AllLines As List(Of XSectionValues), ByVal ev As PrintPageEventArgs)
        'calculates the column x points
        Dim MaxRow As Integer
        Dim MaxCol As Integer

        MaxRow = AllLines.Count - 1
        MaxCol = AllLines(0).ALine.Count - 1

        Dim Row As Integer = 0
        Dim Col As Integer = 0
        Dim Wcolpad As Single
        Dim ThisFont As New Font("Times New Roman", 9)
        Wcolpad = ev.Graphics.MeasureString("FF", ThisFont).Width
        Dim Wtext As Single = 0
        Dim Wcol As Single = 0


        For Col = 0 To MaxCol Step 1
            Wcol = 0
            For Row = 0 To MaxRow Step 1
                Wtext = ev.Graphics.MeasureString(AllLines(Row).ALine(Col), ThisFont).Width
                If Wtext > Wcol Then
                    Wcol = Wtext
                End If
            Next

            ' Each column is as wide as its widest text across all lines, heading included, plus
            ' the width of "FF" as padding.
            XCol(Col + 1) = XCol(Col) + Wcol + Wcolpad
        Next

        ThisFont.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the heading line as one bordered row: a rule above and below, text centered in each
    ''' column, and vertical rules at every column edge.
    ''' </summary>
    Public Sub PrintTableHeader(ByRef ypos As Single, ByRef XCol() As Single, ByVal TopLine As XSectionValues, ByVal ev As PrintPageEventArgs)

        Dim Xpos As Single = ev.MarginBounds.Left

        Dim ThisFont As New Font("Times New Roman", 9)
        Dim Yinc As Single = 0
        Dim Xinc As Single = 0

        Yinc = 1 * ev.Graphics.MeasureString("F", ThisFont).Height

        If FirstPage = True Then 'only add space on later pages
            'do nothing
        Else
            ' On later pages this leaves a line of space below the site header. On the first page,
            ' the title block already ends with a line of space.
            ypos = ypos + Yinc
        End If

        Dim sf As New StringFormat

        Dim col As Integer


        'draw horizontal line above table
        Dim MyPen As New Pen(Color.Black, 1)
        Dim Point1 As New Point
        Dim Point2 As New Point

        Point1.X = XCol(0)
        Point1.Y = ypos
        Point2.X = XCol(XCol.GetUpperBound(0))
        Point2.Y = ypos

        ev.Graphics.DrawLine(MyPen, Point1, Point2)

        Dim Ytop As Single
        Ytop = ypos


        ypos = ypos + 0.2 * Yinc

        Dim Wtext As Single
        Dim XColText As Single
        Dim Str As String
        For col = 0 To TopLine.ALine.Count - 1
            'this is the template, don't worry about the values yet

            Wtext = ev.Graphics.MeasureString(TopLine.ALine(col).ToString, ThisFont).Width

            ' Text is centered between the column's edges by starting half its measured width left
            ' of the midpoint.
            XColText = (XCol(col) + XCol(col + 1)) / 2 - Wtext / 2
            Str = TopLine.ALine(col).ToString.Trim

            ev.Graphics.DrawString(Str, ThisFont, Brushes.Black, XColText, ypos, sf)

        Next
        ' Row height is 1.4 font lines: 0.2 above the text plus 1.2 from the text down to the
        ' rule.
        ypos = ypos + 1.2 * Yinc


        'draw horizontal line below the header

        Point1.X = XCol(0)
        Point1.Y = ypos
        Point2.X = XCol(XCol.GetUpperBound(0))
        Point2.Y = ypos

        ev.Graphics.DrawLine(MyPen, Point1, Point2)

        For col = 0 To XCol.GetUpperBound(0)
            Point1.X = XCol(col)
            Point1.Y = Ytop
            Point2.X = XCol(col)
            Point2.Y = ypos

            ev.Graphics.DrawLine(MyPen, Point1, Point2)
        Next

        ThisFont.Dispose()
        MyPen.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Draws one data row the same way as the header but without a top rule, relying on the rule
    ''' drawn below the previous row or the header.
    ''' </summary>
    Public Sub PrintDataPoint(ByRef ypos As Single, ByRef XCol() As Single, ByVal TopLine As XSectionValues, ByVal ev As PrintPageEventArgs)

        Dim Xpos As Single = ev.MarginBounds.Left
        Dim Str As String
        Dim Yinc As Single
        Dim Xinc As Single

        Dim ThisFont As New Font("Times New Roman", 9)

        Yinc = 1 * ev.Graphics.MeasureString("F", ThisFont).Height

        Dim MyPen As New Pen(Color.Black, 1)
        Dim Point1 As New Point
        Dim Point2 As New Point

        Dim Ytop As Single
        Ytop = ypos
        ypos = ypos + 0.2 * Yinc

        Dim col As Integer
        Dim XColText As Single
        Dim Wtext As Single

        Dim sf As New StringFormat
        For col = 0 To TopLine.ALine.Count - 1
            Wtext = ev.Graphics.MeasureString(TopLine.ALine(col).ToString, ThisFont).Width

            XColText = (XCol(col) + XCol(col + 1)) / 2 - Wtext / 2
            Str = TopLine.ALine(col).ToString.Trim

            ev.Graphics.DrawString(Str, ThisFont, Brushes.Black, XColText, ypos, sf)

        Next
        ypos = ypos + 1.2 * Yinc


        'draw horizontal line below the row
        Point1.X = XCol(0)
        Point1.Y = ypos
        Point2.X = XCol(XCol.GetUpperBound(0))
        Point2.Y = ypos

        ev.Graphics.DrawLine(MyPen, Point1, Point2)

        ' Vertical rules span only this row's height, so consecutive rows join into continuous
        ' column lines.
        For col = 0 To XCol.GetUpperBound(0)
            Point1.X = XCol(col)
            Point1.Y = Ytop
            Point2.X = XCol(col)
            Point2.Y = ypos

            ev.Graphics.DrawLine(MyPen, Point1, Point2)
        Next

        ThisFont.Dispose()
        MyPen.Dispose()
        sf.Dispose()
    End Sub

End Module
