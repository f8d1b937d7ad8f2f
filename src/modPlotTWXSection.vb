' Draws a tailwater cross-section chart on a Windows Forms panel, showing ground segments, Manning
' n zones, bank markers, a dashed grid and labelled axes. SetPlottingRange picks a round grid
' interval and widens a data range to whole multiples of it. PlotTWCrossSectionOnPictureBox calls
' it once for stations and once for elevations, then maps each data value into panel coordinates
' with the resulting scale. Initialize sets the margins and offsets from MarginScale and is called
' by the plotting method before anything is drawn. Vertical positions are measured up from the
' panel bottom and flipped with mHeight minus the value before each GDI+ call.
Option Strict Off
Option Explicit On

Module modPlotTWXSection
    ''' <summary>
    ''' Returns the plot limits as multiples of a 1, 2 or 5 times power-of-ten interval. It also
    ''' returns the number of intervals between them and the decimals needed for labels. Expects
    ''' MaxDatVal greater than MinDatVal so the interval search can end. Example: data 0 to 37 gives
    ''' interval 5, limits 0 and 40, 8 intervals and 0 digits.
    ''' </summary>
    Sub SetPlottingRange(ByVal MinDatVal As Double, ByVal MaxDatVal As Double, ByRef MinPlotVal As Double, ByRef MaxPlotVal As Double, ByRef mlNumMajorLines As Integer, ByRef lNumLabelDigits As Integer)
        Dim Range As Double 'Data range
        Dim dRange As Double 'Power-of-ten base for the grid line interval
        Dim dUnit As Double 'Grid line interval
        Dim LowDivisor As Double
        Dim HighDivisor As Double
        mlNumMajorLines = 0

        Range = MaxDatVal - MinDatVal

        dUnit = 0
        dRange = 10
        ' Shrinks the power of ten until four of it fit in the range, so small ranges start low
        ' enough. Ranges of 40 or more skip this and rely on the upward search below.
        Do Until (4 * dRange) <= Range
            dRange = dRange / 10
        Loop
        ' Tries interval d, 2d and then 5d, and multiplies d by 10 when none fits. Example: range
        ' 6.6 stops at d = 1 in the first band, giving interval 1. Range 370 reaches d = 10 and
        ' fits the third band (200 to 500), giving interval 50.
        Do
            HighDivisor = 4 * dRange
            LowDivisor = 10 * dRange
            If Range >= HighDivisor And Range <= LowDivisor Then
                dUnit = dRange
                Exit Do
            End If
            HighDivisor = 8 * dRange
            LowDivisor = 20 * dRange
            If Range >= HighDivisor And Range <= LowDivisor Then
                dUnit = 2 * dRange
                Exit Do
            End If
            HighDivisor = 20 * dRange
            LowDivisor = 50 * dRange
            If Range >= HighDivisor And Range <= LowDivisor Then
                dUnit = 5 * dRange
                Exit Do
            End If
            dRange = 10 * dRange
        Loop

        ' Stepping down and then up from one interval leaves MaxPlotVal at the smallest multiple
        ' of dUnit that is not below MaxDatVal. Example: data 102.3 to 108.9 with interval 1 gives
        ' 109.
        MaxPlotVal = dUnit
        Do Until MaxPlotVal <= MaxDatVal
            MaxPlotVal = MaxPlotVal - dUnit
        Loop
        Do Until MaxPlotVal >= MaxDatVal
            MaxPlotVal = MaxPlotVal + dUnit
        Loop
        ' Starts one interval below the top, so there is always at least one interval. For 102.3
        ' to 108.9 this steps down to 102 and counts 7 intervals.
        MinPlotVal = MaxPlotVal - dUnit
        mlNumMajorLines = 1
        Do Until MinPlotVal <= MinDatVal
            MinPlotVal = MinPlotVal - dUnit
            mlNumMajorLines = mlNumMajorLines + 1
        Loop


        lNumLabelDigits = 0

        ' Counts decimals by dividing 0.1 by ten until it reaches the interval. An interval of
        ' 0.05 gives 2 digits, and an interval of 1 or more keeps 0.
        If dUnit < 1 Then
            dRange = 0.1
            lNumLabelDigits = 1
            Do Until dRange <= dUnit
                dRange = dRange / 10
                lNumLabelDigits = lNumLabelDigits + 1
            Loop
        End If

    End Sub

    Public Class PlotTailWaterCrossSection

        ''' <summary>
        ''' Target panel, cross-section data and divisor for all fixed offsets. All three must be
        ''' set before plotting.
        ''' </summary>
        Public PicBox As System.Windows.Forms.Panel
        Public TWData As modTailwater.TailWaterCrossSectionData
        Public MarginScale As Double

        ''' <summary>
        ''' Margins in panel units, set by Initialize. The bottom and left margins become the origin
        ''' of the data area.
        ''' </summary>
        Public mYBottomMargin As Single
        Public mYTopMargin As Single
        Public mXLeftMargin As Single
        Public mXRightMargin As Single

        Dim mLeftAxisShift As Single
        Dim mRightAxisShift As Single
        Dim mTopBorderShift As Single

        Dim mWidth As Single
        Dim mHeight As Single

        ''' <summary>
        ''' Panel positions of the grid ends along each axis. Only the first and last entries are
        ''' assigned, and the arrays are resized to the interval counts on each plot.
        ''' </summary>
        Dim mXP() As Single
        Dim mYP() As Single
        Dim mXDatMin As Single
        Dim mXDatMax As Single
        Dim mYDatMax As Single
        Dim mYDatMin As Single
        Dim mNumSegments As Integer
        ''' <summary>
        ''' Panel units per data unit on each axis. A value v maps to (v minus the axis minimum)
        ''' times this, plus the first grid position.
        ''' </summary>
        Dim mXTwipsPerUnit As Single
        Dim mYTwipsPerUnit As Single
        ''' <summary>
        ''' Breakpoints of the Manning n zones along the section, with one label per zone. The final
        ''' breakpoint has no label.
        ''' </summary>
        Dim mMannNX() As Single
        Dim mMannNY() As Single
        Dim mMannNLabel() As String
        Dim mMannNHBarShift As Single
        Dim mMannNVTopShift As Single
        Dim mMannNVBottomShift As Single
        Dim mOBShift As Single

        Public Sub New()
        End Sub
        ''' <summary>
        ''' Clears the panel and draws a fixed green ellipse with a temporary graphics object.
        ''' </summary>
        Sub DrawOnPictureBox()
            Dim MyPen As New System.Drawing.Pen(Color.Green, 4) 'Create Green pen.
            PicBox.Refresh()
            Dim g As System.Drawing.Graphics
            g = PicBox.CreateGraphics
            g.DrawEllipse(MyPen, 70, 10, 100, 150)
            g.Dispose()
            MyPen.Dispose()
        End Sub

        ''' <summary>
        ''' Divides fixed offsets by MarginScale, so a larger scale shrinks every margin and shift.
        ''' MarginScale must be nonzero.
        ''' </summary>
        Sub Initialize()
            mYBottomMargin = 650 / MarginScale
            mYTopMargin = 1000 / MarginScale
            mXLeftMargin = 850 / MarginScale
            mXRightMargin = 750 / MarginScale

            ReDim mXP(10)
            ReDim mYP(10)

            mMannNHBarShift = 500 / MarginScale
            mMannNVTopShift = 50 / MarginScale
            mMannNVBottomShift = 100 / MarginScale
            mOBShift = 50 / MarginScale

        End Sub

        Public Sub PlotTWCrossSectionOnPictureBox()
            Dim i As Integer
            Dim X1 As Single
            Dim X2 As Single
            Dim Y1 As Single
            Dim Y2 As Single

            ' Refresh repaints the panel first, clearing anything drawn earlier through
            ' CreateGraphics.
            PicBox.Refresh()
            Initialize()
            ' Holds the last segment index, not the count. The horizontal range runs from the
            ' first segment's X1 to the last segment's X2, so segments are expected in
            ' left-to-right order.
            mNumSegments = TWData.CrossSectionSegments.Count - 1
            'get x min and max
            Dim XMinDatVal As Double
            Dim XMaxDatVal As Double
            Dim XNumMajorLines As Integer
            Dim XNumLabelDigits As Integer
            modPlotTWXSection.SetPlottingRange(TWData.CrossSectionSegments(0).X1, TWData.CrossSectionSegments(mNumSegments).X2, XMinDatVal, XMaxDatVal, XNumMajorLines, XNumLabelDigits)
            ReDim mXP(XNumMajorLines)
            mXDatMin = CSng(XMinDatVal)
            mXDatMax = CSng(XMaxDatVal)

            'get y min and max
            Dim YMinDatVal As Double
            Dim YMaxDatVal As Double
            Dim YNumMajorLines As Integer
            Dim YNumLabelDigits As Integer
            modPlotTWXSection.SetPlottingRange(TWData.MinimumElevation, TWData.MaximumElevation, YMinDatVal, YMaxDatVal, YNumMajorLines, YNumLabelDigits)
            ReDim mYP(YNumMajorLines)
            mYDatMin = CSng(YMinDatVal)
            mYDatMax = CSng(YMaxDatVal)

            mWidth = PicBox.Width
            mHeight = PicBox.Height

            ' Sets the data area's corner positions, measured from the left edge and from the
            ' panel bottom.
            mXP(0) = mXLeftMargin
            mXP(XNumMajorLines) = mWidth - mXRightMargin
            mYP(0) = mYBottomMargin
            mYP(YNumMajorLines) = mHeight - mYTopMargin

            mLeftAxisShift = 0
            mTopBorderShift = 100 / MarginScale


            Dim MyPen1 As New System.Drawing.Pen(Color.Black, 1) 'Create Black pen.
            Dim g1 As System.Drawing.Graphics
            g1 = PicBox.CreateGraphics
            ' Bottom axis along the full data width, and left axis up to the top grid position.
            g1.DrawLine(MyPen1, mXP(0), mHeight - mYP(0), mXP(XNumMajorLines), mHeight - mYP(0))
            g1.DrawLine(MyPen1, mXP(0) + mLeftAxisShift, mHeight - mYP(0), mXP(0) + mLeftAxisShift, mHeight - mYP(YNumMajorLines))


            mXTwipsPerUnit = (mXP(XNumMajorLines) - mXP(0)) / (mXDatMax - mXDatMin)
            mYTwipsPerUnit = (mYP(YNumMajorLines) - mYP(0)) / (mYDatMax - mYDatMin)

            'plot the TW cross section
            Dim MyPen2 As New System.Drawing.Pen(Color.Red, 2) 'Create Red pen.
            ' Draws each ground segment in red, converting both ends with the axis scales.
            For i = 0 To mNumSegments
                X1 = (TWData.CrossSectionSegments(i).X1 - mXDatMin) * mXTwipsPerUnit + mXP(0)
                Y1 = (TWData.CrossSectionSegments(i).Y1 - mYDatMin) * mYTwipsPerUnit + mYP(0)
                X2 = (TWData.CrossSectionSegments(i).X2 - mXDatMin) * mXTwipsPerUnit + mXP(0)
                Y2 = (TWData.CrossSectionSegments(i).Y2 - mYDatMin) * mYTwipsPerUnit + mYP(0)
                g1.DrawLine(MyPen2, X1, mHeight - Y1, X2, mHeight - Y2)
            Next

            'plot the manning n segments
            X1 = (TWData.CrossSectionSegments(0).X1 - mXDatMin) * mXTwipsPerUnit + mXP(0)
            X2 = (TWData.CrossSectionSegments(mNumSegments).X2 - mXDatMin) * mXTwipsPerUnit + mXP(0)
            g1.DrawLine(MyPen1, X1, mHeight - (mYP(YNumMajorLines) + mMannNHBarShift), X2, mHeight - (mYP(YNumMajorLines) + mMannNHBarShift))
            Dim numMannN As Integer
            numMannN = 0
            ReDim mMannNX(0)
            ReDim mMannNY(0)
            ReDim mMannNLabel(0)
            ' The first breakpoint is always the section start. After that, a breakpoint is added
            ' at the start of each later segment flagged ManningNChanged, carrying that segment's
            ' n as the label for the zone it begins.
            mMannNX(0) = CSng(TWData.CrossSectionSegments(0).X1)
            mMannNY(0) = CSng(TWData.CrossSectionSegments(0).Y1)
            mMannNLabel(0) = TWData.CrossSectionSegments(0).ManningN.ToString
            For i = 1 To mNumSegments
                If TWData.CrossSectionSegments(i).ManningNChanged Then
                    numMannN = numMannN + 1
                    ReDim Preserve mMannNX(numMannN)
                    ReDim Preserve mMannNY(numMannN)
                    ReDim Preserve mMannNLabel(numMannN)
                    mMannNX(numMannN) = CSng(TWData.CrossSectionSegments(i).X1)
                    mMannNY(numMannN) = CSng(TWData.CrossSectionSegments(i).Y1)
                    mMannNLabel(numMannN) = TWData.CrossSectionSegments(i).ManningN.ToString
                End If
            Next
            ' Closes the last zone at the end of the final segment. This point gets a coordinate
            ' but no label.
            numMannN = numMannN + 1
            ReDim Preserve mMannNX(numMannN)
            ReDim Preserve mMannNY(numMannN)
            ReDim Preserve mMannNLabel(numMannN)
            mMannNX(numMannN) = CSng(TWData.CrossSectionSegments(mNumSegments).X2)
            mMannNY(numMannN) = CSng(TWData.CrossSectionSegments(mNumSegments).Y2)
            ' Draws a tick at each breakpoint from just above the ground point
            ' (mMannNVBottomShift) to slightly above the bar (mMannNVTopShift).
            For i = 0 To numMannN
                X1 = (mMannNX(i) - mXDatMin) * mXTwipsPerUnit + mXP(0)
                Y1 = (mMannNY(i) - mYDatMin) * mYTwipsPerUnit + mYP(0) + mMannNVBottomShift
                X2 = (mMannNX(i) - mXDatMin) * mXTwipsPerUnit + mXP(0)
                Y2 = mYP(YNumMajorLines) + mMannNHBarShift + mMannNVTopShift
                g1.DrawLine(MyPen1, X1, mHeight - Y1, X2, mHeight - Y2)
            Next

            Dim vSize As Single
            vSize = g1.MeasureString("0.35", PicBox.Font).Height
            Dim nPoint As New System.Drawing.Point
            Dim mSize As Single

            ' Centres each zone's label between its two breakpoints. The label's top edge sits on
            ' the bar, so the text appears just under it.
            For i = 0 To numMannN - 1
                X1 = (mMannNX(i) - mXDatMin) * mXTwipsPerUnit + mXP(0)
                X2 = (mMannNX(i + 1) - mXDatMin) * mXTwipsPerUnit + mXP(0)
                X1 = (X1 + X2) / 2
                mSize = g1.MeasureString(mMannNLabel(i), PicBox.Font).Width
                X1 = X1 - mSize / 2
                Y1 = mYP(YNumMajorLines) + mMannNHBarShift
                Y1 = mHeight - Y1
                nPoint.X = CInt(X1)
                nPoint.Y = CInt(Y1)
                g1.DrawString(mMannNLabel(i), PicBox.Font, Brushes.Black, nPoint)
            Next

            Dim MyPen4 As New System.Drawing.Pen(Color.Blue, 1) 'Create Blue pen.
            ' Places the bank label centred on its station, with its lower edge mOBShift above the
            ' top grid line. A blue line then joins the bank ground point to that label.
            If TWData.HasLOB Then
                mSize = g1.MeasureString("LOB", PicBox.Font).Width
                X1 = TWData.LOBStation
                X1 = (X1 - mXDatMin) * mXTwipsPerUnit + mXP(0)
                X1 = X1 - mSize / 2
                vSize = g1.MeasureString("LOB", PicBox.Font).Height
                Y1 = mYP(YNumMajorLines) + mOBShift + vSize
                Y1 = mHeight - Y1
                nPoint.X = CInt(X1)
                nPoint.Y = CInt(Y1)
                g1.DrawString("LOB", PicBox.Font, Brushes.Blue, nPoint)

                X1 = TWData.LOBStation
                X1 = (X1 - mXDatMin) * mXTwipsPerUnit + mXP(0)
                X2 = X1
                Y1 = TWData.LOBElevation
                Y1 = (Y1 - mYDatMin) * mYTwipsPerUnit + mYP(0) + mMannNVBottomShift
                Y2 = mYP(YNumMajorLines) + mOBShift
                g1.DrawLine(MyPen4, X1, mHeight - Y1, X2, mHeight - Y2)
            End If

            If TWData.HasROB Then
                mSize = g1.MeasureString("ROB", PicBox.Font).Width
                X1 = TWData.ROBStation
                X1 = (X1 - mXDatMin) * mXTwipsPerUnit + mXP(0)
                X1 = X1 - mSize / 2
                vSize = g1.MeasureString("ROB", PicBox.Font).Height
                Y1 = mYP(YNumMajorLines) + mOBShift + vSize
                Y1 = mHeight - Y1
                nPoint.X = CInt(X1)
                nPoint.Y = CInt(Y1)
                g1.DrawString("ROB", PicBox.Font, Brushes.Blue, nPoint)

                X1 = TWData.ROBStation
                X1 = (X1 - mXDatMin) * mXTwipsPerUnit + mXP(0)
                X2 = X1
                Y1 = TWData.ROBELevation
                Y1 = (Y1 - mYDatMin) * mYTwipsPerUnit + mYP(0) + mMannNVBottomShift
                Y2 = mYP(YNumMajorLines) + mOBShift
                g1.DrawLine(MyPen4, X1, mHeight - Y1, X2, mHeight - Y2)
            End If

            'plot x grid spacing and labels
            Dim xSpacing As Single
            Dim xIncrement As Single
            Dim sString As String
            Dim xLabelValue As Single

            ' Gives the panel width and station value per interval. Both loops start one step
            ' early and increment first, so the first label falls at mXP(0) with mXDatMin.
            xSpacing = (mXP(XNumMajorLines) - mXP(0)) / XNumMajorLines
            xIncrement = (mXDatMax - mXDatMin) / XNumMajorLines

            X1 = mXP(0) - xSpacing
            vSize = g1.MeasureString("0", PicBox.Font).Height
            ' Puts station labels with their top edge half a text height below the bottom axis.
            Y1 = mYP(0) - 0.5 * vSize


            xLabelValue = mXDatMin - xIncrement
            For i = 0 To XNumMajorLines
                X1 = X1 + xSpacing
                xLabelValue = xLabelValue + xIncrement
                ' Formats with the digit count from SetPlottingRange, a leading zero, no
                ' parentheses for negatives, and digit grouping.
                sString = FormatNumber(xLabelValue, XNumLabelDigits, TriState.True, TriState.False, TriState.True)
                mSize = g1.MeasureString(sString, PicBox.Font).Width
                nPoint.X = CInt(X1 - mSize / 2)
                nPoint.Y = CInt(mHeight - Y1)
                g1.DrawString(sString, PicBox.Font, Brushes.Black, nPoint)
            Next

            'draw vertical grid lines
            Dim MyPen3 As New System.Drawing.Pen(Color.Black, 1) 'Create Black gridline pen.
            ' Dashes are 4 units on and 3 off. Vertical grid lines start slightly below the axis,
            ' close to the label tops, and run to the top grid position.
            MyPen3.DashPattern = New Single() {4, 3}
            X1 = mXP(0) - xSpacing
            vSize = g1.MeasureString("0", PicBox.Font).Height
            Y1 = mYP(0) - 0.5 * vSize + 25 / MarginScale
            For i = 0 To XNumMajorLines
                X1 = X1 + xSpacing
                g1.DrawLine(MyPen3, X1, mHeight - Y1, X1, mHeight - mYP(YNumMajorLines))
            Next

            'plot y grid spacing and labels
            Dim ysString As String
            ysString = ""
            Dim ySpacing As Single
            Dim YIncrement As Single
            Dim vIncrement As Single

            ySpacing = (mYP(YNumMajorLines) - mYP(0)) / YNumMajorLines
            YIncrement = (mYDatMax - mYDatMin) / YNumMajorLines

            Y1 = mYP(0) - ySpacing
            X1 = mXP(0) + mLeftAxisShift
            vIncrement = mYDatMin - YIncrement
            For i = 0 To YNumMajorLines
                vIncrement = vIncrement + YIncrement
                ysString = FormatNumber(vIncrement, YNumLabelDigits, TriState.True, TriState.False, TriState.True)
                Y1 = Y1 + ySpacing
                mSize = g1.MeasureString(ysString, PicBox.Font).Width
                vSize = g1.MeasureString("0", PicBox.Font).Width
                ' Right-aligns each elevation label one "0" width left of the axis and centres it
                ' vertically on its grid line.
                nPoint.X = CInt(X1 - mSize - vSize)
                mSize = g1.MeasureString(ysString, PicBox.Font).Height
                nPoint.Y = CInt(mHeight - (Y1 + mSize / 2))
                g1.DrawString(ysString, PicBox.Font, Brushes.Black, nPoint)
            Next

            'plot the elevations on the right side in the grid lines
            Y1 = mYP(0) - ySpacing
            mSize = g1.MeasureString("0", PicBox.Font).Width
            X1 = mXP(XNumMajorLines) + mSize
            ' Right-hand labels give height above MinimumElevation, to two decimals. Example:
            ' minimum 102.3 with plot range 102 to 109 by 1 gives -0.30, 0.70, 1.70 and so on.
            vIncrement = mYDatMin - CDbl(TWData.MinimumElevation) - YIncrement
            For i = 0 To YNumMajorLines
                vIncrement = vIncrement + YIncrement
                ysString = FormatNumber(vIncrement, 2, TriState.True, TriState.False, TriState.True)
                Y1 = Y1 + ySpacing
                vSize = g1.MeasureString(ysString, PicBox.Font).Height
                nPoint.X = CInt(X1)
                nPoint.Y = CInt(mHeight - (Y1 + vSize / 2))
                g1.DrawString(ysString, PicBox.Font, Brushes.Black, nPoint)
            Next

            'draw horizontal grid lines
            mSize = g1.MeasureString("0", PicBox.Font).Width
            ' Horizontal grid lines extend 0.8 of a digit width past both sides of the data area.
            X1 = mXP(0) - 0.8 * mSize
            X2 = mXP(XNumMajorLines) + 0.8 * mSize
            Y1 = mYP(0) - ySpacing
            For i = 0 To YNumMajorLines
                Y1 = Y1 + ySpacing
                g1.DrawLine(MyPen3, X1, mHeight - Y1, X2, mHeight - Y1)
            Next
            ' A solid line marks MinimumElevation, the zero point of the right-hand values.
            Y1 = (TWData.MinimumElevation - mYDatMin) * mYTwipsPerUnit + mYP(0)
            g1.DrawLine(MyPen1, X1, mHeight - Y1, X2, mHeight - Y1)


            'plot the axis labels
            ysString = "Station (ft)"
            mSize = g1.MeasureString(ysString, PicBox.Font).Width
            ' Centres the station caption under the data area, 1.5 text heights above the panel
            ' bottom.
            X1 = (mXP(XNumMajorLines) + mXP(0)) / 2 - mSize / 2
            vSize = g1.MeasureString(ysString, PicBox.Font).Height
            Y1 = 1.5 * vSize
            nPoint.X = CInt(X1)
            nPoint.Y = CInt(mHeight - Y1)
            g1.DrawString(ysString, PicBox.Font, Brushes.Blue, nPoint)

            ysString = "Elevation (ft)"
            mSize = g1.MeasureString("00", PicBox.Font).Width
            vSize = g1.MeasureString(ysString, PicBox.Font).Height
            X1 = mSize
            ' Places the left and right captions above the Manning n ticks. The right one is kept
            ' a two-digit width from the panel edge.
            Y1 = mYP(YNumMajorLines) + mMannNHBarShift + mMannNVTopShift + 1.5 * vSize
            nPoint.X = CInt(X1)
            nPoint.Y = CInt(mHeight - Y1)
            g1.DrawString(ysString, PicBox.Font, Brushes.Blue, nPoint)

            ysString = "Depth (ft)"
            mSize = g1.MeasureString(ysString, PicBox.Font).Width
            vSize = g1.MeasureString("00", PicBox.Font).Width
            X1 = mWidth - mSize - vSize
            vSize = g1.MeasureString(ysString, PicBox.Font).Height
            Y1 = mYP(YNumMajorLines) + mMannNHBarShift + mMannNVTopShift + 1.5 * vSize
            nPoint.X = CInt(X1)
            nPoint.Y = CInt(mHeight - Y1)
            g1.DrawString(ysString, PicBox.Font, Brushes.Blue, nPoint)

            ' Releases the graphics object and all four pens created in this method.
            g1.Dispose()
            MyPen1.Dispose()
            MyPen2.Dispose()
            MyPen3.Dispose()
            MyPen4.Dispose()
        End Sub


    End Class
End Module
