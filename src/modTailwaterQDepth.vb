' Keeps a three-column table of tailwater flow, depth and elevation: the user fills one column and
' the program computes the other two from the tailwater cross section. Rows reach the table by
' hand in the grid, or from the input file through AddTWQDepthDataFile2, which also sets which
' column is given. One of the Check methods parses the given column into the shared QDepthElev
' list. The matching Compute method then fills the other two values for each point, clears the
' table and writes the points back sorted by the given value.
Option Compare Text
Module modTailwaterQDepth
Public tmpQ As String
Public tmpDepth As String
''' <summary>
''' Rebuilt by each Check method with one point per non-blank row of the given column. Only the
''' given field is set there; a Compute method later fills the other two fields of the same objects.
''' </summary>
Public QDepthElev As List(Of QDepthElevDataPoint)
'Data Tables
Public TWQDepthDT As DataTable

    ''' <summary>
    ''' One table row as numbers, with Q in ft^3/s and Depth and Elevation in ft, as the column
    ''' captions state.
    ''' </summary>
    Public Class QDepthElevDataPoint
        Public Q As Double
        Public Depth As Double
        Public Elevation As Double
    End Class

    ''' <summary>
    ''' Returns the form to its starting state: Q is the given value and the table has no rows.
    ''' </summary>
    Public Sub ResetTailWaterQDepthForm()
        frmTailwaterQDepth1.RaBtnGivenQ.Checked = True
        ClearTheQDepthTable()
    End Sub

    Public Sub ClearTheQDepthTable()
        TWQDepthDT.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Must run before any other method here, since they all use TWQDepthDT without a null check.
    ''' All columns hold strings, so a cell keeps the user's raw text or the N2 text written by a
    ''' Compute method. The empty-string default makes rows added by the file reader blank, and the
    ''' Check methods skip blank cells.
    ''' </summary>
    Public Sub CreateTWQDepthDataTable()
        Dim _CurrentDataColumn As DataColumn
        TWQDepthDT = New DataTable("TailWaterQDepth")

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Q"
        _CurrentDataColumn.Caption = "Q" & vbCrLf & "(ft^3/s)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWQDepthDT.Columns.Add(_CurrentDataColumn)

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Depth"
        _CurrentDataColumn.Caption = "Depth" & vbCrLf & "(ft)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWQDepthDT.Columns.Add(_CurrentDataColumn)

        _CurrentDataColumn = New DataColumn
        _CurrentDataColumn.AllowDBNull = True
        _CurrentDataColumn.ColumnName = "Elevation"
        _CurrentDataColumn.Caption = "Elevation" & vbCrLf & "(ft)"
        _CurrentDataColumn.DataType = Type.GetType("System.String")
        _CurrentDataColumn.DefaultValue = ""
        TWQDepthDT.Columns.Add(_CurrentDataColumn)

    End Sub

    Public Sub LinkTWQDepthTabletoFormGrid()
        Dim iCol As Integer
        Dim tmpDT As DataTable

        tmpDT = TWQDepthDT  'TailWaterQDepthDataTable

        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmTailwaterQDepth1.dgvTailwaterQDepth.Handle
        frmTailwaterQDepth1.dgvTailwaterQDepth.DataSource = tmpDT

        ' Grid columns are matched to table columns by index, which works because the grid
        ' generates its columns from the bound table in table order. The vbCrLf in each caption
        ' gives a two-line header. Sorting is off, so rows keep the order the Compute methods
        ' wrote them in.
        For iCol = 0 To TWQDepthDT.Columns.Count - 1
            frmTailwaterQDepth1.dgvTailwaterQDepth.Columns(iCol).HeaderText = TWQDepthDT.Columns(iCol).Caption
            frmTailwaterQDepth1.dgvTailwaterQDepth.Columns(iCol).SortMode = DataGridViewColumnSortMode.NotSortable
            frmTailwaterQDepth1.dgvTailwaterQDepth.Columns(iCol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            frmTailwaterQDepth1.dgvTailwaterQDepth.Columns(iCol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub
    ''' <summary>
    ''' Reads one keyed record from file number 1: a mode record picks the radio button for the
    ''' given column, and a data record writes one trimmed cell. Any read or index error jumps to
    ''' L0, so a bad record is dropped without a message.
    ''' </summary>
    Public Sub AddTWQDepthDataFile2()

        Dim linein2 As Integer
        Dim GivenIs As Integer  ' 0 - Q, 1 - Depth, 2 - Elevation
        Dim whichrow As Integer
        Dim whichcolumn As Integer
        Dim tmpstr As String = ""
        Dim tmpDataRow As DataRow

        On Error GoTo L0

        Input(1, linein2)

        Select Case linein2
            Case InputFileStrings.TWQDepthGivenIs
                Input(1, GivenIs)
                ' Values other than 0, 1 or 2 leave the radio buttons as they are.
                Select Case GivenIs
                    Case 0
                        frmTailwaterQDepth1.RaBtnGivenQ.Checked = True
                    Case 1
                        frmTailwaterQDepth1.radbtnGivenDepth.Checked = True
                    Case 2
                        frmTailwaterQDepth1.radbtnGivenElevation.Checked = True
                End Select

            Case InputFileStrings.TWQDepthData
                ' whichrow is 1-based, while whichcolumn is the 0-based column index: 0 is Q, 1
                ' Depth and 2 Elevation, in the order CreateTWQDepthDataTable adds them.
                Input(1, whichrow)
                Input(1, whichcolumn)
                Input(1, tmpstr)
                ' Grows the table until the 1-based row exists. For whichrow 3 with one row
                ' present, two blank rows are added and the value goes to Rows(2). A whichrow of 0
                ' or less skips the loop and fails on the index, which the error handler catches.
                Do
                    If whichrow - 1 <= TWQDepthDT.Rows.Count - 1 Then
                        Exit Do
                    Else
                        tmpDataRow = TWQDepthDT.NewRow
                        TWQDepthDT.Rows.Add(tmpDataRow)
                    End If
                Loop
                TWQDepthDT.Rows(whichrow - 1)(whichcolumn) = tmpstr.Trim

        End Select
L0:
    End Sub

    ''' <summary>
    ''' Parses each non-blank Q cell as a number of at least 0 into a fresh QDepthElev. It stops at
    ''' the first bad cell and reports its 1-based row with the instruction text from IsValidDouble;
    ''' points parsed before that row stay in the list.
    ''' </summary>
    Public Sub CheckGivenQDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        Dim iRow As Integer
        Dim tmpStr As String = ""
        Dim TmpErrStr As String = ""
        Dim tmpDouble As Double
        Dim tmpInstructionLine As String = ""
        Dim tmpQDepthElevDataPoint As QDepthElevDataPoint
        QDepthElev = New List(Of QDepthElevDataPoint)
        For iRow = 0 To TWQDepthDT.Rows.Count - 1
            tmpStr = TWQDepthDT.Rows(iRow)("Q").ToString.Trim
            If tmpStr = "" Then Continue For
            tmpInstructionLine = ""
            TmpErrStr = ""
            If Not IsValidDouble("Q", _
                                    tmpStr, _
                                    LBBoundsType.GreaterThanOrEqual, _
                                    0.0, _
                                    UBBoundsType.NoUBound, _
                                    0.0, _
                                    tmpInstructionLine, _
                                    TmpErrStr, _
                                    tmpDouble) Then
                ErrorMessage = "Error in Q value in row " & CStr(iRow + 1) & ": " & tmpInstructionLine
                IsError = True
                Exit Sub
            End If
            tmpQDepthElevDataPoint = New QDepthElevDataPoint
            tmpQDepthElevDataPoint.Q = tmpDouble
            QDepthElev.Add(tmpQDepthElevDataPoint)
        Next

        
    End Sub

    ''' <summary>
    ''' Same parse as for Q, but over the Depth column. Only Depth is set on each point, so Q and
    ''' Elevation stay 0 until ComputeTheQAndElevationGivenDepth fills them.
    ''' </summary>
    Public Sub CheckGivenDepthDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        Dim iRow As Integer
        Dim tmpStr As String = ""
        Dim TmpErrStr As String = ""
        Dim tmpDouble As Double
        Dim tmpInstructionLine As String = ""
        Dim tmpQDepthElevDataPoint As QDepthElevDataPoint

        QDepthElev = New List(Of QDepthElevDataPoint)

        For iRow = 0 To TWQDepthDT.Rows.Count - 1
            tmpStr = TWQDepthDT.Rows(iRow)("Depth").ToString.Trim
            If tmpStr = "" Then Continue For
            tmpInstructionLine = ""
            TmpErrStr = ""
            If Not IsValidDouble("Depth", _
                                    tmpStr, _
                                    LBBoundsType.GreaterThanOrEqual, _
                                    0.0, _
                                    UBBoundsType.NoUBound, _
                                    0.0, _
                                    tmpInstructionLine, _
                                    TmpErrStr, _
                                    tmpDouble) Then
                ErrorMessage = "Error in Depth value in row " & CStr(iRow + 1) & ": " & tmpInstructionLine
                IsError = True
                Exit Sub
            End If
            tmpQDepthElevDataPoint = New QDepthElevDataPoint
            tmpQDepthElevDataPoint.Depth = tmpDouble
            QDepthElev.Add(tmpQDepthElevDataPoint)
        Next


    End Sub

    ''' <summary>
    ''' Same parse over the Elevation column. The lower bound of 0 rejects negative elevations.
    ''' </summary>
    Public Sub CheckGivenElevationDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        Dim iRow As Integer
        Dim tmpStr As String = ""
        Dim TmpErrStr As String = ""
        Dim tmpDouble As Double
        Dim tmpInstructionLine As String = ""
        Dim tmpQDepthElevDataPoint As QDepthElevDataPoint
        QDepthElev = New List(Of QDepthElevDataPoint)
        For iRow = 0 To TWQDepthDT.Rows.Count - 1
            tmpStr = TWQDepthDT.Rows(iRow)("Elevation").ToString.Trim
            If tmpStr = "" Then Continue For
            tmpInstructionLine = ""
            TmpErrStr = ""
            If Not IsValidDouble("Elevation", _
                                    tmpStr, _
                                    LBBoundsType.GreaterThanOrEqual, _
                                    0.0, _
                                    UBBoundsType.NoUBound, _
                                    0.0, _
                                    tmpInstructionLine, _
                                    TmpErrStr, _
                                    tmpDouble) Then
                ErrorMessage = "Error in Elevation value in row " & CStr(iRow + 1) & ": " & tmpInstructionLine
                IsError = True
                Exit Sub
            End If
            tmpQDepthElevDataPoint = New QDepthElevDataPoint
            tmpQDepthElevDataPoint.Elevation = tmpDouble
            QDepthElev.Add(tmpQDepthElevDataPoint)
        Next

        ' Reached only when every non-blank Elevation cell passes.
        IsError = False

    End Sub

    ''' <summary>
    ''' Needs QDepthElev from CheckGivenQDataIsValid and the cross section in
    ''' TailWaterCrossSectionData1. Clearing the table first loses nothing, because the given values
    ''' already live in QDepthElev.
    ''' </summary>
    Public Sub ComputeTheDepthAndElevationGivenQ()
        Dim dr As DataRow
        ClearTheQDepthTable()
        Dim tmpIteration As Integer
        For Each qde In QDepthElev
            ' Each point's Q goes in together with its Elevation and Depth fields, which are the
            ' values written below. The iteration count is not used.
            TailWaterCrossSectionData1.ComputeElevationGivenQ(qde.Q, qde.Elevation, qde.Depth, tmpIteration)
        Next
        ' Sorting makes the table run from the smallest flow to the largest, whatever order the
        ' values were typed in.
        QDepthElev.Sort(AddressOf SortByQ)
        For Each qde In QDepthElev
            dr = TWQDepthDT.NewRow
            ' N2 gives two decimals with group separators, so 1234.5 shows as 1,234.50 under an
            ' English culture.
            dr("Elevation") = qde.Elevation.ToString("N2")
            dr("Depth") = qde.Depth.ToString("N2")
            dr("Q") = qde.Q.ToString("N2")
            TWQDepthDT.Rows.Add(dr)
        Next
    End Sub

    Public Sub ComputeTheQAndElevationGivenDepth()
        Dim dr As DataRow
        ClearTheQDepthTable()
        Dim tmpArea As Double
        Dim tmpConveyance As Double
        ' Q is conveyance times the square root of channel slope, the uniform-flow form Q =
        ' K·S^0.5. For K = 5000 and slope 0.0004 the multiplier is 0.02, so Q is 100 ft^3/s.
        Dim ConveyanceMultiplier As Double = Math.Sqrt(TailWaterCrossSectionData1.ChannelSlope)
        For Each qde In QDepthElev
            ' Depth is measured from the section's lowest point, so a depth of 2.5 over a minimum
            ' elevation of 100 gives an elevation of 102.5.
            qde.Elevation = qde.Depth + TailWaterCrossSectionData1.MinimumElevation
            TailWaterCrossSectionData1.ComputeAreaConveyanceForWaterElevation(qde.Elevation, tmpArea, tmpConveyance)
            qde.Q = tmpConveyance * ConveyanceMultiplier
        Next
        QDepthElev.Sort(AddressOf SortByDepth)
        For Each qde In QDepthElev
            dr = TWQDepthDT.NewRow
            dr("Elevation") = qde.Elevation.ToString("N2")
            dr("Depth") = qde.Depth.ToString("N2")
            dr("Q") = qde.Q.ToString("N2")
            TWQDepthDT.Rows.Add(dr)
        Next
    End Sub

    ''' <summary>
    ''' Computes flow from the given elevation in the same way as the depth case. Depth is found by
    ''' the reverse subtraction, so an elevation below the section minimum yields a negative depth.
    ''' </summary>
    Public Sub ComputeTheQAndDepthGivenElevation()
        Dim dr As DataRow
        ClearTheQDepthTable()
        Dim tmpArea As Double
        Dim tmpConveyance As Double
        Dim ConveyanceMultiplier As Double = Math.Sqrt(TailWaterCrossSectionData1.ChannelSlope)
        For Each qde In QDepthElev
            TailWaterCrossSectionData1.ComputeAreaConveyanceForWaterElevation(qde.Elevation, tmpArea, tmpConveyance)
            qde.Q = tmpConveyance * ConveyanceMultiplier
            qde.Depth = qde.Elevation - TailWaterCrossSectionData1.MinimumElevation
        Next
        QDepthElev.Sort(AddressOf SortByElevation)
        For Each qde In QDepthElev
            dr = TWQDepthDT.NewRow
            dr("Elevation") = qde.Elevation.ToString("N2")
            dr("Depth") = qde.Depth.ToString("N2")
            dr("Q") = qde.Q.ToString("N2")
            TWQDepthDT.Rows.Add(dr)
        Next
    End Sub

    ''' <summary>
    ''' Comparison passed to List.Sort, ascending by Q. Equal values return 0, and because List.Sort
    ''' is not stable, such points may swap places.
    ''' </summary>
    Public Function SortByQ(ByVal x As QDepthElevDataPoint, _
                             ByVal y As QDepthElevDataPoint) As Integer
        Dim returnvalue As Integer
        If x.Q < y.Q Then
            returnvalue = -1
        ElseIf x.Q > y.Q Then
            returnvalue = 1
        Else
            returnvalue = 0
        End If

        Return returnvalue

    End Function

    ''' <summary>
    ''' Same ascending comparison on Depth, used by ComputeTheQAndElevationGivenDepth.
    ''' </summary>
    Public Function SortByDepth(ByVal x As QDepthElevDataPoint, _
                         ByVal y As QDepthElevDataPoint) As Integer
        Dim returnvalue As Integer
        If x.Depth < y.Depth Then
            returnvalue = -1
        ElseIf x.Depth > y.Depth Then
            returnvalue = 1
        Else
            returnvalue = 0
        End If

        Return returnvalue

    End Function

    ''' <summary>
    ''' Same ascending comparison on Elevation, used by ComputeTheQAndDepthGivenElevation.
    ''' </summary>
    Public Function SortByElevation(ByVal x As QDepthElevDataPoint, _
                         ByVal y As QDepthElevDataPoint) As Integer
        Dim returnvalue As Integer
        If x.Elevation < y.Elevation Then
            returnvalue = -1
        ElseIf x.Elevation > y.Elevation Then
            returnvalue = 1
        Else
            returnvalue = 0
        End If

        Return returnvalue

    End Function

End Module
