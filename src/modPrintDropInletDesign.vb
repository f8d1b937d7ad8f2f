' Prints the drop inlet design report: the design inputs, followed by the weir, reinforced
' concrete box and reinforced concrete pipe results tables. SendToPrinter first copies the form
' fields and the three result DataTables into four CulvertTypePrintData2 sections in CPD, indexed
' 0 to 3, and then starts the print or preview. On the first page, PrintPage prepares every
' section and prints section 0. It then prints sections 1 to 3 in order, starting a new page when
' a section's header will not fit or its data lines run out of room. Each section keeps its own
' PrintDone flag and last printed data line.
Option Compare Text
Imports System.Drawing.Printing

Module modPrintDropInletDesign
    ''' <summary>
    ''' Set by BeginPrint and cleared after the first page's setup, so the per-section reset and
    ''' section 0 happen once per print job.
    ''' </summary>
    Dim FirstPage As Boolean
    ''' <summary>
    ''' The four report sections in print order. The list is rebuilt on each SendToPrinter call, so
    ''' the printout reflects the form and tables at that moment.
    ''' </summary>
    Dim CPD As New List(Of CulvertTypePrintData2)
    Public Sub SendToPrinter(ByVal DoPreview As Boolean)
        CPD = New List(Of CulvertTypePrintData2)
        Dim CTD As CulvertTypePrintData2

        'Set up first line
        CTD = New CulvertTypePrintData2
        ' Each section is filled the same way, keyed by its index: header labels and column
        ' headings from GetHeaderLabels, then result lines from GetCulvertDesignData.
        CTD.CulvertTypeIndex = 0
        GetHeaderLabels(CTD.HeaderLabels, CTD.CulvertTypeIndex, CTD.HeaderLines)
        GetCulvertDesignData(CTD.CulvertTypeIndex, CTD.ResultsLines)
        CPD.Add(CTD)

        'Set up Weir line
        CTD = New CulvertTypePrintData2
        CTD.CulvertTypeIndex = 1
        GetHeaderLabels(CTD.HeaderLabels, CTD.CulvertTypeIndex, CTD.HeaderLines)
        GetCulvertDesignData(CTD.CulvertTypeIndex, CTD.ResultsLines)
        CPD.Add(CTD)

        'Set up RC BOX line
        CTD = New CulvertTypePrintData2
        CTD.CulvertTypeIndex = 2
        GetHeaderLabels(CTD.HeaderLabels, CTD.CulvertTypeIndex, CTD.HeaderLines)
        GetCulvertDesignData(CTD.CulvertTypeIndex, CTD.ResultsLines)
        CPD.Add(CTD)

        'Set up RC Pipe line
        CTD = New CulvertTypePrintData2
        CTD.CulvertTypeIndex = 3
        GetHeaderLabels(CTD.HeaderLabels, CTD.CulvertTypeIndex, CTD.HeaderLines)
        GetCulvertDesignData(CTD.CulvertTypeIndex, CTD.ResultsLines)
        CPD.Add(CTD)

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
    ''' Only the first-page flag is reset here. Each section's print state is reset in pd_PrintPage
    ''' on the first page, so a second run from the preview dialog also starts over.
    ''' </summary>
    Private Sub pd_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        FirstPage = True
    End Sub

    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim InitialYPos As Single = ev.MarginBounds.Top
        Dim ypos As Single = InitialYPos / 2
        PrintSiteIDHeader(ypos, ev)
        If ypos < InitialYPos Then ypos = InitialYPos

        If FirstPage = True Then
            ' Every section gets this page's event args, works out its columns and header height,
            ' and has its progress cleared; -1 means no data line has printed yet.
            For Each CD In CPD
                CD.ev = ev
                CD.DeterimineTheColumns()
                CD.GetHeightOfHeaderPrint()
                CD.PrintDone = False
                CD.lastDataLinePrinted = -1
            Next
            ' Section 0 is printed on the first page without a room check and without testing its
            ' PrintDone flag.
            CPD.Item(0).PrintTheHeader(ypos, True)
            CPD.Item(0).PrintTheDataLines(ypos, True)
        End If

        If FirstPage = True Then
            FirstPage = False
        End If

        Dim iLast As Integer
        iLast = CPD.Count - 1

        ev.HasMorePages = False
        ' Later pages come straight to this loop and print nothing more of section 0; finished
        ' sections are skipped.
        For i = 1 To iLast
            If CPD.Item(i).PrintDone = False Then
                ' The event args and their Graphics belong to the current page, so each section is
                ' handed the new ones before drawing.
                CPD.Item(i).ev = ev
                ' A section header is never split: if it would cross the bottom margin, the page
                ' ends and the section starts on the next page.
                If ypos + CPD.Item(i).HeaderPrintHeight > ev.MarginBounds.Bottom Then
                    ev.HasMorePages = True
                    Exit For
                End If
                CPD.Item(i).PrintTheHeader(ypos, True)
                CPD.Item(i).PrintTheDataLines(ypos, True)
                ' A section that ran out of room partway through its data ends the page. The next
                ' call resumes that section, and the sections after it wait.
                If CPD.Item(i).PrintDone = False Then
                    ev.HasMorePages = True
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Appends title labels to HeaderLabels and replaces TheseLines with the section's column
    ''' headings, one XSectionValues per heading line. Section 0 gets a title only and no heading
    ''' lines. Weir gets two heading lines of four columns, RC box three of eight, and RC pipe three
    ''' of six. An index outside 0 to 3 leaves TheseLines empty and HeaderLabels unchanged.
    ''' </summary>
    Public Sub GetHeaderLabels(ByRef HeaderLabels As List(Of String), ByRef CulvertNum As Integer, ByRef TheseLines As List(Of XSectionValues))
        'Get the labels for the upper left part of the main design page

        TheseLines = New List(Of XSectionValues)
        Dim ALine As XSectionValues

        Select Case CulvertNum


            Case 0
                'Drop Inlet Design
                HeaderLabels.Add("Drop Inlet Design")

            Case 1
                'WEIR
                Dim sLine As String = "WEIR"
                HeaderLabels.Add(sLine)

                HeaderLabels.Add("Mimimum Total Weir Length(ft): " & frmDropInletDesign1.lblMinimumAllowableWeirLength.Text.Trim)
                ' Of the three radio buttons, the last checked one in this order picks the mode
                ' line; with none checked, sLine keeps the value "WEIR" set above.
                If frmDropInletDesign1.radbtnComputeHeadwaterElevation.Checked Then sLine = "Input Width and Length, Compute Headwater Elevation"
                If frmDropInletDesign1.radbtnComputeMinimumWeirLengths.Checked Then sLine = "Input Width(s), Compute Minimum Weir Length(s)"
                If frmDropInletDesign1.radbtnComputeMinimumWeirWidths.Checked Then sLine = "Input Length(s), Compute Minimum Weir Width(s)"
                HeaderLabels.Add(sLine)

                ALine = New XSectionValues
                ALine.ALine.Add("Selected")
                ALine.ALine.Add("Weir Width")
                ALine.ALine.Add("Weir Length")
                ALine.ALine.Add("Headwater Elevation")
                TheseLines.Add(ALine)

                ALine = New XSectionValues
                ALine.ALine.Add("Design")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                TheseLines.Add(ALine)

            Case 2
                'RCB   for RC Box  
                HeaderLabels.Add("BARRELS  Total Weir Length(ft): " & frmDropInletDesign1.lblBarrelWeirLength.Text.Trim)
                HeaderLabels.Add("RCB, Reinforced Concrete Box")

                ALine = New XSectionValues
                ALine.ALine.Add("")
                ALine.ALine.Add("Number")
                ALine.ALine.Add("")
                ALine.ALine.Add("")
                ALine.ALine.Add("Headwater")
                ALine.ALine.Add("Head")
                ALine.ALine.Add("Minimum")
                ALine.ALine.Add("Minimum")
                TheseLines.Add(ALine)

                ALine = New XSectionValues
                ALine.ALine.Add("Selected")
                ALine.ALine.Add("of")
                ALine.ALine.Add("Width")
                ALine.ALine.Add("Height")
                ALine.ALine.Add("Elevation")
                ALine.ALine.Add("Loss")
                ALine.ALine.Add("Weir Width")
                ALine.ALine.Add("Weir Length")
                TheseLines.Add(ALine)

                ALine = New XSectionValues
                ALine.ALine.Add("Design")
                ALine.ALine.Add("Barrels")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                TheseLines.Add(ALine)


            Case 3
                'RCP  for RC pipe -- no multiple barrels
                HeaderLabels.Add("RCP, Reinforced Concrete Pipe (Single Barrel Only)")

                ALine = New XSectionValues
                ALine.ALine.Add("")
                ALine.ALine.Add("")
                ALine.ALine.Add("Headwater")
                ALine.ALine.Add("Head")
                ALine.ALine.Add("Minimum")
                ALine.ALine.Add("Minimum")
                TheseLines.Add(ALine)

                ALine = New XSectionValues
                ALine.ALine.Add("Selected")
                ALine.ALine.Add("Diameter")
                ALine.ALine.Add("Elevation")
                ALine.ALine.Add("Loss")
                ALine.ALine.Add("Weir Width")
                ALine.ALine.Add("Weir Length")
                TheseLines.Add(ALine)

                ALine = New XSectionValues
                ALine.ALine.Add("Design")
                ALine.ALine.Add("(inches)")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                ALine.ALine.Add("(feet)")
                TheseLines.Add(ALine)

        End Select


    End Sub
    ''' <summary>
    ''' Appends result lines to TheseLines without clearing it. Section 0 takes label and value
    ''' pairs from the form. Sections 1 to 3 copy one line per DataTable row, with every column
    ''' turned into text.
    ''' </summary>
    Public Sub GetCulvertDesignData(ByRef CulvertNum As Integer, ByRef TheseLines As List(Of XSectionValues))
        Dim NumCols As Integer = 0
        Dim NumRows As Integer = 0
        Dim index As Integer = 0
        Dim theValue As String = 0
        Dim aRow As DataRow

        Dim aLine As XSectionValues

        Select Case CulvertNum

            Case 0
                'Drop Inlet Design
                aLine = New XSectionValues
                aLine.ALine.Add("Q (ft^3/s)")
                aLine.ALine.Add(frmDropInletDesign1.txtDesignQ.Text.Trim)
                aLine.ALine.Add("Barrel Inlet Elevation (ft)")
                aLine.ALine.Add(frmDropInletDesign1.txtBarrelInletElevation.Text.Trim)
                TheseLines.Add(aLine)

                aLine = New XSectionValues
                aLine.ALine.Add("Allowable Headwater Elevation (ft)")
                aLine.ALine.Add(frmDropInletDesign1.txtAllowableHeadwaterElevation.Text.Trim)
                aLine.ALine.Add("Barrel Outlet Elevation (ft)")
                aLine.ALine.Add(frmDropInletDesign1.txtBarrelOutletElevation.Text.Trim)
                TheseLines.Add(aLine)

                aLine = New XSectionValues
                aLine.ALine.Add("Weir Elevation (ft)")
                aLine.ALine.Add(frmDropInletDesign1.txtWeirElevation.Text.Trim)
                aLine.ALine.Add("Barrel Length (ft)")
                aLine.ALine.Add(frmDropInletDesign1.txtBarrelLength.Text.Trim)
                TheseLines.Add(aLine)

                aLine = New XSectionValues
                ' Each input line holds two label and value pairs, four cells in all; the checkbox
                ' prints as YES or NO.
                aLine.ALine.Add("Multiple Barrels (ft)")
                If frmDropInletDesign1.chkIncludeMultipleBarrels.Checked Then
                    aLine.ALine.Add("YES")
                Else
                    aLine.ALine.Add("NO")
                End If
                aLine.ALine.Add("Tailwater Depth (ft)")
                aLine.ALine.Add(frmDropInletDesign1.txtTailwaterDepth.Text.Trim)
                TheseLines.Add(aLine)

            Case 1
                'WEIR
                If WeirCalculationsDT.Rows.Count < 1 Then
                    NumCols = WeirCalculationsDT.Columns.Count - 1
                    aLine = New XSectionValues

                    For index = 0 To NumCols
                        aLine.ALine.Add("")
                    Next
                    TheseLines.Add(aLine)
                    Exit Sub
                End If

                NumCols = WeirCalculationsDT.Columns.Count - 1
                Dim NumLines As Integer = WeirCalculationsDT.Rows.Count - 1
                For NumRows = 0 To NumLines

                    aLine = New XSectionValues
                    aRow = WeirCalculationsDT.Rows.Item(NumRows)
                    For index = 0 To NumCols
                        theValue = aRow.Item(index).ToString
                        ' Column 0 is the selection flag. A value reading FALSE in any letter case
                        ' becomes blank, and anything else, including an empty value, becomes the
                        ' >>> marker. For example, a row True, 4, 102.5 prints as >>>, 4, 102.5.
                        If index = 0 Then
                            If theValue.Trim.ToUpper = "FALSE" Then
                                theValue = ""
                            Else
                                theValue = ">>>"
                            End If

                        End If
                        aLine.ALine.Add(theValue)
                    Next
                    TheseLines.Add(aLine)
                Next
            Case 2
                'RCB   for RC Box  
                If DropInletRCBoxBarrelDesignDT.Rows.Count < 1 Then
                    NumCols = DropInletRCBoxBarrelDesignDT.Columns.Count - 1
                    aLine = New XSectionValues

                    For index = 0 To NumCols
                        aLine.ALine.Add("")
                    Next
                    TheseLines.Add(aLine)
                    Exit Sub
                End If

                NumCols = DropInletRCBoxBarrelDesignDT.Columns.Count - 1
                Dim NumLines As Integer = DropInletRCBoxBarrelDesignDT.Rows.Count - 1
                For NumRows = 0 To NumLines

                    aLine = New XSectionValues
                    aRow = DropInletRCBoxBarrelDesignDT.Rows.Item(NumRows)
                    For index = 0 To NumCols
                        theValue = aRow.Item(index).ToString
                        If index = 0 Then
                            If theValue.Trim.ToUpper = "FALSE" Then
                                theValue = ""
                            Else
                                theValue = ">>>"
                            End If

                        End If
                        aLine.ALine.Add(theValue)
                    Next
                    TheseLines.Add(aLine)
                Next
            Case 3
                'RCP  for RC pipe -- no multiple barrels
                If DropInletRCPipeBarrelDesignDT.Rows.Count < 1 Then
                    NumCols = DropInletRCPipeBarrelDesignDT.Columns.Count - 1
                    aLine = New XSectionValues

                    For index = 0 To NumCols
                        aLine.ALine.Add("")
                    Next
                    TheseLines.Add(aLine)
                    Exit Sub
                End If

                NumCols = DropInletRCPipeBarrelDesignDT.Columns.Count - 1
                Dim NumLines As Integer = DropInletRCPipeBarrelDesignDT.Rows.Count - 1
                For NumRows = 0 To NumLines

                    aLine = New XSectionValues
                    aRow = DropInletRCPipeBarrelDesignDT.Rows.Item(NumRows)
                    For index = 0 To NumCols
                        theValue = aRow.Item(index).ToString
                        If index = 0 Then
                            If theValue.Trim.ToUpper = "FALSE" Then
                                theValue = ""
                            Else
                                theValue = ">>>"
                            End If

                        End If
                        aLine.ALine.Add(theValue)
                    Next
                    TheseLines.Add(aLine)
                Next

        End Select
    End Sub



End Module
