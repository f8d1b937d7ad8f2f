' Draws a tailwater rating curve on one landscape page, with discharge across the bottom,
' elevation up the left and a depth scale on the right. SendToPrinter attaches pd_PrintPage to a
' PrintDocument. The handler stores the page arguments in evPrinter and calls
' SendThePlotToThePrinter, which first runs Initialize to set the font and margins, then draws
' axes, curve, gridlines, labels and titles. Plot y values are kept as distances up from the page
' bottom and flipped with mHeight minus y at each draw call, because GDI+ y grows downward.
' TWRatingCurve must be assigned before printing starts.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.Drawing.Printing

Friend Module modPrintTailwaterRatingCurvePlot

    ''' <summary>
    ''' Page arguments of the page being printed, shared so the drawing routines need no parameter;
    ''' it must be set before Initialize or SendThePlotToThePrinter runs.
    ''' </summary>
    Private evPrinter As PrintPageEventArgs
    Private printFont As Font

    Public TWRatingCurve As modTailwaterRatingCurve.TailWaterRatingCurve

    Public MarginScale As Double
    Private mYBottomMargin As Single
    Private mYTopMargin As Single
    Private mXLeftMargin As Single
    Private mXRightMargin As Single

    Private mLeftAxisShift As Single
    Private mRightAxisShift As Single
    Private mTopBorderShift As Single
    Private mWidth As Single
    Private mHeight As Single

    ''' <summary>
    ''' Only index 0 and the last index, which equals the major-division count, are filled: they
    ''' give the left/right and bottom/top edges of the plot.
    ''' </summary>
    Private mXP() As Single
    Private mYP() As Single
    Private mXDatMin, mXDatMax, mYDatMax As Single
    Private mYDatMin As Single
    Private mNumPoints As Integer
    Private mXTwipsPerUnit, mYTwipsPerUnit As Single
    Private mMannNX() As Single
    Private mMannNY() As Single
    Private mMannNLabel() As String
    Private mMannNHBarShift, mMannNVTopShift, mMannNVBottomShift, mOBShift As Single


    Public Sub SendToPrinter(ByVal DoPreview As Boolean)

        Try
            Dim pd As New PrintDocument
            pd.PrinterSettings.PrinterName = SelectedPrinter

            AddHandler pd.PrintPage, AddressOf pd_PrintPage
            pd.DefaultPageSettings.Landscape = True
            If DoPreview = True Then
                Using pdPV As New PrintPreviewDialog With {
                    .Document = pd
                }
                    pdPV.ShowDialog()
                End Using
            Else
                pd.Print()
            End If
            pd.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' HasMorePages is left at its default of false, so the job ends after this one page.
    ''' </summary>
    Private Sub pd_PrintPage(sender As System.Object, ev As PrintPageEventArgs)

        Dim tlYPos As Single = ev.MarginBounds.Top
        Dim ScaleForHeader As Single = tlYPos / 4
        PrintSiteIDHeader(ScaleForHeader, ev)
        If ScaleForHeader < tlYPos Then
            ScaleForHeader = tlYPos
        End If
        ' Must be assigned before the call below, since Initialize and all drawing read the page
        ' graphics from evPrinter.
        evPrinter = ev

        SendThePlotToThePrinter()

    End Sub

    ''' <summary>
    ''' Lays out the plot from RatingCurveDataPoints, which needs at least one point.
    ''' SetPlottingRange turns the first and last point into a data range, a count of major
    ''' divisions (X1DB, Y1DB, also used as the upper array index) and a decimal count for the
    ''' labels (X2DB, Y2DB).
    ''' </summary>
    Public Sub SendThePlotToThePrinter()

        Dim i As Integer
        Dim xp1, xp2, ly1, ly2, ly3, xt1, xt2, etx1, etx2, lyXAxisLabel, initblstring As Single
        Dim xDiff, DatYDiff, DatXDiffPerMajor, Dist As Single
        Dim Ycdiff As Double

        Initialize()
        Dim XPen As New Pen(Color.Black, 0.5)
        Dim lineheight As Single = evPrinter.Graphics.MeasureString("F", printFont, 10000, StringFormat.GenericTypographic).Height

        ' This is the last index, not a count, so with a single point the segment loop draws
        ' nothing.
        mNumPoints = TWRatingCurve.RatingCurveDataPoints.Count - 1

        Dim X1, X2 As Double
        Dim X1DB, X2DB As Integer
        SetPlottingRange(TWRatingCurve.RatingCurveDataPoints(0).Qcfs, TWRatingCurve.RatingCurveDataPoints(mNumPoints).Qcfs, X1, X2, X1DB, X2DB)
        ReDim mXP(X1DB)
        mXDatMin = X1
        mXDatMax = X2

        Dim Y1, Y2 As Double
        Dim Y1DB, Y2DB As Integer
        SetPlottingRange(TWRatingCurve.RatingCurveDataPoints(0).Elevation, TWRatingCurve.RatingCurveDataPoints(mNumPoints).Elevation, Y1, Y2, Y1DB, Y2DB)
        ReDim mYP(Y1DB)
        mYDatMin = Y1
        mYDatMax = Y2

        mWidth = evPrinter.PageBounds.Width
        mHeight = evPrinter.PageBounds.Height
        mXP(0) = mXLeftMargin
        mXP(X1DB) = mWidth - mXRightMargin
        ' Two text lines are left above the bottom margin for the staggered X labels and two below
        ' the top margin for the title.
        mYP(0) = mYBottomMargin + 2 * lineheight
        mYP(Y1DB) = mHeight - mYTopMargin - 2 * lineheight
        mLeftAxisShift = 0
        mTopBorderShift = mYBottomMargin / MarginScale

        Dim Title As String = "TAILWATER RATING CURVE"
        Dim titleWidth As Single = evPrinter.Graphics.MeasureString(Title, printFont, 10000, StringFormat.GenericTypographic).Width
        Dim titleHeight As Single = evPrinter.Graphics.MeasureString(Title, printFont, 10000, StringFormat.GenericTypographic).Height
        Dim titleXPos As Single = (mXP(0) + mXP(X1DB)) / 2 - titleWidth / 2
        Dim titleYPos As Single = mYP(Y1DB) + 2.0 * titleHeight
        Dim titleYReversedPos As Single = mHeight - titleYPos
        evPrinter.Graphics.DrawString(Title, printFont, Brushes.Black, titleXPos, titleYReversedPos, StringFormat.GenericTypographic)
        Dim pt1 As Point
        Dim pt2 As Point
        pt1.X = mXP(0)
        pt1.Y = mHeight - mYP(0)
        pt2.X = mXP(X1DB)
        pt2.Y = mHeight - mYP(0)
        evPrinter.Graphics.DrawLine(XPen, mXP(0), mHeight - mYP(0), mXP(X1DB), mHeight - mYP(0))
        pt1.X = mXP(0)
        pt1.Y = mHeight - mYP(0)
        pt2.X = mXP(0)
        pt2.Y = mHeight - mYP(Y1DB)
        evPrinter.Graphics.DrawLine(XPen, pt1, pt2)
        ' With mXP(0)=100, mXP(X1DB)=1000 and a range of 0 to 900 cfs the scale is 1 unit per cfs,
        ' so Q=450 lands at x=550. A zero data span would make the scale infinite, so the range
        ' ends must differ.
        mXTwipsPerUnit = (mXP(X1DB) - mXP(0)) / (mXDatMax - mXDatMin)
        mYTwipsPerUnit = (mYP(Y1DB) - mYP(0)) / (mYDatMax - mYDatMin)
        Dim CurvePen As New Pen(Color.Red, 2)
        ' Consecutive points are joined by straight red segments in list order.
        For i = 1 To mNumPoints
            xp1 = (TWRatingCurve.RatingCurveDataPoints(i - 1).Qcfs - mXDatMin) * mXTwipsPerUnit + mXP(0)
            ly1 = (TWRatingCurve.RatingCurveDataPoints(i - 1).Elevation - mYDatMin) * mYTwipsPerUnit + mYP(0)
            xp2 = (TWRatingCurve.RatingCurveDataPoints(i).Qcfs - mXDatMin) * mXTwipsPerUnit + mXP(0)
            ly2 = (TWRatingCurve.RatingCurveDataPoints(i).Elevation - mYDatMin) * mYTwipsPerUnit + mYP(0)
            evPrinter.Graphics.DrawLine(CurvePen, xp1, mHeight - ly1, xp2, mHeight - ly2)
        Next i
        CurvePen.Dispose()
        Dim pt As New Point
        'X axis values
        xDiff = (mXP(X1DB) - mXP(0)) / X1DB
        DatXDiffPerMajor = (mXDatMax - mXDatMin) / X1DB
        ' Starts one step early because the loop adds the step before drawing, so i = 0 lands on
        ' mXP(0) and mXDatMin.
        xp1 = mXP(0) - xDiff
        etx1 = evPrinter.Graphics.MeasureString("0", printFont, 10000, StringFormat.GenericTypographic).Height
        ly1 = mYP(0) - 0.5 * etx1
        ' lyXAxisLabel is the lower label row; the "Q (cfs)" title is placed beneath it.
        lyXAxisLabel = ly1 - 1.2 * etx1
        Dist = mXDatMin - DatXDiffPerMajor
        Dim XRange As String
        Dim decrement As Integer
        'positive X axis
        decrement = -1
        For i = 0 To X1DB
            xp1 = xp1 + xDiff
            Dist = Dist + DatXDiffPerMajor
            XRange = Dist.ToString("N" & X2DB.ToString)
            etx2 = evPrinter.Graphics.MeasureString(XRange, printFont, 10000, StringFormat.GenericTypographic).Width
            pt.X = xp1 - etx2 / 2
            ly2 = ly1
            decrement = decrement + 1
            If decrement = 1 Then
                ly2 = ly1 - 1.2 * etx1
                decrement = -1
            End If
            pt.Y = mHeight - ly2
            evPrinter.Graphics.DrawString(XRange, printFont, Brushes.Black, pt.X, pt.Y, StringFormat.GenericTypographic)
        Next i

        'X axis tic marks
        xp1 = mXP(0) - xDiff
        etx1 = evPrinter.Graphics.MeasureString("0", printFont).Height
        ly1 = mYP(0) - 0.5 * etx1
        ' Minor spacing is a tenth of a major interval, giving nine ticks on both the bottom and
        ' top axes. None are drawn past the last major position.
        Ycdiff = xDiff / 10
        decrement = -1
        Dim GridPen As New Pen(Color.Black, 0.4)
        For i = 0 To X1DB
            xp1 = xp1 + xDiff
            ly2 = ly1
            decrement = decrement + 1
            If decrement = 1 Then
                ly2 = ly1 - 1.2 * etx1
                decrement = -1
            End If
            ' Each major gridline starts just under its own label row, so lines under the lowered
            ' labels are longer; all of them end at the top axis.
            ly2 = ly2 + 0.25 * etx1
            evPrinter.Graphics.DrawLine(GridPen, xp1, mHeight - ly2, xp1, mHeight - mYP(Y1DB))
            If i = X1DB Then
                Continue For
            End If
            For j As Integer = 1 To 9
                xp2 = xp1 + j * Ycdiff
                ly2 = mYP(0) - 0.2 * etx1
                ly3 = mYP(0) + 0.2 * etx1
                evPrinter.Graphics.DrawLine(XPen, xp2, mHeight - ly2, xp2, mHeight - ly3)
                ly2 = mYP(Y1DB) - 0.2 * etx1
                ly3 = mYP(Y1DB) + 0.2 * etx1
                evPrinter.Graphics.DrawLine(XPen, xp2, mHeight - ly2, xp2, mHeight - ly3)
            Next j
        Next i

        'Y axis Values
        Dim YRange As String = ""
        ' DatYDiff is page units per major Y division, and DatXDiffPerMajor is reused here for
        ' elevation per division.
        DatYDiff = (mYP(Y1DB) - mYP(0)) / Y1DB
        DatXDiffPerMajor = (mYDatMax - mYDatMin) / Y1DB
        ly1 = mYP(0) - DatYDiff
        xp1 = mXP(0) + mLeftAxisShift
        Dist = mYDatMin - DatXDiffPerMajor
        For i = 0 To Y1DB
            Dist = Dist + DatXDiffPerMajor
            YRange = FormatNumber(Dist, Y2DB, TriState.True, TriState.False, TriState.True)
            ly1 = ly1 + DatYDiff
            etx2 = evPrinter.Graphics.MeasureString(YRange, printFont).Width
            initblstring = evPrinter.Graphics.MeasureString("0", printFont).Width
            ' Labels are right-aligned against the left axis, with a gap one "0" wide, and centred
            ' vertically on their gridline.
            pt.X = xp1 - etx2 - initblstring
            etx1 = evPrinter.Graphics.MeasureString(YRange, printFont).Height
            pt.Y = mHeight - (ly1 + etx1 / 2)
            evPrinter.Graphics.DrawString(YRange, printFont, Brushes.Black, pt)
        Next i

        'Depth axis values
        ly1 = mYP(0) - DatYDiff
        etx2 = evPrinter.Graphics.MeasureString("0", printFont).Width
        xp1 = mXP(X1DB) + etx2
        ' Depth is measured from the first point's elevation. For example, mYDatMin 100, a first
        ' elevation of 102 and 2 ft per division give labels -2.00, 0.00, 2.00 and so on.
        Dist = mYDatMin - TWRatingCurve.RatingCurveDataPoints(0).Elevation - DatXDiffPerMajor
        For i = 0 To Y1DB
            Dist = Dist + DatXDiffPerMajor
            YRange = FormatNumber(Dist, 2, TriState.True, TriState.False, TriState.True)
            ly1 = ly1 + DatYDiff
            etx1 = evPrinter.Graphics.MeasureString(YRange, printFont).Height
            pt.X = xp1
            pt.Y = mHeight - (ly1 + etx1 / 2)
            evPrinter.Graphics.DrawString(YRange, printFont, Brushes.Black, pt)
        Next i

        etx2 = evPrinter.Graphics.MeasureString("0", printFont).Width
        ' Horizontal gridlines overhang both axes by 0.8 of a "0" width. The minor ticks below
        ' take their length from the height of the last depth label.
        xp1 = mXP(0) - 0.8 * etx2
        xp2 = mXP(X1DB) + 0.8 * etx2
        ly1 = mYP(0) - DatYDiff
        Ycdiff = DatYDiff / 10
        For i = 0 To Y1DB
            ly1 = ly1 + DatYDiff
            evPrinter.Graphics.DrawLine(GridPen, xp1, mHeight - ly1, xp2, mHeight - ly1)
            If i = Y1DB Then
                Continue For
            End If
            For j As Integer = 1 To 9
                ly2 = ly1 + j * Ycdiff
                xt1 = mXP(0) - 0.2 * etx1
                xt2 = mXP(0) + 0.2 * etx1
                evPrinter.Graphics.DrawLine(XPen, xt1, mHeight - ly2, xt2, mHeight - ly2)
                xt1 = mXP(X1DB) - 0.2 * etx1
                xt2 = mXP(X1DB) + 0.2 * etx1
                evPrinter.Graphics.DrawLine(XPen, xt1, mHeight - ly2, xt2, mHeight - ly2)
            Next j
        Next i

        ' Reuses the gridline ends xp1 and xp2 to draw a full-width line at the first point's
        ' elevation, the zero of the depth scale.
        ly1 = (TWRatingCurve.RatingCurveDataPoints(0).Elevation - mYDatMin) * mYTwipsPerUnit + mYP(0)
        evPrinter.Graphics.DrawLine(XPen, xp1, mHeight - ly1, xp2, mHeight - ly1)

        'Title Plain Text
        YRange = "Q (cfs)"
        etx2 = evPrinter.Graphics.MeasureString(YRange, printFont).Width
        xp1 = (mXP(X1DB) + mXP(0)) / 2 - etx2 / 2
        etx1 = evPrinter.Graphics.MeasureString(YRange, printFont).Height
        ly1 = lyXAxisLabel - 1.5 * etx1
        pt.X = xp1
        pt.Y = mHeight - ly1
        evPrinter.Graphics.DrawString(YRange, printFont, Brushes.Blue, pt)

        YRange = "Elevation (ft)"
        etx2 = evPrinter.Graphics.MeasureString(YRange, printFont).Width
        etx1 = evPrinter.Graphics.MeasureString(YRange, printFont).Height
        xp1 = mXP(0) - etx2 / 2
        ' mMannNHBarShift is zero, so the axis titles sit 0.2 line height plus 1.5 text heights
        ' above the top axis, centred on the left and right axes.
        ly1 = mYP(Y1DB) + mMannNHBarShift + mMannNVTopShift + 1.5 * etx1
        pt.X = xp1
        pt.Y = mHeight - ly1
        evPrinter.Graphics.DrawString(YRange, printFont, Brushes.Blue, pt)

        YRange = "Depth (ft)"
        etx2 = evPrinter.Graphics.MeasureString(YRange, printFont).Width
        initblstring = evPrinter.Graphics.MeasureString("00", printFont).Width
        xp1 = mXP(X1DB) - etx2 / 2
        etx1 = evPrinter.Graphics.MeasureString(YRange, printFont).Height
        ly1 = mYP(Y1DB) + mMannNHBarShift + mMannNVTopShift + 1.5 * etx1
        pt.X = xp1
        pt.Y = mHeight - ly1
        evPrinter.Graphics.DrawString(YRange, printFont, Brushes.Blue, pt)
        XPen.Dispose()
        GridPen.Dispose()

    End Sub

    ''' <summary>
    ''' Measures text on evPrinter's graphics, so it needs evPrinter set. It replaces any earlier
    ''' font and derives the margins from the page and margin bounds.
    ''' </summary>
    Public Sub Initialize()

        If printFont IsNot Nothing Then
            printFont.Dispose()
        End If
        printFont = New Font("Times New Roman", 9)
        Dim lineheight As Single = evPrinter.Graphics.MeasureString("F", printFont, 10000, StringFormat.GenericTypographic).Height
        Dim initblstring As Single = evPrinter.Graphics.MeasureString("100.00", printFont).Width
        mYBottomMargin = evPrinter.PageBounds.Bottom - evPrinter.MarginBounds.Bottom
        mYTopMargin = evPrinter.MarginBounds.Top
        mXLeftMargin = evPrinter.MarginBounds.Left
        ' The right margin is widened by 0.6 of the width of "100.00" to make room for the depth
        ' labels drawn right of the plot.
        mXRightMargin = evPrinter.PageBounds.Right - evPrinter.MarginBounds.Right + 0.6 * initblstring
        ' Provisional sizes; SendThePlotToThePrinter resizes both arrays to the division counts.
        ReDim mXP(10)
        ReDim mYP(10)

        mMannNHBarShift = 0 * lineheight
        mMannNVTopShift = 0.2 * lineheight
        mMannNVBottomShift = 0.3 * lineheight
        mOBShift = lineheight

    End Sub

End Module
