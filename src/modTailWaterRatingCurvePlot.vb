''' <summary>
''' Draws a tailwater rating curve, discharge against water-surface elevation, directly onto a
''' Windows Forms panel with GDI+. The caller fills PicBox, TWRatingCurve and MarginScale and then
''' calls PlotTheTailWaterRatingCurve. That routine runs Initialize to set margins scaled by
''' MarginScale, gets axis ranges from SetPlottingRange, and draws the box, the curve, the dashed
''' grid and the labels. Positions are worked in an upward y measured from the panel bottom and
''' flipped by subtracting from the panel height at each draw call.
''' </summary>
Module modTailWaterRatingCurvePlot
    ''' <summary>
    ''' All drawing state is rebuilt from the panel size and data on each plot call, so calling the
    ''' plot routine again redraws at the current panel size.
    ''' </summary>
    Class TailWaterRatingCurvePlot
        ''' <summary>
        ''' These are inputs set by the caller before plotting. MarginScale divides every margin and
        ''' offset, so larger values give smaller margins.
        ''' </summary>
        Public PicBox As System.Windows.Forms.Panel
        Public TWRatingCurve As TailWaterRatingCurve
        Public MarginScale As Double
        Dim mYBottomMargin As Single
        Dim mYTopMargin As Single
        Dim mXLeftMargin As Single
        Dim mXRightMargin As Single
        Dim mLeftAxisShift As Single
        Dim mRightAxisShift As Single
        Dim mTopBorderShift As Single   '600/20
        Dim mWidth As Single
        Dim mHeight As Single
        ''' <summary>
        ''' Only the first and last entries of mXP and mYP are filled; they hold the left/right and
        ''' bottom/top edges of the plot box.
        ''' </summary>
        Dim mXP() As Single
        Dim mYP() As Single
        Dim mXDatMin As Single
        Dim mXDatMax As Single
        Dim mYDatMax As Single
        Dim mYDatMin As Single
        Dim mNumPoints As Integer
        ''' <summary>
        ''' Drawing units per data unit on each axis, set once the ranges are known.
        ''' </summary>
        Dim mXTwipsPerUnit As Single
        Dim mYTwipsPerUnit As Single
        Dim mMannNX() As Single
        Dim mMannNY() As Single
        Dim mMannNLabel() As String
        Dim mMannNHBarShift As Single
        Dim mMannNVTopShift As Single
        Dim mMannNVBottomShift As Single
        Dim mOBShift As Single
        Sub Initialize()
            'Top and Bottom Margins for frm
            mYBottomMargin = 850 / MarginScale
            mYTopMargin = 600 / MarginScale
            'Left and right margins  for the frm
            mXLeftMargin = 850 / MarginScale
            mXRightMargin = 750 / MarginScale
            'Formation of the grid
            ReDim mXP(10)
            ReDim mYP(10)
            mMannNHBarShift = 500 / MarginScale
            mMannNVTopShift = 50 / MarginScale
            mMannNVBottomShift = 100 / MarginScale
            mOBShift = 50 / MarginScale
        End Sub

        Sub PlotTheTailWaterRatingCurve()
            Initialize()
            ' Refresh repaints the panel, wiping any earlier plot before drawing starts on a
            ' Graphics obtained from CreateGraphics.
            PicBox.Refresh()
            mWidth = PicBox.Width
            mHeight = PicBox.Height
            '  Delete any old plots
            'Creating X and Y Grid values
            mNumPoints = TWRatingCurve.RatingCurveDataPoints.Count - 1
            Dim XMin, XMax As Double
            Dim XNIntervals, XNSDFAfterDecimal As Integer
            SetPlottingRange(TWRatingCurve.RatingCurveDataPoints(0).Qcfs, TWRatingCurve.RatingCurveDataPoints(mNumPoints).Qcfs, XMin, XMax, XNIntervals, XNSDFAfterDecimal)
            ReDim mXP(XNIntervals)
            mXDatMin = XMin
            mXDatMax = XMax
            Dim YMin, YMax As Double
            Dim YNIntervals, YNSDFAfterDecimal As Integer
            SetPlottingRange(TWRatingCurve.RatingCurveDataPoints(0).Elevation, TWRatingCurve.RatingCurveDataPoints(mNumPoints).Elevation, YMin, YMax, YNIntervals, YNSDFAfterDecimal)
            ReDim mYP(YNIntervals)
            mYDatMin = YMin
            mYDatMax = YMax
            mXP(0) = mXLeftMargin
            mXP(XNIntervals) = mWidth - mXRightMargin
            mYP(0) = mYBottomMargin
            mYP(YNIntervals) = mHeight - mYTopMargin
            mLeftAxisShift = 0
            mTopBorderShift = 100 / MarginScale
            'Draw x,y bounding box
            Dim gbdata As New Pen(Color.Black, 1)
            Dim dc As Graphics
            dc = PicBox.CreateGraphics
            dc.DrawLine(gbdata, mXP(0), mHeight - mYP(0), mXP(XNIntervals), mHeight - mYP(0))
            dc.DrawLine(gbdata, mXP(0), mHeight - mYP(YNIntervals), mXP(XNIntervals), mHeight - mYP(YNIntervals))
            dc.DrawLine(gbdata, mXP(0), mHeight - mYP(0), mXP(0), mHeight - mYP(YNIntervals))
            dc.DrawLine(gbdata, mXP(XNIntervals), mHeight - mYP(0), mXP(XNIntervals), mHeight - mYP(YNIntervals))
            ' As an example of the scale, a 600-unit-wide box over 0 to 300 cfs gives 2 units per
            ' cfs, so 150 cfs lands 300 units right of the left edge.
            mXTwipsPerUnit = (mXP(XNIntervals) - mXP(0)) / (mXDatMax - mXDatMin)
            mYTwipsPerUnit = (mYP(YNIntervals) - mYP(0)) / (mYDatMax - mYDatMin)
            'Plot the rating curve
            Dim TWRatingcurvepen As New Pen(Color.Red, 2)
            Dim x1, y1, x2, y2 As Single
            For i As Integer = 1 To mNumPoints
                x1 = (TWRatingCurve.RatingCurveDataPoints(i - 1).Qcfs - mXDatMin) * mXTwipsPerUnit + mXP(0)
                y1 = (TWRatingCurve.RatingCurveDataPoints(i - 1).Elevation - mYDatMin) * mYTwipsPerUnit + mYP(0)
                x2 = (TWRatingCurve.RatingCurveDataPoints(i).Qcfs - mXDatMin) * mXTwipsPerUnit + mXP(0)
                y2 = (TWRatingCurve.RatingCurveDataPoints(i).Elevation - mYDatMin) * mYTwipsPerUnit + mYP(0)
                ' Subtracting from mHeight turns the upward y into the panel's downward screen y.
                dc.DrawLine(TWRatingcurvepen, x1, mHeight - y1, x2, mHeight - y2)
            Next i
            ' Horizontal grid lines.
            Dim lbl As String
            Dim pt As New Point
            Dim h, dx, dxValue, xvalue, x, y, tw As Single
            Dim gpenLight As Pen
            ' Create the x grid points first.
            dx = (mXP(XNIntervals) - mXP(0)) / XNIntervals
            ' dx is the screen spacing and dxValue the data spacing between discharge ticks. Both
            ' start one step back so that the first pass lands on the minimum.
            dxValue = (mXDatMax - mXDatMin) / XNIntervals
            x = mXP(0) - dx
            tw = dc.MeasureString("0", PicBox.Font).Height
            y = mYP(0) - 0.5 * tw
            xvalue = mXDatMin - dxValue
            Dim cnt As Integer = -1
            For i As Integer = 0 To XNIntervals
                x = x + dx
                xvalue = xvalue + dxValue
                lbl = xvalue.ToString("N" + XNSDFAfterDecimal.ToString)
                tw = dc.MeasureString(lbl, PicBox.Font).Width
                pt.X = x - tw / 2
                y1 = y
                ' cnt cycles 0, 1 and back, so every odd-indexed discharge label drops 1.2 line
                ' heights lower, staggering neighbours that could overlap.
                cnt = cnt + 1
                If cnt = 1 Then
                    h = dc.MeasureString("0", PicBox.Font).Height
                    y1 = y - 1.2 * h
                    cnt = -1
                End If
                pt.Y = mHeight - y1
                dc.DrawString(lbl, PicBox.Font, Brushes.Black, pt)
            Next i

            gpenLight = New Pen(Color.Black, 1)
            gpenLight.DashPattern = New Single() {4, 3}
            x = mXP(0) - dx
            tw = dc.MeasureString("0", PicBox.Font).Height
            y = mYP(0) - 0.5 * tw + 25 / MarginScale
            cnt = -1
            For i As Integer = 0 To XNIntervals
                x = x + dx
                y1 = y
                ' This uses the same stagger as the labels, so each dashed vertical line starts
                ' just above its own label and runs to the top of the box.
                cnt = cnt + 1
                If cnt = 1 Then
                    h = dc.MeasureString("0", PicBox.Font).Height
                    y1 = y - 1.2 * h + 25 / MarginScale
                    cnt = -1
                End If
                dc.DrawLine(gpenLight, x, mHeight - y1, x, mHeight - mYP(YNIntervals))
            Next i
            ' Vertical grid lines.
            ' Create the y grid points first.
            Dim dy, dyvalue, y2value As Single
            dy = (mYP(YNIntervals) - mYP(0)) / YNIntervals
            dyvalue = (mYDatMax - mYDatMin) / YNIntervals
            y = mYP(0) - dy
            tw = dc.MeasureString("0", PicBox.Font).Width
            x = mXP(XNIntervals) + tw
            ' Right-axis labels are depths measured from the first point's elevation. For example,
            ' an axis minimum of 100, a first elevation of 101 and a step of 1 give -1.00, 0.00,
            ' 1.00 and so on, always with two decimals.
            y2value = mYDatMin - TWRatingCurve.RatingCurveDataPoints(0).Elevation - dyvalue
            For i As Integer = 0 To YNIntervals
                y2value = y2value + dyvalue
                lbl = y2value.ToString("N2")
                y = y + dy
                pt.X = x
                h = dc.MeasureString(lbl, PicBox.Font).Height
                pt.Y = mHeight - (y + h / 2)
                dc.DrawString(lbl, PicBox.Font, Brushes.Black, pt)
            Next i

            ' Horizontal tic labels and grid lines.
            ' Create the x grid points first.
            tw = dc.MeasureString("0", PicBox.Font).Width
            ' Horizontal grid lines overhang the box by 0.8 of a character on each side, acting as
            ' tick marks on both axes.
            x1 = mXP(0) - 0.8 * tw
            x2 = mXP(XNIntervals) + 0.8 * tw
            y = mYP(0) - dy
            For i As Integer = 0 To YNIntervals
                y = y + dy
                dc.DrawLine(gpenLight, x1, mHeight - y, x2, mHeight - y)
            Next i
            y1 = (TWRatingCurve.RatingCurveDataPoints(0).Elevation - mYDatMin) * mYTwipsPerUnit + mYP(0)
            ' A solid line at the first point's elevation marks zero on the depth axis.
            dc.DrawLine(gbdata, x1, mHeight - y1, x2, mHeight - y1)
            'Draw axes labels
            ' y axis labels
            lbl = "Elevation (ft)"
            x = dc.MeasureString("00", PicBox.Font).Width
            h = dc.MeasureString(lbl, PicBox.Font).Height
            ' The elevation title sits two text heights above the top of the box and two
            ' characters in from the left edge.
            y = mYP(YNIntervals) + 2 * h
            pt.X = x
            pt.Y = mHeight - y
            dc.DrawString(lbl, PicBox.Font, Brushes.Blue, pt)

            'Draw elevation axis on left
            Dim dx1 As Single
            dy = (mYP(YNIntervals) - mYP(0)) / YNIntervals
            dyvalue = (mYDatMax - mYDatMin) / YNIntervals
            y1 = mYP(0) - dy
            dx1 = mXP(0) + mLeftAxisShift
            y2value = mYDatMin - dyvalue
            For i As Integer = 0 To YNIntervals
                y2value = y2value + dyvalue
                lbl = y2value.ToString("N" + YNSDFAfterDecimal.ToString)
                y1 = y1 + dy
                ' Each elevation label is right-aligned, ending one character width left of the
                ' box.
                pt.X = dx1 - dc.MeasureString(lbl, PicBox.Font).Width - dc.MeasureString("0", PicBox.Font).Width
                pt.Y = mHeight - (y1 + dc.MeasureString(lbl, PicBox.Font).Height / 2)
                dc.DrawString(lbl, PicBox.Font, Brushes.Black, pt)
            Next i
            lbl = "Depth (ft)"
            x1 = mWidth - dc.MeasureString(lbl, PicBox.Font).Width - dc.MeasureString("00", PicBox.Font).Width
            y1 = mYP(YNIntervals) + 2 * dc.MeasureString(lbl, PicBox.Font).Height
            pt.X = x1
            pt.Y = mHeight - y1
            dc.DrawString(lbl, PicBox.Font, Brushes.Blue, pt)

            ' x-axis tic labels
            lbl = "Q (ft^3/s)"
            ' Centres the discharge title under the box, 1.5 text heights above the panel bottom.
            x1 = (mXP(XNIntervals) + mXP(0)) / 2 - dc.MeasureString(lbl, PicBox.Font).Width / 2
            y1 = 1.5 * dc.MeasureString("0", PicBox.Font).Height
            pt.X = x1
            pt.Y = mHeight - y1
            dc.DrawString(lbl, PicBox.Font, Brushes.Blue, pt)
            ' The pens and the Graphics from CreateGraphics are released here. gpenLight serves
            ' both grid directions, so it is disposed once.
            gbdata.Dispose()
            TWRatingcurvepen.Dispose()
            gpenLight.Dispose()
            dc.Dispose()

        End Sub


    End Class

End Module
