' Prints the tailwater Q-depth table from TWQDepthDT, spreading its rows over as many pages as
' needed. On the first page, pd_PrintPage prints the title, copies the table into AllLines through
' GetTableLines and measures column boundaries into xcol with GetColumnSpacing. Those module
' fields are reused on later pages. Each page while the table is unfinished repeats the two
' heading lines with PrintTableHeader, then draws rows with PrintDataPoint until the bottom margin
' is passed. pd_BeginPrint must run first in each job, because it resets the page flag, the row
' cursor and the done flag.
Option Compare Text
Module modPrintQDepthCalcTable

    ''' <summary>
    ''' True only while the first page of a job is drawn. It gates the one-time setup and the extra
    ''' gap that PrintTableHeader adds on later pages.
    ''' </summary>
    Private Dim FirstPage As Boolean
    ''' <summary>
    ''' Index in AllLines of the last row already printed. Data rows start at index 2, so the cursor
    ''' starts at 1.
    ''' </summary>
    Private Dim lastlineprinted As Integer
    ''' <summary>
    ''' Indices 0 and 1 hold the two heading lines and later entries hold the non-blank data rows.
    ''' Each entry needs at least as many cells as the first, since widths are measured per column
    ''' across all entries.
    ''' </summary>
    Private Dim AllLines As New List(Of XSectionValues)
    Private Dim PrintQDepthTableDone As Boolean
    ''' <summary>
    ''' Four x positions: the left margin and the right edge of each of three columns. Column i
    ''' spans xcol(i) to xcol(i+1).
    ''' </summary>
    Private xcol(3) As Single

    ''' <summary>
    ''' DoPreview chooses between a preview dialog and a direct print to SelectedPrinter; any
    ''' exception from either is shown in a message box.
    ''' </summary>
    Public Sub SendToPrinter(ByVal DoPreview As Boolean)

        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            pd.PrinterSettings.PrinterName = SelectedPrinter

            AddHandler pd.BeginPrint, AddressOf pd_BeginPrint
            AddHandler pd.PrintPage, AddressOf pd_PrintPage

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
    ''' Resets paging state for each job, including each preview render, so a repeated print starts
    ''' again from the first data row.
    ''' </summary>
    Private Sub pd_BeginPrint(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintEventArgs)

        FirstPage = True
        lastlineprinted = 1
        PrintQDepthTableDone = False

    End Sub

    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim ypos As Single = ev.MarginBounds.Top

        ' Starts halfway into the top margin and is then raised to the margin if the site header
        ' ends above it.
        Dim TopOfPage As Single = ypos / 2

        Call PrintSiteIDHeader(TopOfPage, ev)
        If TopOfPage < ypos Then
            TopOfPage = ypos
        End If

        ' Table data and column positions are captured only on the first page, so all pages share
        ' the same column boundaries.
        If FirstPage = True Then
            Call PrintMainTitle(TopOfPage, ev)
            Call GetTableLines(AllLines)
            xcol(0) = ev.MarginBounds.Left
            Call GetColumnSpacing(xcol, AllLines, ev)
        End If

        ' Headings are repeated at the top of every page that still has rows to print.
        If PrintQDepthTableDone = False Then
            Call PrintTableHeader(TopOfPage, xcol, AllLines, ev)
        End If

        ' This must come after PrintTableHeader, which reads FirstPage to decide whether to add a
        ' gap above the heading.
        If FirstPage = True Then
            FirstPage = False
        End If

        Dim LastItemNum As Integer = 0
        Dim NextItemNum As Integer = 0

        ' For example, two heading lines and five data rows give a LastItemNum of 6, and the first
        ' page prints from index 2.
        LastItemNum = AllLines.Count - 1

        ev.HasMorePages = False
        If PrintQDepthTableDone = False Then
            ' Each row is drawn before the position is checked, so the row that crosses the bottom
            ' margin stays on this page.
            For NextItemNum = lastlineprinted + 1 To LastItemNum
                Call PrintDataPoint(TopOfPage, xcol, AllLines(NextItemNum), ev)
                ' Another page is requested only while rows remain; when the last row crosses the
                ' margin, the job ends there.
                If TopOfPage > ev.MarginBounds.Bottom AndAlso NextItemNum < LastItemNum Then
                    ev.HasMorePages = True
                    ' Remembers the row just drawn; the next page resumes at NextItemNum + 1.
                    lastlineprinted = NextItemNum
                    Return
                End If
            Next NextItemNum
            PrintQDepthTableDone = True
        End If
        ev.HasMorePages = False

    End Sub
    ''' <summary>
    ''' Draws the title one line below ypos and leaves ypos 1.2 lines past the title's top.
    ''' </summary>
    Sub PrintMainTitle(ByRef ypos As Single, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim xpos As Single = ev.MarginBounds.Left
        Dim drawFont As New Drawing.Font("Times New Roman", 11)
        Dim lineheight As Single = 0.0

        lineheight = 1 * ev.Graphics.MeasureString("F", drawFont).Height
        ypos += lineheight

        Dim P1 As String

        P1 = "TAILWATER: Q-DEPTH"
        ev.Graphics.DrawString(P1, drawFont, Brushes.Black, xpos, ypos)
        ypos += lineheight
        ypos += 0.2 * lineheight
        drawFont.Dispose()

    End Sub

    ''' <summary>
    ''' Replaces AllLines with two heading lines split from the column captions, followed by one
    ''' line per data row. Each caption must contain a carriage return: the part before Chr(13) goes
    ''' to the first heading line and the part after it to the second. A caption without one leaves
    ''' num1(1) out of range.
    ''' </summary>
    Sub GetTableLines(ByRef AllLines As List(Of XSectionValues))

        AllLines = New List(Of XSectionValues)

        Dim Ln1 As String = ""
        Dim XS As XSectionValues


        XS = New XSectionValues
        For i As Integer = 0 To TWQDepthDT.Columns.Count - 1
            Ln1 = TWQDepthDT.Columns(i).Caption
            Dim num1() As String
            num1 = Ln1.Split(Chr(13))
            XS.ALine.Add(num1(0).Trim)
        Next i
        AllLines.Add(XS)


        XS = New XSectionValues
        For i As Integer = 0 To TWQDepthDT.Columns.Count - 1
            Ln1 = TWQDepthDT.Columns(i).Caption
            Dim num1() As String
            num1 = Ln1.Split(Chr(13))
            XS.ALine.Add(num1(1).Trim)
        Next i
        AllLines.Add(XS)

        Dim SetData1 As Boolean = False

        ' DBNull cells print as empty strings, and a row whose cells are all empty after trimming
        ' is left out.
        For Each MyRow As DataRow In TWQDepthDT.Rows
            SetData1 = False
            XS = New XSectionValues
            For Each item As Object In MyRow.ItemArray
                If IsDBNull(item) Then
                    Ln1 = ""
                Else
                    Ln1 = If(item.ToString.Trim, "")
                End If
                XS.ALine.Add(Ln1)
                If Ln1 <> "" Then
                    SetData1 = True
                End If
            Next
            If SetData1 = True Then
                AllLines.Add(XS)
            End If
        Next


    End Sub
    ''' <summary>
    ''' Sets each column's right edge from the widest text in that column across all lines, headings
    ''' included, plus the width of "FF" as padding. For example, a left margin of 100, widest text
    ''' of 60 and padding of 12 give XCol(1) = 172. The caller must set XCol(0) first.
    ''' </summary>
    Sub GetColumnSpacing(ByRef XCol() As Single, ByRef AllLines As List(Of XSectionValues), ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim worklinemax As Integer
        Dim worklinecount As Integer
        Dim columnmax As Integer
        Dim columncount As Integer
        Dim colwidth As Single
        Dim tempwidth As Single
        Dim fontPrint As New Drawing.Font("Times New Roman", 10)
        Dim space2char As Single

        worklinemax = AllLines.Count - 1
        columnmax = AllLines(0).ALine.Count - 1
        columncount = 0
        worklinecount = 0

        space2char = ev.Graphics.MeasureString("FF", fontPrint).Width
        For columncount = 0 To columnmax
            colwidth = 0
            For worklinecount = 0 To worklinemax
                tempwidth = ev.Graphics.MeasureString(AllLines(worklinecount).ALine(columncount), fontPrint).Width
                If tempwidth > colwidth Then
                    colwidth = tempwidth
                End If
            Next worklinecount
            XCol(columncount + 1) = XCol(columncount) + colwidth + space2char
        Next columncount
        fontPrint.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the two heading lines inside a top rule, a bottom rule and a vertical rule at every
    ''' xcol boundary. The text comes from the module's AllLines, not from TopLine.
    ''' </summary>
    Sub PrintTableHeader(ByRef ypos As Single, ByRef XCol() As Single, TopLine As List(Of XSectionValues), ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim xpos As Single = ev.MarginBounds.Left
        Dim drawFont As New Drawing.Font("Times New Roman", 10)
        Dim lineheight As Single = 0.0
        Dim IndentSize As Single = 0.0
        Dim sf As New StringFormat

        lineheight = 1 * ev.Graphics.MeasureString("F", drawFont).Height

        Dim space2char As Single
        Dim col2y As Single

        space2char = ev.Graphics.MeasureString("FF", drawFont).Width

        ' On later pages, leave a line of space below the site header; on the first page the title
        ' already sits above.
        If FirstPage = False Then
            ypos += lineheight
        End If

        Dim TopLine1 As Single
        Dim Pen1 As New Pen(Drawing.Color.Black, 1)
        Dim P1 As Drawing.Point
        Dim P2 As Drawing.Point

        P1.X = XCol(0)
        P1.Y = ypos
        P2.X = XCol(XCol.GetUpperBound(0))
        P2.Y = ypos

        ev.Graphics.DrawLine(Pen1, P1, P2)

        TopLine1 = ypos

        ypos += 0.2 * lineheight

        Dim XS As New XSectionValues
        For I1 As Integer = 0 To 1
            XS = AllLines(I1)
            For J1 As Integer = 0 To XS.ALine.Count - 1
                Dim textwidth As Single
                textwidth = ev.Graphics.MeasureString(XS.ALine(J1).ToString, drawFont).Width
                ' Text is right-aligned, ending half the padding before the column's right edge.
                col2y = XCol(J1 + 1) - textwidth - space2char / 2
                Dim TheText As String = XS.ALine(J1).ToString.Trim
                ev.Graphics.DrawString(TheText, drawFont, Brushes.Black, col2y, ypos, sf)
            Next
            ypos += 1.2 * lineheight
        Next I1


        P1.X = XCol(0)
        P1.Y = ypos
        P2.X = XCol(XCol.GetUpperBound(0))
        P2.Y = ypos

        ev.Graphics.DrawLine(Pen1, P1, P2)

        For I1 As Integer = 0 To XCol.GetUpperBound(0)
            P1.X = XCol(I1)
            P1.Y = TopLine1
            P2.X = XCol(I1)
            P2.Y = ypos
            ev.Graphics.DrawLine(Pen1, P1, P2)
        Next
        drawFont.Dispose()
        Pen1.Dispose()
        sf.Dispose()

    End Sub


    ''' <summary>
    ''' Draws one data row with the same right alignment as the headings, then a rule under it and
    ''' vertical rules from the row's top. The rule below the previous row serves as this row's top
    ''' border.
    ''' </summary>
    Sub PrintDataPoint(ByRef ypos As Single, ByRef XCol() As Single, TopLine As XSectionValues, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim xpos As Single = ev.MarginBounds.Left
        Dim drawFont As New Drawing.Font("Times New Roman", 10)
        Dim lineheight As Single = 0.0
        Dim IndentSize As Single = 0.0
        Dim sf As New StringFormat

        lineheight = 1 * ev.Graphics.MeasureString("F", drawFont).Height

        Dim TopLine1 As Single
        Dim Pen1 As New Pen(Drawing.Color.Black, 1)
        Dim P1 As Drawing.Point
        Dim P2 As Drawing.Point

        Dim space2char As Single
        Dim col2y As Single

        space2char = ev.Graphics.MeasureString("FF", drawFont).Width

        TopLine1 = ypos

        ' With this 0.2 top padding, each row takes 1.2 line heights, so rows step evenly down the
        ' page.
        ypos += 0.2 * lineheight

        For I1 As Integer = 0 To TopLine.ALine.Count - 1
            Dim textwidth As Single
            textwidth = ev.Graphics.MeasureString(TopLine.ALine(I1).ToString, drawFont).Width
            col2y = XCol(I1 + 1) - textwidth - space2char / 2
            Dim TheText As String = TopLine.ALine(I1).ToString.Trim
            ev.Graphics.DrawString(TheText, drawFont, Brushes.Black, col2y, ypos, sf)
        Next

        ypos += 1.2 * lineheight


        P1.X = XCol(0)
        P1.Y = ypos
        P2.X = XCol(XCol.GetUpperBound(0))
        P2.Y = ypos

        ev.Graphics.DrawLine(Pen1, P1, P2)

        For I1 As Integer = 0 To XCol.GetUpperBound(0)
            P1.X = XCol(I1)
            P1.Y = TopLine1
            P2.X = XCol(I1)
            P2.Y = ypos
            ev.Graphics.DrawLine(Pen1, P1, P2)
        Next

        drawFont.Dispose()
        Pen1.Dispose()
        sf.Dispose()

    End Sub


End Module
