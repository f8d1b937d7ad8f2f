''' <summary>
''' Builds a tailwater rating curve by stepping the water surface up through the cross section and
''' recording area, conveyance, flow and mean velocity at each level.
''' CheckTailwaterRatingCurveisValid creates a fresh TailWaterRatingCurve1 and gives it the step
''' size from the form. TWCrossSectionData must also be set before ComputeTheTailWaterRatingCurve
''' runs. ShowTailWaterRatingCurveComputationsInTheTable then copies the points into
''' TWRatingCurveDT, the table bound to the form's grid, as N2 text. Saved rows and the step size
''' are read back from the input file by AddTWRatingCurveDataFromFile2.
''' </summary>
Module modTailwaterRatingCurve
    Public TWRatingCurveDT As DataTable
    Public TailWaterRatingCurve1 As TailWaterRatingCurve

    Public Class TailWaterRatingCurve
        ''' <summary>
        ''' Elevation increment between curve points. It must be above 0, or the stepping loop never
        ''' ends; the GreaterThan bound in the validation enforces this.
        ''' </summary>
        Public StepSize As Double
        Public TWCrossSectionData As TailWaterCrossSectionData
        Public RatingCurveDataPoints As List(Of RatingCurveDataPoint)
        ''' <summary>
        ''' Only the point list is created here; StepSize starts at 0 and TWCrossSectionData starts
        ''' as Nothing.
        ''' </summary>
        Public Sub New()
            RatingCurveDataPoints = New List(Of RatingCurveDataPoint)
        End Sub
        ''' <summary>
        ''' Appends to RatingCurveDataPoints without clearing it, so each run needs a new instance,
        ''' which the validation method supplies.
        ''' </summary>
        Public Sub ComputeTheTailWaterRatingCurve()
            ' The first point is the dry channel bottom: only Elevation is set, so depth, area,
            ' conveyance, flow and velocity stay 0.
            Dim tmpRCDataPoint As New RatingCurveDataPoint
            tmpRCDataPoint.Elevation = TWCrossSectionData.MinimumElevation
            Dim ConveyanceMultiplier As Double = Math.Sqrt(TWCrossSectionData.ChannelSlope)
            RatingCurveDataPoints.Add(tmpRCDataPoint)
            Dim tmpArea As Double
            Dim tmpConveyance As Double
            Dim WaterElevation As Double
            Dim MaxBoundaryElevation As Double

            ' Start with min elevation, and work up until maxelevation
            ' if elevation is the same as the maxelevation exit the loop.
            ' the elevation step size, but there has to be a compute done for 
            ' the max elevation in the cross section
            MaxBoundaryElevation = TWCrossSectionData.MinimumBoundaryElevation
            ' Example: with a minimum of 100, a ceiling of 103.5 and a step of 1, the loop records
            ' 101, 102 and 103. The next step, 104, passes the ceiling, so WaterElevation is set
            ' back to 103 and the loop ends.
            WaterElevation = TWCrossSectionData.MinimumElevation
            Do
                WaterElevation += StepSize
                ' The step is undone on exit so that WaterElevation holds the last elevation
                ' actually computed, which the gap test after the loop compares with the ceiling.
                If WaterElevation > MaxBoundaryElevation Then
                    WaterElevation -= StepSize
                    Exit Do
                End If
                TWCrossSectionData.ComputeAreaConveyanceForWaterElevation(WaterElevation, tmpArea, tmpConveyance)
                tmpRCDataPoint = New RatingCurveDataPoint
                tmpRCDataPoint.Conveyance = tmpConveyance
                tmpRCDataPoint.Elevation = WaterElevation
                tmpRCDataPoint.FlowArea = tmpArea
                tmpRCDataPoint.Depth = WaterElevation - TWCrossSectionData.MinimumElevation
                tmpRCDataPoint.Qcfs = tmpConveyance * ConveyanceMultiplier
                ' Avoids dividing by zero at a level with no flow area; velocity is then reported
                ' as 0.
                If tmpArea > 0.0 Then
                    tmpRCDataPoint.AverageVelocity = tmpRCDataPoint.Qcfs / tmpArea
                Else
                    tmpRCDataPoint.AverageVelocity = 0.0
                End If
                RatingCurveDataPoints.Add(tmpRCDataPoint)
            Loop

            ' The scan through the elevations it is possible that the maxelevation was missed
            ' and the step size fell short of the max extent of the data.
            If Math.Abs(WaterElevation - MaxBoundaryElevation) > 0.002 Then
                WaterElevation = MaxBoundaryElevation
                TWCrossSectionData.ComputeAreaConveyanceForWaterElevation(WaterElevation, tmpArea, tmpConveyance)
                tmpRCDataPoint = New RatingCurveDataPoint
                tmpRCDataPoint.Conveyance = tmpConveyance
                tmpRCDataPoint.Elevation = WaterElevation
                tmpRCDataPoint.FlowArea = tmpArea
                tmpRCDataPoint.Depth = WaterElevation - TWCrossSectionData.MinimumElevation
                tmpRCDataPoint.Qcfs = tmpConveyance * ConveyanceMultiplier
                If tmpArea > 0.0 Then
                    tmpRCDataPoint.AverageVelocity = tmpRCDataPoint.Qcfs / tmpArea
                Else
                    tmpRCDataPoint.AverageVelocity = 0.0
                End If
                RatingCurveDataPoints.Add(tmpRCDataPoint)
            End If


        End Sub

    End Class

    ''' <summary>
    ''' One curve level: Qcfs is conveyance times the square root of channel slope, and
    ''' AverageVelocity is Qcfs divided by FlowArea.
    ''' </summary>
    Public Class RatingCurveDataPoint
        Public Conveyance As Double
        Public FlowArea As Double
        Public Elevation As Double
        Public Depth As Double
        Public Qcfs As Double
        Public AverageVelocity As Double
    End Class

    ''' <summary>
    ''' All six columns are strings because the table holds N2 text or values read from the file as
    ''' they were written. The order here is the grid's column order.
    ''' </summary>
    Public Sub CreateTWRatingCurveDataTable()
        Dim _CurrentDataColumn As DataColumn
        TWRatingCurveDT = New DataTable("TailWaterRatingCurve")

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Elevation"
        _CurrentDataColumn.Caption = "Elevation" & vbCrLf & "(feet)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWRatingCurveDT.Columns.Add(_CurrentDataColumn)

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Depth"
        _CurrentDataColumn.Caption = "Depth" & vbCrLf & "(feet)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWRatingCurveDT.Columns.Add(_CurrentDataColumn)

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Q"
        _CurrentDataColumn.Caption = "Flowrate" & vbCrLf & "(ft^3/s)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWRatingCurveDT.Columns.Add(_CurrentDataColumn)

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Velocity"
        _CurrentDataColumn.Caption = "Velocity" & vbCrLf & "(ft/s)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWRatingCurveDT.Columns.Add(_CurrentDataColumn)

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Area"
        _CurrentDataColumn.Caption = "Area" & vbCrLf & "(ft^2)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWRatingCurveDT.Columns.Add(_CurrentDataColumn)

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Conveyance"
        _CurrentDataColumn.Caption = "Conveyance" & vbCrLf & "(ft^3/s)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWRatingCurveDT.Columns.Add(_CurrentDataColumn)

    End Sub

    Public Sub LinkTWRatingCurveTabletoFormGrid()
        Dim iCol As Integer
        Dim tmpDT As DataTable

        tmpDT = TWRatingCurveDT

        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmTailWaterRatingCurve1.dgvTailwaterRatingCurve.Handle
        frmTailWaterRatingCurve1.dgvTailwaterRatingCurve.DataSource = tmpDT
        ' The grid generates its columns from the bound table in table order, so index iCol refers
        ' to the same column in both.
        For iCol = 0 To TWRatingCurveDT.Columns.Count - 1
            frmTailWaterRatingCurve1.dgvTailwaterRatingCurve.Columns(iCol).HeaderText = TWRatingCurveDT.Columns(iCol).Caption
            frmTailWaterRatingCurve1.dgvTailwaterRatingCurve.Columns(iCol).SortMode = DataGridViewColumnSortMode.NotSortable
            frmTailWaterRatingCurve1.dgvTailwaterRatingCurve.Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            frmTailWaterRatingCurve1.dgvTailwaterRatingCurve.Columns(iCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

    Public Sub ClearAllRowsFromTWRatingCurveTable()
        TWRatingCurveDT.Rows.Clear()
    End Sub

    ''' <summary>
    ''' HasPlotDone is cleared before Refresh, which repaints the panel at once, so the repaint sees
    ''' no finished plot.
    ''' </summary>
    Public Sub ClearTailWaterRatingCurveForm()
        frmTailWaterRatingCurve1.HasPlotDone = False
        ClearAllRowsFromTWRatingCurveTable()
        frmTailWaterRatingCurve1.txtTWRatingCurveStepSize.Text = ""
        frmTailWaterRatingCurve1.panelTailWaterRatingCurvePlot.Refresh()
    End Sub

    ''' <summary>
    ''' Appends one row per point in list order, from the channel bottom upward. Existing rows are
    ''' kept, so a fresh listing needs ClearAllRowsFromTWRatingCurveTable first.
    ''' </summary>
    Public Sub ShowTailWaterRatingCurveComputationsInTheTable()

        Dim DataRowToFill As DataRow

        For Each RatingCurveDataPoint1 In TailWaterRatingCurve1.RatingCurveDataPoints

            DataRowToFill = TWRatingCurveDT.NewRow
            DataRowToFill.Item("Elevation") = RatingCurveDataPoint1.Elevation.ToString("N2")
            DataRowToFill.Item("Depth") = RatingCurveDataPoint1.Depth.ToString("N2")
            DataRowToFill.Item("Q") = RatingCurveDataPoint1.Qcfs.ToString("N2")
            DataRowToFill.Item("Velocity") = RatingCurveDataPoint1.AverageVelocity.ToString("N2")
            DataRowToFill.Item("Area") = RatingCurveDataPoint1.FlowArea.ToString("N2")
            DataRowToFill.Item("Conveyance") = RatingCurveDataPoint1.Conveyance.ToString("N2")
            TWRatingCurveDT.Rows.Add(DataRowToFill)
        Next


    End Sub

    ''' <summary>
    ''' Reads one keyed record from file number 1: either the step size text for the form or one
    ''' saved table row. A read error jumps to L0, so a row whose six values are not all read is
    ''' never added.
    ''' </summary>
    Public Sub AddTWRatingCurveDataFromFile2()
        Dim linein2 As Integer
        Dim tmpstr As String = ""
        Dim RowTitle As Integer
        Dim RowLine(5) As String
        Dim tmpDataRow As DataRow

        On Error GoTo L0

        Input(1, linein2)

        Select Case linein2
            Case InputFileStrings.TailWaterRatingCurveStepSize
                Input(1, tmpstr)
                frmTailWaterRatingCurve1.txtTWRatingCurveStepSize.Text = tmpstr.Trim

            Case InputFileStrings.TWRCRowData
                ' The row number is read only to move past it. Rows are appended, so the file
                ' order becomes the table order.
                Input(1, RowTitle)
                Input(1, RowLine(0))
                Input(1, RowLine(1))
                Input(1, RowLine(2))
                Input(1, RowLine(3))
                Input(1, RowLine(4))
                Input(1, RowLine(5))
                tmpDataRow = TWRatingCurveDT.NewRow
                tmpDataRow("Elevation") = RowLine(0).Trim
                tmpDataRow("Depth") = RowLine(1).Trim
                tmpDataRow("Q") = RowLine(2).Trim
                tmpDataRow("Velocity") = RowLine(3).Trim
                tmpDataRow("Area") = RowLine(4).Trim
                tmpDataRow("Conveyance") = RowLine(5).Trim

                TWRatingCurveDT.Rows.Add(tmpDataRow)
        End Select
L0:
    End Sub

    ''' <summary>
    ''' Checks only the step size, which must parse to a number above 0. IsError and ErrorMessage
    ''' are reset first, so they reflect only this check. The new TailWaterRatingCurve1 replaces any
    ''' earlier curve and its points.
    ''' </summary>
    Public Sub CheckTailwaterRatingCurveisValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        IsError = False
        ErrorMessage = ""

        Dim TWStepSize_InstructionLine As String = ""
        Dim TWStepSize_ErrorMessage As String = ""
        Dim tmpDouble As Double = 0.0
        Dim tmpStr As String = ""

        TailWaterRatingCurve1 = New TailWaterRatingCurve

        'Step Size
        tmpStr = frmTailWaterRatingCurve1.txtTWRatingCurveStepSize.Text.Trim
        If tmpStr Is Nothing Then tmpStr = ""

        TWStepSize_InstructionLine = ""
        TWStepSize_ErrorMessage = ""
        If Not IsValidDouble("Step Size", _
                                tmpStr, _
                                LBBoundsType.GreaterThan, _
                                0.0, _
                                UBBoundsType.NoUBound, _
                                0.0, _
                                TWStepSize_InstructionLine, _
                                TWStepSize_ErrorMessage, _
                                tmpDouble) Then
            ErrorMessage = "Error in Step Size: " & TWStepSize_InstructionLine
            IsError = True
            Exit Sub
        End If
        TailWaterRatingCurve1.StepSize = tmpDouble

    End Sub

End Module
