Imports System.Drawing.Printing

Module modPrintTheTailwaterCrossSectionPlot
    ''' <summary>
    ''' Must be assigned before printing, because the plot reads segments, elevations and bank
    ''' stations from it.
    ''' </summary>
    Public TWData As TailWaterCrossSectionData
    Public MarginScale As Double


    ''' <summary>
    ''' Margins are distances inward from the page edges, in the same units as PageBounds.
    ''' </summary>
    Private mYBottomMargin As Single
    Private mYTopMargin As Single
    Private mXLeftMargin As Single
    Private mXRightMargin As Single
    Private mLeftAxisShift As Single 'Amount Y-axis is shifted left from where it normally would be
    Private mRightAxisShift As Single 'Amount Y-axis is shifted right from where it normally would be
    Private mTopBorderShift As Single 'Amount top border is shifted up from where it normally would be
    Private mWidth As Single 'Width of paper, TWIPs
    Private mHeight As Single 'Height of paper, TWIPs

    ''' <summary>
    ''' Index 0 is the left (bottom) axis and the last index is the right (top) axis. Only those two
    ''' entries are set; gridlines between them are placed by stepping from index 0.
    ''' </summary>
    Private mXP() As Single 'Array of grid locations, X values, in TWIPs
    ''' <summary>
    ''' Y positions count upward from the page bottom. Drawing converts them with mHeight - y
    ''' because GDI+ Y grows downward.
    ''' </summary>
    Private mYP() As Single 'Array of grid locations, Y values, in TWIPs
    Private mXDatMin As Single 'Minimum X graph value, in data units
    Private mXDatMax As Single 'Maximum X graph value, in data units
    Private mYDatMax As Single 'Maximum Y graph value, in data units
    Private mYDatMin As Single 'Minimum Y graph value, in data units
    Private mNumSegments As Integer

    Private mXTwipsPerUnit As Single 'Ratio of number of TWIPs per Units along the graph
    Private mYTwipsPerUnit As Single 'Ratio of number of TWIPs per Units along the graph

    ''' <summary>
    ''' These are the roughness zone breakpoints. Label i describes the zone from breakpoint i to i
    ''' + 1, so the last label slot stays unused.
    ''' </summary>
    Private mMannNX() As Single 'X-Values of Mann n values, in data units
    Private mMannNY() As Single 'Y-Values of Mann n values, in data units
    Private mMannNLabel() As String 'Labels for Mann n values (actually, the value of n itself)

    Private mMannNHBarShift As Single 'Distance horizontal bar for Mann n values is below top border
    Private mMannNVTopShift As Single 'Distance vertical bar for Mann n values end below H bar
    Private mMannNVBottomShift As Single 'Distance vertical bar for Mann n values extends into plot
    Private mOBShift As Single 'Distance above top border for LOB and ROB symbols
    ' --------------------------------------------------------------------------
    ' Project:   SiteID
    ' Purpose:   Declaration of global variables and constants.
    ' --------------------------------------------------------------------------
    Dim evPrinter As PrintPageEventArgs
    Dim printFont As Font

    Public Sub SendToPrinter(DoPreview As Boolean)

        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            pd.PrinterSettings.PrinterName = SelectedPrinter
            AddHandler pd.PrintPage, AddressOf pd_PrintPage

            pd.DefaultPageSettings.Landscape = True

            If DoPreview Then
                Dim pre As New PrintPreviewDialog
                pre.Document = pd
                pre.ShowDialog()
                pre.Dispose()
            Else
                pd.Print()
            End If
            pd.Dispose()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub pd_PrintPage(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim TopOfPage As Single = ev.MarginBounds.Top
        Dim YPos As Single = TopOfPage / 4
        Call PrintSiteIDHeader(YPos, ev)
        If YPos < TopOfPage Then YPos = TopOfPage

        ' Kept in a module field because Initialize and SendThePlotToThePrinter measure and draw
        ' through it. It must be set before that call.
        evPrinter = ev

        ' HasMorePages is never set, so the plot always prints on a single page.
        SendThePlotToThePrinter()

    End Sub

    Public Sub SendThePlotToThePrinter()
        Dim i As Integer
        Dim x1 As Single
        Dim y1 As Single
        Dim x2 As Single
        Dim y2 As Single
        Dim y3 As Single
        Dim XMin As Double
        Dim XMax As Double
        Dim YMin As Double
        Dim YMax As Double
        Dim NDX As Single
        Dim DDX As Single
        Dim DX As Single
        Dim X As Single
        Dim Y As Single
        Dim Z As Single
        Dim NDY As Single
        Dim DDY As Single
        Dim XX As String
        Dim XXInt As Integer
        Dim XDecimals As Integer
        Dim YY As String
        Dim YYInt As Integer
        Dim YDecimals As Integer

        Dim TickLen As Double
        Dim TickJ As Integer
        Dim TickX As Single
        Dim TickY As Single
        Dim TickX1 As Single
        Dim TickX2 As Single
        Dim TickY2 As Single

        Dim nMannN As Long
        Dim RightJustificationShift As Single
        Dim StartPt As Point
        Dim StringH As Single

        Initialize()
        Dim BlackPen As New Pen(Color.Black, 0.5)
        Dim GridPen As New Pen(Color.Black, 0.4)

        'PrintFont.Height doesn't work correctly
        StringH = evPrinter.Graphics.MeasureString("F", printFont, 10000, StringFormat.GenericTypographic).Height


        'Set up the scales
        mNumSegments = TWData.CrossSectionSegments.Count - 1
        ' Needs at least one segment. The station range runs from the first segment's start to the
        ' last segment's end, so segments are expected in station order.
        SetPlottingRange(TWData.CrossSectionSegments(0).X1,
                                                       TWData.CrossSectionSegments(mNumSegments).X2,
                                                       XMin, XMax, XXInt, XDecimals)
        ' XXInt is both the number of grid intervals and the last index. With zero intervals, both
        ' axes share one slot and the grid spacing below divides by zero.
        ReDim mXP(XXInt)
        mXDatMin = XMin
        mXDatMax = XMax
        SetPlottingRange(TWData.MinimumElevation, TWData.MaximumElevation,
                         YMin, YMax, YYInt, YDecimals)
        ReDim mYP(YYInt)

        mYDatMin = YMin
        mYDatMax = YMax


        mWidth = evPrinter.PageBounds.Width
        mHeight = evPrinter.PageBounds.Height


        'Set left and right axis locations, in twips
        mXP(0) = mXLeftMargin
        mXP(XXInt) = mWidth - mXRightMargin

        'Set bottom and top axis locations, in twips
        mYP(0) = mYBottomMargin
        ' The plot top sits five text heights below the top margin, leaving room for the roughness
        ' bar, its labels and the bank symbols.
        mYP(YYInt) = mHeight - mYTopMargin - 5 * StringH

        'Axis shifts in case we want to move the bottom in
        'to align with the outlet channel
        mLeftAxisShift = 0
        mTopBorderShift = mYBottomMargin / MarginScale

        'A title
        Dim TheTitle As String = "TAILWATER, CHANNEL CROSS-SECTION"
        Dim TitleW As Single
        Dim TitleH As Single
        Dim TitleXP As Single
        Dim TitleYP As Single
        Dim YPos As Single
        TitleW = evPrinter.Graphics.MeasureString(TheTitle, printFont, 10000, StringFormat.GenericTypographic).Width
        TitleH = evPrinter.Graphics.MeasureString(TheTitle, printFont, 10000, StringFormat.GenericTypographic).Height
        TitleXP = ((mXP(0) + mXP(XXInt)) / 2) - (TitleW / 2)
        YPos = mYP(YYInt) + mMannNHBarShift + mMannNVTopShift + 3 * TitleH
        ' The title uses GDI+ page coordinates directly, one text height above the top margin, and
        ' is not flipped like the plot coordinates.
        TitleYP = mYTopMargin - StringH
        evPrinter.Graphics.DrawString(TheTitle, printFont, Brushes.Black, TitleXP, TitleYP, StringFormat.GenericTypographic)

        'Draw the bottom border
        Dim P1 As Point
        Dim P2 As Point
        ' Point holds integers, so these positions are rounded to whole page units.
        P1.X = mXP(0)
        P1.Y = mHeight - mYP(0)
        P2.X = mXP(XXInt)
        P2.Y = mHeight - mYP(0)
        evPrinter.Graphics.DrawLine(BlackPen, P1, P2)

        'Draw the left border
        P1.X = mXP(0)
        P1.Y = mHeight - mYP(0)
        P2.X = mXP(0)
        P2.Y = mHeight - mYP(YYInt)
        evPrinter.Graphics.DrawLine(BlackPen, P1, P2)

        'Ratio of Twips to units
        '------------------------------------------------------------------
        'Draw the plot segment lines
        '------------------------------------------------------------------
        mXTwipsPerUnit = (mXP(XXInt) - mXP(0)) / (mXDatMax - mXDatMin)
        ' Page units per data unit on each axis. Example: an axis from 100 to 1000 across stations
        ' 0 to 300 gives 3 per foot, so station 50 plots at 100 + 150 = 250.
        mYTwipsPerUnit = (mYP(YYInt) - mYP(0)) / (mYDatMax - mYDatMin)

        'Draw the cross section lines in red
        Dim LW As Integer
        LW = 2
        Dim P As New Pen(Color.Black, LW * 2)
        Dim RedPen As New Pen(Color.Red, LW)


        For i = 0 To mNumSegments
            x1 = (TWData.CrossSectionSegments.Item(i).X1 - mXDatMin) * mXTwipsPerUnit + mXP(0)
            y1 = (TWData.CrossSectionSegments.Item(i).Y1 - mYDatMin) * mYTwipsPerUnit + mYP(0)
            x2 = (TWData.CrossSectionSegments.Item(i).X2 - mXDatMin) * mXTwipsPerUnit + mXP(0)
            y2 = (TWData.CrossSectionSegments.Item(i).Y2 - mYDatMin) * mYTwipsPerUnit + mYP(0)

            evPrinter.Graphics.DrawLine(RedPen, x1, mHeight - y1, x2, mHeight - y2)
        Next

        'Draw the Mann n line
        x1 = (TWData.CrossSectionSegments.Item(0).X1 - mXDatMin) * mXTwipsPerUnit + mXP(0)
        x2 = (TWData.CrossSectionSegments.Item(mNumSegments).X2 - mXDatMin) * mXTwipsPerUnit + mXP(0)

        ' The horizontal roughness bar sits three text heights above the plot top and spans the
        ' full station range.
        evPrinter.Graphics.DrawLine(BlackPen, x1, mHeight - (mYP(YYInt) + mMannNHBarShift), x2, mHeight - (mYP(YYInt) + mMannNHBarShift))

        'Add the additional Mann n lines
        nMannN = 0
        ReDim mMannNX(0)
        ReDim mMannNY(0)
        ReDim mMannNLabel(0)

        ' Breakpoints are the first point, the start of each segment whose n changes, and the
        ' final point. Example: three segments with n changing only at the third give breakpoints
        ' at the first segment's start and at the third's start and end, with two labels.
        mMannNX(0) = TWData.CrossSectionSegments.Item(0).X1
        mMannNY(0) = TWData.CrossSectionSegments.Item(0).Y1
        mMannNLabel(0) = TWData.CrossSectionSegments.Item(0).ManningN.ToString
        For i = 1 To mNumSegments
            If TWData.CrossSectionSegments.Item(i).ManningNChanged Then
                nMannN = nMannN + 1
                ReDim Preserve mMannNX(nMannN)
                ReDim Preserve mMannNY(nMannN)
                ReDim Preserve mMannNLabel(nMannN)
                mMannNX(nMannN) = TWData.CrossSectionSegments.Item(i).X1
                mMannNY(nMannN) = TWData.CrossSectionSegments.Item(i).Y1
                mMannNLabel(nMannN) = TWData.CrossSectionSegments.Item(i).ManningN.ToString
            End If
        Next

        'Add the last point
        nMannN = nMannN + 1
        ' The last point carries no label, because the label loop stops one short of nMannN.
        ReDim Preserve mMannNX(nMannN)
        ReDim Preserve mMannNY(nMannN)
        ReDim Preserve mMannNLabel(nMannN)
        mMannNX(nMannN) = TWData.CrossSectionSegments.Item(mNumSegments).X2
        mMannNY(nMannN) = TWData.CrossSectionSegments.Item(mNumSegments).Y2

        For i = 0 To nMannN
            x1 = (mMannNX(i) - mXDatMin) * mXTwipsPerUnit + mXP(0)
            ' Zone lines stop 0.3 text height above the ground and rise 0.2 text height past the
            ' bar.
            y1 = (mMannNY(i) - mYDatMin) * mYTwipsPerUnit + mYP(0) + mMannNVBottomShift
            x2 = (mMannNX(i) - mXDatMin) * mXTwipsPerUnit + mXP(0)
            y2 = mYP(YYInt) + mMannNHBarShift + mMannNVTopShift

            evPrinter.Graphics.DrawLine(BlackPen, x1, mHeight - y1, x2, mHeight - y2)
        Next
        'Labal the Mann's
        'First height of text
        Dim TextStringHt As Single
        TextStringHt = StringH
        Dim TextStringWd As Single
        Dim LabelP As Point
        LabelP = New Point

        For i = 0 To nMannN - 1
            x1 = (mMannNX(i) - mXDatMin) * mXTwipsPerUnit + mXP(0)
            x2 = (mMannNX(i + 1) - mXDatMin) * mXTwipsPerUnit + mXP(0)
            x1 = (x1 + x2) / 2
            TextStringWd = evPrinter.Graphics.MeasureString(mMannNLabel(i), printFont).Width

            'Position next to the vertical line
            x1 = x1 - TextStringWd / 2
            ' DrawString puts the top of the text at this point, so the label hangs just below the
            ' bar.
            y1 = mYP(YYInt) + mMannNHBarShift
            y1 = mHeight - y1
            LabelP.X = x1
            LabelP.Y = y1
            evPrinter.Graphics.DrawString(mMannNLabel(i), printFont, Brushes.Black, CType(LabelP, Point))
        Next
        '---------------------------------------------------------------------------------
        'DrawLine Bank Locations
        '---------------------------------------------------------------------------------
        If TWData.HasLOB Then
            TextStringWd = evPrinter.Graphics.MeasureString("LOB", printFont).Width
            x1 = TWData.LOBStation
            x1 = (x1 - mXDatMin) * mXTwipsPerUnit + mXP(0)

            x1 = x1 - TextStringWd / 2
            TextStringHt = evPrinter.Graphics.MeasureString("LOB", printFont).Height
            ' The text's top edge is one text height above mOBShift, so its bottom meets the top
            ' of the bank line.
            y1 = mYP(YYInt) + mOBShift + TextStringHt
            y1 = mHeight - y1
            LabelP.X = x1
            LabelP.Y = y1
            evPrinter.Graphics.DrawString("LOB", printFont, Brushes.Blue, CType(LabelP, Point))

            x1 = TWData.LOBStation
            x1 = (x1 - mXDatMin) * mXTwipsPerUnit + mXP(0)

            x2 = x1
            y1 = TWData.LOBElevation
            ' The bank line stops short of the ground by the same gap as the zone lines.
            y1 = (y1 - mYDatMin) * mYTwipsPerUnit + mYP(0) + mMannNVBottomShift

            y2 = mYP(YYInt) + mOBShift


            evPrinter.Graphics.DrawLine(BlackPen, x1, mHeight - y1, x2, mHeight - y2)
        End If
        If TWData.HasROB Then
            TextStringWd = evPrinter.Graphics.MeasureString("ROB", printFont).Width
            x1 = TWData.ROBStation
            x1 = (x1 - mXDatMin) * mXTwipsPerUnit + mXP(0)

            x1 = x1 - TextStringWd / 2
            TextStringHt = evPrinter.Graphics.MeasureString("ROB", printFont).Height
            y1 = mYP(YYInt) + mOBShift + TextStringHt
            y1 = mHeight - y1
            LabelP.X = x1
            LabelP.Y = y1
            evPrinter.Graphics.DrawString("ROB", printFont, Brushes.Blue, CType(LabelP, Point))

            x1 = TWData.ROBStation
            x1 = (x1 - mXDatMin) * mXTwipsPerUnit + mXP(0)

            x2 = x1
            y1 = TWData.ROBELevation
            y1 = (y1 - mYDatMin) * mYTwipsPerUnit + mYP(0) + mMannNVBottomShift

            y2 = mYP(YYInt) + mOBShift

            evPrinter.Graphics.DrawLine(BlackPen, x1, mHeight - y1, x2, mHeight - y2)
        End If


        ' DDX is page units per grid interval; NDX is data units per interval.
        DDX = (mXP(XXInt) - mXP(0)) / XXInt
        NDX = (mXDatMax - mXDatMin) / XXInt


        'Label the X axis
        DX = mXP(0) - DDX
        TextStringHt = evPrinter.Graphics.MeasureString("0", printFont).Height
        ' Labels sit half a text height below the bottom axis, and y3 keeps that row for the axis
        ' title.
        Y = mYP(0) - 0.5 * TextStringHt

        'Capture the Y placement for use in the Station text
        y3 = Y
        ' Starts one step back so the loop's first increment lands on the left axis.
        X = mXDatMin - NDX
        'LX is 0 to XXInt for index of gridlines
        For LX = 0 To XXInt
            DX = DX + DDX
            X = X + NDX
            ' Grouping is on, so 1200 prints as 1,200. Negatives print with a minus sign, not
            ' parentheses.
            XX = FormatNumber(X, XDecimals, TriState.True, TriState.False, TriState.True)
            TextStringWd = evPrinter.Graphics.MeasureString(XX, printFont).Width
            StartPt.X = DX - TextStringWd / 2
            StartPt.Y = mHeight - Y
            evPrinter.Graphics.DrawString(XX, printFont, Brushes.Black, CType(StartPt, Point))
        Next LX

        'DrawLine gridlines and ticks for X axis
        Dim ThinBlackPen As New Pen(Color.Black, 1)
        'This sould only draw the dash pattern if it is written to screen (not printed).
        'This won't show off in the preview screen, for or printing.
        ThinBlackPen.DashPattern = {4.0F, 3.0F}

        DX = mXP(0) - DDX
        TextStringHt = evPrinter.Graphics.MeasureString("0", printFont).Height
        ' Gridlines start a quarter text height below the bottom axis, so each one also serves as
        ' a major tick.
        Y = mYP(0) - 0.5 * TextStringHt + 0.25 * TextStringHt
        'This one is for the tick marks
        TickLen = DDX / 10
        For GridLineNum = 0 To XXInt
            DX = DX + DDX
            evPrinter.Graphics.DrawLine(GridPen, DX, mHeight - Y, DX, mHeight - mYP(YYInt))
            'Draw small ticks in the middle
            If GridLineNum < XXInt Then
                For TickJ = 1 To 9
                    TickX = DX + TickJ * TickLen
                    TickY = mYP(0) - 0.2 * TextStringHt
                    TickY2 = mYP(0) + 0.2 * TextStringHt
                    evPrinter.Graphics.DrawLine(BlackPen, TickX, mHeight - TickY, TickX, mHeight - TickY2)
                    TickY = mYP(YYInt) - 0.2 * TextStringHt
                    TickY2 = mYP(YYInt) + 0.2 * TextStringHt
                    evPrinter.Graphics.DrawLine(BlackPen, TickX, mHeight - TickY, TickX, mHeight - TickY2)

                Next
            End If
        Next

        'Y axis on the Left
        YY = ""

        DDY = (mYP(YYInt) - mYP(0)) / YYInt
        NDY = (mYDatMax - mYDatMin) / YYInt
        Y = mYP(0) - DDY
        X = mXP(0) + mLeftAxisShift
        Z = mYDatMin - NDY
        For LX = 0 To YYInt
            Z = Z + NDY
            YY = FormatNumber(Z, YDecimals, TriState.True, TriState.False, TriState.True)
            Y = Y + DDY
            TextStringWd = evPrinter.Graphics.MeasureString(YY, printFont).Width

            ' Labels end one "0" width left of the axis, which right-justifies them.
            RightJustificationShift = evPrinter.Graphics.MeasureString("0", printFont).Width
            'Move the start X spot back by the length of the total string and separation
            StartPt.X = X - TextStringWd - RightJustificationShift
            TextStringHt = evPrinter.Graphics.MeasureString(YY, printFont).Height
            StartPt.Y = mHeight - (Y + TextStringHt / 2)

            evPrinter.Graphics.DrawString(YY, printFont, Brushes.Black, CType(StartPt, Point))

        Next

        Y = mYP(0) - DDY

        RightJustificationShift = evPrinter.Graphics.MeasureString("0", printFont).Width
        X = mXP(XXInt) + RightJustificationShift
        ' The right axis shows depth, with zero at MinimumElevation. Example: an axis from 90 with
        ' MinimumElevation 92 and 2 per interval reads -2.00, 0.00, 2.00 and so on, always to two
        ' decimals.
        Z = mYDatMin - TWData.MinimumElevation - NDY
        For LX = 0 To YYInt
            Z = Z + NDY
            YY = FormatNumber(Z, 2, TriState.True, TriState.False, TriState.True)

            Y = Y + DDY
            TextStringHt = evPrinter.Graphics.MeasureString(YY, printFont).Height
            StartPt.X = X
            StartPt.Y = mHeight - (Y + TextStringHt / 2)

            evPrinter.Graphics.DrawString(YY, printFont, Brushes.Black, CType(StartPt, Point))
        Next

        ' Now add ticks on the Y axis on both sides
        TickLen = evPrinter.Graphics.MeasureString("0", printFont).Width

        ' Horizontal gridlines extend 0.8 of a "0" width beyond both side axes.
        X = mXP(0) - 0.8 * TickLen
        TickX = mXP(XXInt) + 0.8 * TickLen
        Y = mYP(0) - DDY

        TickLen = DDY / 10
        For GridLineNum = 0 To YYInt
            Y = Y + DDY
            evPrinter.Graphics.DrawLine(GridPen, X, mHeight - Y, TickX, mHeight - Y)
            'Draw small ticks in the middle
            If GridLineNum < YYInt Then
                For TickJ = 1 To 9
                    TickY = Y + TickJ * TickLen
                    ' TextStringHt here is the height of the last depth label measured above.
                    TickX1 = mXP(0) - 0.2 * TextStringHt
                    TickX2 = mXP(0) + 0.2 * TextStringHt
                    evPrinter.Graphics.DrawLine(BlackPen, TickX1, mHeight - TickY, TickX2, mHeight - TickY)
                    TickX1 = mXP(XXInt) - 0.2 * TextStringHt
                    TickX2 = mXP(XXInt) + 0.2 * TextStringHt
                    evPrinter.Graphics.DrawLine(BlackPen, TickX1, mHeight - TickY, TickX2, mHeight - TickY)

                Next
            End If
        Next

        'Add the reference line for Elevation = 0
        Y = (TWData.MinimumElevation - mYDatMin) * mYTwipsPerUnit + mYP(0)
        ' Drawn at MinimumElevation, where the depth scale reads zero.
        evPrinter.Graphics.DrawLine(BlackPen, X, mHeight - Y, TickX, mHeight - Y)


        'Label the Axes
        XX = "Station (ft)"
        TextStringWd = evPrinter.Graphics.MeasureString(XX, printFont).Width
        X = ((mXP(XXInt) + mXP(0)) / 2) - TextStringWd / 2
        TextStringHt = evPrinter.Graphics.MeasureString(XX, printFont).Height
        ' The axis title goes 1.5 text heights below the station labels.
        Y = y3 - 1.5 * TextStringHt
        StartPt.X = X
        StartPt.Y = mHeight - Y
        evPrinter.Graphics.DrawString(XX, printFont, Brushes.Blue, CType(StartPt, Point))

        XX = "Elevation (ft)"
        TextStringWd = evPrinter.Graphics.MeasureString(XX, printFont).Width
        TextStringHt = evPrinter.Graphics.MeasureString(XX, printFont).Height
        ' Centred on the left axis, at the same height as the depth title over the right axis.
        X = mXP(0) - TextStringWd / 2
        Y = mYP(YYInt) + mMannNHBarShift + mMannNVTopShift + 1.5 * TextStringHt
        StartPt.X = X
        StartPt.Y = mHeight - Y
        evPrinter.Graphics.DrawString(XX, printFont, Brushes.Blue, CType(StartPt, Point))

        XX = "Depth (ft)"
        TextStringWd = evPrinter.Graphics.MeasureString(XX, printFont).Width
        RightJustificationShift = evPrinter.Graphics.MeasureString("00", printFont).Width
        X = mXP(XXInt) - TextStringWd / 2
        TextStringHt = evPrinter.Graphics.MeasureString(XX, printFont).Height
        Y = mYP(YYInt) + mMannNHBarShift + mMannNVTopShift + 1.5 * TextStringHt
        StartPt.X = X
        StartPt.Y = mHeight - Y
        evPrinter.Graphics.DrawString(XX, printFont, Brushes.Blue, CType(StartPt, Point))

        BlackPen.Dispose()
        GridPen.Dispose()
        RedPen.Dispose()
        P.Dispose()
        ThinBlackPen.Dispose()

    End Sub
    ' --------------------------------------------------------------------------
    ' Project:   SiteID
    ' Purpose:   Initialize.
    ' --------------------------------------------------------------------------

    Public Sub Initialize()


        ' A new font is created on each call, and every measurement and label in the plot uses it.
        If printFont IsNot Nothing Then printFont.Dispose()
        printFont = New Font("Times New Roman", 9)

        'These are the limits fo plotting area on the plot
        Dim StringH As Single
        Dim MaxYStringW As Single
        StringH = evPrinter.Graphics.MeasureString("F", printFont, 10000, StringFormat.GenericTypographic).Height
        MaxYStringW = evPrinter.Graphics.MeasureString("100.00", printFont).Width

        ' Distance from the page bottom up to the bottom margin.
        mYBottomMargin = evPrinter.PageBounds.Bottom - evPrinter.MarginBounds.Bottom
        mYTopMargin = evPrinter.MarginBounds.Top
        mXLeftMargin = evPrinter.MarginBounds.Left
        ' Widened by 0.6 of the width of "100.00" so the depth labels to the right of the plot fit
        ' on the page.
        mXRightMargin = evPrinter.PageBounds.Right - evPrinter.MarginBounds.Right + 0.6 * MaxYStringW

        ReDim mXP(10)
        ReDim mYP(10)
        'Shifts for the Mann n labels
        mMannNHBarShift = StringH * 3
        mMannNVTopShift = 0.2 * StringH
        mMannNVBottomShift = 0.3 * StringH

        ' Bank symbols start one text height above the plot top, which keeps them below the
        ' roughness bar at three.
        mOBShift = StringH
    End Sub

End Module
