Option Compare Text

''' <summary>
''' A drop inlet is a rectangular box whose crest, all round, is a weir spilling into a barrel.
''' The barrel part lists the standard concrete boxes and pipes that carry the design Q without
''' backing water above the weir; the weir part sizes the crest for the allowable headwater.
''' </summary>
Module modDropInletDesign

    Private Const DropInletFileTag As String = "DROPINLETDESIGNINFO837321"

    Private mWeirC As Double 'weir coefficient C in Q = C L H^1.5
    Private mRCBManningN As Double
    Private mRCPManningN As Double
    Private mKe As Double 'entrance loss coefficient of the barrel

    Public DropInletParametersDT As DataTable
    Public DropInletRCBoxBarrelDesignDT As DataTable
    Public DropInletRCPipeBarrelDesignDT As DataTable
    Public WeirCalculationsDT As DataTable
    Public DropInletDesign1 As DropInletDesign
    Public WeirCalculations1 As WeirCalculations

    ''' <summary>
    ''' The entries both buttons share, with the minimum total crest length they give.
    ''' </summary>
    Public Class WeirCalculations
        Public DesignQ As Double
        Public AllowableHeadwaterElevation As Double
        Public WeirElevation As Double
        'Q / (C H^1.5) with H the allowable headwater elevation less the weir elevation
        Public MinimumAllowableWeirLength As Double
        'one per row of the weir grid, in row order
        Public Weirs As New List(Of DropInletWeir)
    End Class

    Public Class DropInletWeir
        Public WidthFt As Double
        Public LengthFt As Double
        Public HeadwaterElevation As Double
    End Class

    Public Class DropInletDesign
        Public BarrelInletElevation As Double
        Public BarrelOutletElevation As Double
        Public BarrelLength As Double
        Public TailwaterDepth As Double
        Public IncludeMultipleBarrels As Boolean
        Public BoxBarrels As New List(Of DropInletBarrel)
        Public PipeBarrels As New List(Of DropInletBarrel)
    End Class

    Public Class DropInletBarrel
        Public NumberOfBarrels As Integer
        'span and rise of one barrel; both are the diameter for a pipe
        Public WidthFt As Double
        Public HeightFt As Double
        Public DiameterInches As Double
        Public HeadwaterElevation As Double
        Public HeadLoss As Double
        Public MinimumWeirWidth As Double
        Public MinimumWeirLength As Double
    End Class

    ''' <summary>
    ''' The result tables are created before they are linked, and the parameter table is read
    ''' before its values are copied out.
    ''' </summary>
    Public Sub InitializeAtStartUp()
        CreateTheDropInletResultsDTs()
        LinkDropInletDesignsToFormGrids()
        CreateDropInletParametersDT()
        ReadDropInletParametersFromTheFile()
        GetDropInletParametersFromDataTable()
        WeirCalculations1 = New WeirCalculations
    End Sub

#Region "Tables"

    Public Sub CreateTheDropInletResultsDTs()
        Dim nl As String = ControlChars.CrLf

        WeirCalculationsDT = CreateResultsDT("WeirCalculations",
            {"WeirWidthFt", "WeirLengthFt", "HeadwaterElevationFt"},
            {"Weir" & nl & "Width" & nl & "(feet)", "Weir" & nl & "Length" & nl & "(feet)",
             "Headwater" & nl & "Elevation" & nl & "(feet)"})

        DropInletRCBoxBarrelDesignDT = CreateResultsDT("DropInletRCBoxBarrelDesign",
            {"NumberOfBarrels", "WidthFt", "HeightFt", "HeadwaterElevationFt", "HeadLossFt", "MinimumWeirWidthFt", "MinimumWeirLengthFt"},
            {"Number" & nl & "of" & nl & "Barrels", "Barrel" & nl & "Width" & nl & "(feet)", "Barrel" & nl & "Height" & nl & "(feet)",
             "Headwater" & nl & "Elevation" & nl & "(feet)", "Head" & nl & "Loss" & nl & "(feet)",
             "Minimum" & nl & "Weir Width" & nl & "(feet)", "Minimum" & nl & "Weir Length" & nl & "(feet)"})

        DropInletRCPipeBarrelDesignDT = CreateResultsDT("DropInletRCPipeBarrelDesign",
            {"DiameterInches", "HeadwaterElevationFt", "HeadLossFt", "MinimumWeirWidthFt", "MinimumWeirLengthFt"},
            {"Pipe" & nl & "Diameter" & nl & "(inches)", "Headwater" & nl & "Elevation" & nl & "(feet)", "Head" & nl & "Loss" & nl & "(feet)",
             "Minimum" & nl & "Weir Width" & nl & "(feet)", "Minimum" & nl & "Weir Length" & nl & "(feet)"})
    End Sub

    ''' <summary>
    ''' Column 0 is the SelectedDesign check box, which the save writes as its own record; the
    ''' others hold text, saved and restored verbatim. The order of the columns is the column
    ''' number stored in project files.
    ''' </summary>
    Private Function CreateResultsDT(ByVal TableName As String, ByVal ColumnNames() As String, ByVal Captions() As String) As DataTable
        Dim dt As New DataTable(TableName)

        Dim DatCol As New DataColumn()
        DatCol.AllowDBNull = False
        DatCol.ColumnName = "SelectedDesign"
        DatCol.Caption = " " & ControlChars.CrLf & "Selected" & ControlChars.CrLf & "Design"
        DatCol.DataType = System.Type.GetType("System.Boolean")
        ' Rows padded in while opening a file, or added on the weir grid, start unselected.
        DatCol.DefaultValue = False
        dt.Columns.Add(DatCol)

        For i As Integer = 0 To ColumnNames.Length - 1
            DatCol = New DataColumn()
            DatCol.AllowDBNull = True
            DatCol.ColumnName = ColumnNames(i)
            DatCol.Caption = Captions(i)
            DatCol.DataType = System.Type.GetType("System.String")
            DatCol.DefaultValue = ""
            dt.Columns.Add(DatCol)
        Next

        Return dt
    End Function

    Public Sub LinkDropInletDesignsToFormGrids()
        LinkDTToFormGrid(frmDropInletDesign1.dgvConcreteBox, DropInletRCBoxBarrelDesignDT)
        LinkDTToFormGrid(frmDropInletDesign1.dgvConcretePipe, DropInletRCPipeBarrelDesignDT)
        LinkDTToFormGrid(frmDropInletDesign1.dgvWeirCalculations, WeirCalculationsDT)
    End Sub

    ''' <summary>
    ''' Grid column i is table column i, which holds while the grid generates its columns from
    ''' the table.
    ''' </summary>
    Private Sub LinkDTToFormGrid(ByVal dgv As DataGridView, ByVal dt As DataTable)
        ' Mono's DataGridView throws in CalculateColumnCellWidth when it binds an AllCells grid
        ' that shows the new-row line (here, and again when its handle is made), so the table is
        ' bound and the handle made with autosize off.
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dgv.DataSource = dt
        Dim gridHandle As IntPtr = dgv.Handle
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        For i As Integer = 0 To dt.Columns.Count - 1
            dgv.Columns(i).HeaderText = dt.Columns(i).Caption
            dgv.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            dgv.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgv.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
    End Sub

    Public Sub CreateDropInletParametersDT()
        DropInletParametersDT = New DataTable("DropInletParameters")
        DropInletParametersDT.Locale = System.Globalization.CultureInfo.InvariantCulture

        'unique ID for a given row, always increases
        Dim DatCol As New DataColumn()
        DatCol.AllowDBNull = False
        DatCol.ColumnName = "IDNum"
        DatCol.Caption = "IDNum"
        DatCol.DataType = System.Type.GetType("System.Int32")
        DatCol.AutoIncrement = True
        DatCol.AutoIncrementSeed = 1
        DatCol.AutoIncrementStep = 1
        DropInletParametersDT.Columns.Add(DatCol)

        DropInletParametersDT.Columns.Add("Parameter", System.Type.GetType("System.String"))
        DropInletParametersDT.Columns.Add("Description", System.Type.GetType("System.String"))
        For i As Integer = 1 To 5
            DropInletParametersDT.Columns.Add("Value" & i, System.Type.GetType("System.Double"))
        Next
    End Sub

    ''' <summary>
    ''' Same layout as NORNETIATaperedInletParameters.txt: the first two non-blank lines are a
    ''' header; on each later line field 0 is ignored, field 1 is the parameter name, field 2 its
    ''' description, and fields 3 to 7 land in Value1 to Value5 (table columns 3 to 7).
    ''' </summary>
    Public Sub ReadDropInletParametersFromTheFile()
        Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        Dim sr As New IO.StreamReader(executingAssembly.GetManifestResourceStream("ICHB1.NORNETIADropInletParameters.txt"))
        Dim sline As String = ""
        Dim sline_parts() As String
        Dim ilinenum As Integer = 0
        Dim icolumn As Integer = 0

        Do
            sline = sr.ReadLine
            If sline Is Nothing Then Exit Do
            sline = sline.Trim
            If sline = "" Then Continue Do
            ilinenum += 1
            If ilinenum <= 2 Then Continue Do

            sline_parts = sline.Split(";")
            Dim NewRow As DataRow = DropInletParametersDT.NewRow
            NewRow("Parameter") = sline_parts(1).Trim
            NewRow("Description") = sline_parts(2).Trim
            ' Values are assigned as text and converted by the column's Double type.
            For icolumn = 3 To UBound(sline_parts)
                NewRow(icolumn) = sline_parts(icolumn)
            Next
            'NewRow("IDNum") will be set automatically
            DropInletParametersDT.Rows.Add(NewRow)
        Loop
        sr.Close()
    End Sub

    ''' <summary>
    ''' A parameter name missing from the resource throws an index error at startup.
    ''' </summary>
    Public Sub GetDropInletParametersFromDataTable()
        mWeirC = DropInletParametersDT.Select("Parameter ='WeirC'")(0)("Value1")
        mRCBManningN = DropInletParametersDT.Select("Parameter ='RCBManningN'")(0)("Value1")
        mRCPManningN = DropInletParametersDT.Select("Parameter ='RCPManningN'")(0)("Value1")
        mKe = DropInletParametersDT.Select("Parameter ='Ke'")(0)("Value1")
    End Sub

#End Region

#Region "Checks"

    ''' <summary>
    ''' Reads one text box value through IsValidDouble; on failure ErrorMessage names the entry.
    ''' </summary>
    Private Function IsValidEntry(ByVal DataName As String, ByVal TextIN As String, ByVal LBType As LBBoundsType, ByRef Value As Double, ByRef ErrorMessage As String) As Boolean
        Dim sMsg As String = ""
        Dim enterAllData As String = ""
        If IsValidDouble(DataName, TextIN.Trim, LBType, 0.0, UBBoundsType.NoUBound, 0.0, sMsg, enterAllData, Value) Then Return True
        ErrorMessage = "Error in " & DataName & ": " & sMsg
        Return False
    End Function

    ''' <summary>
    ''' Checks the entries both buttons use and sets the minimum total weir length. A new
    ''' WeirCalculations1 is made on every check, which drops earlier weir results.
    ''' </summary>
    Public Sub CheckThatWeirCalculationDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        IsError = False
        ErrorMessage = ""
        WeirCalculations1 = New WeirCalculations

        With WeirCalculations1
            If Not (IsValidEntry("Design Q", frmDropInletDesign1.txtDesignQ.Text, LBBoundsType.GreaterThan, .DesignQ, ErrorMessage) AndAlso
                    IsValidEntry("Allowable Headwater Elevation", frmDropInletDesign1.txtAllowableHeadwaterElevation.Text, LBBoundsType.NoLBound, .AllowableHeadwaterElevation, ErrorMessage) AndAlso
                    IsValidEntry("Weir Elevation", frmDropInletDesign1.txtWeirElevation.Text, LBBoundsType.NoLBound, .WeirElevation, ErrorMessage)) Then
                IsError = True
                Exit Sub
            End If

            ' The head on the weir must be positive.
            If .AllowableHeadwaterElevation <= .WeirElevation Then
                ErrorMessage = "The Allowable Headwater Elevation must be above the Weir Elevation."
                IsError = True
                Exit Sub
            End If

            .MinimumAllowableWeirLength = .DesignQ / (mWeirC * (.AllowableHeadwaterElevation - .WeirElevation) ^ 1.5)
        End With
    End Sub

    ''' <summary>
    ''' The weir entries first, then the barrel entries. A new DropInletDesign1 is made on every
    ''' check, which drops earlier barrel results.
    ''' </summary>
    Public Sub CheckThatDropInletDesignDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        CheckThatWeirCalculationDataIsValid(IsError, ErrorMessage)
        If IsError Then Exit Sub

        DropInletDesign1 = New DropInletDesign
        With DropInletDesign1
            If Not (IsValidEntry("Barrel Inlet Elevation", frmDropInletDesign1.txtBarrelInletElevation.Text, LBBoundsType.NoLBound, .BarrelInletElevation, ErrorMessage) AndAlso
                    IsValidEntry("Barrel Outlet Elevation", frmDropInletDesign1.txtBarrelOutletElevation.Text, LBBoundsType.NoLBound, .BarrelOutletElevation, ErrorMessage) AndAlso
                    IsValidEntry("Barrel Length", frmDropInletDesign1.txtBarrelLength.Text, LBBoundsType.GreaterThan, .BarrelLength, ErrorMessage) AndAlso
                    IsValidEntry("Tailwater Depth", frmDropInletDesign1.txtTailwaterDepth.Text, LBBoundsType.GreaterThanOrEqual, .TailwaterDepth, ErrorMessage)) Then
                IsError = True
                Exit Sub
            End If
            .IncludeMultipleBarrels = frmDropInletDesign1.chkIncludeMultipleBarrels.Checked
        End With
    End Sub

    ''' <summary>
    ''' Each row of the weir grid is one case. The width is given unless widths are computed, and
    ''' the length unless lengths are computed; a given dimension must be greater than zero.
    ''' </summary>
    Public Sub CheckTheWeirCalculationsUserEntriesAreValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        IsError = False
        ErrorMessage = ""

        DeleteEmptyRowsFromWeirCalculationTable()
        WeirCalculations1.Weirs.Clear()

        Dim WidthIsGiven As Boolean = Not frmDropInletDesign1.radbtnComputeMinimumWeirWidths.Checked
        Dim LengthIsGiven As Boolean = Not frmDropInletDesign1.radbtnComputeMinimumWeirLengths.Checked

        For i As Integer = 0 To WeirCalculationsDT.Rows.Count - 1
            Dim weir As New DropInletWeir
            If (WidthIsGiven AndAlso Not IsValidEntry("Weir Width", WeirCalculationsDT.Rows(i)("WeirWidthFt").ToString, LBBoundsType.GreaterThan, weir.WidthFt, ErrorMessage)) OrElse
               (LengthIsGiven AndAlso Not IsValidEntry("Weir Length", WeirCalculationsDT.Rows(i)("WeirLengthFt").ToString, LBBoundsType.GreaterThan, weir.LengthFt, ErrorMessage)) Then
                ErrorMessage = "Row " & CStr(i + 1) & ": " & ErrorMessage
                IsError = True
                Exit Sub
            End If
            WeirCalculations1.Weirs.Add(weir)
        Next
    End Sub

#End Region

#Region "Computations"

    ''' <summary>
    ''' Head on a crest of total length L: H = (Q / (C L))^(2/3).
    ''' </summary>
    Private Function WeirHead(ByVal Q As Double, ByVal TotalCrestLength As Double) As Double
        Return (Q / (mWeirC * TotalCrestLength)) ^ (2.0 / 3.0)
    End Function

    ''' <summary>
    ''' The crest runs all round the box, 2(W + L), so the side that completes the minimum total
    ''' length is Lmin / 2 less the other side, and 0 when the other side alone is long enough.
    ''' </summary>
    Private Function MinimumWeirSide(ByVal OtherSide As Double) As Double
        Return Math.Max(0.0, WeirCalculations1.MinimumAllowableWeirLength / 2.0 - OtherSide)
    End Function

    ''' <summary>
    ''' Finds the missing dimension of each case, then its headwater elevation.
    ''' </summary>
    Public Sub DoWeirCalculations()
        With WeirCalculations1
            For Each weir As DropInletWeir In .Weirs
                If frmDropInletDesign1.radbtnComputeMinimumWeirLengths.Checked Then weir.LengthFt = MinimumWeirSide(weir.WidthFt)
                If frmDropInletDesign1.radbtnComputeMinimumWeirWidths.Checked Then weir.WidthFt = MinimumWeirSide(weir.LengthFt)
                weir.HeadwaterElevation = .WeirElevation + WeirHead(.DesignQ, 2.0 * (weir.WidthFt + weir.LengthFt))
            Next
        End With
    End Sub

    Public Sub DisplayWeirCalculationResults()
        For i As Integer = 0 To WeirCalculations1.Weirs.Count - 1
            With WeirCalculations1.Weirs(i)
                WeirCalculationsDT.Rows(i)("WeirWidthFt") = .WidthFt.ToString("N2")
                WeirCalculationsDT.Rows(i)("WeirLengthFt") = .LengthFt.ToString("N2")
                WeirCalculationsDT.Rows(i)("HeadwaterElevationFt") = .HeadwaterElevation.ToString("N2")
            End With
        Next
    End Sub

    Public Sub DisplayMinimumEffectiveWeirLength()
        frmDropInletDesign1.lblBarrelWeirLength.Text = WeirCalculations1.MinimumAllowableWeirLength.ToString("N2")
    End Sub

    ''' <summary>
    ''' Tries every standard box (more than one barrel only when asked for) and every single
    ''' standard pipe. Each barrel carries an equal share of Q.
    ''' </summary>
    Public Sub ComputeBarrelDesignsForDropInletDesign()
        Dim Q As Double = WeirCalculations1.DesignQ
        Dim BarrelQ As Double
        Dim HWiD As Double

        ' Slope rule of ComputeCulvertHydraulicsForADesignQ: only a drop of more than 0.0001 ft
        ' gives a slope; level and adverse barrels take 0.
        Dim So As Double = 0.0
        Dim Drop As Double = DropInletDesign1.BarrelInletElevation - DropInletDesign1.BarrelOutletElevation
        If Drop > 0.0001 Then
            So = Drop / DropInletDesign1.BarrelLength
            If So < 0.0000001 Then So = 0.0
        End If

        Dim rcb As DataRow = NORNETIAStandardDesignParametersDT.Select("Parameter ='RCBInletParameters'")(0)
        For Each dr As DataRow In StandardConcreteBoxSizesDT.Rows
            Dim barrel As New DropInletBarrel
            barrel.NumberOfBarrels = dr("NumberOfBarrels")
            If barrel.NumberOfBarrels > 1 AndAlso Not DropInletDesign1.IncludeMultipleBarrels Then Continue For
            barrel.WidthFt = dr("WidthFt")
            barrel.HeightFt = dr("HeightFt")
            BarrelQ = Q / barrel.NumberOfBarrels

            HWiD = BoxHWiD(BarrelQ, barrel.WidthFt, barrel.HeightFt, So, rcb("UnsubmergedEquationNumber"), rcb("UnSub_K"), rcb("UnSub_M"), rcb("Sub_c"), rcb("Sub_Y"), False)
            barrel.HeadLoss = OutletControlMod.BoxHL(BarrelQ, mRCBManningN, DropInletDesign1.BarrelLength, barrel.WidthFt, barrel.HeightFt, mKe)
            AddBarrelWhereTheWeirStaysFree(DropInletDesign1.BoxBarrels, barrel, HWiD,
                                           OutletControlMod.BoxHo(BarrelQ, barrel.WidthFt, barrel.HeightFt, DropInletDesign1.TailwaterDepth))
        Next

        Dim rcp As DataRow = NORNETIAStandardDesignParametersDT.Select("Parameter ='RCPInletParameters'")(0)
        For Each dr As DataRow In StandardConcretePipeSizesDT.Rows
            If dr("NumberOfBarrels") <> 1 Then Continue For
            Dim barrel As New DropInletBarrel
            barrel.NumberOfBarrels = 1
            barrel.DiameterInches = dr("PipeDiameterInches")
            barrel.WidthFt = dr("PipeDiameterFeet")
            barrel.HeightFt = barrel.WidthFt

            HWiD = CircularHWiOverD(Q, barrel.WidthFt, So, rcp("UnsubmergedEquationNumber"), rcp("UnSub_K"), rcp("UnSub_M"), rcp("Sub_c"), rcp("Sub_Y"), False)
            barrel.HeadLoss = OutletControlMod.CircHL(Q, mRCPManningN, DropInletDesign1.BarrelLength, barrel.WidthFt, mKe)
            AddBarrelWhereTheWeirStaysFree(DropInletDesign1.PipeBarrels, barrel, HWiD,
                                           OutletControlMod.CircHo(Q, barrel.WidthFt, DropInletDesign1.TailwaterDepth))
        Next
    End Sub

    ''' <summary>
    ''' The headwater at the barrel inlet is the larger of inlet control (HWi/D x rise above the
    ''' inlet invert) and outlet control (outlet invert + Ho + head loss), as
    ''' ComputeCulvertHydraulicsForADesignQ takes it. The barrel is kept when that headwater does
    ''' not rise above the weir, so the weir stays free. Its minimum weir width is its total span.
    ''' </summary>
    Private Sub AddBarrelWhereTheWeirStaysFree(ByVal Barrels As List(Of DropInletBarrel), ByVal barrel As DropInletBarrel, ByVal HWiD As Double, ByVal Ho As Double)
        barrel.HeadwaterElevation = Math.Max(HWiD * barrel.HeightFt + DropInletDesign1.BarrelInletElevation,
                                             DropInletDesign1.BarrelOutletElevation + Ho + barrel.HeadLoss)
        If barrel.HeadwaterElevation > WeirCalculations1.WeirElevation Then Exit Sub

        barrel.MinimumWeirWidth = barrel.NumberOfBarrels * barrel.WidthFt
        barrel.MinimumWeirLength = MinimumWeirSide(barrel.MinimumWeirWidth)
        Barrels.Add(barrel)
    End Sub

    Public Sub LoadBoxBarrelsDesignDataTable()
        DropInletRCBoxBarrelDesignDT.Rows.Clear()
        For Each b As DropInletBarrel In DropInletDesign1.BoxBarrels
            DropInletRCBoxBarrelDesignDT.Rows.Add(False, ConvertNumberOfBarrelsToText(b.NumberOfBarrels), b.WidthFt.ToString, b.HeightFt.ToString,
                                                  b.HeadwaterElevation.ToString("N2"), b.HeadLoss.ToString("N2"),
                                                  b.MinimumWeirWidth.ToString("N2"), b.MinimumWeirLength.ToString("N2"))
        Next
    End Sub

    Public Sub LoadPipeBarrelsDesignDataTable()
        DropInletRCPipeBarrelDesignDT.Rows.Clear()
        For Each b As DropInletBarrel In DropInletDesign1.PipeBarrels
            DropInletRCPipeBarrelDesignDT.Rows.Add(False, b.DiameterInches.ToString,
                                                   b.HeadwaterElevation.ToString("N2"), b.HeadLoss.ToString("N2"),
                                                   b.MinimumWeirWidth.ToString("N2"), b.MinimumWeirLength.ToString("N2"))
        Next
    End Sub

#End Region

#Region "File New, Open and Save"

    Public Sub ResetDropInletFormAtFileNewOrFileOpen()
        DropInletRCBoxBarrelDesignDT.Rows.Clear()
        DropInletRCPipeBarrelDesignDT.Rows.Clear()
        WeirCalculationsDT.Rows.Clear()

        With frmDropInletDesign1
            .txtDesignQ.Text = ""
            .txtAllowableHeadwaterElevation.Text = ""
            .txtWeirElevation.Text = ""
            .txtBarrelInletElevation.Text = ""
            .txtBarrelOutletElevation.Text = ""
            .txtBarrelLength.Text = ""
            .txtTailwaterDepth.Text = ""
            .chkIncludeMultipleBarrels.Checked = False
            .lblBarrelWeirLength.Text = ""
            .lblMinimumAllowableWeirLength.Text = ""
            .radbtnComputeHeadwaterElevation.Checked = True
        End With
    End Sub

    ''' <summary>
    ''' Rows whose three weir cells are all blank are removed.
    ''' </summary>
    Public Sub DeleteEmptyRowsFromWeirCalculationTable()
        For i As Integer = WeirCalculationsDT.Rows.Count - 1 To 0 Step -1
            With WeirCalculationsDT.Rows(i)
                If (.Item(1).ToString & .Item(2).ToString & .Item(3).ToString).Trim = "" Then WeirCalculationsDT.Rows.RemoveAt(i)
            End With
        Next
    End Sub

    ''' <summary>
    ''' irow is 1-based and icol the table column index, as the save writes them. Blank rows are
    ''' appended until row irow exists.
    ''' </summary>
    Private Sub AddItemToTableFromFileOpen(ByVal dt As DataTable, ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        Do While irow > dt.Rows.Count
            dt.Rows.Add(dt.NewRow)
        Loop
        dt.Rows(irow - 1)(icol) = tmptext.Trim
    End Sub

    Public Sub AddItemToRCBoxBarrelsFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        AddItemToTableFromFileOpen(DropInletRCBoxBarrelDesignDT, irow, icol, tmptext)
    End Sub

    Public Sub AddItemToRCPipeBarrelsFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        AddItemToTableFromFileOpen(DropInletRCPipeBarrelDesignDT, irow, icol, tmptext)
    End Sub

    Public Sub AddItemToWeirCalcsFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        AddItemToTableFromFileOpen(WeirCalculationsDT, irow, icol, tmptext)
    End Sub

    ''' <summary>
    ''' irow is 1-based; a row that does not exist is ignored, so selections must be read after
    ''' the cells, as the save writes them.
    ''' </summary>
    Private Sub SetSelectedRowFromFileOpen(ByVal dt As DataTable, ByVal irow As Integer)
        If irow < 1 OrElse irow > dt.Rows.Count Then Exit Sub
        dt.Rows(irow - 1)(0) = True
    End Sub

    ''' <summary>
    ''' GridNum 1 is the box grid and 2 the pipe grid.
    ''' </summary>
    Public Sub SetSelectedDesignsFromFileOpen(ByVal GridNum As Integer, ByVal RowNum As Integer)
        Select Case GridNum
            Case 1
                SetSelectedRowFromFileOpen(DropInletRCBoxBarrelDesignDT, RowNum)
            Case 2
                SetSelectedRowFromFileOpen(DropInletRCPipeBarrelDesignDT, RowNum)
        End Select
    End Sub

    Public Sub SetSelectedWeirFromFileOpen(ByVal RowNum As Integer)
        SetSelectedRowFromFileOpen(WeirCalculationsDT, RowNum)
    End Sub

    ''' <summary>
    ''' Writes to file number 1, already open for output: a record (CellCode, 1-based row, column
    ''' index, text) for every cell but the check box, then one record per checked row: (6,
    ''' GridNum, row) for a barrel grid, or (7, row) for the weir grid, where GridNum is 0.
    ''' </summary>
    Private Sub SaveTableToAFile(ByVal dt As DataTable, ByVal CellCode As Integer, ByVal GridNum As Integer)
        Dim i, j As Integer
        For i = 0 To dt.Rows.Count - 1
            For j = 1 To dt.Columns.Count - 1
                WriteLine(1, DropInletFileTag, CellCode, i + 1, j, ReplaceQuotes(dt.Rows(i)(j).ToString.Trim))
            Next
        Next
        For i = 0 To dt.Rows.Count - 1
            If CBool(dt.Rows(i)(0)) Then
                If GridNum = 0 Then
                    WriteLine(1, DropInletFileTag, 7, i + 1)
                Else
                    WriteLine(1, DropInletFileTag, 6, GridNum, i + 1)
                End If
            End If
        Next
    End Sub

    Public Sub SaveBarrelDesignsToAFile()
        ' Moving the focus off the grids commits a check box still being edited.
        frmDropInletDesign1.txtDesignQ.Focus()
        SaveTableToAFile(DropInletRCBoxBarrelDesignDT, 1, 1)
        SaveTableToAFile(DropInletRCPipeBarrelDesignDT, 2, 2)
    End Sub

    Public Sub SaveWeirCalculationsToAFile()
        SaveTableToAFile(WeirCalculationsDT, 3, 0)
    End Sub

#End Region

End Module
