''' <summary>
''' Prints culvert results as ruled tables into a page's PrintPageEventArgs, where each row is an
''' XSectionValues of cell strings. The caller sets ev and fills HeaderLabels, HeaderLines and
''' ResultsLines, then calls DeterimineTheColumns before anything that reads xcol.
''' GetHeightOfHeaderPrint does a dry run with DoPrint False to measure the space needed to start a
''' table. On each page, PrintTheHeader and then PrintTheDataLines draw the table, and
''' lastDataLinePrinted and PrintDone carry paging between pages. CulvertTypePrintDataGeneralDesign
''' repeats CulvertTypePrintData2 but can mark a failing value in red strikeout, while
''' CulvertTrailingLinesPrintData prints single left-aligned label lines.
''' </summary>
Class CulvertTrailingLinesPrintData
    Public TrailingLabels As New List(Of String)
    Public lastDataLinePrinted As Integer = -1
    Public PrintDone As Boolean = False
    Public ev As Printing.PrintPageEventArgs

    ''' <summary>
    ''' Draws TrailingLabels(linenum) at the left margin after a gap of 0.2 line heights for the
    ''' first label or 0.07 for later ones, then moves down one line height. With height 15 and ypos
    ''' 100, label 0 is drawn at 103 and ypos becomes 118.
    ''' </summary>
    Public Sub PrintAResultLine(ByRef ypos As Single, ByVal linenum As Integer)
        Dim f8 As New Font("Times New Roman", 9)
        Dim xWidth As Single = 0.0F
        Dim xLoc As Single = 0.0F
        Dim sf As New Drawing.StringFormat

        xWidth = 1.0F * ev.Graphics.MeasureString("F", f8).Height '  should use 1.0 (was 1.1)


        Dim aPen As New Pen(Color.Black)
        Dim leftMarg As Single
        Dim a As New XSectionValues
        leftMarg = ev.MarginBounds.Left

        If linenum = 0 Then
            ypos = ypos + 0.2 * xWidth
        Else
            ypos = ypos + 0.07 * xWidth


        End If


        xLoc = leftMarg
        Dim aVa As String
        aVa = TrailingLabels(linenum)

        ev.Graphics.DrawString(aVa, f8, Brushes.Black, xLoc, ypos, sf)
        ypos = ypos + xWidth
    End Sub
End Class
''' <summary>
''' One table row. Cell i is centred between xcol(i) and xcol(i + 1).
''' </summary>
Public Class XSectionValues
    Public ALine As New List(Of String)
End Class
Class CulvertTypePrintData2
    Public HeaderLines As New List(Of XSectionValues)
    Public ResultsLines As New List(Of XSectionValues)
    ''' <summary>
    ''' Column boundaries. There is one more entry than there are columns, and xcol(0) is the left
    ''' margin.
    ''' </summary>
    Public xcol As New List(Of Single)
    ''' <summary>
    ''' Index of the last result row drawn on an earlier page. It is -1 before any row is drawn, and
    ''' printing resumes at the next index.
    ''' </summary>
    Public lastDataLinePrinted As Integer = -1
    Public PrintDone As Boolean = False
    Public CulvertTypeIndex As Integer = 0
    Public ev As Printing.PrintPageEventArgs
    Public HeaderLabels As New List(Of String)
    Public PrintHeaderCount As Integer = 0
    Public HeaderPrintHeight As Single
    ''' <summary>
    ''' The column count comes from the first header row, or else from the first results row. Every
    ''' row must therefore have at least that many cells. Each column is as wide as its widest cell
    ''' in either list plus the width of "FF". With left margin 100, widest cells 40 and 60, and
    ''' padding 12, xcol becomes 100, 152, 224. With both lists empty, one column of padding width
    ''' is still made.
    ''' </summary>
    Public Sub DeterimineTheColumns()
        xcol = New List(Of Single)
        Dim xStart As Integer = HeaderLines.Count - 1
        Dim ncol As Integer = 0
        Dim yStart As Integer = ResultsLines.Count - 1
        If xStart >= 0 Then
            ncol = HeaderLines(0).ALine.Count - 1
        ElseIf yStart >= 0 Then
            ncol = ResultsLines(0).ALine.Count - 1
        End If
        Dim i, j As Integer
        Dim maxcolWidth, aWidth As Single
        'add extra pixels to column width
        Dim f8 As New Font("Times New Roman", 9)
        Dim delx As Single = ev.Graphics.MeasureString("FF", f8).Width
        xcol.Add(ev.MarginBounds.Left)

        For j = 0 To ncol
            maxcolWidth = 0.0

            For i = 0 To xStart
                aWidth = ev.Graphics.MeasureString(HeaderLines(i).ALine(j), f8).Width
                If aWidth > maxcolWidth Then
                    maxcolWidth = aWidth
                End If
            Next

            For i = 0 To yStart
                aWidth = ev.Graphics.MeasureString(ResultsLines(i).ALine(j), f8).Width
                If aWidth > maxcolWidth Then

                    maxcolWidth = aWidth
                End If
            Next
            Dim xp As Single = xcol(j) + maxcolWidth + delx
            xcol.Add(xp)
        Next j

    End Sub
    ''' <summary>
    ''' Runs the header and the first result row from y 0 without drawing. HeaderPrintHeight is then
    ''' the vertical space a table needs before it can start on a page. xcol must already be set.
    ''' </summary>
    Public Sub GetHeightOfHeaderPrint()
        HeaderPrintHeight = 0
        Dim yposL As Single = 0.0F
        PrintTheHeader(yposL, False)
        PrintTheDataLines(yposL, False)
        HeaderPrintHeight = yposL
    End Sub
    ''' <summary>
    ''' With DoPrint False, every ypos step still happens but nothing is drawn, which is what the
    ''' height measurement relies on. Labels use 10 pt after a half-line gap. Header rows use 9 pt
    ''' and each takes 1.1 line heights.
    ''' </summary>
    Public Sub PrintTheHeader(ByRef ypos As Single, ByVal DoPrint As Boolean)
        Dim x1 As Single = ev.MarginBounds.Left
        Dim f As New Font("Times New Roman", 10.0F)
        Dim xWid As Single = 0.0F
        Dim xLoc As Single = 0.0F
        Dim aVa As String = ""
        Dim sf As New Drawing.StringFormat
        Dim xEnd As Integer = HeaderLines.Count - 1
        Dim i As Integer = 0
        Dim Extra As Integer = HeaderLabels.Count - 1
        xWid = 1.0F * ev.Graphics.MeasureString("F", f).Height
        ypos = ypos + 0.5 * xWid
        For i = 0 To Extra
            Dim aLab As String = HeaderLabels(i)
            If DoPrint Then
                ev.Graphics.DrawString(aLab, f, Brushes.Black, x1, ypos, sf)
            End If
            ypos = ypos + xWid
        Next
        Dim aPen As New Pen(Color.Black)
        Dim Pt1, Pt2 As New Point
        Pt1.X = xcol(0)
        Pt1.Y = ypos
        Pt2.X = xcol(xcol.Count - 1)
        Pt2.Y = ypos
        If DoPrint Then
            ev.Graphics.DrawLine(aPen, Pt1, Pt2)
        End If

        f = New Font("Times New Roman", 9)
        xWid = 1.0F * ev.Graphics.MeasureString("F", f).Height
        Dim yb As Single = ypos
        ypos = ypos + 0.1 * xWid
        ' With no header rows, the method returns after the rule under the labels, so no closing
        ' rule or vertical lines are drawn.
        If xEnd < 0 Then Return
        Dim delx As Single = ev.Graphics.MeasureString("FF", f).Width
        Dim xWidth As Single

        Dim a As New XSectionValues
        For j As Integer = 0 To xEnd
            a = HeaderLines(j)
            'GET THE WIDTH OF THE VALUE
            For i = 0 To a.ALine.Count - 1
                xWidth = ev.Graphics.MeasureString(a.ALine(i).ToString, f).Width
                'capture the center points of the x range of interest
                xLoc = (xcol(i) + xcol(i + 1)) / 2 - xWidth / 2
                aVa = a.ALine(i).ToString.Trim


                If DoPrint Then
                    ev.Graphics.DrawString(aVa, f, Brushes.Black, xLoc, ypos, sf)
                End If

            Next
            ypos = ypos + 1.1 * xWid
        Next j
        Pt1.X = xcol(0)
        Pt1.Y = ypos
        Pt2.X = xcol(xcol.Count - 1)
        Pt2.Y = ypos
        If DoPrint Then
            ev.Graphics.DrawLine(aPen, Pt1, Pt2)
        End If
        Pt1.X = xcol(0)
        Pt1.Y = ypos
        Pt2.X = xcol(xcol.Count - 1)
        Pt2.Y = ypos
        If DoPrint Then
            ev.Graphics.DrawLine(aPen, Pt1, Pt2)
        End If

        ' Vertical rules run from yb, the rule under the labels, down to the rule below the last
        ' header row.
        For i = 0 To xcol.Count - 1
            Pt1.X = xcol(i)
            Pt1.Y = yb
            Pt2.X = xcol(i)
            Pt2.Y = ypos
            If DoPrint Then
                ev.Graphics.DrawLine(aPen, Pt1, Pt2)
            End If
        Next

    End Sub
    ''' <summary>
    ''' In a dry run only row 0 is processed, to size one data row. When printing, rows continue
    ''' from lastDataLinePrinted + 1. With no rows at all, the table is marked done.
    ''' </summary>
    Public Sub PrintTheDataLines(ByRef ypos As Single, ByVal DoPrint As Boolean)
        Dim nm1 As Integer = 0
        Dim i As Integer = 0
        nm1 = ResultsLines.Count - 1
        If DoPrint = False Then
            If nm1 >= 0 Then PrintAResultLine(ypos, 0, DoPrint)
            Return
        End If
        If nm1 < 0 Then
            PrintDone = True
            Return
        End If


        For i = lastDataLinePrinted + 1 To nm1


            PrintAResultLine(ypos, i, DoPrint)
            ' A row is drawn in full before this check, so the row that crosses the bottom margin
            ' stays on this page. Paging stops only if more rows remain, and if the last row
            ' crosses, PrintDone is still set.
            If ypos > ev.MarginBounds.Bottom Then
                If i < nm1 Then
                    lastDataLinePrinted = i

                    Return
                End If
            End If
        Next i

        PrintDone = True



    End Sub

    ''' <summary>
    ''' y2 keeps the row top for the vertical rules. The row then takes 0.1 line heights of gap plus
    ''' 1.1 for the text, so at height 15 it adds 18 to ypos. ALine must have no more cells than
    ''' xcol has columns, or xcol(i + 1) fails.
    ''' </summary>
    Public Sub PrintAResultLine(ByRef ypos As Single, ByVal linenum As Integer, ByVal DoPrint As Boolean)
        Dim f8 As New Font("Times New Roman", 9)
        Dim xWidth As Single = 0.0F
        Dim xLoc As Single = 0.0F
        Dim sf As New Drawing.StringFormat

        xWidth = 1.0F * ev.Graphics.MeasureString("F", f8).Height '  should use 1.0 (was 1.1)

        Dim Pt1, Pt2 As Point
        Dim aPen As New Pen(Color.Black)
        Dim x1, y2 As Single
        Dim a As New XSectionValues
        y2 = ypos
        ypos = ypos + 0.1 * xWidth
        a = ResultsLines(linenum)
        For i As Integer = 0 To a.ALine.Count - 1
            x1 = ev.Graphics.MeasureString(a.ALine(i).ToString, f8).Width
            xLoc = (xcol(i) + xcol(i + 1)) / 2 - x1 / 2
            Dim aVa As String = a.ALine(i).ToString.Trim
            If DoPrint Then
                ev.Graphics.DrawString(aVa, f8, Brushes.Black, xLoc, ypos, sf)
            End If
        Next i
        ypos = ypos + 1.1 * xWidth
        Pt1.X = xcol(0)
        Pt1.Y = ypos
        Pt2.X = xcol(xcol.Count - 1)
        Pt2.Y = ypos
        If DoPrint Then
            ev.Graphics.DrawLine(aPen, Pt1, Pt2)
        End If
        For i As Integer = 0 To xcol.Count - 1
            Pt1.X = xcol(i)
            Pt1.Y = y2
            Pt2.X = xcol(i)
            Pt2.Y = ypos
            If DoPrint Then
                ev.Graphics.DrawLine(aPen, Pt1, Pt2)
            End If
        Next i
    End Sub

End Class

''' <summary>
''' Same measuring, layout and paging as CulvertTypePrintData2. Its PrintAResultLine also checks one
''' column against AllowableHeadWaterElevation.
''' </summary>
Class CulvertTypePrintDataGeneralDesign
    Public HeaderLines As New List(Of XSectionValues)
    Public ResultsLines As New List(Of XSectionValues)
    Public xcol As New List(Of Single)
    Public lastDataLinePrinted As Integer = -1
    Public PrintDone As Boolean = False
    Public CulvertTypeIndex As Integer = 0
    Public ev As Printing.PrintPageEventArgs
    Public HeaderLabels As New List(Of String)
    Public PrintHeaderCount As Integer = 0
    Public HeaderPrintHeight As Single
    ''' <summary>
    ''' Compared as a number only when it passes IsNumeric. Otherwise no cell is marked.
    ''' </summary>
    Public AllowableHeadWaterElevation As String
    Public Sub DeterimineTheColumns()
        xcol = New List(Of Single)
        Dim xStart As Integer = HeaderLines.Count - 1
        Dim ncol As Integer = 0
        Dim yStart As Integer = ResultsLines.Count - 1
        If xStart >= 0 Then
            ncol = HeaderLines(0).ALine.Count - 1
        ElseIf yStart >= 0 Then
            ncol = ResultsLines(0).ALine.Count - 1
        End If
        Dim i, j As Integer
        Dim maxcolWidth, aWidth As Single
        'add extra pixels to column width
        Dim f8 As New Font("Times New Roman", 9)
        Dim delx As Single = ev.Graphics.MeasureString("FF", f8).Width
        xcol.Add(ev.MarginBounds.Left)

        For j = 0 To ncol
            maxcolWidth = 0.0

            For i = 0 To xStart
                aWidth = ev.Graphics.MeasureString(HeaderLines(i).ALine(j), f8).Width
                If aWidth > maxcolWidth Then
                    maxcolWidth = aWidth
                End If
            Next

            For i = 0 To yStart
                aWidth = ev.Graphics.MeasureString(ResultsLines(i).ALine(j), f8).Width
                If aWidth > maxcolWidth Then

                    maxcolWidth = aWidth
                End If
            Next
            Dim xp As Single = xcol(j) + maxcolWidth + delx
            xcol.Add(xp)
        Next j

    End Sub
    ''' <summary>
    ''' Dry run from y 0 without drawing, as in CulvertTypePrintData2. The check in PrintAResultLine
    ''' does not run here, because it sits under DoPrint.
    ''' </summary>
    Public Sub GetHeightOfHeaderPrint()
        HeaderPrintHeight = 0
        Dim yposL As Single = 0.0F
        PrintTheHeader(yposL, False)
        PrintTheDataLines(yposL, False)
        HeaderPrintHeight = yposL
    End Sub
    Public Sub PrintTheHeader(ByRef ypos As Single, ByVal DoPrint As Boolean)
        Dim x1 As Single = ev.MarginBounds.Left
        Dim f As New Font("Times New Roman", 10.0F)
        Dim xWid As Single = 0.0F
        Dim xLoc As Single = 0.0F
        Dim aVa As String = ""
        Dim sf As New Drawing.StringFormat
        Dim xEnd As Integer = HeaderLines.Count - 1
        Dim i As Integer = 0
        Dim Extra As Integer = HeaderLabels.Count - 1
        xWid = 1.0F * ev.Graphics.MeasureString("F", f).Height
        ypos = ypos + 0.5 * xWid
        For i = 0 To Extra
            Dim aLab As String = HeaderLabels(i)
            If DoPrint Then
                ev.Graphics.DrawString(aLab, f, Brushes.Black, x1, ypos, sf)
            End If
            ypos = ypos + xWid
        Next
        Dim aPen As New Pen(Color.Black)
        Dim Pt1, Pt2 As New Point
        Pt1.X = xcol(0)
        Pt1.Y = ypos
        Pt2.X = xcol(xcol.Count - 1)
        Pt2.Y = ypos
        If DoPrint Then
            ev.Graphics.DrawLine(aPen, Pt1, Pt2)
        End If

        f = New Font("Times New Roman", 9)
        xWid = 1.0F * ev.Graphics.MeasureString("F", f).Height
        Dim yb As Single = ypos
        ypos = ypos + 0.1 * xWid
        If xEnd < 0 Then Return
        Dim delx As Single = ev.Graphics.MeasureString("FF", f).Width
        Dim xWidth As Single

        Dim a As New XSectionValues
        For j As Integer = 0 To xEnd
            a = HeaderLines(j)
            'GET THE WIDTH OF THE VALUE
            For i = 0 To a.ALine.Count - 1
                xWidth = ev.Graphics.MeasureString(a.ALine(i).ToString, f).Width
                'capture the center points of the x range of interest
                xLoc = (xcol(i) + xcol(i + 1)) / 2 - xWidth / 2
                aVa = a.ALine(i).ToString.Trim


                If DoPrint Then
                    ev.Graphics.DrawString(aVa, f, Brushes.Black, xLoc, ypos, sf)
                End If

            Next
            ypos = ypos + 1.1 * xWid
        Next j
        Pt1.X = xcol(0)
        Pt1.Y = ypos
        Pt2.X = xcol(xcol.Count - 1)
        Pt2.Y = ypos
        If DoPrint Then
            ev.Graphics.DrawLine(aPen, Pt1, Pt2)
        End If
        Pt1.X = xcol(0)
        Pt1.Y = ypos
        Pt2.X = xcol(xcol.Count - 1)
        Pt2.Y = ypos
        If DoPrint Then
            ev.Graphics.DrawLine(aPen, Pt1, Pt2)
        End If

        For i = 0 To xcol.Count - 1
            Pt1.X = xcol(i)
            Pt1.Y = yb
            Pt2.X = xcol(i)
            Pt2.Y = ypos
            If DoPrint Then
                ev.Graphics.DrawLine(aPen, Pt1, Pt2)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Same paging rules as CulvertTypePrintData2: the row crossing the bottom margin is kept on
    ''' this page, and paging stops only while rows remain.
    ''' </summary>
    Public Sub PrintTheDataLines(ByRef ypos As Single, ByVal DoPrint As Boolean)
        Dim nm1 As Integer = 0
        Dim i As Integer = 0
        nm1 = ResultsLines.Count - 1
        If DoPrint = False Then
            If nm1 >= 0 Then PrintAResultLine(ypos, 0, DoPrint)
            Return
        End If
        If nm1 < 0 Then
            PrintDone = True
            Return
        End If


        For i = lastDataLinePrinted + 1 To nm1


            PrintAResultLine(ypos, i, DoPrint)
            If ypos > ev.MarginBounds.Bottom Then
                If i < nm1 Then
                    lastDataLinePrinted = i

                    Return
                End If
            End If
        Next i

        PrintDone = True



    End Sub

    Public Sub PrintAResultLine(ByRef ypos As Single, ByVal linenum As Integer, ByVal DoPrint As Boolean)
        Dim f8 As New Font("Times New Roman", 9)
        ' Used for cells that fail the check.
        Dim f8strikeout As New Font("Times New Roman", 9, FontStyle.Strikeout)
        Dim xWidth As Single = 0.0F
        Dim xLoc As Single = 0.0F
        Dim ValuePassesTheTest As Boolean = True
        Dim sf As New Drawing.StringFormat

        xWidth = 1.0F * ev.Graphics.MeasureString("F", f8).Height '  should use 1.0 (was 1.1)

        Dim Pt1, Pt2 As Point
        Dim aPen As New Pen(Color.Black)
        Dim x1, y2 As Single
        Dim a As New XSectionValues
        y2 = ypos
        ypos = ypos + 0.1 * xWidth
        a = ResultsLines(linenum)
        For ia As Integer = 0 To a.ALine.Count - 1
            x1 = ev.Graphics.MeasureString(a.ALine(ia).ToString, f8).Width
            xLoc = (xcol(ia) + xcol(ia + 1)) / 2 - x1 / 2
            Dim aVa As String = a.ALine(ia).ToString.Trim
            ValuePassesTheTest = True

            If DoPrint Then

                ' The check applies only to column 3 when CulvertTypeIndex is 3, and only if both
                ' strings are numeric. A value strictly above the allowed one fails. With an
                ' allowed value of 105.2, a cell of 106.0 is drawn red and struck out, while 105.2
                ' itself passes.
                If CulvertTypeIndex = 3 AndAlso ia = 3 Then

                    If IsNumeric(AllowableHeadWaterElevation) AndAlso IsNumeric(aVa) Then
                        If Convert.ToDouble(aVa) > Convert.ToDouble(AllowableHeadWaterElevation) Then ValuePassesTheTest = False
                    End If
                End If

                If ValuePassesTheTest Then
                    ev.Graphics.DrawString(aVa, f8, Brushes.Black, xLoc, ypos, sf)
                Else
                    ev.Graphics.DrawString(aVa, f8strikeout, Brushes.Red, xLoc, ypos, sf)
                End If
            End If
        Next ia
        ' Row spacing and rules match CulvertTypePrintData2, so a struck-out row has the same
        ' height as any other row.
        ypos = ypos + 1.1 * xWidth
        Pt1.X = xcol(0)
        Pt1.Y = ypos
        Pt2.X = xcol(xcol.Count - 1)
        Pt2.Y = ypos
        If DoPrint Then
            ev.Graphics.DrawLine(aPen, Pt1, Pt2)
        End If
        For i As Integer = 0 To xcol.Count - 1
            Pt1.X = xcol(i)
            Pt1.Y = y2
            Pt2.X = xcol(i)
            Pt2.Y = ypos
            If DoPrint Then
                ev.Graphics.DrawLine(aPen, Pt1, Pt2)
            End If
        Next i
    End Sub

End Class
