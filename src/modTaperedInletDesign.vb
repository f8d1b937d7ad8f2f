Option Compare Text

Module modTaperedInletDesign

    Public MaxNumBarrels As Integer
    Public RCBManningN, BarrelDesignDFrac, CritDepthFrac, TwinLFactor As Double
    Private RCBICSub_c As Double ' coefficient in the EC-11 equation 1.5 
    Private RCBICSub_Y As Double 'exponent to HWi/D in the EC-11 equation 1.5 
    Private RCBICUnSub_K As Double 'coefficient in EC-11 equation 1.4 and 1.4M 
    Private RCBICUnSub_M As Double 'exponent to HWi/D in the EC-11 equation 1.4 and 1.4M 
    'the following is the unsubmerged inlet control equation number in EC-11 for the 
    'type and size of culvert being analyzed. For RC Boxes, box culverts, and pipe arches, 
    'enter a value of 14 to indicate the EC-11M equation has been chosen. For pipes and if 
    'materials permit, enter a value of 4 to indicate that inverted tapered inlets are used, 
    'or enter a value of 3 to indicate that outlet tapered inlets are used. the relationships 
    'between HWi/D, EC-11 and ICHBC will only be correct for these values of unsubmerged 
    'inlet equation number.
    Private RCBICUnSubEqNum As Integer

    Public TaperedInletDesignResultsDT As DataTable
    Public TaperedInletParametersDT As DataTable
    Public TaperedInletZLDT As DataTable
    Public TaperedInletDesign1 As TaperedInletDesign

    Public Class TaperedInletDesign
        Public TotalQ As Double
        'Max & Min depth of the inlet: For "Optimized Results"; Min is typically one barrel depth; 
        'The MAX. is computed based on the "ADOT Basic Design Guide #5"; users may change the Min if they desire
        Public HMax As Double
        Public HMin As Double
        'whether to include multiple barrels
        Public IncludeMultipleBarrels As Boolean
        Public Inlets As New List(Of TaperedInletDesignInlet)
    End Class

    Public Class TaperedInletDesignInlet
        Public WidthFt As Double
        Public HeightFt As Double
        Public HFt As Double
        Public DesignQ As Double
        'this will be between 1 and 4
        Public NumberOfBarrels As Integer
        Public SE1 As Double 'velocity head plus the specific energy at critical depth
        Public SlopeEGL1 As Double 'slope of the EGL through the transition
        Public FeasibleInlet As Boolean
        Public BodyBarrels As New List(Of BodyBarrel)
    End Class

    Public Class BodyBarrel
        Public WidthFt As Double
        Public HeightFt As Double
        Public NumberOfBarrels As Integer
        Public FeasibleZL As Boolean
        'L & Z
        Public DL As Double
        Public DZ As Double
        Public BarrelDepth As Double
        Public MinBarrelSlope As Double
    End Class

    ''' <summary>
    ''' Order matters: each table must exist before it is linked or filled, and the parameter table
    ''' must be read before GetParametersFromDataTable copies values out of it. Until this runs, the
    ''' module-level coefficients and limits are all zero.
    ''' </summary>
    Public Sub InitializeAtStartUp()
        ' The results table is created before LinkTaperedInletDesignstoFormGrid because that
        ' routine sets column headers by index on the grid bound to it.
        CreateTheTaperedInletDesignResultsDT()
        LinkTaperedInletDesignstoFormGrid()
        CreateTaperedInletParametersDT()
        ReadTaperInletDesignParametersFromTheFile()
        GetParametersFromDataTable()
        CreateTaperedInletZLDataTable()
        ReadTaperInletZLValuesFromTheFile()

    End Sub

    'ADOT DESIGN (restricted to a min barrel slope); 
    Public Sub ReadTaperInletZLValuesFromTheFile()

        Dim sr As IO.StreamReader
        Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        ' The first two non-blank lines are a header. Each later line is split on ";", field 0 is
        ' ignored, and field i goes to table column i. Column 0 is IDNum, so fields 1 to 3 fill
        ' NumberOfBarrels, ZValueFt and LValueFt. A line with more fields than columns throws.
        sr = New System.IO.StreamReader(executingAssembly.GetManifestResourceStream("ICHB1.NORNETIATaperedInletZL.txt"))
        Dim sline As String = ""
        Dim sline_parts() As String
        Dim ilinenum As Integer = 0
        Dim icolumn As Integer = 0
        Do
            sline = sr.ReadLine
            If sline Is Nothing Then
                Exit Do
            Else
                sline = sline.Trim
                If sline = "" Then
                Else
                    ilinenum += 1
                    ' Blank lines are not counted, so header lines are skipped even if blank lines
                    ' come before them.
                    If ilinenum <= 2 Then
                    Else
                        sline_parts = sline.Split(";")
                        Dim NewRow As DataRow = TaperedInletZLDT.NewRow
                        For icolumn = 1 To UBound(sline_parts)
                            NewRow(icolumn) = sline_parts(icolumn)
                        Next
                        'NewRow("IDNum") will be set automatically
                        TaperedInletZLDT.Rows.Add(NewRow)
                    End If
                End If
            End If
        Loop
        sr.Close()

    End Sub

    Public Sub CreateTaperedInletZLDataTable()

        'IDNum will be set automatically

        TaperedInletZLDT = New DataTable("TaperedInletZLValues")
        TaperedInletZLDT.Locale = System.Globalization.CultureInfo.InvariantCulture
        Dim DatCol As New DataColumn()

        'Add the datacolumns to the datatable

        'unique ID for a given row, always increases

        DatCol = New DataColumn()
        DatCol.AllowDBNull = False
        DatCol.ColumnName = "IDNum"
        DatCol.Caption = "IDNum"
        DatCol.DataType = System.Type.GetType("System.Int32")
        DatCol.AutoIncrement = True
        DatCol.AutoIncrementSeed = 1
        DatCol.AutoIncrementStep = 1
        TaperedInletZLDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "NumberOfBarrels"
        DatCol.Caption = "NumberOfBarrels"
        DatCol.DataType = System.Type.GetType("System.Int32")
        TaperedInletZLDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "ZValueFt"
        DatCol.Caption = "ZValueFt"
        DatCol.DataType = System.Type.GetType("System.Double")
        TaperedInletZLDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "LValueFt"
        DatCol.Caption = "LValueFt"
        DatCol.DataType = System.Type.GetType("System.Double")
        TaperedInletZLDT.Columns.Add(DatCol)

    End Sub

    Public Sub CreateTaperedInletParametersDT()

        'IDNum will be set automatically

        TaperedInletParametersDT = New DataTable("TaperedInletParameters")
        TaperedInletParametersDT.Locale = System.Globalization.CultureInfo.InvariantCulture
        Dim DatCol As New DataColumn()

        'Add the datacolumns to the datatable

        'unique ID for a given row, always increases

        DatCol = New DataColumn()
        DatCol.AllowDBNull = False
        DatCol.ColumnName = "IDNum"
        DatCol.Caption = "IDNum"
        DatCol.DataType = System.Type.GetType("System.Int32")
        DatCol.AutoIncrement = True
        DatCol.AutoIncrementSeed = 1
        DatCol.AutoIncrementStep = 1
        TaperedInletParametersDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "Parameter"
        DatCol.Caption = "Parameter"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletParametersDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "Description"
        DatCol.Caption = "Description"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletParametersDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "Value1"
        DatCol.Caption = "Value1"
        DatCol.DataType = System.Type.GetType("System.Double")
        TaperedInletParametersDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "Value2"
        DatCol.Caption = "Value2"
        DatCol.DataType = System.Type.GetType("System.Double")
        TaperedInletParametersDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "Value3"
        DatCol.Caption = "Value3"
        DatCol.DataType = System.Type.GetType("System.Double")
        TaperedInletParametersDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "Value4"
        DatCol.Caption = "Value4"
        DatCol.DataType = System.Type.GetType("System.Double")
        TaperedInletParametersDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "Value5"
        DatCol.Caption = "Value5"
        DatCol.DataType = System.Type.GetType("System.Double")
        TaperedInletParametersDT.Columns.Add(DatCol)


    End Sub

    Public Sub ReadTaperInletDesignParametersFromTheFile()

        Dim sr As IO.StreamReader

        Dim executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly

        ' Same layout as the Z/L resource. Field 1 is the parameter name, field 2 its description,
        ' and fields 3 to 7 land in Value1 to Value5, since those are table columns 3 to 7.
        sr = New System.IO.StreamReader(executingAssembly.GetManifestResourceStream("ICHB1.NORNETIATaperedInletParameters.txt"))

        Dim sline As String = ""

        Dim sline_parts() As String

        Dim ilinenum As Integer = 0
        Dim icolumn As Integer = 0

        Do
            sline = sr.ReadLine
            If sline Is Nothing Then
                Exit Do
            Else
                sline = sline.Trim
                If sline = "" Then
                Else
                    ilinenum += 1
                    If ilinenum <= 2 Then
                    Else
                        sline_parts = sline.Split(";")
                        Dim NewRow As DataRow = TaperedInletParametersDT.NewRow

                        NewRow("Parameter") = sline_parts(1).Trim

                        NewRow("Description") = sline_parts(2).Trim

                        ' Values are assigned as text and converted by the column's Double type.
                        ' Text that does not parse throws here.
                        For icolumn = 3 To UBound(sline_parts)
                            NewRow(icolumn) = sline_parts(icolumn)
                        Next

                        'NewRow("IDNum") will be set automatically

                        TaperedInletParametersDT.Rows.Add(NewRow)

                    End If

                End If

            End If

        Loop

        sr.Close()

    End Sub

    ''' <summary>
    ''' Each lookup takes row (0) of the Select result, so a parameter name missing from the
    ''' resource throws an index error at startup. MaxNumBarrels is read from a Double column and
    ''' converted to Integer.
    ''' </summary>
    Public Sub GetParametersFromDataTable()

        'reinforced concrete HB

        RCBManningN = TaperedInletParametersDT.Select("Parameter ='ManningN'")(0)("Value1")

        'Used in the second condition - barrel depth limites(pg5-20) and the desgin depth limit
        BarrelDesignDFrac = TaperedInletParametersDT.Select("Parameter ='BarrelDepthFrac'")(0)("Value1")

        Dim dr As DataRow()
        dr = TaperedInletParametersDT.Select("Parameter ='RCBICCoeffs'")
        RCBICUnSub_K = dr(0)("Value1")
        RCBICUnSub_M = dr(0)("Value2")
        RCBICSub_c = dr(0)("Value3")
        RCBICSub_Y = dr(0)("Value4")
        ' Value5 holds the unsubmerged equation number as a Double; Convert.ToInt32 rounds it to
        ' the nearest whole number.
        RCBICUnSubEqNum = Convert.ToInt32(dr(0)("Value5"))

        'Used in the first condition
        CritDepthFrac = TaperedInletParametersDT.Select("Parameter ='CritDepthFrac'")(0)("Value1")

        'follow ADOT Guide;
        'For side transitions with more than 3 degree wing angles near the outside edges, the multiple barrel
        'transition length at one end SHOULD BE increased (or decreased by a greater amount) equal to
        'Cos*WA*(W-BW), where Cos is the cosine function, WA is the wing angle, W is the RCB width and BW
        'is the single body barrel width.
        TwinLFactor = TaperedInletParametersDT.Select("Parameter ='TwinLFactor'")(0)("Value1")

        'maximum NUMBER OF BARRELS
        MaxNumBarrels = TaperedInletParametersDT.Select("Parameter ='MaxNumBarrels'")(0)("Value1")

    End Sub

    Public Sub CreateTheTaperedInletDesignResultsDT()

        'TaperedInletDesignResultsDT 'IDNum will be set automatically
        TaperedInletDesignResultsDT = New DataTable("TaperedInletDesignResults")
        Dim DatCol As New DataColumn()

        'Add the datacolumns to the datatable

        DatCol = New DataColumn()
        DatCol.AllowDBNull = False
        DatCol.ColumnName = "SelectedDesign"
        ' The leading blank line gives this caption three lines like every other header, so all
        ' header cells keep one height.
        DatCol.Caption = " " & ControlChars.CrLf & "Selected" & ControlChars.CrLf & "Design"
        DatCol.DataType = System.Type.GetType("System.Boolean")
        DatCol.DefaultValue = False
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "NumberOfBarrels"
        DatCol.Caption = "Number" & ControlChars.CrLf & "of" & ControlChars.CrLf & "Barrels"
        ' Result columns are strings because they hold formatted text and are refilled verbatim
        ' from saved files.
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "InletWidthFt"
        DatCol.Caption = "Inlet" & ControlChars.CrLf & "Width" & ControlChars.CrLf & "(feet)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "InletHeightFt"
        DatCol.Caption = "Inlet" & ControlChars.CrLf & "Height" & ControlChars.CrLf & "(feet)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "InletHfeet"
        DatCol.Caption = "Inlet" & ControlChars.CrLf & "H" & ControlChars.CrLf & "(feet)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "BarrelWidthFt"
        DatCol.Caption = "Barrel" & ControlChars.CrLf & "Width" & ControlChars.CrLf & "(feet)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "BarrelHeightFt"
        DatCol.Caption = "Barrel" & ControlChars.CrLf & "Height" & ControlChars.CrLf & "(feet)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        'MinLFt,	MinZFt

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "MinimumZFt"
        DatCol.Caption = "Minimum" & ControlChars.CrLf & "Z" & ControlChars.CrLf & "(feet)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "MinimumLFt"
        DatCol.Caption = "Minimum" & ControlChars.CrLf & "L" & ControlChars.CrLf & "(feet)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "MinimumBarrelSlopePercent"
        DatCol.Caption = "Minimum" & ControlChars.CrLf & "Barrel" & ControlChars.CrLf & "Slope(%)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

        DatCol = New DataColumn()
        DatCol.AllowDBNull = True
        DatCol.ColumnName = "BarrelDepthFt"
        DatCol.Caption = "Barrel" & ControlChars.CrLf & "Depth" & ControlChars.CrLf & "(feet)"
        DatCol.DataType = System.Type.GetType("System.String")
        TaperedInletDesignResultsDT.Columns.Add(DatCol)

    End Sub

    Public Sub LinkTaperedInletDesignstoFormGrid()

        'in frmTaperedInletDesign
        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmTaperedInletDesign1.dgvTaperedInletDesign.Handle
        frmTaperedInletDesign1.dgvTaperedInletDesign.DataSource = TaperedInletDesignResultsDT

        'set the label on the grid
        Dim i As Integer
        ' Grid column i is assumed to be table column i, which holds while the grid generates its
        ' columns from this table.
        For i = 0 To TaperedInletDesignResultsDT.Columns.Count - 1

            frmTaperedInletDesign1.dgvTaperedInletDesign.Columns(i).HeaderText = TaperedInletDesignResultsDT.Columns(i).Caption

            'do not allow sorting
            frmTaperedInletDesign1.dgvTaperedInletDesign.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

            frmTaperedInletDesign1.dgvTaperedInletDesign.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            frmTaperedInletDesign1.dgvTaperedInletDesign.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next

    End Sub


    Public Sub ClearAllRowsFromTaperedInletDesignDT()

        'get Rid of all rows
        TaperedInletDesignResultsDT.Rows.Clear()

    End Sub

    Public Sub CheckThatTaperedInletDesignDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)

        IsError = False
        ErrorMessage = ""

        ' A new design object is made on every validation, which discards earlier inlets. On an
        ' early exit it is left partly filled.
        TaperedInletDesign1 = New TaperedInletDesign

        Dim enterAllData, sMsg As String

        Dim tmpInVal As Double

        Dim TextIN As String = ""

        'Total Q
        TextIN = frmTaperedInletDesign1.txtQAuto.Text.Trim
        sMsg = "" : enterAllData = ""
        ' Q must be strictly greater than zero. HMin and HMax have no bounds of their own, only
        ' the rule below.
        If Not IsValidDouble("Q", TextIN, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, sMsg, enterAllData, tmpInVal) Then
            ErrorMessage = "Error in Q: " & sMsg
            IsError = True
            Exit Sub
        Else
            TaperedInletDesign1.TotalQ = tmpInVal
        End If

        'HMin
        TextIN = frmTaperedInletDesign1.txtHMinAuto.Text.Trim
        sMsg = "" : enterAllData = ""
        If Not IsValidDouble("H-Min.", TextIN, LBBoundsType.NoLBound, 0.0, UBBoundsType.NoUBound, 0.0, sMsg, enterAllData, tmpInVal) Then
            ErrorMessage = "Error in H-Min.: " & sMsg
            IsError = True
            Exit Sub
        Else
            TaperedInletDesign1.HMin = tmpInVal
        End If

        'HMax
        TextIN = frmTaperedInletDesign1.txtHMaxAuto.Text.Trim
        sMsg = "" : enterAllData = ""
        If Not IsValidDouble("H-Max.", TextIN, LBBoundsType.NoLBound, 0.0, UBBoundsType.NoUBound, 0.0, sMsg, enterAllData, tmpInVal) Then
            ErrorMessage = "Error in H-Max.: " & sMsg
            IsError = True
            Exit Sub
        Else
            TaperedInletDesign1.HMax = tmpInVal
        End If

        ' Equal limits are rejected, so the head window always has some width.
        If TaperedInletDesign1.HMax <= TaperedInletDesign1.HMin Then
            ErrorMessage = "H-Max. must be larger than H-Min."
            IsError = True
            Exit Sub
        End If


        ' Multi-barrel inlets are still computed when this is unchecked; the flag only filters
        ' what PutTaperedInletResultsIntoTheResultsDataTable shows.
        TaperedInletDesign1.IncludeMultipleBarrels = False
        If frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked = True Then
            TaperedInletDesign1.IncludeMultipleBarrels = True
        End If

    End Sub

    ''' <summary>
    ''' Builds candidate inlets from the standard box sizes, attaches narrower body barrels to each,
    ''' then runs the Z/L checks. The two calls at the end must run in that order, because the Z/L
    ''' pass walks the barrel lists the first call fills.
    ''' </summary>
    Public Sub ComputeTheTaperedInletDesignResults()

        Dim RCBN As Double = RCBManningN

        'constants for the RCB
        Dim unsubeq As Integer
        Dim unSubK, unSubM As Double
        Dim subCc, subCY As Double
        subCc = RCBICSub_c
        subCY = RCBICSub_Y

        unSubK = RCBICUnSub_K
        unSubM = RCBICUnSub_M
        unsubeq = RCBICUnSubEqNum

        'iteration
        Dim IterationResult As Boolean = False
        Dim thetaDegree As Double = 0.0

        Dim Inlets As New List(Of TaperedInletDesignInlet)

        Dim ibarrels As Integer

        'loop over each possible combination of box size and barrels getting halfway between the max
        'inlet width 
        'and barrel width for the barrel width

        Dim Q As Double = TaperedInletDesign1.TotalQ

        Dim width2, height2, Qest As Double

        'INLET
        For Each dr As DataRow In StandardConcreteBoxSizesDT.Rows
            ' Box-size rows with more barrels than MaxNumBarrels are never considered.
            If dr("NumberOfBarrels") <= MaxNumBarrels Then
                ibarrels = CInt(dr("NumberOfBarrels"))
                width2 = dr("WidthFt")
                height2 = dr("HeightFt")
                ' Each barrel carries an equal share of the flow; for example, 300 cfs in a twin
                ' box gives 150 cfs per barrel.
                Qest = Q / ibarrels

                ' The inlet is kept only if critical depth for the per-barrel flow is below the
                ' box height, and the head above the top of the box, H = (HWi/D - 1) x height,
                ' lies within HMin to HMax inclusive. For example, HWi/D 1.4 on a 5 ft box gives H
                ' = 2.0 ft.
                Dim yc As Double = RectangularGeometry.CriticalDepth(Qest, width2)

                'ADOT GUIDE
                If yc < height2 Then

                    'get HWi/D
                    Dim HWiD As Double = modInletControl.BoxHWiD(Qest, width2, height2, thetaDegree, unsubeq, unSubK, unSubM, subCc, subCY, IterationResult)

                    'get H 
                    Dim H As Double = HWiD * height2 - height2
                    'RC Boxes are restricted to an inlet head less than or equal to the barrel depth, determined by multiplying by 
                    '0.5 and rounding to the nearest foot, entered by the user.
                    If H <= TaperedInletDesign1.HMax AndAlso H >= TaperedInletDesign1.HMin Then

                        Dim inlet1 As New TaperedInletDesignInlet

                        inlet1.WidthFt = width2
                        inlet1.HeightFt = height2
                        inlet1.HFt = H
                        inlet1.DesignQ = Qest
                        inlet1.NumberOfBarrels = ibarrels

                        'Point D specific energy and hydraulic gradeline
                        'the specific energy head from the bottom of the box at the inlet throat to a point ‘D’  at the if the inlet
                        'throat assuming
                        Dim velocity As Double = Qest / (yc * width2)
                        ' Specific energy at critical depth in feet, with g = 32.1726 ft/s². For
                        ' example, 64 cfs in a 4 ft wide box at yc = 2 ft gives V = 8 ft/s, a
                        ' velocity head of about 0.99 ft and SE1 of about 2.99 ft.
                        inlet1.SE1 = yc + (velocity * velocity) / 2 / GravityEnglishUnits

                        'the hydraulic grade (or energy) line at the inlet throat, based on the point velocity head and water surface
                        'elevation at the inlet throat.
                        inlet1.SlopeEGL1 = RectangularGeometry.EGLSlope(Qest, width2, height2, yc, RCBN)

                        ' Only inlets that pass the head window are stored; whether they are
                        ' feasible is decided later in DoBodyBarrelComputations.
                        Inlets.Add(inlet1)
                    End If
                End If
            End If
        Next

        'each Inlet Object generated above has a list of data. Each element of this list represents one permutation of a tapered inlet
        'and all the geometric data besides zl data (this is delegated to the next routine)
        TaperedInletDesign1.Inlets = Inlets
        ' Only the local reference is cleared; the list lives on in TaperedInletDesign1.Inlets.
        Inlets = Nothing

        'loop through the tapered inlet design and get the list of available barrels 
        'that fit the criterias. 
        GetTaperedInletBarrels()

        'DO ZL computations for each body barrel 
        DoBodyBarrelComputations()

    End Sub

    ''' <summary>
    ''' For each inlet, collects standard boxes with the same height and barrel count that are
    ''' narrower than the inlet but no narrower than a set fraction of it, sorted narrowest first.
    ''' </summary>
    Public Sub GetTaperedInletBarrels()
        Dim inletWidth, InletHeight As Double
        Dim ibarrels As Integer
        Dim barrelWidthDesiredMin As Double
        Dim sFilter, sSort As String
        sSort = "WidthFt ASC"

        For Each inlet1 As TaperedInletDesignInlet In TaperedInletDesign1.Inlets
            inletWidth = inlet1.WidthFt
            InletHeight = inlet1.HeightFt
            ibarrels = inlet1.NumberOfBarrels

            Select Case ibarrels
                Case 1
                    ' For example, a 10 ft single inlet accepts barrels from 4.9 ft up to, but not
                    ' including, 10 ft. A 10 ft twin inlet starts at 5.9 ft.
                    barrelWidthDesiredMin = 0.49 * inletWidth
                Case 2
                    barrelWidthDesiredMin = 0.59 * inletWidth
            End Select
            ' The strict "<" keeps a barrel from matching the inlet width, so every listed barrel
            ' is a real taper.
            sFilter = "HeightFt = " & InletHeight.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND WidthFt < " & inletWidth.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND " & _
                            "WidthFt >= " & barrelWidthDesiredMin.ToString(System.Globalization.CultureInfo.InvariantCulture) & " AND NumberOfBarrels = " & ibarrels
            Dim dr As DataRow()
            dr = StandardConcreteBoxSizesDT.Select(sFilter, sSort)
            For Each row As DataRow In dr
                Dim barrel As New BodyBarrel

                barrel.WidthFt = row("WidthFt")
                barrel.HeightFt = row("HeightFt")
                barrel.NumberOfBarrels = row("NumberOfBarrels")

                inlet1.BodyBarrels.Add(barrel)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Marks each barrel feasible when some Z/L pair passes BarrelZLCheck, and records that pair
    ''' together with the barrel depth and minimum slope. DL and DZ stay at -1 when nothing passes.
    ''' </summary>
    Public Sub DoBodyBarrelComputations()

        'VARIABLES for getting the D Z and L for the depths desired

        'parameters that have to be set
        Dim barrelWidth1, barrelHt1, DesignDepth, InletSE1, InletSEGL1 As Double
        Dim ibarrels As Integer
        Dim ManningN1, Q1 As Double
        Dim sFilter As String = ""
        ManningN1 = RCBManningN

        For Each inlet1 As TaperedInletDesignInlet In TaperedInletDesign1.Inlets

            InletSE1 = inlet1.SE1
            InletSEGL1 = inlet1.SlopeEGL1

            'set the feasible to false as the default
            inlet1.FeasibleInlet = False

            ' DesignQ is already the per-barrel flow, so the barrel checks below also work per
            ' barrel.
            Q1 = inlet1.DesignQ
            ibarrels = inlet1.NumberOfBarrels

            'loop through each barrel of this inlet. Get the Z and L for each using
            ' ADOT design Guide.
            For Each barrel As BodyBarrel In inlet1.BodyBarrels

                'barrel width and depths
                barrelWidth1 = barrel.WidthFt
                barrelHt1 = barrel.HeightFt
                ' For example, a fraction of 0.8 on a 6 ft barrel gives a design depth of 4.8 ft.
                DesignDepth = BarrelDesignDFrac * barrelHt1

                'set the feasible to false as the default
                barrel.FeasibleZL = False
                'set the default values
                barrel.DL = -1
                ' -1 marks "no Z/L found". The results table shows only barrels whose FeasibleZL
                ' is true, so these values are not displayed.
                barrel.DZ = -1

                'Check the design based on the ADOT design Guide.
                'For side transitions with more than 3 degree wing angles near the outside edges, the multiple barrel
                'transition length at one end SHOULD BE increased (or decreased by a greater amount) equal to
                'Cos*WA*(W-BW), where Cos is the cosine function, WA is the wing angle, W is the RCB width and BW
                'is the single body barrel width.

                Dim LFt_Tmp As Double = (inlet1.WidthFt - barrel.WidthFt) * TwinLFactor

                'get Z and L from the ADOT design Guide:
                sFilter = "NumberOfBarrels = " & ibarrels
                ' The length from the width difference is used only for twin barrels, as a lower
                ' bound on the tabulated L. For example, a 12 ft inlet with an 8 ft barrel and a
                ' factor of 1.5 gives at least 6 ft.
                Dim dr As DataRow()
                ' The first row that passes wins, so the row order in the Z/L resource decides
                ' which Z and L are reported.
                dr = TaperedInletZLDT.Select(sFilter)

                For Each row As DataRow In dr
                    Dim LFt_Tmp1 As Double = row("LValueFt")
                    Dim ZFt_Tmp As Double = row("ZValueFt")

                    'for the 2 barrel design, check the limits
                    'this condition is not dealt in the ADOT design Guide
                    If ibarrels = 2 AndAlso LFt_Tmp > LFt_Tmp1 Then
                        LFt_Tmp1 = LFt_Tmp
                    End If

                    'if ADOT Design guide fits, use it
                    If BarrelZLCheck(Q1, ManningN1, barrelWidth1, DesignDepth, ZFt_Tmp, LFt_Tmp1, InletSE1, InletSEGL1) = True Then
                        ' One passing barrel is enough to make the inlet feasible. The Exit For
                        ' below leaves only the Z/L row loop, so the remaining barrels are still
                        ' checked.
                        inlet1.FeasibleInlet = True

                        barrel.FeasibleZL = True
                        barrel.DL = LFt_Tmp1
                        barrel.DZ = ZFt_Tmp

                        Dim ycTmp As Double = RectangularGeometry.CriticalDepth(Q1, barrelWidth1)

                        Dim y3Tmp As Double = DesignDepth
                        ' The reported depth is the smaller of the design depth and CritDepthFrac
                        ' x critical depth. For example, a design depth of 4.8 ft, yc of 3 ft and
                        ' a fraction of 0.9 give 2.7 ft.
                        If y3Tmp > ycTmp * CritDepthFrac Then y3Tmp = ycTmp * CritDepthFrac

                        ' MinBarrelSlope is the energy slope at this depth, times 100, so it is in
                        ' percent.
                        barrel.BarrelDepth = y3Tmp
                        'Note EGL slope will be in percent
                        barrel.MinBarrelSlope = RectangularGeometry.EGLSlopeOpen(Q1, barrelWidth1, y3Tmp, ManningN1) * 100.0

                        'done with this design data
                        Exit For
                    End If
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' Energy at a section: depth plus velocity head plus half the friction loss over the length
    ''' DL.
    ''' </summary>
    Public Function BarrelEnergy(ByVal Depth As Double, ByVal Vel As Double, ByVal SEGL As Double, ByVal DL As Double) As Double
        Return Depth + (Vel * Vel) / 2 / GravityEnglishUnits + (SEGL * DL / 2)
    End Function

    ''' <summary>
    ''' The water surface at the barrel control section is DZ + SE1 - SEGL1 x DL / 2. For example, Z
    ''' 2 ft, SE1 3 ft, slope 0.004 and L 10 ft give 4.98 ft. The check fails if the energy at
    ''' critical depth exceeds this. It passes if critical depth fits within the design depth.
    ''' Otherwise it passes only if the energy at the design depth also stays within the surface.
    ''' </summary>
    Public Function BarrelZLCheck(ByVal Q As Double, ByVal ManningN As Double, ByVal BWidth As Double, ByVal BDesignDepth As Double, _
                                  ByVal DZ As Double, ByVal DL As Double, ByVal InletSE1 As Double, ByVal InletSEGL1 As Double) As Boolean
        Dim FoundGoodDesign As Boolean = False
        Dim SEGL As Double, Vel As Double

        'ZL check
        '   Part 1: Inlet barrel pipe energy + Design barrel depth(y3) energy <= Inlet droop elevation Energy 
        '   Part 2:  Or Design barrel depth at least Barrel height- it must be non-pressurized 0r 
        '   Part 3: Design barrel depth at least Barrel height- it must be non-pressurized 0r 

        Dim SurfaceElevationAtBarrelInletControlSection As Double = DZ + InletSE1 - (InletSEGL1 * DL) / 2

        Dim yc As Double = RectangularGeometry.CriticalDepth(Q, BWidth)
        Dim SEGLc As Double = RectangularGeometry.EGLSlopeOpen(Q, BWidth, yc, ManningN)
        Dim velc As Double = Q / (yc * BWidth)

        ' Failing at critical depth is final; no deeper flow is tried.
        If BarrelEnergy(yc, velc, SEGLc, DL) > SurfaceElevationAtBarrelInletControlSection Then
            Return FoundGoodDesign
        Else
            If yc <= BDesignDepth Then
                FoundGoodDesign = True
                Return FoundGoodDesign
            Else
                ' Reached only when critical depth is above the design depth, so flow at the
                ' design depth is evaluated instead.
                SEGL = RectangularGeometry.EGLSlopeOpen(Q, BWidth, BDesignDepth, ManningN)
                Vel = Q / (BDesignDepth * BWidth)

                If BarrelEnergy(BDesignDepth, Vel, SEGL, DL) <= SurfaceElevationAtBarrelInletControlSection Then

                    FoundGoodDesign = True
                    Return FoundGoodDesign
                Else
                    Return FoundGoodDesign
                End If
            End If
        End If
    End Function

    Public Sub PutTaperedInletResultsIntoTheResultsDataTable()

        ClearAllRowsFromTaperedInletDesignDT()

        Dim maxNumOfBarrels As Integer

        If TaperedInletDesign1.IncludeMultipleBarrels Then
            ' 100 acts as "no limit", since inlets are already capped at MaxNumBarrels when they
            ' are built.
            maxNumOfBarrels = 100
        Else
            maxNumOfBarrels = 1
        End If

        For Each inlet1 As TaperedInletDesignInlet In TaperedInletDesign1.Inlets

            ' Infeasible inlets and barrels are left out, so their -1 placeholders never reach the
            ' grid.
            If inlet1.FeasibleInlet AndAlso inlet1.NumberOfBarrels <= maxNumOfBarrels Then
                For Each barrel1 As BodyBarrel In inlet1.BodyBarrels
                    If barrel1.FeasibleZL Then
                        Dim dr As DataRow
                        dr = TaperedInletDesignResultsDT.NewRow
                        dr("NumberOfBarrels") = ConvertNumberOfBarrelsToText(inlet1.NumberOfBarrels)
                        dr("InletWidthFt") = inlet1.WidthFt
                        dr("InletHeightFt") = inlet1.HeightFt
                        'Round to the nearest hundredth of a foot.
                        dr("InletHFeet") = inlet1.HFt.ToString("N2")


                        dr("BarrelWidthFt") = barrel1.WidthFt.ToString("N1")
                        dr("BarrelHeightFt") = barrel1.HeightFt.ToString("N1")
                        'Results that do not meet the design criteria should be omitted from the results.
                        dr("MinimumZFt") = barrel1.DZ.ToString
                        ' Z and L are written unrounded because they are the tabulated values.
                        ' Computed values use N2, which also applies current-culture digit
                        ' grouping.
                        dr("MinimumLFt") = barrel1.DL.ToString
                        dr("MinimumBarrelSlopePercent") = barrel1.MinBarrelSlope.ToString("N2")
                        dr("BarrelDepthFt") = barrel1.BarrelDepth.ToString("N2")

                        TaperedInletDesignResultsDT.Rows.Add(dr)
                    End If
                Next
            End If

        Next

    End Sub

    'from the file new and open

    Public Sub ResetTaperInletFormAtFileNewOrFileOpen()

        ' Selection and all results are dropped before a new or opened file fills the form.
        ClearAllRowsFromTaperedInletDesignDT()

        'Initialize variables in the Reinforced Concrete Boxes section of the form to blank
        frmTaperedInletDesign1.txtQAuto.Text = ""
        frmTaperedInletDesign1.txtHMaxAuto.Text = ""
        frmTaperedInletDesign1.txtHMinAuto.Text = ""
        frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked = False

    End Sub

    ''' <summary>
    ''' irow is 1-based and icol is the table column index, matching what the save routine writes.
    ''' Blank rows are appended until row irow exists, so cells can arrive in any row order.
    ''' </summary>
    Public Sub AddItemToTaperInletDesignFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)

        Do
            ' A newly padded row has SelectedDesign False and every other cell null.
            If irow - 1 <= TaperedInletDesignResultsDT.Rows.Count - 1 Then
                Exit Do
            Else
                Dim dr As DataRow
                dr = TaperedInletDesignResultsDT.NewRow
                TaperedInletDesignResultsDT.Rows.Add(dr)
            End If
        Loop

        'in the row of the datatable, set the cell value.
        TaperedInletDesignResultsDT.Rows(irow - 1)(icol) = tmptext.Trim

    End Sub

    ''' <summary>
    ''' i is the 1-based saved row. Values below 1 mean no selection was stored.
    ''' </summary>
    Public Sub SetSelectedDesignRowOnFileOpen(ByVal i As Integer)
        If i < 1 Then Exit Sub
        TaperedInletDesignResultsDT.Rows(i - 1)(0) = True
    End Sub

    Public Sub GetRidOfEmptyRowsInTaperedInletGridAfterFileOpen()

' Removing a row ends the current For Each, so the scan restarts from the top after each removal.
' Rows whose barrel count is still blank are padding from AddItemToTaperInletDesignFromFileOpen.
nextpass:
        For Each BDR1 As DataRow In TaperedInletDesignResultsDT.Rows
            'check the column: Number of Barrels
            If BDR1("NumberOfBarrels").ToString.Trim = "" Then
                TaperedInletDesignResultsDT.Rows.Remove(BDR1)
                GoTo nextpass
            End If
        Next

    End Sub

    '************************************************************************************************************
    ' Save File

    Public Sub SaveTaperedInletDesignResultsToAFile()

        ' File read and write at a specific cell
        '4 = saving the info from the results data table into rows and columns
        '5 = the selected design row

        Dim i As Integer
        ' File number 1 must already be open for writing. Record 4 holds the marker, option,
        ' 1-based row, column index and trimmed text. Record 5 holds the 1-based row of each
        ' checked design.
        Dim j As Integer
        Dim NumRows As Integer
        Dim NumColumns As Integer

        Dim tmpstr1 As String = ""

        'saving the order from the datatable first
        If TaperedInletDesignResultsDT.Rows.Count < 1 Then Exit Sub
        ' An empty table writes nothing, not even a selection record.
        NumRows = TaperedInletDesignResultsDT.Rows.Count - 1
        NumColumns = TaperedInletDesignResultsDT.Columns.Count - 1
        For i = 0 To NumRows
            'cell contents

            For j = 1 To NumColumns 'we do not need the 1st column- check box
                ' Column 0, the check box, is skipped here and saved only through record 5.
                tmpstr1 = TaperedInletDesignResultsDT.Rows(i)(j).ToString
                tmpstr1 = tmpstr1.Trim

                'file number, "option", option num, line num#, column number, cell contents
                WriteLine(1, "TAPEREDINLETDESIGNINFO98384", 4, i + 1, j, tmpstr1)
            Next

        Next
        'Set focus to the Q text box on the form to avoid errors when trying to select a design
        frmTaperedInletDesign1.txtQAuto.Focus()
        'will write the No of Design results selected to the data file
        For i = 0 To NumRows
            'there should only be one checked row
            If CBool(TaperedInletDesignResultsDT.Rows(i)(0)) Then
                'file number, "option", option num, line num#
                WriteLine(1, "TAPEREDINLETDESIGNINFO98384", 5, i + 1)
            End If
        Next

    End Sub

End Module
