' Lays out standard culvert design results for printing or preview, and writes the same tables to
' a comma-separated text file. SendToPrinter and ExportEVTAZOStadardDesignResults each refill the
' shared CPD list with six CulvertTypePrintData entries, one per culvert type index 0 to 5. Each
' entry holds two header rows from GetHeaderLabels followed by result rows from
' GetCulvertDesignData. When printing, pd_BeginPrint resets each entry's progress, and the first
' pd_PrintPage call measures every table's columns before drawing the design parameters block.
' Later page calls resume the first unfinished type after its lastLinePrinted, so the six tables
' flow across pages in index order.
Option Compare Text

Imports System.Drawing.Printing

Module modPrintNORNETIAStandardDesign

    ''' <summary>
    ''' Used only by the export routine; it is opened there, written line by line, and closed at the
    ''' end.
    ''' </summary>
    Private objWriter As System.IO.StreamWriter

    Public Sub SendToPrinter(ByVal DoPreview As Boolean)

        ' The tables are rebuilt on each call and pd_BeginPrint resets the print state, so a second
        ' print starts from the first page with freshly measured columns.
        PrintCulvertTypeIndex = 0

        ' Replacing the list drops any progress or column edges left over from an earlier print or
        ' export.
        CPD = New List(Of CulvertTypePrintData)

        ' lastLinePrinted starts at 1 because rows 0 and 1 of AllLines are the two header rows, so
        ' row printing begins at index 2, the first result row.
        Dim NewCPD As New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 0
        NewCPD.lastLinePrinted = 1
        ' GetHeaderLabels must run first: it replaces AllLines with a new list holding the header
        ' rows. GetCulvertDesignData then appends to that list, so calling them in the other order
        ' would lose the result rows.
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        ' The same steps repeat for indexes 1 to 5, and the order entries are added to CPD is the
        ' order the tables appear on paper.
        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 1
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 2
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 3
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 4
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 5
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        ' Any failure while setting up or printing, such as a printer name that cannot be used, is
        ' reported in a message box and not rethrown.
        Try
            Dim Pd As New PrintDocument
            ' SelectedPrinter comes from elsewhere in the program and picks the target device for
            ' both preview and print.
            Pd.PrinterSettings.PrinterName = SelectedPrinter
            ' BeginPrint must be wired up as well as PrintPage, because the page handler relies on
            ' the reset it performs before the first page.
            AddHandler Pd.PrintPage, AddressOf pd_PrintPage
            AddHandler Pd.BeginPrint, AddressOf pd_BeginPrint
            If DoPreview = True Then
                ' The preview dialog runs the document's print events itself to render pages, and
                ' printing from inside the dialog runs them again; pd_BeginPrint makes each run
                ' start clean.
                Dim ppvw As New PrintPreviewDialog
                ppvw.Document = Pd
                ppvw.ShowDialog()
                ppvw.Dispose()
            Else
                ' Sends the document directly to the printer, firing BeginPrint once and then
                ' PrintPage until a page leaves HasMorePages False.
                Pd.Print()
            End If
            Pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs at the start of every print or preview pass and puts all per-type progress back to its
    ''' starting state, so a repeated pass lays out the same pages again.
    ''' </summary>
    Private Sub pd_BeginPrint(sender As Object, e As PrintEventArgs)
        ' Makes the next page call re-measure columns and redraw the design parameters block.
        FirstPage = True
        lastlineprinted = 1
        For Each TypeD In CPD
            ' Back to 1 so rows resume at index 2; PrintHeaderCount at 0 means the next title has
            ' no continued suffix.
            TypeD.lastLinePrinted = 1
            TypeD.PrintDone = False
            TypeD.PrintHeaderCount = 0
        Next
    End Sub

    ''' <summary>
    ''' Module-level rows for the design parameters block (labels, units, values). It is replaced
    ''' whenever GetDesignParametersHeaderLines is called, by printing or by export.
    ''' </summary>
    Private AllLines As New List(Of XSectionValues)
    ''' <summary>
    ''' Column boundaries for the design parameters block: the left margin followed by one right
    ''' edge per column.
    ''' </summary>
    Private xcol As New List(Of Single)
    Private lastlineprinted As Integer
    Private FirstPage As Boolean
    ''' <summary>
    ''' Height the design parameters block took on the first page; pd_PrintPage treats it as the
    ''' least free space needed before starting another culvert table.
    ''' </summary>
    Private MinDistanceToEnd As Single
    Private PrintCulvertTypeIndex As Integer
    ''' <summary>
    ''' One entry per culvert type, filled by SendToPrinter or the export routine, whichever ran
    ''' last, and read by the page handler.
    ''' </summary>
    Private CPD As New List(Of CulvertTypePrintData)

    ''' <summary>
    ''' Holds one culvert type's table rows together with its column edges and its progress across
    ''' pages.
    ''' </summary>
    Public Class CulvertTypePrintData
        ''' <summary>
        ''' Rows 0 and 1 are header rows; rows from index 2 on are result rows, or one blank row
        ''' when the type has no results.
        ''' </summary>
        Public AllLines As New List(Of XSectionValues)
        ''' <summary>
        ''' Filled by DeterimineTheColumns, with one more entry than the row has cells.
        ''' </summary>
        Public xcol As New List(Of Single)
        ''' <summary>
        ''' Index of the last row already drawn; the next page continues from the row after it.
        ''' </summary>
        Public lastLinePrinted As Integer = 0
        Public PrintDone As Boolean = False
        Public CulvertTypeIndex As Integer = 0
        ''' <summary>
        ''' Must be set to the current page's event args before DeterimineTheColumns is called,
        ''' because measuring uses its Graphics and margins.
        ''' </summary>
        Public ev As PrintPageEventArgs
        Public HeaderLabel As String = ""
        ''' <summary>
        ''' Number of times this type's title has been drawn; any value above zero makes the title
        ''' end in continued.
        ''' </summary>
        Public PrintHeaderCount As Integer = 0

        ''' <summary>
        ''' Computes the x position of every column boundary in this type's table from the widest
        ''' text in each column. The first row fixes the column count, so every row must have at
        ''' least that many cells.
        ''' </summary>
        Public Sub DeterimineTheColumns()
            Dim TotalCount As Integer
            Dim widest As Single
            Dim Thiswidth As Single

            xcol = New List(Of Single)
            TotalCount = AllLines.Count - 1
            ' The first header row sets how many columns are measured; a row with fewer cells
            ' would fail when indexed here.
            Dim LongestRow As Integer = AllLines(0).ALine.Count - 1
            Dim linecounter As Integer = 0
            Dim columncounter As Integer = 0
            Dim F1 As New Font("Times New Roman", 9)

            ' Width of two characters, added to every column as padding between text and the
            ' vertical rules.
            Dim TC As Single = ev.Graphics.MeasureString("FF", F1).Width

            ' The first boundary is the left page margin, and each later boundary is built from
            ' the one before it.
            xcol.Add(ev.MarginBounds.Left)
            For columncounter = 0 To LongestRow
                widest = 0
                For linecounter = 0 To TotalCount
                    Thiswidth = ev.Graphics.MeasureString(AllLines(linecounter).ALine(columncounter), F1).Width
                    If Thiswidth > widest Then
                        widest = Thiswidth
                    End If
                Next
                ' For example, with a left margin of 100, a widest cell of 50 and padding of 12,
                ' the second boundary is 162, and the next column is measured from there.
                Dim tmp As Single = xcol(columncounter) + widest + TC
                xcol.Add(tmp)
            Next
            F1.Dispose()
        End Sub

    End Class

    ''' <summary>
    ''' Draws one page. The first call also fixes every table's column edges and draws the design
    ''' parameters block. Each call then walks the culvert types in order, skipping finished ones,
    ''' and stops with HasMorePages True when the page runs out.
    ''' </summary>
    Private Sub pd_PrintPage(sender As Object, ev As PrintPageEventArgs)
        Dim ypos As Single

        ypos = ev.MarginBounds.Top

        ' The site header is drawn at the top of every page, before anything else.
        Call PrintSiteIDHeader(ypos, ev)

        ' Column widths need a real page's Graphics to measure text, so they are worked out on the
        ' first page and kept for the later pages.
        If FirstPage = True Then
            ' Every type is measured up front, even those that will print on later pages, so a
            ' table keeps the same column edges on every page.
            For Each TypeD In CPD
                TypeD.ev = ev
                TypeD.DeterimineTheColumns()
            Next
            ' Passed ByRef, so the module-level AllLines is replaced by the three new rows.
            Call GetDesignParametersHeaderLines(AllLines)

            Call GetColumnSpacing(xcol, AllLines, ev)

            Dim TY3 As Single = ypos
            Call PrintDesignParametersHeader(ypos, xcol, AllLines, ev)

            ' The block's height is stored before FirstPage is cleared, so later pages still use
            ' it as the minimum room check.
            MinDistanceToEnd = ypos - TY3
        End If

        If FirstPage = True Then FirstPage = False

        Dim cti As Integer
        Dim li As Integer
        Dim sTitle As String

        Dim LastI As Integer = CPD.Count - 1
        cti = 0
        ' Cleared up front so that a page finishing the last unfinished type ends the job.
        ev.HasMorePages = False
        For cti = 0 To LastI
            If CPD(cti).PrintDone = False Then
                ' A type's table is not started unless at least the parameter block's height is
                ' left. For example, with ypos 920, a needed height of 100 and a bottom margin of
                ' 1000, 1020 exceeds 1000, so the type moves whole to the next page.
                If ypos + MinDistanceToEnd > ev.MarginBounds.Bottom Then
                    ev.HasMorePages = True
                    Exit Sub
                End If

                ' A type whose title has already been drawn is resuming after a page break, so its
                ' title gets the continued suffix.
                If CPD(cti).PrintHeaderCount > 0 Then
                    sTitle = CPD(cti).HeaderLabel & " (continued)"
                Else
                    sTitle = CPD(cti).HeaderLabel
                End If

                Call PrintCulvertTypeHeader(sTitle, ypos, CPD(cti).xcol, CPD(cti).AllLines, ev)
                ' Counted after drawing, so the first title for a type has no suffix and every
                ' later one does.
                CPD(cti).PrintHeaderCount = CPD(cti).PrintHeaderCount + 1

                Dim XS As Integer = CPD(cti).AllLines.Count - 1
                ' Starts at the row after the last one drawn: index 2 on the first page, or for
                ' example 26 after a break that saved 25.
                For li = CPD(cti).lastLinePrinted + 1 To XS
                    Call PrintCulvertDesignResultRow(ypos, CPD(cti).xcol, CPD(cti).AllLines(li), ev)
                    ' The row is drawn before the check, so the row that crosses the bottom margin
                    ' still appears on this page, reaching into the margin.
                    If ypos > ev.MarginBounds.Bottom Then
                        ' If the crossing row is the last one, the type is allowed to finish on
                        ' this page instead of leaving an empty continuation.
                        If li < XS Then
                            ev.HasMorePages = True
                            ' Saves the row just drawn so the next page starts at the one after
                            ' it, with no row repeated or skipped.
                            CPD(cti).lastLinePrinted = li
                            Exit Sub
                        End If
                    End If
                Next
                ' Reached only when every row fit or the last row crossed the margin; the loop
                ' then goes on to the next type on the same page.
                CPD(cti).PrintDone = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces the caller's list with three five-cell rows: labels, units, and the current values
    ''' taken from the design form. Five cells give six column boundaries once GetColumnSpacing
    ''' runs.
    ''' </summary>
    Private Sub GetDesignParametersHeaderLines(ByRef AllLines As List(Of XSectionValues))
        AllLines = New List(Of XSectionValues)

        Dim TheseLines As New XSectionValues
        TheseLines.ALine.Add("Q")
        TheseLines.ALine.Add("H-Minimum")
        TheseLines.ALine.Add("H-Maximum")
        TheseLines.ALine.Add("Multiple")
        TheseLines.ALine.Add("Inlet Invert")
        AllLines.Add(TheseLines)

        TheseLines = New XSectionValues
        TheseLines.ALine.Add("(ft^3/s)")
        TheseLines.ALine.Add("(feet)")
        TheseLines.ALine.Add("(feet)")
        TheseLines.ALine.Add("Barrels")
        TheseLines.ALine.Add("Elev.(feet)")
        AllLines.Add(TheseLines)

        TheseLines = New XSectionValues

        ' Values are read from the form's text boxes when this runs, so the printout and export
        ' show what is entered at that moment.
        TheseLines.ALine.Add(frmNORNETIAStandardDesigns1.txtTotalQ.Text.Trim)
        TheseLines.ALine.Add(frmNORNETIAStandardDesigns1.txtHMin.Text.Trim)
        TheseLines.ALine.Add(frmNORNETIAStandardDesigns1.txtHMax.Text.Trim)
        ' The checkbox state is shown as YES or NO under the Multiple Barrels column.
        If frmNORNETIAStandardDesigns1.chkIncludeMultipleBarrels.Checked = True Then
            TheseLines.ALine.Add("YES")
        Else
            TheseLines.ALine.Add("NO")
        End If

        TheseLines.ALine.Add(frmNORNETIAStandardDesigns1.txtInletInvertElev.Text.Trim)

        AllLines.Add(TheseLines)

    End Sub

    ''' <summary>
    ''' Works out column boundaries for the given rows in the same way as DeterimineTheColumns, for
    ''' lists that are not held in a CulvertTypePrintData. XCol is ByRef and replaced, so the
    ''' caller's variable ends up holding the new list.
    ''' </summary>
    Public Sub GetColumnSpacing(ByRef XCol As List(Of Single), ByRef AllLines As List(Of XSectionValues), ev As PrintPageEventArgs)
        Dim TotalCount As Integer
        Dim widest As Single
        Dim Thiswidth As Single

        XCol = New List(Of Single)
        TotalCount = AllLines.Count - 1
        ' The first row's cell count sets the number of columns; every other row must have at
        ' least as many cells.
        Dim LongestRow As Integer = AllLines(0).ALine.Count - 1
        Dim linecounter As Integer = 0
        Dim columncounter As Integer = 0
        Dim F1 As New Font("Times New Roman", 9)

        Dim TC As Single = ev.Graphics.MeasureString("FF", F1).Width

        ' Boundaries begin at the left margin, so drawing routines can centre text between XCol(j)
        ' and XCol(j + 1).
        XCol.Add(ev.MarginBounds.Left)
        For columncounter = 0 To LongestRow
            widest = 0
            For linecounter = 0 To TotalCount
                Thiswidth = ev.Graphics.MeasureString(AllLines(linecounter).ALine(columncounter), F1).Width
                If Thiswidth > widest Then
                    widest = Thiswidth
                End If
            Next
            Dim tmp As Single = XCol(columncounter) + widest + TC
            XCol.Add(tmp)
        Next
        F1.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the title, a rule under it, the label and unit rows, a rule, the values row, a closing
    ''' rule and a vertical rule at every boundary, moving ypos down as it goes. It expects exactly
    ''' three rows in AllLines and boundaries from GetColumnSpacing.
    ''' </summary>
    Private Sub PrintDesignParametersHeader(ByRef ypos As Single, ByRef XCol As List(Of Single), ByRef AllLines As List(Of XSectionValues), ev As PrintPageEventArgs)
        Dim xpos As Single
        Dim SF As New StringFormat

        xpos = ev.MarginBounds.Left

        Dim F1 As New Font("Times New Roman", 10)
        Dim LineHeight As Single = 0
        Dim charWidth As Single = 0

        LineHeight = ev.Graphics.MeasureString("F", F1).Height
        ' Leaves most of a line of space above the title before drawing it.
        ypos += LineHeight * 0.8

        Dim TL As String

        TL = "IA DOT STANDARD DESIGNS"

        ev.Graphics.DrawString(TL, F1, Brushes.Black, xpos, ypos, SF)
        ypos += LineHeight

        ' This rule spans the full table width, from the first boundary to the last.
        Dim P1 As New Pen(Color.Black, 1)
        Dim P2 As New Point
        P2.X = XCol(0)
        P2.Y = ypos
        Dim P3 As New Point
        P3.X = XCol(XCol.Count - 1)
        P3.Y = ypos
        ev.Graphics.DrawLine(P1, P2, P3)

        F1.Dispose()
        F1 = New Font("Times New Roman", 9)

        LineHeight = ev.Graphics.MeasureString("F", F1).Height

        ' Remembers where the grid starts so the vertical rules can run from just under the title
        ' down to the bottom of the block.
        Dim oldypos As Single = ypos
        ypos += LineHeight * 0.1
        charWidth = ev.Graphics.MeasureString("FF", F1).Width

        Dim TheseLines As New XSectionValues
        Dim j As Integer
        Dim TW As Single
        Dim TX As Single

        Dim i As Integer
        ' Rows 0 and 1 are the label and unit rows; a rule separates them from the values row
        ' below.
        For i = 0 To 1
            TheseLines = AllLines(i)
            For j = 0 To TheseLines.ALine.Count - 1
                TW = ev.Graphics.MeasureString(TheseLines.ALine(j).ToString, F1).Width
                ' Centres each cell between its two boundaries. For example, boundaries 100 and
                ' 200 with text 40 wide give an x of 150 minus 20, which is 130.
                TX = (XCol(j) + XCol(j + 1)) / 2 - TW / 2
                TL = TheseLines.ALine(j).ToString.Trim
                ev.Graphics.DrawString(TL, F1, Brushes.Black, TX, ypos, SF)
            Next
            ypos += LineHeight * 1.1
        Next
        ' Draws the rule between the unit row and the values row.
        P2.X = XCol(0)
        P2.Y = ypos
        P3.X = XCol(XCol.Count - 1)
        P3.Y = ypos
        ev.Graphics.DrawLine(P1, P2, P3)

        ypos += LineHeight * 0.1

        ' Row 2 holds the values entered on the form.
        i = 2
        TheseLines = AllLines(i)
        For j = 0 To TheseLines.ALine.Count - 1
            TW = ev.Graphics.MeasureString(TheseLines.ALine(j).ToString, F1).Width
            TX = (XCol(j) + XCol(j + 1)) / 2 - TW / 2
            TL = TheseLines.ALine(j).ToString.Trim
            ev.Graphics.DrawString(TL, F1, Brushes.Black, TX, ypos, SF)
        Next


        ypos += LineHeight * 1.1

        P2.X = XCol(0)
        P2.Y = ypos
        P3.X = XCol(XCol.Count - 1)
        P3.Y = ypos
        ev.Graphics.DrawLine(P1, P2, P3)
        ' One vertical rule per boundary, including both outer edges, closes the grid from the
        ' title rule to the bottom rule.
        For j = 0 To XCol.Count - 1
            P2.X = XCol(j)
            P2.Y = oldypos
            P3.X = XCol(j)
            P3.Y = ypos
            ev.Graphics.DrawLine(P1, P2, P3)
        Next
        F1.Dispose()
        P1.Dispose()
        SF.Dispose()

    End Sub

    ''' <summary>
    ''' Sets the title for a culvert type index and replaces the caller's list with its two header
    ''' rows. Types 1 and 3 have seven columns, with a single size column; the others have eight,
    ''' with two size columns. An index outside 0 to 5 leaves the list empty and the title
    ''' unchanged.
    ''' </summary>
    Public Sub GetHeaderLabels(ByRef HeaderLabel As String, ByRef CulvertNum As Integer, ByRef TheseLines As List(Of XSectionValues))
        TheseLines = New List(Of XSectionValues)
        Dim S As XSectionValues
        ' The result rows from GetCulvertDesignData are placed under these labels by position, so
        ' each case's cell count must match the columns of the matching results table.
        Select Case CulvertNum
            Case 0
                HeaderLabel = "Concrete Box"
                S = New XSectionValues
                S.ALine.Add("Selected")
                S.ALine.Add("Number of")
                S.ALine.Add("Width")
                S.ALine.Add("Height")
                S.ALine.Add("H")
                S.ALine.Add("")
                S.ALine.Add("HWi")
                S.ALine.Add("HWi Elev.")
                TheseLines.Add(S)
                S = New XSectionValues
                S.ALine.Add("Design")
                S.ALine.Add("Barrels")
                S.ALine.Add("(feet)")
                S.ALine.Add("(feet)")
                S.ALine.Add("(feet)")
                S.ALine.Add("HWi/D")
                S.ALine.Add("(feet)")
                S.ALine.Add("(feet)")
                TheseLines.Add(S)
            ' Seven cells here, against eight for the box and arch types.
            Case 1
                HeaderLabel = "Concrete Pipe"
                S = New XSectionValues
                S.ALine.Add("Selected")
                S.ALine.Add("Number of")
                S.ALine.Add("Diameter")
                S.ALine.Add("H")
                S.ALine.Add("")
                S.ALine.Add("HWi")
                S.ALine.Add("HWi Elev.")
                TheseLines.Add(S)
                S = New XSectionValues
                S.ALine.Add("Design")
                S.ALine.Add("Barrels")
                S.ALine.Add("(inches)")
                S.ALine.Add("(feet)")
                S.ALine.Add("HWi/D")
                S.ALine.Add("(feet)")
                S.ALine.Add("(feet)")
                TheseLines.Add(S)
            Case 2
                HeaderLabel = "Concrete Pipe Arch"
                S = New XSectionValues
                S.ALine.Add("Selected")
                S.ALine.Add("Number of")
                S.ALine.Add("Span")
                S.ALine.Add("Rise")
                S.ALine.Add("H")
                S.ALine.Add("")
                S.ALine.Add("HWi")
                S.ALine.Add("HWi Elev.")
                TheseLines.Add(S)
                S = New XSectionValues
                S.ALine.Add("Design")
                S.ALine.Add("Barrels")
                S.ALine.Add("(inches)")
                S.ALine.Add("(inches)")
                S.ALine.Add("(feet)")
                S.ALine.Add("HWi/D")
                S.ALine.Add("(feet)")
                S.ALine.Add("(feet)")
                TheseLines.Add(S)
            Case 3
                HeaderLabel = "Corrugated Metal Pipe"
                S = New XSectionValues
                S.ALine.Add("Selected")
                S.ALine.Add("Number of")
                S.ALine.Add("Diameter")
                S.ALine.Add("H")
                S.ALine.Add("")
                S.ALine.Add("HWi")
                S.ALine.Add("HWi Elev.")
                TheseLines.Add(S)
                S = New XSectionValues
                S.ALine.Add("Design")
                S.ALine.Add("Barrels")
                S.ALine.Add("(inches)")
                S.ALine.Add("(feet)")
                S.ALine.Add("HWi/D")
                S.ALine.Add("(feet)")
                S.ALine.Add("(feet)")
                TheseLines.Add(S)
            Case 4
                HeaderLabel = "Steel Pipe Arch (2-2/3"" by 1/2"" corrugations)"
                S = New XSectionValues
                S.ALine.Add("Selected")
                S.ALine.Add("Number of")
                S.ALine.Add("Span")
                S.ALine.Add("Rise")
                S.ALine.Add("H")
                S.ALine.Add("")
                S.ALine.Add("HWi")
                S.ALine.Add("HWi Elev.")
                TheseLines.Add(S)
                S = New XSectionValues
                S.ALine.Add("Design")
                S.ALine.Add("Barrels")
                S.ALine.Add("(inches)")
                S.ALine.Add("(inches)")
                S.ALine.Add("(feet)")
                S.ALine.Add("HWi/D")
                S.ALine.Add("(feet)")
                S.ALine.Add("(feet)")
                TheseLines.Add(S)
            Case 5
                HeaderLabel = "Steel Pipe Arch (3"" by 1"" or 5"" by 1"" corrugations)"
                S = New XSectionValues
                S.ALine.Add("Selected")
                S.ALine.Add("Number of")
                S.ALine.Add("Span")
                S.ALine.Add("Rise")
                S.ALine.Add("H")
                S.ALine.Add("")
                S.ALine.Add("HWi")
                S.ALine.Add("HWi Elev.")
                TheseLines.Add(S)
                S = New XSectionValues
                S.ALine.Add("Design")
                S.ALine.Add("Barrels")
                S.ALine.Add("(inches)")
                S.ALine.Add("(inches)")
                S.ALine.Add("(feet)")
                S.ALine.Add("HWi/D")
                S.ALine.Add("(feet)")
                S.ALine.Add("(feet)")
                TheseLines.Add(S)
        End Select

    End Sub

    ''' <summary>
    ''' Appends one row of text per record in the results table for the given culvert type. The
    ''' first field becomes a marker of whether that design is selected, and every other field is
    ''' written as text. When the table has no records, one blank row with the header's cell count
    ''' is added so the table still prints with its grid.
    ''' </summary>
    Public Sub GetCulvertDesignData(ByRef CulvertNum As Integer, ByRef TheseLines As List(Of XSectionValues))
        Dim TotalColumns As Integer = 0
        Dim m As Integer = 0
        Dim n As Integer = 0
        Dim FieldValue As String = 0

        Dim sDataRow As DataRow
        Dim S As XSectionValues

        Select Case CulvertNum
            Case 0              'Box
                ' The blank row gets eight cells to match the eight box header cells, so column
                ' measuring and centring stay within range.
                If NORNETIAStandardDesignsForConcreteBoxDT.Rows.Count < 1 Then
                    S = New XSectionValues
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    TheseLines.Add(S)
                    Exit Sub
                End If

                ' The results row gets every data table column, so the table's column count has to
                ' match the header row's cell count.
                TotalColumns = NORNETIAStandardDesignsForConcreteBoxDT.Columns.Count - 1
                For m = 0 To NORNETIAStandardDesignsForConcreteBoxDT.Rows.Count - 1
                    S = New XSectionValues

                    sDataRow = NORNETIAStandardDesignsForConcreteBoxDT.Rows(m)
                    For n = 0 To TotalColumns
                        FieldValue = sDataRow(n).ToString
                        ' Column 0 holds the selection flag: FALSE becomes a blank cell, and any
                        ' other value becomes >>> to mark the chosen design.
                        If n = 0 Then
                            If FieldValue.Trim.ToUpper = "FALSE" Then
                                FieldValue = ""
                            Else
                                FieldValue = ">>>"
                            End If
                        End If
                        S.ALine.Add(FieldValue)
                    Next
                    TheseLines.Add(S)
                Next
            ' Seven blank cells here, matching the seven pipe header cells.
            Case 1              'Pipe
                If NORNETIAStandardDesignsForConcretePipeDT.Rows.Count < 1 Then
                    S = New XSectionValues
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    TheseLines.Add(S)
                    Exit Sub
                End If

                TotalColumns = NORNETIAStandardDesignsForConcretePipeDT.Columns.Count - 1
                For m = 0 To NORNETIAStandardDesignsForConcretePipeDT.Rows.Count - 1
                    S = New XSectionValues

                    sDataRow = NORNETIAStandardDesignsForConcretePipeDT.Rows(m)
                    For n = 0 To TotalColumns
                        FieldValue = sDataRow(n).ToString
                        If n = 0 Then
                            If FieldValue.Trim.ToUpper = "FALSE" Then
                                FieldValue = ""
                            Else
                                FieldValue = ">>>"
                            End If
                        End If
                        S.ALine.Add(FieldValue)
                    Next
                    TheseLines.Add(S)
                Next

            Case 2          'Pipe Arch
                If NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Count < 1 Then
                    S = New XSectionValues
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    TheseLines.Add(S)
                    Exit Sub
                End If

                TotalColumns = NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Count - 1
                For m = 0 To NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Count - 1
                    S = New XSectionValues

                    sDataRow = NORNETIAStandardDesignsForConcretePipeArchDT.Rows(m)
                    For n = 0 To TotalColumns
                        FieldValue = sDataRow(n).ToString
                        If n = 0 Then
                            If FieldValue.Trim.ToUpper = "FALSE" Then
                                FieldValue = ""
                            Else
                                FieldValue = ">>>"
                            End If
                        End If
                        S.ALine.Add(FieldValue)
                    Next
                    TheseLines.Add(S)
                Next
            ' Like concrete pipe, this type uses seven cells for both the blank row and the
            ' header.
            Case 3          'Metal Pipe
                If NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Count < 1 Then
                    S = New XSectionValues
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    TheseLines.Add(S)
                    Exit Sub
                End If

                TotalColumns = NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Count - 1
                For m = 0 To NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Count - 1
                    S = New XSectionValues

                    sDataRow = NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows(m)
                    For n = 0 To TotalColumns
                        FieldValue = sDataRow(n).ToString
                        If n = 0 Then
                            If FieldValue.Trim.ToUpper = "FALSE" Then
                                FieldValue = ""
                            Else
                                FieldValue = ">>>"
                            End If
                        End If
                        S.ALine.Add(FieldValue)
                    Next
                    TheseLines.Add(S)
                Next
            Case 4          'steel pipe arch (2-2/3" by 1/2" corrugations)
                If NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Count < 1 Then
                    S = New XSectionValues
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    TheseLines.Add(S)
                    Exit Sub
                End If

                TotalColumns = NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Count - 1
                For m = 0 To NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Count - 1
                    S = New XSectionValues

                    sDataRow = NORNETIAStandardDesignsForSteelPipeArchDT.Rows(m)
                    For n = 0 To TotalColumns
                        FieldValue = sDataRow(n).ToString
                        If n = 0 Then
                            If FieldValue.Trim.ToUpper = "FALSE" Then
                                FieldValue = ""
                            Else
                                FieldValue = ">>>"
                            End If
                        End If
                        S.ALine.Add(FieldValue)
                    Next
                    TheseLines.Add(S)
                Next
            Case 5          'steel pipe arch (3" by 1" or 5" by 1" corrugations)
                If NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Count < 1 Then
                    S = New XSectionValues
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    S.ALine.Add("")
                    TheseLines.Add(S)
                    Exit Sub
                End If

                TotalColumns = NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Count - 1
                For m = 0 To NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Count - 1
                    S = New XSectionValues

                    sDataRow = NORNETIAStandardDesignsForSteelPipeArch2DT.Rows(m)
                    For n = 0 To TotalColumns
                        FieldValue = sDataRow(n).ToString
                        If n = 0 Then
                            If FieldValue.Trim.ToUpper = "FALSE" Then
                                FieldValue = ""
                            Else
                                FieldValue = ">>>"
                            End If
                        End If
                        S.ALine.Add(FieldValue)
                    Next
                    TheseLines.Add(S)
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Draws one culvert type's title, a rule, its two header rows, a closing rule and vertical
    ''' rules at every boundary, moving ypos below the header. Only rows 0 and 1 of AllLines are
    ''' read; the result rows are drawn separately, one at a time, by the page handler.
    ''' </summary>
    Public Sub PrintCulvertTypeHeader(HeaderLabel As String, ByRef ypos As Single, ByRef XCol As List(Of Single), ByRef AllLines As List(Of XSectionValues), ev As PrintPageEventArgs)
        Dim xpos As Single
        Dim SF As New StringFormat

        xpos = ev.MarginBounds.Left

        Dim F1 As New Font("Times New Roman", 10)
        Dim LineHeight As Single = 0
        Dim charWidth As Single = 0

        LineHeight = ev.Graphics.MeasureString("F", F1).Height
        ' The same spacing as the parameters block, so every table title sits the same distance
        ' below what came before it.
        ypos += LineHeight * 0.8

        Dim TL As String

        TL = HeaderLabel

        ev.Graphics.DrawString(TL, F1, Brushes.Black, xpos, ypos, SF)
        ypos += LineHeight

        Dim P1 As New Pen(Color.Black, 1)
        Dim P2 As New Point
        P2.X = XCol(0)
        P2.Y = ypos
        Dim P3 As New Point
        P3.X = XCol(XCol.Count - 1)
        P3.Y = ypos
        ev.Graphics.DrawLine(P1, P2, P3)

        F1.Dispose()
        F1 = New Font("Times New Roman", 9)

        LineHeight = ev.Graphics.MeasureString("F", F1).Height

        Dim oldypos As Single = ypos
        ypos += LineHeight * 0.1
        charWidth = ev.Graphics.MeasureString("FF", F1).Width

        Dim TheseLines As New XSectionValues
        Dim j As Integer
        Dim TW As Single
        Dim TX As Single

        Dim i As Integer
        ' Both header rows are centred between the boundaries given by this type's xcol.
        For i = 0 To 1
            TheseLines = AllLines(i)
            For j = 0 To TheseLines.ALine.Count - 1
                TW = ev.Graphics.MeasureString(TheseLines.ALine(j).ToString, F1).Width
                TX = (XCol(j) + XCol(j + 1)) / 2 - TW / 2
                TL = TheseLines.ALine(j).ToString.Trim
                ev.Graphics.DrawString(TL, F1, Brushes.Black, TX, ypos, SF)
            Next
            ypos += LineHeight * 1.1
        Next
        P2.X = XCol(0)
        P2.Y = ypos
        P3.X = XCol(XCol.Count - 1)
        P3.Y = ypos
        ev.Graphics.DrawLine(P1, P2, P3)
        P2.X = XCol(0)
        P2.Y = ypos
        P3.X = XCol(XCol.Count - 1)
        P3.Y = ypos
        ev.Graphics.DrawLine(P1, P2, P3)
        ' The vertical rules start at the rule under the title, so the header grid joins the title
        ' rule.
        For j = 0 To XCol.Count - 1
            P2.X = XCol(j)
            P2.Y = oldypos
            P3.X = XCol(j)
            P3.Y = ypos
            ev.Graphics.DrawLine(P1, P2, P3)
        Next
        F1.Dispose()
        P1.Dispose()
        SF.Dispose()

    End Sub

    ''' <summary>
    ''' Draws one result row centred in its columns, a rule under it and vertical rules down its own
    ''' height, moving ypos down by 1.2 line heights. The rule above it comes from the header or
    ''' from the row before, so rows stack into one grid.
    ''' </summary>
    Public Sub PrintCulvertDesignResultRow(ByRef ypos As Single, ByRef XCol As List(Of Single), ByRef ThisLine As XSectionValues, ev As PrintPageEventArgs)
        Dim SF As New StringFormat
        Dim F1 As New Font("Times New Roman", 9)
        Dim LineHeight As Single = 0
        Dim charWidth As Single = 0
        Dim oldypos As Single

        LineHeight = ev.Graphics.MeasureString("F", F1).Height

        Dim P1 As New Pen(Color.Black, 1)
        Dim P2 As New Point
        Dim P3 As New Point
        Dim TheseLines As New XSectionValues

        ' The vertical rules run from this row's starting y, which is where the rule above it was
        ' drawn.
        oldypos = ypos
        ypos += LineHeight * 0.1
        TheseLines = ThisLine
        Dim j As Integer
        Dim TW As Single
        Dim TX As Single

        Dim TL As String
        For j = 0 To TheseLines.ALine.Count - 1
            TW = ev.Graphics.MeasureString(TheseLines.ALine(j).ToString, F1).Width
            TX = (XCol(j) + XCol(j + 1)) / 2 - TW / 2
            TL = TheseLines.ALine(j).ToString.Trim
            ev.Graphics.DrawString(TL, F1, Brushes.Black, TX, ypos, SF)
        Next
        ' Moves ypos to the row's bottom edge; the page handler compares this value with the
        ' bottom margin after each row.
        ypos += LineHeight * 1.1
        P2.X = XCol(0)
        P2.Y = ypos
        P3.X = XCol(XCol.Count - 1)
        P3.Y = ypos
        ev.Graphics.DrawLine(P1, P2, P3)

        ' A rule at every boundary, so the outer edges of the table continue down row by row.
        For j = 0 To XCol.Count - 1
            P2.X = XCol(j)
            P2.Y = oldypos
            P3.X = XCol(j)
            P3.Y = ypos
            ev.Graphics.DrawLine(P1, P2, P3)
        Next

        F1.Dispose()
        P1.Dispose()
        SF.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the design parameters and all six culvert tables to a text file, one row per line
    ''' with cells joined by comma and space. It rebuilds CPD and the module-level AllLines in the
    ''' same way printing does, so it replaces any print data held in the module.
    ''' </summary>
    Public Sub ExportEVTAZOStadardDesignResults(ByVal FullFileName As String)
        ' Passing False overwrites any existing file instead of appending to it.
        objWriter = New IO.StreamWriter(FullFileName, False)

        ' The site header is written first, through the open writer, before any tables.
        Call SiteIDHeader(objWriter)

        Dim i As Integer = 0

        objWriter.WriteLine("")

        objWriter.WriteLine("IA DOT Standard Design")
        ' Refills the module-level AllLines; print layout lists are rebuilt on the next print, so
        ' sharing it is harmless there.
        Call GetDesignParametersHeaderLines(AllLines)
        Dim HL As String
        Dim LC As Integer
        Dim fs As String
        For Each TL In AllLines
            LC = TL.ALine.Count - 1
            HL = ""
            ' Every cell except the last is followed by a separator, so no line ends with a
            ' trailing comma.
            For i = 0 To LC - 1
                ' Commas inside a cell are removed so they cannot be read as separators; for
                ' example, 1,200 is written as 1200.
                fs = Replace(TL.ALine(i), ",", "")
                HL &= fs & ", "
            Next
            fs = Replace(TL.ALine(LC), ",", "")
            HL &= fs
            objWriter.WriteLine(HL)
        Next

        ' The same six entries are built as for printing, but only their titles and rows are used
        ' here; progress fields and column edges are ignored.
        PrintCulvertTypeIndex = 0

        CPD = New List(Of CulvertTypePrintData)

        Dim NewCPD As New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 0
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 1
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 2
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 3
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 4
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        NewCPD = New CulvertTypePrintData
        NewCPD.CulvertTypeIndex = 5
        NewCPD.lastLinePrinted = 1
        GetHeaderLabels(NewCPD.HeaderLabel, NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        GetCulvertDesignData(NewCPD.CulvertTypeIndex, NewCPD.AllLines)
        CPD.Add(NewCPD)

        Dim j As Integer
        Dim LastI As Integer = CPD.Count - 1
        Dim cti As Integer = 0
        Dim lstr As String

        ' Each type is written as a blank line, its title, then every row of its AllLines.
        For i = 0 To LastI
            objWriter.WriteLine("")
            lstr = CPD(i).HeaderLabel
            objWriter.WriteLine(lstr)
            ' The two header rows are included, so each block in the file starts with its column
            ' labels and units.
            For Each TL In CPD(i).AllLines

                LC = TL.ALine.Count - 1
                HL = ""
                For j = 0 To LC - 1
                    fs = Replace(TL.ALine(j), ",", "")
                    HL &= fs & ", "
                Next
                fs = Replace(TL.ALine(LC), ",", "")
                HL &= fs
                objWriter.WriteLine(HL)
            Next
        Next
        ' Closing flushes the buffered text to disk; nothing after this point writes to the file.
        objWriter.Close()

    End Sub


End Module
