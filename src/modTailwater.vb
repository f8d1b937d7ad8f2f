Option Compare Text

Module modTailwater

    Public TWDataTable As DataTable
    Public TailWaterCrossSectionData1 As TailWaterCrossSectionData
    'Cross-Section data structures

    Public Sub CreateTWDataTable()
        'New table.
        TWDataTable = New DataTable("TailWaterCrossSection")
        'Station
        Dim column As DataColumn = New DataColumn()
        ' Columns hold text, so anything typed is kept. It is parsed later by IsValidDouble, which
        ' reports the row number.
        column.AllowDBNull = True
        column.ColumnName = "Station"
        column.Caption = "Station (ft)"
        column.DataType = System.Type.GetType("System.String")
        column.DefaultValue = ""
        TWDataTable.Columns.Add(column)
        'Elevation
        column = New DataColumn()
        column.AllowDBNull = True
        column.ColumnName = "Elevation"
        column.Caption = "Elevaton (ft)"
        column.DataType = System.Type.GetType("System.String")
        column.DefaultValue = ""
        TWDataTable.Columns.Add(column)

        'Manning N
        column = New DataColumn()
        column.AllowDBNull = True
        column.ColumnName = "ManningN"
        column.Caption = "Manning n"
        column.DataType = System.Type.GetType("System.String")
        column.DefaultValue = ""
        TWDataTable.Columns.Add(column)

    End Sub

    ''' <summary>
    ''' Columns are made unsortable so the grid always shows table order, which validation rewrites
    ''' in station order.
    ''' </summary>
    Public Sub LinkTWTabletoFormGrid()
        'Link to Form Grid
        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmTailwaterXSection1.dgTWXSection.Handle
        frmTailwaterXSection1.dgTWXSection.DataSource = TWDataTable
        Dim i As Integer
        For i = 0 To TWDataTable.Columns.Count - 1
            frmTailwaterXSection1.dgTWXSection.Columns(i).HeaderText = TWDataTable.Columns(i).Caption
        Next
        'Other properties
        frmTailwaterXSection1.dgTWXSection.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        frmTailwaterXSection1.dgTWXSection.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        frmTailwaterXSection1.dgTWXSection.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable

    End Sub

    Public Sub DeleteEmptyRowsFromTWTable()
' Restarts from row 0 after each delete, because the For bound was fixed before the delete and the
' later rows shift down.
Recheck:
        Dim i As Integer
        Dim tmpt1 As String = ""
        Dim tmpt2 As String = ""
        Dim tmpt3 As String = ""
        'check for empty rows and delete
        With TWDataTable
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    tmpt1 = .Item("Station").ToString.Trim & ""
                    tmpt2 = .Item("Elevation").ToString.Trim & ""
                    tmpt3 = .Item("ManningN").ToString.Trim & ""
                    If tmpt1 = "" And tmpt2 = "" And tmpt3 = "" Then
                        TWDataTable.Rows.Item(i).Delete()
                        GoTo Recheck
                    End If
                End With
            Next
        End With

    End Sub

    Public Sub CheckTailWaterData()

    End Sub

    Public Sub CheckTailwaterCrossSectionDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)

        IsError = False
        ErrorMessage = ""

        Dim i As Integer

        Dim tmpt1 As String = ""
        Dim tmpt2 As String = ""
        Dim tmpt3 As String = ""

        DeleteEmptyRowsFromTWTable()
        ' A fresh instance drops any earlier segments. DetermineTailWaterCrossSectionSegments must
        ' run again before area or elevation computations.
        TailWaterCrossSectionData1 = New TailWaterCrossSectionData

        'Cross-Section
        Dim tmpt As String
        Dim ErrStr, ErrStr2 As String
        Dim tmptd As Double

        With TWDataTable
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    tmpt1 = .Item("Station").ToString.Trim & ""
                    tmpt2 = .Item("Elevation").ToString.Trim & ""
                    tmpt3 = .Item("ManningN").ToString.Trim & ""

                    Dim CSDP As New CrossSectionDataPoint

                    If tmpt1 <> "" Or tmpt2 <> "" Or tmpt3 <> "" Then
                        'Station
                        tmpt = tmpt1
                        ErrStr = ""
                        ErrStr2 = ""
                        If Not IsValidDouble("Station", tmpt, LBBoundsType.NoLBound, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
                            ErrorMessage = "Error in Station value in row " & CStr(i + 1) & ": " & ErrStr
                            IsError = True
                            Exit Sub
                        End If
                        CSDP.Station = tmptd
                        'Elevation
                        tmpt = tmpt2
                        If Not IsValidDouble("Elevation", tmpt, LBBoundsType.NoLBound, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
                            ErrorMessage = "Error in Elevation value in row " & CStr(i + 1) & ": " & ErrStr
                            IsError = True
                            Exit Sub
                        End If
                        CSDP.Elevation = tmptd
                        CSDP.HasManningN = False
                        CSDP.ManningN = 0
                        'Manning N
                        tmpt = tmpt3
                        If tmpt <> "" Then
                            If Not IsValidDouble("Manning N", tmpt, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
                                ErrorMessage = "Error in Manning N value in row " & CStr(i + 1) & ": " & ErrStr
                                IsError = True
                                Exit Sub
                            End If
                            CSDP.HasManningN = True
                            CSDP.ManningN = tmptd
                        End If

                        TailWaterCrossSectionData1.XSectionDataPoints.Add(CSDP)

                    End If

                End With
            Next
        End With

        ' Unlike CheckTailwaterDataisValid, this accepts a single point and does not read slope or
        ' bank stations.
        If TailWaterCrossSectionData1.XSectionDataPoints.Count < 1 Then
            ErrorMessage = "There are no Cross-Section values."
            IsError = True
            Exit Sub
        End If

        'SORT BY STATION from smallest to largest
        TailWaterCrossSectionData1.XSectionDataPoints.Sort(AddressOf TailWaterCrossSectionData.SortByStationASC)
        'Remove the rows from the TWData Table
        ClearAllRowsFromTheXSectionDataTable()
        'Add the sorted values back into the Data Table
        LoadSortedByStationValuesIntoDataTable()

        ' The grid has already been rewritten in sorted order, so even when this check fails the
        ' user sees sorted rows. Duplicate stations end up adjacent after sorting and are rejected
        ' here.
        With TailWaterCrossSectionData1
            For i = 0 To .XSectionDataPoints.Count - 2
                If .XSectionDataPoints(i + 1).Station <= .XSectionDataPoints(i).Station Then
                    'same station or smaller - not allowed
                    ErrorMessage = "Station value must continously increase. Check Station values of " & .XSectionDataPoints(i).Station.ToString
                    IsError = True
                    Exit Sub
                End If

            Next
        End With

        IsError = False

    End Sub

    Public Sub CheckTailwaterDataisValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)

        IsError = False
        ErrorMessage = ""

        Dim i As Integer

        Dim tmpt1 As String = ""
        Dim tmpt2 As String = ""
        Dim tmpt3 As String = ""

        Dim tmpt As String
        Dim ErrStr, ErrStr2 As String
        Dim tmptd As Double

        ' delete empty rows
        DeleteEmptyRowsFromTWTable()
        ' Slope and bank stations are read before the grid, so a bad slope is reported before any
        ' row errors.
        TailWaterCrossSectionData1 = New TailWaterCrossSectionData

        'Channel Slope
        tmpt = frmTailwaterXSection1.txtChannelSlope.Text.Trim & ""
        ErrStr = ""
        ErrStr2 = ""
        If Not IsValidDouble("Channel Slope", tmpt, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
            ErrorMessage = "Error in Channel Slope: " & ErrStr
            IsError = True
            Exit Sub
        End If
        TailWaterCrossSectionData1.ChannelSlope = tmptd

        'Left Over-Bank Station
        TailWaterCrossSectionData1.HasLOB = False
        tmpt = frmTailwaterXSection1.txtLeftOverBankStation.Text.Trim & ""
        If tmpt <> "" Then
            ErrStr = ""
            ErrStr2 = ""
            If Not IsValidDouble("Left Over-Bank Station", tmpt, LBBoundsType.NoLBound, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
                ErrorMessage = "Error in Left Over-Bank Station: " & ErrStr
                IsError = True
                Exit Sub
            End If
            TailWaterCrossSectionData1.HasLOB = True
            TailWaterCrossSectionData1.LOBStation = tmptd

        End If

        'Right Over-Bank Station
        TailWaterCrossSectionData1.HasROB = False
        tmpt = frmTailwaterXSection1.txtRightOverBankStation.Text.Trim & ""
        If tmpt <> "" Then
            ErrStr = ""
            ErrStr2 = ""
            If Not IsValidDouble("Right Over-Bank Station", tmpt, LBBoundsType.NoLBound, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
                ErrorMessage = "Error in Right Over-Bank Station: " & ErrStr
                IsError = True
                Exit Sub
            End If
            TailWaterCrossSectionData1.HasROB = True
            TailWaterCrossSectionData1.ROBStation = tmptd
        End If

        'Cross-Section
        With TWDataTable
            For i = 0 To .Rows.Count - 1
                With .Rows(i)
                    tmpt1 = .Item("Station").ToString.Trim & ""
                    tmpt2 = .Item("Elevation").ToString.Trim & ""
                    tmpt3 = .Item("ManningN").ToString.Trim & ""

                    Dim CSDP As New CrossSectionDataPoint

                    If tmpt1 <> "" Or tmpt2 <> "" Or tmpt3 <> "" Then
                        'Station
                        tmpt = tmpt1
                        ErrStr = ""
                        ErrStr2 = ""
                        If Not IsValidDouble("Station", tmpt, LBBoundsType.NoLBound, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
                            ErrorMessage = "Error in Station value in row " & CStr(i + 1) & ": " & ErrStr
                            IsError = True
                            Exit Sub
                        End If
                        CSDP.Station = tmptd
                        'Elevation
                        tmpt = tmpt2
                        If Not IsValidDouble("Elevation", tmpt, LBBoundsType.NoLBound, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
                            ErrorMessage = "Error in Elevation value in row " & CStr(i + 1) & ": " & ErrStr
                            IsError = True
                            Exit Sub
                        End If
                        CSDP.Elevation = tmptd
                        CSDP.HasManningN = False
                        CSDP.ManningN = 0
                        'Manning N
                        tmpt = tmpt3
                        If tmpt <> "" Then
                            If Not IsValidDouble("Manning N", tmpt, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, ErrStr, ErrStr2, tmptd) Then
                                ErrorMessage = "Error in Manning N value in row " & CStr(i + 1) & ": " & ErrStr
                                IsError = True
                                Exit Sub
                            End If
                            CSDP.HasManningN = True
                            CSDP.ManningN = tmptd
                        End If

                        TailWaterCrossSectionData1.XSectionDataPoints.Add(CSDP)

                    End If

                End With
            Next
        End With

        If TailWaterCrossSectionData1.XSectionDataPoints.Count < 1 Then
            ErrorMessage = "There are no Cross-Section values."
            IsError = True
            Exit Sub
        End If

        'SORT BY STATION from smallest to largest
        TailWaterCrossSectionData1.XSectionDataPoints.Sort(AddressOf TailWaterCrossSectionData.SortByStationASC)
        'Remove the rows from the TWData Table
        ClearAllRowsFromTheXSectionDataTable()
        'Add the sorted values back into the Data Table
        LoadSortedByStationValuesIntoDataTable()

        'must have at least 2 data points
        If TailWaterCrossSectionData1.XSectionDataPoints.Count <= 1 Then
            ErrorMessage = "The Cross-Section must have at least 2 stations."
            IsError = True
            Exit Sub
        End If

        'Make sure the LOB and ROB stations are in the list of cross section stations.
        Dim LOBStationFound As Boolean = True 'if found, make False
        ' Bank stations match a cross-section station when they are within 0.0001 ft, so typed
        ' values need not equal the stored Double exactly.
        Dim LOBDiff As Double = 0.0001  ' + or - LOBDiff
        Dim LOBStationIndex As Integer
        TailWaterCrossSectionData1.LOBSegmentIndex = -1  ' segment index for the LOB station
        'Check existance of LOB
        If TailWaterCrossSectionData1.HasLOB Then
            For i = 0 To TailWaterCrossSectionData1.XSectionDataPoints.Count - 1
                If Math.Abs(TailWaterCrossSectionData1.XSectionDataPoints(i).Station - TailWaterCrossSectionData1.LOBStation) <= LOBDiff Then
                    ' The flag is inverted: True means not yet found.
                    LOBStationFound = False
                    'set LOBELevation
                    TailWaterCrossSectionData1.LOBElevation = TailWaterCrossSectionData1.XSectionDataPoints(i).Elevation
                    ' store the index where the LOB station stored at
                    ' need the segment index below LOB
                    LOBStationIndex = i
                    ' The LOB point is the X2 end of segment i - 1. Requiring that LOB is not the
                    ' first point keeps this index at 0 or above.
                    TailWaterCrossSectionData1.LOBSegmentIndex = i - 1  ' index segment with LOB at Top
                    Exit For
                End If
            Next

            ' Exit For leaves LOBStationIndex on the matching point, which is checked here before
            ' the not-found case.
            If Not LOBStationFound AndAlso (LOBStationIndex = 0 Or LOBStationIndex = TailWaterCrossSectionData1.XSectionDataPoints.Count - 1) Then
                ErrorMessage = "Left Overbank Station can not be the first or last station."
                IsError = True
                Exit Sub
            End If

            If LOBStationFound Then
                ErrorMessage = "Left Overbank Station must be a Cross-Section Station."
                IsError = True
                Exit Sub
            End If

        End If

        'Check existance of ROB
        Dim ROBStationFound As Boolean = True 'if found, make False
        TailWaterCrossSectionData1.ROBSegmentIndex = -1  ' segment index for the ROB station
        If TailWaterCrossSectionData1.HasROB Then
            For i = 0 To TailWaterCrossSectionData1.XSectionDataPoints.Count - 1
                If Math.Abs(TailWaterCrossSectionData1.XSectionDataPoints(i).Station - TailWaterCrossSectionData1.ROBStation) <= LOBDiff Then
                    'ROB station found
                    ROBStationFound = False
                    'set ROBElevation
                    TailWaterCrossSectionData1.ROBELevation = TailWaterCrossSectionData1.XSectionDataPoints(i).Elevation
                    ' store the index where the ROB station stored at
                    LOBStationIndex = i
                    ' The ROB point is the X1 end of segment i. Requiring that ROB is not the last
                    ' point guarantees that segment i exists.
                    TailWaterCrossSectionData1.ROBSegmentIndex = i  ' index segment with ROB at Bottom
                    Exit For
                End If
            Next

            ' The ROB search stores its index in LOBStationIndex, so this test uses the ROB match.
            If Not ROBStationFound AndAlso (LOBStationIndex = 0 Or LOBStationIndex = TailWaterCrossSectionData1.XSectionDataPoints.Count - 1) Then
                ErrorMessage = "Right Overbank Station can not be the first or last station."
                IsError = True
                Exit Sub
            End If

            If ROBStationFound Then
                ErrorMessage = "Right Overbank Station must be a Cross-Section Station."
                IsError = True
                Exit Sub
            End If

        End If

        'ROB station must be larger than LOB
        If TailWaterCrossSectionData1.HasLOB And TailWaterCrossSectionData1.HasROB _
             AndAlso TailWaterCrossSectionData1.ROBStation <= TailWaterCrossSectionData1.LOBStation + LOBDiff Then
            ' ROB must exceed LOB by more than the 0.0001 ft matching tolerance.
            ErrorMessage = "Right Overbank Station must be larger than Left Overbank Station."
            IsError = True
            Exit Sub
        End If

        'Check each Segment
        With TailWaterCrossSectionData1
            For i = 0 To .XSectionDataPoints.Count - 2
                If .XSectionDataPoints(i + 1).Station <= .XSectionDataPoints(i).Station Then
                    'same station or smaller - not allowed
                    ErrorMessage = "Station value must continously increase. Check Station values of " & .XSectionDataPoints(i).Station.ToString
                    IsError = True
                    Exit Sub
                End If

            Next
        End With

    End Sub

    Public Sub ClearAllRowsFromTheXSectionDataTable()

        'clear out the rows in the data table
        TWDataTable.Rows.Clear()

    End Sub

    Public Sub LoadSortedByStationValuesIntoDataTable()
        'Takes the data from the XSectionDataPoints structure and puts them into the TWDataTable
        'assumes the rows in the data tabled have been removed
        Dim tmptRow As DataRow

        For Each xsdp As CrossSectionDataPoint In TailWaterCrossSectionData1.XSectionDataPoints
            tmptRow = TWDataTable.NewRow()
            ' Values are written back with Double.ToString, so the grid shows reformatted text,
            ' for example "10.50" becomes "10.5".
            tmptRow.Item("Station") = xsdp.Station.ToString
            tmptRow.Item("Elevation") = xsdp.Elevation.ToString
            If xsdp.HasManningN Then
                tmptRow.Item("ManningN") = xsdp.ManningN.ToString
            End If
            TWDataTable.Rows.Add(tmptRow)
        Next

    End Sub

    Public Sub ResetTailwaterXSectionForm()

        ' The flag is cleared before the Refresh, so the repaint already sees it off.
        frmTailwaterXSection1.HasPlotDone = False
        'remove the data in the grid
        TWDataTable.Rows.Clear()
        'remove channel slope, LOB and ROB
        frmTailwaterXSection1.txtChannelSlope.Text = ""
        frmTailwaterXSection1.txtLeftOverBankStation.Text = ""
        frmTailwaterXSection1.txtRightOverBankStation.Text = ""

        'remove drawing
        frmTailwaterXSection1.Panel1.Refresh()

    End Sub

    ''' <summary>
    ''' Reads one record from file number 1, which the caller must already have open. The leading
    ''' number selects the record type, and unknown types are skipped. A type 1 record adds one
    ''' point per call; its count field is read but not used here.
    ''' </summary>
    Public Sub AddTWDataFromFile2()

        'Two passes are need if datafile >1000
        'Traditional Read(#1, ncnt,ndata) reads ndata from all lines
        ' If the entire file is less than 1000 lines, then the whole data block
        'can be input in 1 pass
        Dim Inum As Integer
        Dim tcnt As Integer

        On Error GoTo BadFile

        Dim tmpt1 As String = ""
        Dim tmpt2 As String = ""
        Dim tmpt3 As String = ""
        Input(1, Inum)

        Select Case Inum

            Case 1
                'CROSS SECTION (numpts (cnt), 3 data)

                Input(1, tcnt)

                Input(1, tmpt1)
                Input(1, tmpt2)
                Input(1, tmpt3)

                Dim tmptRow As DataRow
                tmptRow = TWDataTable.NewRow()
                tmptRow.Item("Station") = tmpt1
                tmptRow.Item("Elevation") = tmpt2
                tmptRow.Item("ManningN") = tmpt3
                TWDataTable.Rows.Add(tmptRow)

            Case 2 ' Left Over-Bank Station

                Input(1, tmpt1)
                frmTailwaterXSection1.txtLeftOverBankStation.Text = tmpt1

            Case 3 'Right Over-Bank Station

                Input(1, tmpt1)
                frmTailwaterXSection1.txtRightOverBankStation.Text = tmpt1

            Case 4 'Channel Slope

                Input(1, tmpt1)
                frmTailwaterXSection1.txtChannelSlope.Text = tmpt1

        End Select

Fin:

        Exit Sub

BadFile:

        ' Any read error reports the last record type read and returns without adding a row.
        MsgBox("Datafile Error at " & CStr(Inum), , "Data File Error")
        GoTo Fin

    End Sub

    ''' <summary>
    ''' InsertAt shifts the existing rows down instead of overwriting them. A position past the end
    ''' appends the row.
    ''' </summary>
    Public Sub PasteRowIntoTailwaterDataTable(tmpt1 As String, tmpt2 As String, tmpt3 As String, rownum As Integer)
        'This assumes the data is good and nothing is empty
        Dim tmptRow As DataRow
        tmptRow = TWDataTable.NewRow()
        tmptRow.Item("Station") = tmpt1
        tmptRow.Item("Elevation") = tmpt2
        tmptRow.Item("ManningN") = tmpt3

        TWDataTable.Rows.InsertAt(tmptRow, rownum) 'insert row in between other rows

    End Sub

    ''' <summary>
    ''' Pasted rows are inserted before startRowNum rather than replacing rows. Only the first three
    ''' fields of each line are used.
    ''' </summary>
    Public Sub PasteClipBoardIntoDataTable(startRowNum As Integer)
        '2D ARRAY TO GRID TABLE COPY AND PASTE ROUTINES
        'This routine takes data from the clipboard and puts it into the
        'DataTable starting at startRowNum.
        'Rows are delimited by "Enter", columns by commas or spaces

        Dim i As Integer
        Dim tmpt1, tmpt2, tmpt3 As String
        tmpt2 = ""
        tmpt3 = ""

        Dim clipboardString As String = ""
        Dim IData As IDataObject = Clipboard.GetDataObject()

        If (IData.GetDataPresent(DataFormats.Text)) Then
            clipboardString = CType(IData.GetData(DataFormats.Text), String)

            If clipboardString.Trim <> String.Empty Then
                clipboardString = clipboardString.Trim ' takes off leading and trailing spaces

                'First level data is split by Carriage Return
                ' Lines are split on vbCr only. The vbLf left from CR LF line ends is removed by
                ' the Trim below. Text without a vbCr is one row.
                Dim u As String() = Split(clipboardString, vbCr, -1, CompareMethod.Text)

                Dim tmpstart As Integer = startRowNum

                Dim numrows As Integer = u.Length
                If numrows < 1 Then
                    Exit Sub
                End If

                Dim numcols As Integer = 0

                For i = 0 To numrows - 1  'i is the row number
                    u(i) = u(i).Trim
                    If u(i) <> "" Then

                        'Second level - gets into elements by commas or spaces
                        Dim t() As String
                        ' A comma anywhere in the line makes commas the only separator. Otherwise
                        ' the line is split on whitespace.
                        If InStr(u(i), ",", CompareMethod.Text) <> 0 Then
                            t = u(i).Split(","c)
                        Else
                            t = u(i).Split()
                        End If

                        numcols = t.Length

                        tmpt2 = ""
                        tmpt3 = ""

                        If numcols > 0 Then
                            If numcols > 3 Then
                                numcols = 3
                            End If
                            'CROSS-SECTION
                            '1st column = Station
                            '2nd column = Elevation
                            '3rd column = Manning n

                            If numcols = 3 Then
                                tmpt3 = t(numcols - 1).Trim & ""
                            End If

                            'Paste the row into the data table
                            tmpt1 = t(0).Trim
                            If tmpt1 Is Nothing Then
                                tmpt1 = ""
                            End If
                            If numcols > 1 Then
                                tmpt2 = t(1).Trim & ""
                            End If
                            PasteRowIntoTailwaterDataTable(tmpt1, tmpt2, tmpt3, tmpstart)
                            tmpstart = tmpstart + 1
                        End If
                    End If

                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Blank rows inserted here are removed by DeleteEmptyRowsFromTWTable at the next validation.
    ''' </summary>
    Public Sub InsertEmptyRowsIntoDataTable(startRowNum As Integer, NumRowsToInsert As Integer)

        Dim tmpt1, tmpt2, tmpt3 As String
        tmpt1 = ""
        tmpt2 = ""
        tmpt3 = ""
        Dim tmpstart As Integer = startRowNum
        For j = 0 To NumRowsToInsert - 1

            tmpt1 = ""
            tmpt2 = ""
            tmpt3 = ""
            'Insert an empty row into the data table
            PasteRowIntoTailwaterDataTable(tmpt1, tmpt2, tmpt3, tmpstart)
            tmpstart = tmpstart + 1

        Next

    End Sub

    'Structures for Variables
    Public Class TailWaterCrossSectionData
        Public XSectionDataPoints As New List(Of CrossSectionDataPoint)
        Public HasChannelSlope As Boolean 'Channel Slope
        Public ChannelSlope As Double
        Public HasLOB As Boolean    'Left Over-Bank Station 
        Public LOBStation As Double
        Public LOBElevation As Double
        Public HasROB As Boolean   'Right Over-Bank Station
        Public ROBStation As Double
        Public ROBELevation As Double
        Public MinimumElevation As Double
        Public MaximumElevation As Double
        Public MinimumBoundaryElevation As Double
        Public CrossSectionSegments As New List(Of CrossSectionSegment)
        ''' <summary>
        ''' Set only by CheckTailwaterDataisValid, and -1 when there is no bank station. Read only
        ''' when HasLOB or HasROB is True.
        ''' </summary>
        Public LOBSegmentIndex As Integer
        Public ROBSegmentIndex As Integer

        ''' <summary>
        ''' Needs at least two points, already sorted by station. N points give N - 1 segments, each
        ''' running from point i to point i + 1.
        ''' </summary>
        Public Sub DetermineTailWaterCrossSectionSegments()

            CrossSectionSegments = New List(Of CrossSectionSegment)

            'First segment
            Dim i As Integer = 0
            Dim css As New CrossSectionSegment
            css.X1 = XSectionDataPoints(i).Station
            css.Y1 = XSectionDataPoints(i).Elevation
            css.X2 = XSectionDataPoints(i + 1).Station
            css.Y2 = XSectionDataPoints(i + 1).Elevation
            ' The first segment takes point 0's ManningN even when HasManningN is False, in which
            ' case it is 0. Later segments without their own n inherit from the previous segment.
            css.ManningN = XSectionDataPoints(i).ManningN
            css.ManningNChanged = True
            css.DeltaX = css.X2 - css.X1
            css.DeltaY = css.Y2 - css.Y1
            css.WPLength = Math.Sqrt(css.DeltaX * css.DeltaX + css.DeltaY * css.DeltaY)
            CrossSectionSegments.Add(css)

            'Other segments
            For i = 1 To XSectionDataPoints.Count - 2
                css = New CrossSectionSegment
                css.X1 = XSectionDataPoints(i).Station
                css.Y1 = XSectionDataPoints(i).Elevation
                css.X2 = XSectionDataPoints(i + 1).Station
                css.Y2 = XSectionDataPoints(i + 1).Elevation
                If XSectionDataPoints(i).HasManningN Then
                    css.ManningN = XSectionDataPoints(i).ManningN
                Else
                    css.ManningN = CrossSectionSegments(i - 1).ManningN
                End If
                css.ManningNChanged = False
                ' ManningNChanged marks where a new sub area must begin. Differences of 0.00001 or
                ' less count as the same roughness.
                If Math.Abs(CrossSectionSegments(i - 1).ManningN - css.ManningN) > 0.00001 Then
                    'changes
                    css.ManningNChanged = True
                End If
                css.DeltaX = css.X2 - css.X1
                css.DeltaY = css.Y2 - css.Y1
                css.WPLength = Math.Sqrt(css.DeltaX * css.DeltaX + css.DeltaY * css.DeltaY)
                CrossSectionSegments.Add(css)
            Next

            'Compute Min and Max Elevations
            MinimumElevation = XSectionDataPoints(0).Elevation
            MaximumElevation = XSectionDataPoints(0).Elevation
            For i = 1 To XSectionDataPoints.Count - 1
                If XSectionDataPoints(i).Elevation < MinimumElevation Then
                    MinimumElevation = XSectionDataPoints(i).Elevation
                End If
                If XSectionDataPoints(i).Elevation > MaximumElevation Then
                    MaximumElevation = XSectionDataPoints(i).Elevation
                End If
            Next

            'Compute the minimum boundary elevation
            MinimumBoundaryElevation = XSectionDataPoints(XSectionDataPoints.Count - 1).Elevation
            ' MinimumBoundaryElevation is the lower of the two end elevations, not the lowest
            ' point in the section.
            If XSectionDataPoints(0).Elevation < MinimumBoundaryElevation Then
                MinimumBoundaryElevation = XSectionDataPoints(0).Elevation
            End If

        End Sub

        Public Sub SortByStation()

            'Sorts the XDSectionDataPoints lists by station smaller to larger order

            XSectionDataPoints.Sort(AddressOf SortByStationASC)

        End Sub

        ''' <summary>
        ''' Comparison delegate for List.Sort. Equal stations return 0, and their relative order
        ''' after sorting is not preserved.
        ''' </summary>
        Public Shared Function SortByStationASC(x As CrossSectionDataPoint, y As CrossSectionDataPoint) As Integer
            'This routine provides a way for the generic list sort routine to order 2 values
            If x.Station < y.Station Then 'Station x less than station y
                Return -1
            ElseIf x.Station > y.Station Then
                Return 1
            Else
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Conveyance K = 1.486 / n * A^(5/3) / P^(2/3), summed over sub areas. A sub area closes
        ''' when the waterline rises out of the channel or when n changes. For A=8, P=8 and n=0.04:
        ''' K = 37.15 * 32 / 4 = 297.2.
        ''' </summary>
        Public Sub ComputeAreaConveyanceForWaterElevation(Elevation As Double, ByRef WaterArea As Double, ByRef Conveyance As Double)

            Dim i As Integer
            Dim tmptManningN As Double
            Dim tmptArea, tmptConveyance As Double
            Dim segTopWid, segTopLen, segBotWid, segBotLen As Double
            Dim C1 As Double = ManningCoefficient ' holds for english units
            Dim C2 As Double = 5.0 / 3.0 'power 
            Dim C3 As Double = 2.0 / 3.0 'power
            Dim Tmptffrac, P2frac As Double
            Dim tmpt As Double
            tmptManningN = 0
            tmptArea = 0
            tmptConveyance = 0
            segTopWid = 0
            segTopLen = 0
            tmpt = 0
            WaterArea = 0
            Conveyance = 0
            Dim NumSegs As Integer
            NumSegs = CrossSectionSegments.Count - 1

            ' set up boolean flag so no searching is ever done for LOB and ROB station segments
            Dim DoSearchThisSegment(NumSegs) As Boolean
            For i = 0 To NumSegs
                DoSearchThisSegment(i) = True 'assume  we will search
            Next
            ' check for use of LOB and ROB 
            If HasLOB Then
                ' LOBSegmentIndex is the segment that ends at the LOB point, so Y2 is the bank
                ' elevation. While water is at or below it, everything from the left end up to the
                ' bank is left out. Low pockets in the left overbank then carry no flow.
                If Elevation <= CrossSectionSegments(LOBSegmentIndex).Y2 Then
                    ' at or below the LOB elevation
                    ' do not search below the LOB segement LOB 
                    For i = 0 To LOBSegmentIndex
                        DoSearchThisSegment(i) = False
                    Next
                End If
            End If
            If HasROB Then
                ' ROBSegmentIndex is the segment that starts at the ROB point, so Y1 is the bank
                ' elevation. Below it, all segments from the bank to the right end are left out.
                If Elevation <= CrossSectionSegments(ROBSegmentIndex).Y1 Then
                    ' at or below ROB elevation
                    ' do not search above the ROB segment R0B
                    For i = ROBSegmentIndex To NumSegs
                        DoSearchThisSegment(i) = False
                    Next
                End If
            End If

            tmptManningN = CrossSectionSegments(0).ManningN

            ' Before this segment is added, the open sub area is closed using the previous n,
            ' because a segment with ManningNChanged starts a new roughness zone. On the first
            ' segment the sub area is still empty, so nothing is added.
            For i = 0 To NumSegs
                If CrossSectionSegments(i).ManningNChanged Then
                    'ManningNChanged is true for first segment
                    'so, if ManningN changed...add up the area and conveyance for the prior n value
                    'in preperation for the roughness change starting at that point
                    tmptArea = tmptArea + segTopWid
                    ' The segTopLen > 0 guard keeps an empty sub area from dividing by zero. Such
                    ' a sub area adds no conveyance.
                    If segTopLen > 0 Then
                        tmpt = C1 / tmptManningN * segTopWid ^ C2 / segTopLen ^ C3
                    Else
                        tmpt = 0.0
                    End If
                    tmptConveyance = tmptConveyance + tmpt
                    'zero out the sub area, wetted perimeter and conveyance values
                    segTopWid = 0
                    segTopLen = 0
                    tmpt = 0
                    tmptManningN = CrossSectionSegments(i).ManningN

                End If

                ' A segment whose two ends are both exactly at the water elevation matches none of
                ' the three cases below and adds nothing.
                If DoSearchThisSegment(i) Then 'only search if flagged "TRUE"

                    'Elevation <= Y1 and Elevation > Y2
                    If Elevation <= CrossSectionSegments(i).Y1 AndAlso Elevation > CrossSectionSegments(i).Y2 Then
                        ' Descending waterline crossing: the left end is dry and the right end
                        ' wet, so this starts a new sub area from the waterline to X2. For X1=0,
                        ' Y1=10, X2=10, Y2=0 and water at 5, the wet triangle is 5 wide and 5
                        ' deep, giving area 12.5 and wetted length sqrt(50).
                        Dim dytopwet As Double = Elevation - CrossSectionSegments(i).Y2
                        Tmptffrac = (Elevation - CrossSectionSegments(i).Y2) / (CrossSectionSegments(i).Y1 - CrossSectionSegments(i).Y2)
                        P2frac = CrossSectionSegments(i).X2 + Tmptffrac * (CrossSectionSegments(i).X1 - CrossSectionSegments(i).X2)
                        'find top width left and right of the wse
                        Dim top_part1 As Double = CrossSectionSegments(i).X2 - P2frac
                        segTopWid = dytopwet * top_part1 / 2.0
                        segTopLen = Math.Sqrt(dytopwet * dytopwet + top_part1 * top_part1)

                    End If

                    'Elevation > Y1 and Elevation <= Y2
                    If Elevation > CrossSectionSegments(i).Y1 AndAlso Elevation <= CrossSectionSegments(i).Y2 Then

                        ' Rising waterline crossing: the wet triangle from X1 to the waterline
                        ' closes the current sub area, and its area and conveyance are added to
                        ' the totals at once.
                        Dim dybotwet As Double = Elevation - CrossSectionSegments(i).Y1
                        Tmptffrac = (Elevation - CrossSectionSegments(i).Y1) / (CrossSectionSegments(i).Y2 - CrossSectionSegments(i).Y1)
                        P2frac = CrossSectionSegments(i).X1 + Tmptffrac * (CrossSectionSegments(i).X2 - CrossSectionSegments(i).X1)
                        'find the bottom sub area
                        Dim bot_part1 As Double = P2frac - CrossSectionSegments(i).X1
                        segBotWid = dybotwet * bot_part1 / 2.0
                        segBotLen = Math.Sqrt(dybotwet * dybotwet + bot_part1 * bot_part1)

                        segTopWid = segTopWid + segBotWid
                        segTopLen = segTopLen + segBotLen
                        ' now add the sub area to the total area
                        tmptArea = tmptArea + segTopWid
                        'and compute the conveyance contribution of the sub area
                        If segTopLen > 0 Then
                            tmpt = C1 / tmptManningN * segTopWid ^ C2 / segTopLen ^ C3
                        Else
                            tmpt = 0.0
                        End If
                        tmptConveyance = tmptConveyance + tmpt
                        ' zero out the sub area, wetted perimeter and conveyance values
                        segTopWid = 0
                        segTopLen = 0
                        tmpt = 0
                    End If

                    'segment fully under water: add its area and wetted perimeter to the sub area

                    If Elevation > CrossSectionSegments(i).Y1 AndAlso Elevation > CrossSectionSegments(i).Y2 Then
                        ' Fully wet segment: trapezoid area is the mean depth times DeltaX. With
                        ' depths 3 and 1 and DeltaX 10 the area is 20. The whole WPLength counts
                        ' as wetted perimeter.
                        segBotWid = (Elevation - CrossSectionSegments(i).Y1 + (Elevation - CrossSectionSegments(i).Y2)) / 2.0 * CrossSectionSegments(i).DeltaX
                        segBotLen = CrossSectionSegments(i).WPLength
                        segTopWid = segTopWid + segBotWid
                        segTopLen = segTopLen + segBotLen
                    End If

                End If

            Next

            ' need to add last area and conveyance
            tmptArea = tmptArea + segTopWid
            ' Closes the sub area still open after the last segment, for example when water stands
            ' against a section end.
            If segTopLen > 0 Then
                tmpt = C1 / tmptManningN * segTopWid ^ C2 / segTopLen ^ C3
            Else
                tmpt = 0.0
            End If

            tmptConveyance = tmptConveyance + tmpt
            'zero out the sub area, wetted perimeter and conveyance values
            segTopWid = 0
            segTopLen = 0
            tmpt = 0
            ' set water area and conveyance in the variable list
            WaterArea = tmptArea
            Conveyance = tmptConveyance

        End Sub

        ''' <summary>
        ''' Discharge is K * sqrt(ChannelSlope). The elevation is bracketed by stepping upward, then
        ''' bisected. Depth is measured from the lowest point of the whole section. itcount changes
        ''' only when bisection runs.
        ''' </summary>
        Public Sub ComputeElevationGivenQ(dQ As Double, ByRef Elevation As Double, ByRef Depth As Double, ByRef itcount As Integer)

            ' 9/24/03 Body revised to call the Sub ComputeAreaConveyanceForWaterElevation

            ' for a given wsel, computes the area and conveyance of the cross-section
            ' and from these the discharge

            Dim SqrtChanSlope As Double = Math.Sqrt(ChannelSlope)

            Dim e1, e2, e3 As Double
            Dim MaxError As Double = 0.00001 'minimum Error to stop solution
            Dim SolutionWant As Double = 0.00001 'minimum error to stop solution

            Dim X As Double 'area (not used)
            Dim Q As Double 'conveyance
            ' The upward step is a tenth of the section's elevation range. For elevations 100 to
            ' 110, trials are 101, 102 and so on until the discharge exceeds dQ.
            Dim tmpt As Double = (MaximumElevation - MinimumElevation) / 10.0 'arbitrary
            e2 = MinimumElevation
            Q = 0.0
            Do Until Q > dQ
                e2 = e2 + tmpt
                ComputeAreaConveyanceForWaterElevation(e2, X, Q)
                Q = Q * SqrtChanSlope
            Loop

            If Math.Abs(Q - dQ) < MaxError Then
                Elevation = e2
                Depth = Elevation - MinimumElevation
                Exit Sub
            End If

            ' The solution lies within one step below e2. e1 is clamped to MinimumElevation so the
            ' lower bracket never falls below the channel bottom.
            e1 = e2 - tmpt
            If e1 < MinimumElevation Then
                e1 = MinimumElevation
            End If

            ComputeAreaConveyanceForWaterElevation(e1, X, Q)

            If Math.Abs(Q * SqrtChanSlope - dQ) < MaxError Then
                Elevation = e1
                Depth = Elevation - MinimumElevation
                Exit Sub
            End If

            Dim Q2 As Double
            itcount = 0
            ' Stops when discharge is within 0.00001 of dQ, when the bracket is narrower than
            ' 0.00001 ft, or after 1001 halvings.
            Do While itcount <= 1000
                itcount = itcount + 1
                e3 = (e2 + e1) / 2.0
                ComputeAreaConveyanceForWaterElevation(e3, X, Q)
                Q2 = Q * SqrtChanSlope
                If Math.Abs(Q2 - dQ) < MaxError Then
                    Elevation = e3
                    Depth = Elevation - MinimumElevation
                    Exit Sub
                End If

                If Math.Abs(e2 - e1) < SolutionWant Then
                    Elevation = e3
                    Depth = Elevation - MinimumElevation
                    Exit Sub
                End If
                ' Discharge rises with elevation, so a result above dQ lowers the upper bracket
                ' and one below raises the lower bracket.
                If Q2 > dQ Then
                    e2 = e3 'new e2 (largest)
                Else
                    e1 = e3 'new e1 (smallest)

                End If
            Loop

        End Sub

    End Class

    'The Points that define the cross-section
    Public Class CrossSectionDataPoint
        Public Station As Double
        Public Elevation As Double
        ''' <summary>
        ''' When HasManningN is False, ManningN stays 0 and the roughness carries over from the
        ''' previous segment.
        ''' </summary>
        Public HasManningN As Boolean 'Only need the Manning N at each new "n" station
        Public ManningN As Double
    End Class

    'The Manning N values
    Public Class ManningNDataPoint
        Public ManningN As Double
        Public StartStation As Double
        Public EndStation As Double
    End Class

    'Cross-Section Segments between Station
    Public Class CrossSectionSegment 'storage class for one segment of the cross-section
        Public X1 As Double
        Public Y1 As Double
        Public X2 As Double
        Public Y2 As Double
        Public DeltaX As Double  'Location difference X2-X1
        Public DeltaY As Double
        Public WPLength As Double  'Wet Perimeter length
        Public ManningN As Double
        Public ManningNChanged As Boolean

    End Class

End Module
