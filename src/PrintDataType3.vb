' Lays out and prints a ruled table of label lines, column header rows and result rows through the
' page event args held in ev. DeterimineTheColumns must run first to fill xcol with column
' boundaries, which every drawing method reads. Each print method advances ypos ByRef, and DoPrint
' False measures without drawing. PrintTheDataLines resumes from lastDataLinePrinted across pages
' and raises PrintDone when no rows remain.
Option Compare Text

''' <summary>
''' One table row; every row in HeaderLines and ResultsLines must hold at least as many columns as
''' the first row, since widths are measured over that count.
''' </summary>
Public Class LineColumns
    Public TheColumns As List(Of LineColumn)
    Public Sub New()
        TheColumns = New List(Of LineColumn)
    End Sub
End Class

Public Class LineColumn
    Public ColumnText As String
    ''' <summary>
    ''' Matched against CENTER, LEFT or RIGHT after trimming and upper-casing; any other text
    ''' centers, and it must not be Nothing because printing trims it.
    ''' </summary>
    Public ColumnAlignment As String
    Public Sub New()

    End Sub

End Class

Public Class PrintDataType3
    Public HeaderLines As List(Of LineColumns)                               ' This is a hopefully flexible list of header lines
    Public ResultsLines As List(Of LineColumns)                         ' Probably will be one line only
    Public xcol As List(Of Single)
    ''' <summary>
    ''' Index of the last result row drawn on an earlier page; -1 makes printing start at row 0.
    ''' </summary>
    Public lastDataLinePrinted As Integer = -1
    Public CulvertTypeIndex As Integer = 0
    Public HeaderLabels As New List(Of String)
    Public PrintHeaderCount As Integer = 0
    Public HeaderPrintHeight As Single
    Public PrintDone As Boolean = False

    ''' <summary>
    ''' Must hold the current page's event args before any layout or print call, because all
    ''' measuring and drawing go through it.
    ''' </summary>
    Public ev As System.Drawing.Printing.PrintPageEventArgs


    Public Sub New()
        HeaderLines = New List(Of LineColumns)
        ResultsLines = New List(Of LineColumns)
        xcol = New List(Of Single)
    End Sub

    ''' <summary>
    ''' Fills xcol with the left margin followed by each column's right edge. Each column is as wide
    ''' as its widest header or result text in 9-point Times New Roman, plus the width of "FF" as
    ''' padding. For example, margin 100, widest text 50 and "FF" 12 give xcol(1) = 162. With no
    ''' rows at all, one padding-wide column is made.
    ''' </summary>
    Public Sub DeterimineTheColumns()
        ' xcol(0) is the lefthand boundary of the 0th column. 


        xcol = New List(Of Single)
        Dim NumHLines As Integer = HeaderLines.Count - 1
        Dim NumColumns As Integer = 0
        Dim NumRLines As Integer = ResultsLines.Count - 1
        If (NumHLines >= 0) Then
            NumColumns = HeaderLines(0).TheColumns.Count - 1
        ElseIf (NumRLines >= 0) Then
            NumColumns = ResultsLines(0).TheColumns.Count - 1
        End If

        Dim icol, iline As Integer
        Dim colstr As String
        Dim CharLineWidth As Single
        Dim LineWidth As Single
        Dim printFont As New Font("Times New Roman", 9)
        Dim FF_Width As Single
        FF_Width = ev.Graphics.MeasureString("FF", printFont).Width


        xcol.Add(ev.MarginBounds.Left)
        For icol = 0 To NumColumns
            LineWidth = 0
            For iline = 0 To NumHLines
                colstr = HeaderLines(iline).TheColumns(icol).ColumnText
                CharLineWidth = ev.Graphics.MeasureString(colstr, printFont).Width
                If (CharLineWidth > LineWidth) Then LineWidth = CharLineWidth
            Next iline
            For iline = 0 To NumRLines
                colstr = ResultsLines(iline).TheColumns(icol).ColumnText
                CharLineWidth = ev.Graphics.MeasureString(colstr, printFont).Width
                If (CharLineWidth > LineWidth) Then LineWidth = CharLineWidth
            Next iline
            Dim Lnew As Single
            Lnew = xcol(icol) + LineWidth + FF_Width
            xcol.Add(Lnew)
        Next icol

        printFont.Dispose()
    End Sub

    ''' <summary>
    ''' Dry run with DoPrint False from ypos 0, giving the height of the header block plus the first
    ''' result row.
    ''' </summary>
    Public Sub GetHeightOfHeaderPrint()
        HeaderPrintHeight = 0
        Dim ypos As Single = 0
        PrintTheHeader(ypos, False)
        PrintTheDataLines(ypos, False)
        HeaderPrintHeight = ypos

    End Sub

    ''' <summary>
    ''' Draws the labels in 10-point text from half a line down, then a rule across the table. Then
    ''' come the 9-point column header rows, a bottom rule and vertical lines at every xcol
    ''' boundary. Needs xcol already filled.
    ''' </summary>
    Public Sub PrintTheHeader(ByRef ypos As Single, ByVal DoPrint As Boolean)
        Dim xrite As Single = ev.MarginBounds.Left
        Dim printFont As New Font("Times New Roman", 10)
        Dim yspace As Single = 0
        Dim xpos As Single = 0
        Dim msg As String = ""
        Dim FF_width As Single

        Dim drawingtool As StringFormat = New StringFormat()
        FF_width = ev.Graphics.MeasureString("FF", printFont).Width

        Dim i, j As Integer
        j = HeaderLines.Count - 1
        i = 0
        Dim imax As Integer = HeaderLabels.Count - 1

        yspace = 1.0 * ev.Graphics.MeasureString("F", printFont).Height
        ypos += 0.5 * yspace


        For i = 0 To imax
            Dim strtxt As String = HeaderLabels(i)
            If (DoPrint) Then ev.Graphics.DrawString(strtxt, printFont, Brushes.Black, xrite, ypos, drawingtool)
            ypos += yspace
        Next i
        Dim currpen As New Pen(Color.Black, 1.0)
        Dim p1, p2 As Point
        p1.X = xcol(0)
        p1.Y = ypos
        p2.X = xcol(xcol.Count - 1)
        p2.Y = ypos
        If (DoPrint) Then ev.Graphics.DrawLine(currpen, p1, p2)
        printFont.Dispose()
        printFont = New Font("Times New Roman", 9)
        yspace = 1.0 * ev.Graphics.MeasureString("F", printFont).Height

        Dim lowypos As Single = ypos

        ypos += 0.1 * yspace

        If (j >= 0) Then
            Dim LineWidth As Single
            Dim ColumnTxt As String
            Dim ColumnAlign As String
            Dim LC As New LineColumns

            ' The bound j is read once when the loop starts, so reusing j as the column index
            ' below does not change how many header rows print.
            For i = 0 To j

                LC = HeaderLines(i)
                For j = 0 To LC.TheColumns.Count - 1
                    ColumnTxt = LC.TheColumns(j).ColumnText.Trim()
                    LineWidth = ev.Graphics.MeasureString(ColumnTxt, printFont).Width
                    ColumnAlign = LC.TheColumns(j).ColumnAlignment.Trim().ToUpper()


                    ' Centered example: boundaries 100 and 162 with text 30 wide give x = 131 - 15
                    ' = 116. LEFT and RIGHT inset by half the "FF" width.
                    xpos = (xcol(j) + xcol(j + 1)) / 2 - LineWidth / 2    ' default is center


                    Select Case (ColumnAlign)
                        Case "CENTER"
                            xpos = (xcol(j) + xcol(j + 1)) / 2 - LineWidth / 2
                        Case "LEFT"
                            xpos = xcol(j) + FF_width / 2
                        Case "RIGHT"
                            xpos = xcol(j + 1) - LineWidth - FF_width / 2
                    End Select

                    If (DoPrint) Then ev.Graphics.DrawString(ColumnTxt, printFont, Brushes.Black, xpos, ypos, drawingtool)
                Next j

                ypos += 1.1 * yspace
            Next i


            p1.X = xcol(0)
            p1.Y = ypos
            p2.X = xcol(xcol.Count - 1)
            p2.Y = ypos
            If (DoPrint) Then ev.Graphics.DrawLine(currpen, p1, p2)

            p1.X = xcol(0)
            p1.Y = ypos
            p2.X = xcol(xcol.Count - 1)
            p2.Y = ypos
            If (DoPrint) Then ev.Graphics.DrawLine(currpen, p1, p2)


            ' Vertical lines run from the label rule down to the bottom of the header rows, one
            ' per boundary.
            For j = 0 To xcol.Count - 1
                p1.X = xcol(j)
                p1.Y = lowypos
                p2.X = xcol(j)
                p2.Y = ypos
                If (DoPrint) Then ev.Graphics.DrawLine(currpen, p1, p2)
            Next j

        End If

        printFont.Dispose()
        drawingtool.Dispose()
        currpen.Dispose()
    End Sub


    ''' <summary>
    ''' In measuring mode only row 0 is measured. In print mode, rows resume after
    ''' lastDataLinePrinted. After each row, if ypos has passed the bottom margin and rows remain,
    ''' the index is saved and the method returns so the next page can continue. The crossing row is
    ''' still drawn whole.
    ''' </summary>
    Public Sub PrintTheDataLines(ByRef ypos As Single, ByVal DoPrint As Boolean)

        Dim ToPrint As Integer = 0

        Dim iResult As Integer


        ToPrint = ResultsLines.Count - 1
        If (Not DoPrint) Then
            If (ToPrint >= 0) Then
                PrintAResultLine(ypos, 0, DoPrint)
                Return
            End If
        Else
            If (ToPrint < 0) Then
                PrintDone = True
                Return
            End If

            For iResult = lastDataLinePrinted + 1 To ToPrint
                PrintAResultLine(ypos, iResult, DoPrint)
                If (ypos > ev.MarginBounds.Bottom And iResult < ToPrint) Then
                    lastDataLinePrinted = iResult
                    Return
                End If
            Next iResult

            PrintDone = True
        End If
    End Sub

    ''' <summary>
    ''' Each row advances ypos by 1.2 lines: a 0.1-line gap, then 1.1 lines for the text. A rule
    ''' goes under the row, and vertical lines span just that row.
    ''' </summary>
    Public Sub PrintAResultLine(ByRef ypos As Single, ByVal linenum As Integer, ByVal DoPrint As Boolean)
        Dim printFont As New Font("Times New Roman", 9)
        Dim yspace As Single = 0
        Dim xpos As Single = 0

        yspace = 1.0 * ev.Graphics.MeasureString("F", printFont).Height
        Dim drawingtool As StringFormat = New StringFormat()
        Dim currpen As New Pen(Color.Black, 1.0)

        Dim p1, p2 As Point

        Dim LineWidth As Single
        Dim val As Single = ev.Graphics.MeasureString("FF", printFont).Width


        Dim lowypos As Single = ypos
        Dim LC As New LineColumns
        Dim ColumnTxt As String
        Dim ColumnAlign As String


        ypos += 0.1 * yspace
        LC = ResultsLines(linenum)
        For j = 0 To LC.TheColumns.Count - 1
            ColumnTxt = LC.TheColumns(j).ColumnText.Trim()
            LineWidth = ev.Graphics.MeasureString(ColumnTxt, printFont).Width
            ColumnAlign = LC.TheColumns(j).ColumnAlignment.Trim().ToUpper()

            xpos = (xcol(j) + xcol(j + 1)) / 2 - LineWidth / 2    ' default is center

            Select Case (ColumnAlign)
                Case "CENTER"
                    xpos = (xcol(j) + xcol(j + 1)) / 2 - LineWidth / 2
                Case "LEFT"
                    xpos = xcol(j) + val / 2
                Case "RIGHT"
                    xpos = xcol(j + 1) - LineWidth - val / 2
            End Select

            If (DoPrint) Then ev.Graphics.DrawString(ColumnTxt, printFont, Brushes.Black, xpos, ypos, drawingtool)
        Next j

        ypos += 1.1 * yspace
        p1.X = xcol(0)
        p1.Y = ypos
        p2.X = xcol(xcol.Count - 1)
        p2.Y = ypos
        If (DoPrint) Then ev.Graphics.DrawLine(currpen, p1, p2)
        For j = 0 To xcol.Count - 1
            p1.X = xcol(j)
            p1.Y = lowypos
            p2.X = xcol(j)
            p2.Y = ypos
            If (DoPrint) Then ev.Graphics.DrawLine(currpen, p1, p2)
        Next j

        printFont.Dispose()
        drawingtool.Dispose()
        currpen.Dispose()
    End Sub

End Class
