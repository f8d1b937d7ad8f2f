''' <summary>
''' Estimates peak runoff for a drainage area and shows it in a form and its grid. A piecewise
''' power-law chart gives the base runoff, which is then scaled by a land-use/slope factor and by a
''' factor for each return period. Initialize builds the fixed lookup lists. The data table is then
''' created, filled with one row per return period and bound to the grid, and the combo boxes are
''' loaded from the land-use and slope lists. CheckRunoffChartDataIsValid copies validated form
''' input into a new ZallerelRunoffChart, ComputeZallerelRunoffChartQs derives ChartQ and the
''' per-period Q values, and DisplayTheResultsInTheForm writes them back by row position. Saved
''' settings are read back one tagged value at a time into the same controls and table.
''' </summary>
Module modZallerelRunOffChart

    ''' <summary>
    ''' Holds one calculation's inputs and results. The -1 defaults mark inputs not yet set, and a
    ''' DrainAreaAcres left at -1 makes GetChartQ return -1.
    ''' </summary>
    Public Class ZallerelRunoffChart
        ''' <summary>
        ''' 0 takes LandFactor from the land-use/slope table and 1 takes UserLF. Any other value
        ''' leaves LandFactor as it is, which is 0 on a new instance, so every Q comes out 0.
        ''' </summary>
        Public LFSelect As Integer = -1
        ''' <summary>
        ''' Combo-box positions, not ArrayNum values; GetLFFactorfromComboIndexs adds 1 to each.
        ''' </summary>
        Public LandUseIndex As Integer = -1
        Public SlopeIndex As Integer = -1
        ''' <summary>
        ''' Read only when LFSelect is 1.
        ''' </summary>
        Public UserLF As Double = -1
        Public DrainAreaAcres As Double = -1
        ''' <summary>
        ''' The chart value before land and frequency scaling; it stays 0 until
        ''' ComputeZallerelRunoffChartQs runs.
        ''' </summary>
        Public ChartQ As Double
        ''' <summary>
        ''' Starts empty, and only entries placed here get a Q. Their order must match the grid
        ''' rows, because DisplayTheResultsInTheForm pairs them by index.
        ''' </summary>
        Public QValues As New List(Of ZallerelRunOffChartFrequencyFactor)
        Public LandFactor As Double
        ''' <summary>
        ''' Each entry gets Q = LandFactor × FrequencyFactor × ChartQ. Example: 10 acres gives a
        ''' ChartQ of about 42.57 (see GetChartQ), and Mixed Cover on Hilly gives 0.8. With the
        ''' 10-year factor 0.7, Q ≈ 0.8 × 0.7 × 42.57 ≈ 23.84.
        ''' </summary>
        Public Sub ComputeZallerelRunoffChartQs()
            ChartQ = GetChartQ(DrainAreaAcres)
            Select Case LFSelect
                Case 0
                    LandFactor = GetLFFactorfromComboIndexs(LandUseIndex, SlopeIndex)
                Case 1
                    LandFactor = UserLF
            End Select
            For Each IRCQ As ZallerelRunOffChartFrequencyFactor In QValues
                IRCQ.Q = LandFactor * IRCQ.FrequencyFactor * ChartQ
            Next
        End Sub
    End Class

    ''' <summary>
    ''' One return period with its multiplier; Q is filled only by ComputeZallerelRunoffChartQs.
    ''' </summary>
    Public Class ZallerelRunOffChartFrequencyFactor
        Public ReturnPeriod As Double
        Public FrequencyFactor As Double
        Public Q As Double
    End Class


    ''' <summary>
    ''' Start of one chart segment. From DrainageArea up to the next point's area, Q = KFactor ×
    ''' area ^ CFactor.
    ''' </summary>
    Public Class ZallerelRunOffChartDataPoint
        Public DrainageArea As Double
        Public KFactor As Double
        Public CFactor As Double
    End Class
    ''' <summary>
    ''' A land-use choice. ArrayNum is its key into IRCLandUseSlopeFactors and equals ComboBoxIndex
    ''' + 1 in the shown data.
    ''' </summary>
    Public Class IRCLandUse
        Public LandUseName As String
        Public ArrayNum As Integer
        Public ComboBoxIndex As Integer
    End Class
    ''' <summary>
    ''' A slope choice, numbered the same way as the land uses; ArrayNum is the slope key into
    ''' IRCLandUseSlopeFactors.
    ''' </summary>
    Public Class IRCSlope
        Public SlopeName As String
        Public ArrayNum As Integer
        Public ComboBoxIndex As Integer
    End Class
    ''' <summary>
    ''' One cell of the land-use × slope table of LF values, keyed by the two ArrayNum values.
    ''' </summary>
    Public Class IRCLandUseSlopeFactor
        Public CoverArrayNum As Integer
        Public SlopeArrayNum As Integer
        Public LFFactor As Double
    End Class

    ''' <summary>
    ''' Built by Initialize. List order sets combo-box order, which is what ties a SelectedIndex to
    ''' an ArrayNum.
    ''' </summary>
    Public IRCLandUses As List(Of IRCLandUse)
    Public IRCSlopes As List(Of IRCSlope)
    Public IRCLandUseSlopeFactors As List(Of IRCLandUseSlopeFactor)

    ''' <summary>
    ''' Replaced with a fresh instance on every CheckRunoffChartDataIsValid call, so it holds only
    ''' the latest inputs.
    ''' </summary>
    Public ZallerelRunOffChartQs As ZallerelRunoffChart
    ''' <summary>
    ''' Uses string columns so a Q cell can be cleared to "" and later hold formatted text.
    ''' </summary>
    Public ZallerelRunoffChartDT As DataTable

    ''' <summary>
    ''' Must be in ascending DrainageArea order for GetChartQ's segment search.
    ''' </summary>
    Public ZallerelRunOffChartDataPoints As List(Of ZallerelRunOffChartDataPoint)
    Public ZallerelRunOffChartFrequencyFactors As List(Of ZallerelRunOffChartFrequencyFactor)

    ''' <summary>
    ''' Builds the lists only. The table and combo boxes are filled elsewhere and need these lists
    ''' first: AddFixedRowsToChart reads the frequency factors, and LoadLandUseAndSlopeComboBoxes
    ''' reads the land uses and slopes.
    ''' </summary>
    Public Sub Initialize()
        IntializeLandUses()
        IntializeSlopes()
        InitializeLandUseAndSlopeFactors()
        GenerateTheZallerelRunOffChartDataPoints()
        GenerateTheZallerelRunoffchartFrequencyFactors()
    End Sub

    ''' <summary>
    ''' Returns the form to its defaults before a file's values are read in. The combo boxes must
    ''' already be loaded, because setting SelectedIndex to 0 on an empty ComboBox throws, and the
    ''' table must already exist.
    ''' </summary>
    Public Sub ResetFormOnFileOpen()

        frmZallerelRunoffChart1.radbtnSelect.Checked = True
        frmZallerelRunoffChart1.txtDrainageAreaAcres.Text = ""
        frmZallerelRunoffChart1.txtDescription.Text = ""
        frmZallerelRunoffChart1.txtUserLF.Text = ""
        frmZallerelRunoffChart1.lblChartQ.Text = ""
        frmZallerelRunoffChart1.cmboIRCSlope.SelectedIndex = 0
        frmZallerelRunoffChart1.cmboIRCLandUse.SelectedIndex = 0

        ' Only Q is cleared; the return-period and factor columns are fixed and stay.
        For Each R As DataRow In ZallerelRunoffChartDT.Rows
            R.Item("Q") = ""
        Next
    End Sub

    ''' <summary>
    ''' When OlderThanVersion3 is set, a stored slope index is doubled, which maps 0..4 onto 0, 2,
    ''' 4, 6, 8: Very Hilly, Hilly, Rolling, Flat and Very Flat (no ponds). Example: a stored 3
    ''' becomes 6, Flat. A stored 5 or more becomes 10 or more, which the caller's range check
    ''' rejects.
    ''' </summary>
    Public Function ConvertPreV3LandSlopeToV3(ByVal fileint As Integer) As Integer
        Dim InputNum As Integer = 0
        InputNum = fileint
        If Not OlderThanVersion3 Then
            Return InputNum
        End If
        InputNum = 2 * fileint
        Return InputNum
    End Function
    ''' <summary>
    ''' Reads one tagged record from file number 1: an integer tag, then that tag's value. A value
    ''' outside a control's valid range is read and discarded, and the control keeps its current
    ''' state. Tags outside 1 to 8 read nothing beyond the tag.
    ''' </summary>
    Public Sub ReadZallerelRunoffChartInfoFromFile()

        Dim tempstring As String = ""
        Dim tempint As Integer
        Dim infoType As Integer
        Input(1, infoType)

        Select Case infoType
            Case 1
                ' Text is stored as read and is validated only when CheckRunoffChartDataIsValid
                ' runs.
                Input(1, tempstring)
                frmZallerelRunoffChart1.txtDrainageAreaAcres.Text = tempstring
            Case 2
                Input(1, tempint)
                ' 0 selects the table LF and 1 the user LF, matching LFSelect.
                If tempint >= 0 And tempint <= 1 Then
                    Select Case tempint
                        Case 0
                            frmZallerelRunoffChart1.radbtnSelect.Checked = True
                        Case 1
                            frmZallerelRunoffChart1.radbtnSpecify.Checked = True
                    End Select
                End If
            Case 3
                ' Land-use indexes are used as stored; only slope indexes pass through the version
                ' conversion.
                Input(1, tempint)
                If tempint >= 0 And tempint <= frmZallerelRunoffChart1.cmboIRCLandUse.Items.Count - 1 Then
                    frmZallerelRunoffChart1.cmboIRCLandUse.SelectedIndex = tempint
                End If
            Case 4
                Input(1, tempint)
                tempint = ConvertPreV3LandSlopeToV3(tempint)
                If tempint >= 0 And tempint <= frmZallerelRunoffChart1.cmboIRCSlope.Items.Count - 1 Then
                    frmZallerelRunoffChart1.cmboIRCSlope.SelectedIndex = tempint
                End If
            Case 5
                Input(1, tempstring)
                frmZallerelRunoffChart1.txtDescription.Text = tempstring
            Case 6
                Input(1, tempstring)
                frmZallerelRunoffChart1.txtUserLF.Text = tempstring
            Case 7
                Input(1, tempstring)
                frmZallerelRunoffChart1.lblChartQ.Text = tempstring
            Case 8
                ' The row number is 1-based: 1 is the first row, the 5-year period. Example: tag 8
                ' with row 3 and "120" writes "120" into the 25-year row.
                Input(1, tempint)
                Input(1, tempstring)
                If tempint >= 1 And tempint <= ZallerelRunoffChartDT.Rows.Count() Then
                    Dim ri As Integer = tempint - 1
                    ZallerelRunoffChartDT.Rows(ri).Item("Q") = tempstring
                End If
        End Select

    End Sub

    ''' <summary>
    ''' List order (5, 10, 25, 50, 100 years) becomes the table's row order through
    ''' AddFixedRowsToChart. The factor of 1 at 50 years leaves that Q equal to LF × ChartQ.
    ''' </summary>
    Public Sub GenerateTheZallerelRunoffchartFrequencyFactors()
        ZallerelRunOffChartFrequencyFactors = New List(Of ZallerelRunOffChartFrequencyFactor)
        Dim dp1 As New ZallerelRunOffChartFrequencyFactor
        dp1.ReturnPeriod = 5
        dp1.FrequencyFactor = 0.5
        ZallerelRunOffChartFrequencyFactors.Add(dp1)
        dp1 = New ZallerelRunOffChartFrequencyFactor
        dp1.ReturnPeriod = 10
        dp1.FrequencyFactor = 0.7
        ZallerelRunOffChartFrequencyFactors.Add(dp1)
        dp1 = New ZallerelRunOffChartFrequencyFactor
        dp1.ReturnPeriod = 25
        dp1.FrequencyFactor = 0.8
        ZallerelRunOffChartFrequencyFactors.Add(dp1)
        dp1 = New ZallerelRunOffChartFrequencyFactor
        dp1.ReturnPeriod = 50
        dp1.FrequencyFactor = 1
        ZallerelRunOffChartFrequencyFactors.Add(dp1)
        dp1 = New ZallerelRunOffChartFrequencyFactor
        dp1.ReturnPeriod = 100
        dp1.FrequencyFactor = 1.2
        ZallerelRunOffChartFrequencyFactors.Add(dp1)

    End Sub
    ''' <summary>
    ''' Breakpoints ascend from 1 to 2000 acres. The last point's zero K and C are never applied,
    ''' because GetChartQ uses a point's coefficients only as a segment start and its loop stops
    ''' before the last point. That point serves only as the upper bound.
    ''' </summary>
    Public Sub GenerateTheZallerelRunOffChartDataPoints()
        ZallerelRunOffChartDataPoints = New List(Of ZallerelRunOffChartDataPoint)
        Dim dp1 As New ZallerelRunOffChartDataPoint
        dp1.DrainageArea = 1
        dp1.KFactor = 5.999999025
        dp1.CFactor = 0.934830605
        ZallerelRunOffChartDataPoints.Add(dp1)
        dp1 = New ZallerelRunOffChartDataPoint
        dp1.DrainageArea = 2
        dp1.KFactor = 6.487896116
        dp1.CFactor = 0.822050013
        ZallerelRunOffChartDataPoints.Add(dp1)
        dp1 = New ZallerelRunOffChartDataPoint
        dp1.DrainageArea = 8
        dp1.KFactor = 7.227231496
        dp1.CFactor = 0.770168688
        ZallerelRunOffChartDataPoints.Add(dp1)
        dp1 = New ZallerelRunOffChartDataPoint
        dp1.DrainageArea = 70
        dp1.KFactor = 9.200404872
        dp1.CFactor = 0.713352619
        ZallerelRunOffChartDataPoints.Add(dp1)
        dp1 = New ZallerelRunOffChartDataPoint
        dp1.DrainageArea = 400
        dp1.KFactor = 3.90153509
        dp1.CFactor = 0.856567274
        ZallerelRunOffChartDataPoints.Add(dp1)
        dp1 = New ZallerelRunOffChartDataPoint
        dp1.DrainageArea = 500
        dp1.KFactor = 30.403546702
        dp1.CFactor = 0.5261929
        ZallerelRunOffChartDataPoints.Add(dp1)
        dp1 = New ZallerelRunOffChartDataPoint
        dp1.DrainageArea = 700
        dp1.KFactor = 13.136699772
        dp1.CFactor = 0.654298525
        ZallerelRunOffChartDataPoints.Add(dp1)
        dp1 = New ZallerelRunOffChartDataPoint
        dp1.DrainageArea = 2000
        dp1.KFactor = 0
        dp1.CFactor = 0
        ZallerelRunOffChartDataPoints.Add(dp1)
    End Sub
    ''' <summary>
    ''' Finds the first segment whose bounds include the area and applies that segment's power law;
    ''' it returns -1 below 1 acre or above 2000. Both bounds are inclusive, so an area on a
    ''' breakpoint uses the lower segment: 8 acres gives 6.487896116 × 8^0.822050013. Example: 10
    ''' acres lies in 8..70, so Q = 7.227231496 × 10^0.770168688 ≈ 42.57.
    ''' </summary>
    Public Function GetChartQ(ByVal DrainageArea As Double)

        Dim Q As Double = -1
        If DrainageArea < ZallerelRunOffChartDataPoints(0).DrainageArea Then
            Return Q
        End If

        Dim UBIndex As Integer = ZallerelRunOffChartDataPoints.Count - 1
        If DrainageArea > ZallerelRunOffChartDataPoints(UBIndex).DrainageArea Then
            Return Q
        End If

        ' Stops at Count - 2 so that i + 1 stays in range.
        For i As Integer = 0 To ZallerelRunOffChartDataPoints.Count - 2
            If DrainageArea >= ZallerelRunOffChartDataPoints(i).DrainageArea _
                AndAlso DrainageArea <= ZallerelRunOffChartDataPoints(i + 1).DrainageArea Then
                Q = ZallerelRunOffChartDataPoints(i).KFactor * (DrainageArea ^ ZallerelRunOffChartDataPoints(i).CFactor)
                Exit For
            End If
        Next

        Return Q
    End Function
    ''' <summary>
    ''' Three text columns. Each Caption holds multi-line header text that
    ''' LinkZallerelRunoffChartTabletoFormGrid copies to the grid headers.
    ''' </summary>
    Public Sub CreateTWQDepthDataTable()
        ZallerelRunoffChartDT = New DataTable("ZallerelRunoffChart")
        Dim C As DataColumn = New DataColumn()
        With C
            .AllowDBNull = True
            .ColumnName = "ReturnPeriod"
            .Caption = "Return" & vbNewLine & "Period" & vbNewLine & "(Years)"
            .DataType = System.Type.GetType("System.String")
        End With
        ZallerelRunoffChartDT.Columns.Add(C)
        C = New DataColumn()
        With C
            .AllowDBNull = True
            .ColumnName = "FrequencyFactor"
            .Caption = "Frequency" & vbNewLine & "Factor" & vbNewLine & "(FF)"
            .DataType = System.Type.GetType("System.String")
        End With
        ZallerelRunoffChartDT.Columns.Add(C)
        C = New DataColumn()
        With C
            .AllowDBNull = True
            .ColumnName = "Q"
            .Caption = vbNewLine & "Q" & vbNewLine & "(ft^3/s)"
            .DataType = System.Type.GetType("System.String")
        End With
        ZallerelRunoffChartDT.Columns.Add(C)
    End Sub
    Public Sub LinkZallerelRunoffChartTabletoFormGrid()
        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmZallerelRunoffChart1.dgvZallerelRunoffChart.Handle
        frmZallerelRunoffChart1.dgvZallerelRunoffChart.DataSource = ZallerelRunoffChartDT
        ' Grid column i is paired with table column i, which relies on the grid generating its
        ' columns in table order.
        For i As Integer = 0 To frmZallerelRunoffChart1.dgvZallerelRunoffChart.Columns.Count - 1
            frmZallerelRunoffChart1.dgvZallerelRunoffChart.Columns(i).HeaderText = ZallerelRunoffChartDT.Columns(i).Caption
            ' Sorting is off so row positions keep matching QValues positions, which
            ' DisplayTheResultsInTheForm relies on.
            frmZallerelRunoffChart1.dgvZallerelRunoffChart.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            frmZallerelRunoffChart1.dgvZallerelRunoffChart.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            frmZallerelRunoffChart1.dgvZallerelRunoffChart.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub
    ''' <summary>
    ''' Adds one row per frequency factor in list order and leaves Q empty. Run it once per table; a
    ''' second call appends duplicate rows.
    ''' </summary>
    Public Sub AddFixedRowsToChart()
        Dim NewRow As DataRow
        For Each IRCRP As ZallerelRunOffChartFrequencyFactor In ZallerelRunOffChartFrequencyFactors
            NewRow = ZallerelRunoffChartDT.NewRow
            NewRow.Item("ReturnPeriod") = IRCRP.ReturnPeriod.ToString
            NewRow.Item("FrequencyFactor") = IRCRP.FrequencyFactor.ToString
            ZallerelRunoffChartDT.Rows.Add(NewRow)
        Next
    End Sub
    ''' <summary>
    ''' Sums every row's height with no state filter and adds the header height, so all rows show
    ''' without vertical scrolling.
    ''' </summary>
    Public Sub SizeGridHeightToMatchRows()
        With frmZallerelRunoffChart1.dgvZallerelRunoffChart
            .Height = .Rows.GetRowsHeight(DataGridViewElementStates.None) + .ColumnHeadersHeight
        End With

    End Sub

    ''' <summary>
    ''' Converts combo positions to ArrayNum values by adding 1, matching how the land-use and slope
    ''' lists number their entries. Example: land use 0 with slope 2 looks up ArrayNum 1 and 3,
    ''' giving 0.8.
    ''' </summary>
    Public Function GetLFFactorfromComboIndexs(ByVal LandUseComboIndex As Integer, ByVal SlopeComboIndex As Integer) As Double
        Dim LandUseArrayIndex As Integer = LandUseComboIndex + 1
        Dim SlopeArrayIndex As Integer = SlopeComboIndex + 1
        Return GetLFFactorfromArrayIndexs(LandUseArrayIndex, SlopeArrayIndex)
    End Function
    ''' <summary>
    ''' Does a linear search for the first entry matching both keys. A pair not in the table, such
    ''' as one from a SelectedIndex of -1, returns 0, which makes every Q 0.
    ''' </summary>
    Public Function GetLFFactorfromArrayIndexs(ByVal LandUseArrayIndex As Integer, ByVal SlopeArrayIndex As Integer) As Double

        For Each LocalIRCLandUseSlopeFactor As IRCLandUseSlopeFactor In IRCLandUseSlopeFactors
            If LocalIRCLandUseSlopeFactor.CoverArrayNum = LandUseArrayIndex _
                        AndAlso LocalIRCLandUseSlopeFactor.SlopeArrayNum = SlopeArrayIndex Then
                Return LocalIRCLandUseSlopeFactor.LFFactor
            End If
        Next
        Return 0
    End Function


    ''' <summary>
    ''' Adds the names in list order so that SelectedIndex equals ComboBoxIndex. Items are appended,
    ''' so a second call doubles the entries.
    ''' </summary>
    Public Sub LoadLandUseAndSlopeComboBoxes()
        For Each LocalIRCLandUse As IRCLandUse In IRCLandUses
            frmZallerelRunoffChart1.cmboIRCLandUse.Items.Add(LocalIRCLandUse.LandUseName)
        Next
        frmZallerelRunoffChart1.cmboIRCLandUse.SelectedIndex = 0

        For Each LocalIRCSlope As IRCSlope In IRCSlopes
            frmZallerelRunoffChart1.cmboIRCSlope.Items.Add(LocalIRCSlope.SlopeName)
        Next
        frmZallerelRunoffChart1.cmboIRCSlope.SelectedIndex = 0

    End Sub
    Public Sub IntializeLandUses()
        IRCLandUses = New List(Of IRCLandUse)
        Dim LocalIRCLandUse As New IRCLandUse
        LocalIRCLandUse.ComboBoxIndex = 0
        LocalIRCLandUse.ArrayNum = 1
        LocalIRCLandUse.LandUseName = "Mixed Cover"
        IRCLandUses.Add(LocalIRCLandUse)

        LocalIRCLandUse = New IRCLandUse
        LocalIRCLandUse.ComboBoxIndex = 1
        LocalIRCLandUse.ArrayNum = 2
        LocalIRCLandUse.LandUseName = "Permanent Pasture"
        IRCLandUses.Add(LocalIRCLandUse)

        LocalIRCLandUse = New IRCLandUse
        LocalIRCLandUse.ComboBoxIndex = 2
        LocalIRCLandUse.ArrayNum = 3
        LocalIRCLandUse.LandUseName = "Permanent Woods"
        IRCLandUses.Add(LocalIRCLandUse)
    End Sub

    Public Sub IntializeSlopes()
        IRCSlopes = New List(Of IRCSlope)

        Dim LocalIRCSlope As New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 0
        LocalIRCSlope.ArrayNum = 1
        LocalIRCSlope.SlopeName = "Very Hilly"
        IRCSlopes.Add(LocalIRCSlope)

        LocalIRCSlope = New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 1
        LocalIRCSlope.ArrayNum = 2
        LocalIRCSlope.SlopeName = "Very Hilly/Hilly"
        IRCSlopes.Add(LocalIRCSlope)

        LocalIRCSlope = New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 2
        LocalIRCSlope.ArrayNum = 3
        LocalIRCSlope.SlopeName = "Hilly"
        IRCSlopes.Add(LocalIRCSlope)

        LocalIRCSlope = New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 3
        LocalIRCSlope.ArrayNum = 4
        LocalIRCSlope.SlopeName = "Hilly/Rolling"
        IRCSlopes.Add(LocalIRCSlope)

        LocalIRCSlope = New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 4
        LocalIRCSlope.ArrayNum = 5
        LocalIRCSlope.SlopeName = "Rolling"
        IRCSlopes.Add(LocalIRCSlope)

        LocalIRCSlope = New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 5
        LocalIRCSlope.ArrayNum = 6
        LocalIRCSlope.SlopeName = "Rolling/Flat"
        IRCSlopes.Add(LocalIRCSlope)

        LocalIRCSlope = New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 6
        LocalIRCSlope.ArrayNum = 7
        LocalIRCSlope.SlopeName = "Flat"
        IRCSlopes.Add(LocalIRCSlope)

        LocalIRCSlope = New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 7
        LocalIRCSlope.ArrayNum = 8
        LocalIRCSlope.SlopeName = "Flat/Very Flat"
        IRCSlopes.Add(LocalIRCSlope)

        LocalIRCSlope = New IRCSlope
        LocalIRCSlope.ComboBoxIndex = 8
        LocalIRCSlope.ArrayNum = 9
        LocalIRCSlope.SlopeName = "Very Flat (no ponds)"
        IRCSlopes.Add(LocalIRCSlope)

    End Sub

    ''' <summary>
    ''' Builds 27 entries, nine slopes for each of three land uses. Within each land use the factor
    ''' falls from Very Hilly to Very Flat: Mixed Cover goes from 1.0 to 0.2, Permanent Pasture from
    ''' 0.6 to 0.1, and Permanent Woods from 0.3 to 0.05.
    ''' </summary>
    Public Sub InitializeLandUseAndSlopeFactors()
        IRCLandUseSlopeFactors = New List(Of IRCLandUseSlopeFactor)

        Dim LocalIRCLandUseSlopeFactor As New IRCLandUseSlopeFactor
        'Mixed Cover
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 1
        LocalIRCLandUseSlopeFactor.LFFactor = 1.0
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 2
        LocalIRCLandUseSlopeFactor.LFFactor = 0.9
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 3
        LocalIRCLandUseSlopeFactor.LFFactor = 0.8
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 4
        LocalIRCLandUseSlopeFactor.LFFactor = 0.7
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 5
        LocalIRCLandUseSlopeFactor.LFFactor = 0.6
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 6
        LocalIRCLandUseSlopeFactor.LFFactor = 0.5
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 7
        LocalIRCLandUseSlopeFactor.LFFactor = 0.4
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 8
        LocalIRCLandUseSlopeFactor.LFFactor = 0.3
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 1
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 9
        LocalIRCLandUseSlopeFactor.LFFactor = 0.2
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        'Permanent Pasture
        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 1
        LocalIRCLandUseSlopeFactor.LFFactor = 0.6
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 2
        LocalIRCLandUseSlopeFactor.LFFactor = 0.55
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 3
        LocalIRCLandUseSlopeFactor.LFFactor = 0.5
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 4
        LocalIRCLandUseSlopeFactor.LFFactor = 0.45
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 5
        LocalIRCLandUseSlopeFactor.LFFactor = 0.4
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 6
        LocalIRCLandUseSlopeFactor.LFFactor = 0.3
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 7
        LocalIRCLandUseSlopeFactor.LFFactor = 0.2
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 8
        LocalIRCLandUseSlopeFactor.LFFactor = 0.15
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 2
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 9
        LocalIRCLandUseSlopeFactor.LFFactor = 0.1
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        'Permanent Woods
        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 1
        LocalIRCLandUseSlopeFactor.LFFactor = 0.3
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 2
        LocalIRCLandUseSlopeFactor.LFFactor = 0.275
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 3
        LocalIRCLandUseSlopeFactor.LFFactor = 0.25
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 4
        LocalIRCLandUseSlopeFactor.LFFactor = 0.225
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 5
        LocalIRCLandUseSlopeFactor.LFFactor = 0.2
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 6
        LocalIRCLandUseSlopeFactor.LFFactor = 0.15
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 7
        LocalIRCLandUseSlopeFactor.LFFactor = 0.1
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 8
        LocalIRCLandUseSlopeFactor.LFFactor = 0.075
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)

        LocalIRCLandUseSlopeFactor = New IRCLandUseSlopeFactor
        LocalIRCLandUseSlopeFactor.CoverArrayNum = 3
        LocalIRCLandUseSlopeFactor.SlopeArrayNum = 9
        LocalIRCLandUseSlopeFactor.LFFactor = 0.05
        IRCLandUseSlopeFactors.Add(LocalIRCLandUseSlopeFactor)


    End Sub
    ''' <summary>
    ''' Copies the form's inputs into a new ZallerelRunOffChartQs and stops at the first invalid
    ''' one, setting IsError and ErrorMessage. ErrorMessage is written only on failure, and IsError
    ''' is set to False only after every check passes.
    ''' </summary>
    Public Sub CheckRunoffChartDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        ZallerelRunOffChartQs = New ZallerelRunoffChart
        Dim TheUnits As String = ""
        Dim ANumber As Double
        Dim TempString As String = ""
        Dim Entered As String

        Entered = frmZallerelRunoffChart1.txtDrainageAreaAcres.Text.Trim
        TempString = ""
        TheUnits = ""
        ' Drainage area must be from 1 to 1280 acres inclusive. That lies inside the chart's 1 to
        ' 2000 range, so GetChartQ does not return -1 for an accepted value.
        If Not IsValidDouble("Drain Area", Entered, LBBoundsType.GreaterThanOrEqual, 1, UBBoundsType.LessThanOrEqual, 1280, TempString, TheUnits, ANumber) Then
            ErrorMessage = "Error in Drainage Area: " & TempString
            IsError = True
            Return
        End If
        ZallerelRunOffChartQs.DrainAreaAcres = ANumber

        ' The table path stores raw SelectedIndex values; GetLFFactorfromComboIndexs converts them
        ' to ArrayNum later.
        If frmZallerelRunoffChart1.radbtnSelect.Checked Then
            ZallerelRunOffChartQs.LFSelect = 0
            ZallerelRunOffChartQs.LandUseIndex = frmZallerelRunoffChart1.cmboIRCLandUse.SelectedIndex
            ZallerelRunOffChartQs.SlopeIndex = frmZallerelRunoffChart1.cmboIRCSlope.SelectedIndex
        Else
            ZallerelRunOffChartQs.LFSelect = 1
            Entered = frmZallerelRunoffChart1.txtUserLF.Text.Trim
            TempString = ""
            TheUnits = ""
            ' User LF must be above 0 and at most 1.
            If Not IsValidDouble("LF", Entered, LBBoundsType.GreaterThan, 0, UBBoundsType.LessThanOrEqual, 1, TempString, TheUnits, ANumber) Then
                ErrorMessage = "Error in LF value entered: " & TempString
                IsError = True
                Return
            End If
            ZallerelRunOffChartQs.UserLF = ANumber
        End If
        IsError = False
    End Sub
    ''' <summary>
    ''' Shows ChartQ and each Q rounded to whole numbers, so 42.57 shows as 43 and 23.84 as 24.
    ''' </summary>
    Public Sub DisplayTheResultsInTheForm()
        frmZallerelRunoffChart1.lblChartQ.Text = FormatNumber(ZallerelRunOffChartQs.ChartQ, 0)
        ' Row i is assumed to hold the same return period as QValues(i). Both must follow the
        ' order of ZallerelRunOffChartFrequencyFactors, and QValues must not have more entries than
        ' the table has rows.
        For i As Integer = 0 To ZallerelRunOffChartQs.QValues.Count - 1
            ZallerelRunoffChartDT.Rows(i).Item("Q") = ZallerelRunOffChartQs.QValues(i).Q.ToString("N0")
        Next
    End Sub

End Module
