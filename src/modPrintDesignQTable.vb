' Prints the design Q table as a paged report: a site header and title, then a ruled table built
' from the captions and rows of DesignQTableDT, then any extra comments typed on the form.
' SendToPrinter wires two handlers: BeginPrint resets the page state, and PrintPage runs once per
' page. The first page builds AllLines and the column edges in xcol. Each later page reuses them,
' repeats the table header and resumes after lastlineprinted. After the last row, the cPrtComments
' object carries the comments over as many pages as they need.
Option Compare Text
Imports System.Drawing.Printing
Module modPrintDesignQTable
    Dim FirstPage As Boolean
    ''' <summary>
    ''' Entries 0 and 1 hold the two parts of the column captions; later entries are data rows with
    ''' at least one non-empty cell.
    ''' </summary>
    Dim AllLines As New List(Of XSectionValues)
    ''' <summary>
    ''' Index in AllLines of the last row printed; starting at 1 makes the first page begin at the
    ''' first data row.
    ''' </summary>
    Dim lastlineprinted As Integer
    ''' <summary>
    ''' xcol(k) is the left edge of column k and xcol(k+1) is its right edge.
    ''' </summary>
    Dim xcol(2) As Single
    Public AddComments As cPrtComments
    ''' <summary>
    ''' Once set, later pages print only comments and skip the table header.
    ''' </summary>
    Dim PrintDesignQTableDone As Boolean


    Public Sub SendToPrinter(ByVal DoPreview As Boolean)
        Try
            Dim pd As New PrintDocument()
            pd.PrinterSettings.PrinterName = modPrinters.SelectedPrinter
            AddHandler pd.BeginPrint, AddressOf pd_BeginPrint
            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            If DoPreview Then
                Dim pdd As New PrintPreviewDialog()
                pdd.Document = pd
                pdd.ShowDialog()
                pdd.Dispose()
            Else
                pd.Print()
            End If
            pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs at the start of every print job, including one started from the preview dialog, so a
    ''' rerun starts from the first row again.
    ''' </summary>
    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal ev As PrintEventArgs)
        FirstPage = True
        lastlineprinted = 1
        PrintDesignQTableDone = False
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim InitialYPos As Single = ev.MarginBounds.Top
        Dim ypos As Single
        ' The site header starts halfway into the top margin, e.g. at 50 for a margin of 100; the
        ' body then starts no higher than the margin itself.
        ypos = InitialYPos / 2.0F
        PrintSiteIDHeader(ypos, ev)
        If ypos < InitialYPos Then ypos = InitialYPos

        ' One-time setup: the comment text is processed, the title is printed, and the table lines
        ' and column edges are computed for the whole job.
        If FirstPage = True Then
            AddComments = New cPrtComments
            AddComments.AdditionalComments = frmDesignQTable1.txtDesignQTableMethod.Text.Trim
            AddComments.PrintFont = New Font("Times New Roman", 12)
            AddComments.ev = ev
            AddComments.ProcessAdditionalComments()

            PrintMainTitle(ypos, ev)
            GetTableLines(AllLines)
            xcol(0) = ev.MarginBounds.Left
            GetColumnSpacing(xcol, AllLines, ev)

        End If
        If FirstPage = True Then
            FirstPage = False
        End If

        ' Repeated on each page that still has rows to print.
        If PrintDesignQTableDone = False Then
            PrintTableHeader(ypos, xcol, AllLines, ev)
        End If

        Dim ALine As Integer = 0
        Dim ALast As Integer = 0
        ALast = AllLines.Count - 1

        ev.HasMorePages = False

        If PrintDesignQTableDone = False Then
            ' The bottom check comes after drawing, so the row that crosses the margin still
            ' prints on this page; the page breaks only if rows remain after it.
            For ALine = lastlineprinted + 1 To ALast
                PrintDataPoint(ypos, xcol, AllLines.Item(ALine), ev)
                If ypos > ev.MarginBounds.Bottom Then
                    If ALine < ALast Then
                        ev.HasMorePages = True
                        lastlineprinted = ALine
                        Exit Sub
                    End If
                End If
            Next
            PrintDesignQTableDone = True
            ' With no comments the job ends here, with HasMorePages still False.
            If AddComments.AreAdditionalComments = False Then Exit Sub
        End If

        ev.HasMorePages = False
        If AddComments.PrintDone Then Exit Sub
        AddComments.ev = ev

        Dim aHeader As Boolean = True

        ' The comments need room for about four lines below the table; otherwise they start on a
        ' new page.
        If ypos + 4 * ev.Graphics.MeasureString("O", AddComments.PrintFont).Height > ev.MarginBounds.Bottom Then
            ev.HasMorePages = True
            Exit Sub
        End If

        AddComments.PrintTheHeader(ypos, aHeader)

        If AddComments.PrintDone Then Exit Sub

        ' If the comments overflow, HasMorePages is set True and the next page skips the finished
        ' table and resumes them.
        AddComments.PrintTheLines(ypos)
        If AddComments.PrintDone Then
            ev.HasMorePages = False
            Exit Sub
        End If


        ev.HasMorePages = True
    End Sub
    ''' <summary>
    ''' Adds 1.4 line heights to ypos: 0.2 above the text and 1.2 below. Each cell is right-aligned
    ''' half a pad short of its column's right edge; an edge of 300, a text width of 40 and a pad of
    ''' 16 put the text at 252. Only a bottom rule is drawn, so the top edge is the rule left by the
    ''' header or the previous row.
    ''' </summary>
    Public Sub PrintDataPoint(ByRef ypos As Single, ByRef XCol() As Single, ByVal TopLine As XSectionValues, ByVal ev As PrintPageEventArgs)
        Dim xpos As Single
        xpos = ev.MarginBounds.Left
        Dim MyFont As New Font("Times New Roman", 10)
        Dim LineSpacing As Single = 0
        Dim xcolpos As Single = 0
        Dim sf As New StringFormat()
        LineSpacing = 1.0 * ev.Graphics.MeasureString("F", MyFont).Height

        Dim myPen As Pen = New Pen(Drawing.Color.Black, 1)
        Dim P1 As Point
        Dim P2 As Point
        Dim xwidth As Single = ev.Graphics.MeasureString("FF", MyFont).Width
        Dim oldypos As Single
        oldypos = ypos

        ypos = ypos + 0.2 * LineSpacing

        For index = 0 To TopLine.ALine.Count - 1

            Dim theStringWidth As Single = ev.Graphics.MeasureString(TopLine.ALine.Item(index).ToString, MyFont).Width
            xcolpos = XCol(index + 1) - theStringWidth - xwidth / 2.0
            Dim thestring As String
            thestring = TopLine.ALine.Item(index).ToString.Trim
            ev.Graphics.DrawString(thestring, MyFont, System.Drawing.Brushes.Black, xcolpos, ypos, sf)


        Next

        ypos = ypos + 1.2 * LineSpacing

        P1.X = XCol(0)
        P1.Y = ypos
        P2.X = XCol(XCol.GetUpperBound(0))
        P2.Y = ypos

        ev.Graphics.DrawLine(myPen, P1, P2)
        For index = 0 To XCol.GetUpperBound(0)
            P1.X = XCol(index)
            P1.Y = oldypos
            P2.X = XCol(index)
            P2.Y = ypos
            ev.Graphics.DrawLine(myPen, P1, P2)
        Next


        myPen.Dispose()
        MyFont.Dispose()
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' Moves down a line, draws the title, underlines it one line lower, then leaves 1.2 lines
    ''' before the table.
    ''' </summary>
    Public Sub PrintMainTitle(ByRef ypos As Single, ByVal ev As PrintPageEventArgs)

        Dim xpos As Single
        xpos = ev.MarginBounds.Left
        Dim MyFont As New Font("Times New Roman", 11)

        Dim LineSpacing As Single = 0
        LineSpacing = 1.0 * ev.Graphics.MeasureString("F", MyFont).Height
        ypos = ypos + LineSpacing
        Dim ThisString As String = "DESIGN Q TABLE"
        ev.Graphics.DrawString(ThisString, MyFont, System.Drawing.Brushes.Black, xpos, ypos)
        ypos = ypos + LineSpacing
        Dim lengthofstring As Single
        lengthofstring = 1.0 * ev.Graphics.MeasureString(ThisString, MyFont).Width
        Dim myPen As Pen = New Pen(Drawing.Color.Black, 1)
        ev.Graphics.DrawLine(myPen, xpos, ypos, xpos + lengthofstring, ypos)
        ypos = ypos + 1.2 * LineSpacing
        MyFont.Dispose()
        myPen.Dispose()

    End Sub
    ''' <summary>
    ''' The list is replaced, not cleared, so the module-level AllLines passed by reference receives
    ''' the new one.
    ''' </summary>
    Public Sub GetTableLines(ByRef AllLines As List(Of XSectionValues))

        AllLines = New List(Of XSectionValues)
        Dim index As Integer = 0
        Dim oneLine As String = ""
        Dim ALine As New XSectionValues

        For index = 0 To DesignQTableDT.Columns.Count - 1
            oneLine = DesignQTableDT.Columns(index).Caption
            Dim strArray = oneLine.Split(vbCrLf)
            oneLine = strArray(0)
            ALine.ALine.Add(oneLine.Trim)
        Next
        AllLines.Add(ALine)

        ALine = New XSectionValues
        For index = 0 To DesignQTableDT.Columns.Count - 1
            oneLine = DesignQTableDT.Columns(index).Caption
            Dim strArray = oneLine.Split(vbCrLf)
            oneLine = strArray(1)
            ALine.ALine.Add(oneLine.Trim)
        Next
        AllLines.Add(ALine)

        Dim aRow As DataRow

        Dim ContainsADataPoint As Boolean = False

        ' A row is kept only if some cell has text; DBNull cells print as empty.
        For Each aRow In DesignQTableDT.Rows

            ContainsADataPoint = False
            ALine = New XSectionValues

            For Each theObject In aRow.ItemArray
                If IsDBNull(theObject) Then
                    oneLine = ""
                Else
                    oneLine = theObject.ToString.Trim & ""
                End If
                ALine.ALine.Add(oneLine)
                If oneLine = "" Then

                Else
                    ContainsADataPoint = True
                End If
            Next
            If ContainsADataPoint Then AllLines.Add(ALine)
        Next


    End Sub
    Public Sub GetColumnSpacing(ByRef XCol() As Single, ByRef AllLines As List(Of XSectionValues), ByVal ev As PrintPageEventArgs)


        Dim AlineMax As Integer = AllLines.Count - 1
        Dim ColumnLast As Integer = AllLines.Item(0).ALine.Count - 1

        Dim ALine As Integer = 0
        Dim Column As Integer = 0
        Dim MaxLengthofText As Single
        Dim MaxLengthofText2 As Single
        Dim MyFont As New Font("Times New Roman", 10)
        Dim xwidth As Single = ev.Graphics.MeasureString("FF", MyFont).Width

        For Column = 0 To ColumnLast
            MaxLengthofText = 0.0
            For ALine = 0 To AlineMax
                MaxLengthofText2 = ev.Graphics.MeasureString(AllLines.Item(ALine).ALine.Item(Column), MyFont).Width
                If MaxLengthofText2 > MaxLengthofText Then MaxLengthofText = MaxLengthofText2
            Next
            XCol(Column + 1) = XCol(Column) + MaxLengthofText + xwidth
        Next
        MyFont.Dispose()
    End Sub
    ''' <summary>
    ''' Draws a top rule, the two caption lines of the module-level AllLines right-aligned like data
    ''' cells, a rule under them and vertical rules at every column edge.
    ''' </summary>
    Public Sub PrintTableHeader(ByRef ypos As Single, ByRef XCol() As Single, ByVal TopLine As List(Of XSectionValues), ByVal ev As PrintPageEventArgs)
        Dim xpos As Single
        xpos = ev.MarginBounds.Left
        Dim MyFont As New Font("Times New Roman", 10)
        Dim LineSpacing As Single = 0
        Dim xcolpos As Single = 0
        Dim sf As New StringFormat()
        LineSpacing = 1.0 * ev.Graphics.MeasureString("F", MyFont).Height
        Dim xwidth As Single = ev.Graphics.MeasureString("FF", MyFont).Width
        ' pd_PrintPage clears FirstPage before this call, so this extra line is added on every
        ' page, the first included.
        If FirstPage = False Then
            ypos = ypos + LineSpacing
        End If

        Dim myPen As Pen = New Pen(Drawing.Color.Black, 1)
        Dim P1 As Point
        P1.X = XCol(0)
        P1.Y = ypos
        Dim P2 As Point
        P2.X = XCol(XCol.GetUpperBound(0))
        P2.Y = ypos

        ev.Graphics.DrawLine(myPen, P1, P2)
        Dim oldypos As Single
        oldypos = ypos

        ypos = ypos + 0.2 * LineSpacing

        Dim sLine As New XSectionValues
        For tL = 0 To 1
            sLine = AllLines.Item(tL)
            For index = 0 To sLine.ALine.Count - 1

                Dim theStringWidth As Single = ev.Graphics.MeasureString(sLine.ALine.Item(index).ToString, MyFont).Width
                xcolpos = XCol(index + 1) - theStringWidth - xwidth / 2.0
                Dim thestring As String
                thestring = sLine.ALine.Item(index).ToString.Trim
                ev.Graphics.DrawString(thestring, MyFont, System.Drawing.Brushes.Black, xcolpos, ypos, sf)


            Next
            ypos = ypos + 1.2 * LineSpacing
        Next

        P1.X = XCol(0)
        P1.Y = ypos
        P2.X = XCol(XCol.GetUpperBound(0))
        P2.Y = ypos
        ev.Graphics.DrawLine(myPen, P1, P2)

        For index = 0 To XCol.GetUpperBound(0)
            P1.X = XCol(index)
            P1.Y = oldypos
            P2.X = XCol(index)
            P2.Y = ypos
            ev.Graphics.DrawLine(myPen, P1, P2)
        Next
        MyFont.Dispose()
        myPen.Dispose()
        sf.Dispose()

    End Sub
End Module
