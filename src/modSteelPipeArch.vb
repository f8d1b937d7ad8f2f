' Builds a table of standard steel pipe-arch sizes from an embedded, semicolon-delimited text
' resource, computes inlet-control headwater for every size against the shared design criteria,
' and filters the results into a string-valued display table that is bound to a grid.
' GetParametersFromFilesAtStartUp sets the order: create the sizes table, fill it, load the
' regression coefficients into module fields, then create the empty display table.
' ComputeIDStandardDesignResultsForSteelPipeArches turns each size row into a result object using
' those fields and NORNETIAStandardDesignCriteria1.
' AddResultsToNORNETIAStandardDesignsForSteelPipeArchDT then refills the display table from those
' objects. The save and file-open routines round-trip the display table through file number 1
' using 1-based row numbers, and column 0 always holds the selection flag.
Option Compare Text
Module modSteelPipeArch

    ''' <summary>
    ''' These coefficients stay zero until GetParametersForEVTAZOStandardSteelPipeArchDesign copies
    ''' them from the parameters table, and every size is computed with the same values.
    ''' </summary>
    Dim mRCPICSub_c As Double
    Dim mRCPICSub_Y As Double
    Dim mRCPICUnSub_K As Double
    Dim mRCPICUnSub_M As Double
    ''' <summary>
    ''' This equation number is passed unchanged to PipeArchHWiD together with the K and M
    ''' coefficients.
    ''' </summary>
    Dim mRCPICUnSubEqNum As Integer


    ''' <summary>
    ''' Holds one row per standard size and barrel count read from the resource, with dimensions
    ''' stored in both inches and feet. It is the only input to
    ''' ComputeIDStandardDesignResultsForSteelPipeArches.
    ''' </summary>
    Public StandardSteelPipeArchSizesDT As DataTable

    ''' <summary>
    ''' Holds the formatted results that the grid shows and the save routine writes. Every column
    ''' except SelectedDesign is text.
    ''' </summary>
    Public NORNETIAStandardDesignsForSteelPipeArchDT As DataTable
    ''' <summary>
    ''' ComputeIDStandardDesignResultsForSteelPipeArches replaces this object on each run, so the
    ''' results of any earlier run are dropped.
    ''' AddResultsToNORNETIAStandardDesignsForSteelPipeArchDT reads its StandardPipeArchResults
    ''' list.
    ''' </summary>
    Public NORNETIAStandardSteelPipeArchDesign1 As NORNETIAStandardConcretePipeArchDesign

    ''' <summary>
    ''' The order of these calls is required. Rows can't be added before the table exists, and
    ''' computation reads the coefficient fields filled by the third call.
    ''' NORNETIAStandardDesignParametersDT must already be loaded before this runs.
    ''' </summary>
    Public Sub GetParametersFromFilesAtStartUp()
        Call CreateStandardSteelPipeArchSizesDataTable()
        Call ReadTheDataFile()
        Call GetParametersForEVTAZOStandardSteelPipeArchDesign()
        Call CreateNORNETIAStandardDesignDataTableForSteelPipeArch()
    End Sub
    ''' <summary>
    ''' Column positions matter because ReadTheDataFile fills fields 3 and up by index. File field k
    ''' lands in column k, so 3 is SpanInches, 4 RiseInches, 5 BRInches, 6 TRInches, 7 CRInches and
    ''' 8 NumberOfBarrels. The feet columns come after these and are computed, not read.
    ''' </summary>
    Public Sub CreateStandardSteelPipeArchSizesDataTable()
        StandardSteelPipeArchSizesDT = New DataTable("StandardSteelPipeArchSizes")

        Dim tmpColumn As DataColumn
        Dim tmpKeyColumn(0) As DataColumn

        'IDNum
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = False
        tmpColumn.ColumnName = "IDNum"
        tmpColumn.Caption = "IDNum"
        tmpColumn.DataType = System.Type.GetType("System.Int32")
        ' The auto-incrementing key numbers rows 1, 2, 3 in load order. That is why file field 0
        ' is never copied into the table.
        tmpColumn.AutoIncrement = True
        tmpColumn.AutoIncrementSeed = 1
        tmpColumn.AutoIncrementStep = 1
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)
        tmpKeyColumn(0) = tmpColumn

        'NominalSpanInches
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "NominalSpanInches"
        ' Captions contain line breaks because they are used as two-line grid headers.
        tmpColumn.Caption = "Span" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.String")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'NominalRiseInches
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "NominalRiseInches"
        tmpColumn.Caption = "Rise" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.String")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'SpanInches
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "SpanInches"
        tmpColumn.Caption = "Span" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'RiseInches
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "RiseInches"
        tmpColumn.Caption = "Rise" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'BRInches
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "BRInches"
        tmpColumn.Caption = "BR" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'TRInches
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "TRInches"
        tmpColumn.Caption = "TR" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'CRInches
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "CRInches"
        tmpColumn.Caption = "CR" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'NumberOfBarrels
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "NumberOfBarrels"
        tmpColumn.Caption = "Number of" & vbCrLf & "Barrels"
        tmpColumn.DataType = System.Type.GetType("System.Int32")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'SpanFt
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "SpanFt"
        tmpColumn.Caption = "Span" & vbCrLf & "(feet)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'RiseFt
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "RiseFt"
        tmpColumn.Caption = "Rise" & vbCrLf & "(feet)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'BRFt
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "BRFt"
        tmpColumn.Caption = "BR" & vbCrLf & "(feet)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'TRFt
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "TRFt"
        tmpColumn.Caption = "TR" & vbCrLf & "(feet)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        'CRFt
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "CRFt"
        tmpColumn.Caption = "CR" & vbCrLf & "(feet)"
        tmpColumn.DataType = System.Type.GetType("System.Double")
        StandardSteelPipeArchSizesDT.Columns.Add(tmpColumn)

        ' this keeps the table from trying to post the same key values in the table
        StandardSteelPipeArchSizesDT.PrimaryKey = tmpKeyColumn

    End Sub

    ''' <summary>
    ''' Skips the first two nonblank lines as headers. Each later line is split on semicolons:
    ''' fields 1 and 2 are kept as nominal text, and fields 3 through the last are parsed as numbers
    ''' into the column with the same index. The row is then completed with feet values and added.
    ''' After the whole file is read, a display-label column is added and filled for every row.
    ''' </summary>
    Public Sub ReadTheDataFile()

        Dim infil As IO.StreamReader
        Dim tmpstring As String
        Dim arrayofnumbers() As String
        Dim itemnum As Integer
        Dim ikey As Integer
        Dim imax As Integer

        'the input file is an embedded resource. A text file
        'can be made an embedded resource by setting the build type to embedded resources
        Dim executingAssembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        ' GetManifestResourceStream returns Nothing when the resource name does not match exactly,
        ' and the StreamReader constructor then throws, so the name must follow any rename of the
        ' namespace or the file.
        infil = New IO.StreamReader(executingAssembly.GetManifestResourceStream("ICHB1.NORNETIAStandardSteelPipeArch.txt"))
        tmpstring = ""
        itemnum = 0
        ikey = 0

        Do While True
            tmpstring = infil.ReadLine
            If tmpstring Is Nothing Then
                Exit Do
            Else
                tmpstring = tmpstring.Trim
                ' Blank lines are not counted, so the two skipped lines are the first two lines
                ' that have text.
                If tmpstring <> "" Then
                    itemnum += 1
                    If itemnum > 2 Then 'start processing items from itemnum 3
                        arrayofnumbers = tmpstring.Split(";"c)
                        Dim anewrow As DataRow
                        anewrow = StandardSteelPipeArchSizesDT.NewRow
                        'NominalSpanInches
                        anewrow("NominalSpanInches") = Convert.ToString(arrayofnumbers(1)).Trim
                        'NominalRiseInches
                        anewrow("NominalRiseInches") = Convert.ToString(arrayofnumbers(2)).Trim

                        imax = UBound(arrayofnumbers)
                        ikey = 3
                        Do While ikey <= imax
                            ' InvariantCulture makes a value such as 60.5 parse the same way on
                            ' machines that use a comma as the decimal separator.
                            anewrow(ikey) = Convert.ToDouble(arrayofnumbers(ikey), System.Globalization.CultureInfo.InvariantCulture)
                            ikey += 1
                        Loop
                        ' Feet are inches divided by 12. For example, a SpanInches of 72 gives a
                        ' SpanFt of 6.
                        anewrow("SpanFt") = anewrow("SpanInches") / 12
                        anewrow("RiseFt") = anewrow("RiseInches") / 12
                        ' These names differ in case from the column names (BRFt, TRFt, CRFt), but
                        ' they still resolve because DataRow looks up column names
                        ' case-insensitively when only one column matches.
                        anewrow("BrFt") = anewrow("BrInches") / 12
                        anewrow("TrFt") = anewrow("TrInches") / 12
                        anewrow("CrFt") = anewrow("CrInches") / 12
                        StandardSteelPipeArchSizesDT.Rows.Add(anewrow)
                    End If
                End If
            End If
        Loop
        infil.Close()

        'add the field indicating  what goes in the selected design combo box
        ' GeneralDesignSizes
        Dim tmpcolumn1 As DataColumn
        ' The column is added after all rows exist, so its empty default is given to every row and
        ' then overwritten by the loop below.
        tmpcolumn1 = New DataColumn
        tmpcolumn1.AllowDBNull = True
        tmpcolumn1.ColumnName = "GeneralDesignSizes"
        tmpcolumn1.Caption = "General Design" & vbCrLf & "Sizes"
        tmpcolumn1.DataType = System.Type.GetType("System.String")
        tmpcolumn1.DefaultValue = ""
        StandardSteelPipeArchSizesDT.Columns.Add(tmpcolumn1)

        For Each arow As DataRow In StandardSteelPipeArchSizesDT.Rows
            ' The label joins the nominal sizes and the barrel text. For example, nominal span 60
            ' and rise 46 give "60 x 46 (inches) - " followed by the text for that row's barrel
            ' count.
            arow("GeneralDesignSizes") = arow("NominalSpanInches").ToString & " x " &
                                         arow("NominalRiseInches").ToString & " (inches)" &
                                         " - " & ConvertNumberOfBarrelsToText(CInt(arow("NumberOfBarrels")))
        Next

    End Sub
    ''' <summary>
    ''' Only the first row returned by the filter is used. The parameters table must contain at
    ''' least one SPAInletParameters row, otherwise drows(0) throws.
    ''' </summary>
    Public Sub GetParametersForEVTAZOStandardSteelPipeArchDesign()
        Dim drows() As DataRow
        drows = NORNETIAStandardDesignParametersDT.Select("Parameter ='SPAInletParameters'")
        mRCPICSub_c = CDbl(drows(0)("Sub_c"))
        mRCPICSub_Y = CDbl(drows(0)("Sub_Y"))
        mRCPICUnSub_K = CDbl(drows(0)("UnSub_K"))
        mRCPICUnSub_M = CDbl(drows(0)("UnSub_M"))
        mRCPICUnSubEqNum = CInt(drows(0)("UnsubmergedEquationNumber"))
    End Sub

    ''' <summary>
    ''' Column 0 must stay the Boolean SelectedDesign column, because SetSelectedDesignFromFileOpen
    ''' and the save routine address it by index 0. The other columns hold preformatted text, so the
    ''' grid shows exactly the strings that get saved.
    ''' </summary>
    Public Sub CreateNORNETIAStandardDesignDataTableForSteelPipeArch()
        NORNETIAStandardDesignsForSteelPipeArchDT = New DataTable("NORNETIAStandardDesignsForSteelPipeArch")

        Dim tmpColumn As DataColumn

        ' "Selected
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = False
        tmpColumn.ColumnName = "SelectedDesign"
        tmpColumn.Caption = " " & vbCrLf & "Selected" & vbCrLf & "Design"
        tmpColumn.DataType = System.Type.GetType("System.Boolean")
        ' Because nulls are not allowed and the default is False, blank rows created by
        ' AddItemToNORNETIAStandardSteelPipeArchDesignFromFileOpen still hold a valid flag that
        ' CBool can read during save.
        tmpColumn.DefaultValue = False
        NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Add(tmpColumn)

        ' Multiple Barrels
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "NumberOfBarrels"
        tmpColumn.Caption = "Number" & vbCrLf & "of" & vbCrLf &
                                     "Barrels"
        tmpColumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Add(tmpColumn)

        ' SpanInches
        ' Span (inches)
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "SpanInches"
        tmpColumn.Caption = vbCrLf & "Span" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Add(tmpColumn)

        ' RiseInches
        ' Rise (inches)
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "RiseInches"
        tmpColumn.Caption = vbCrLf & "Rise" & vbCrLf & "(inches)"
        tmpColumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Add(tmpColumn)

        ' Inlet Control H (feet)
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "InletControlHfeet"
        tmpColumn.Caption = "Inlet" & vbCrLf & "Control H" & vbCrLf &
                            "(feet)"
        tmpColumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Add(tmpColumn)

        ' Hwi/D
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "HWiOverD"
        tmpColumn.Caption = vbCrLf & vbCrLf & "HWi/D"
        tmpColumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Add(tmpColumn)

        ' HWi  (feet)
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "HWifeet"
        tmpColumn.Caption = vbCrLf & "HWi" & vbCrLf & "(feet)"
        tmpColumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Add(tmpColumn)

        ' HWi Elev. (feet)
        tmpColumn = New DataColumn
        tmpColumn.AllowDBNull = True
        tmpColumn.ColumnName = "HWiElevfeet"
        tmpColumn.Caption = "HWi" & vbCrLf & "Elev." & vbCrLf & "(feet)"
        tmpColumn.DataType = System.Type.GetType("System.String")

        NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Add(tmpColumn)

    End Sub
    Public Sub LinkNORNETIAStandardDesignsForSteelPipeArchDTtoFormGrid()
        With frmNORNETIAStandardDesigns1.dgvSteelPipeArch
            ' Mono binds a grid again when its handle is made, which drops the captions set
            ' below, so the handle is made first.
            Dim gridHandle As IntPtr = .Handle
            .DataSource = NORNETIAStandardDesignsForSteelPipeArchDT

            ' Grid columns are matched to table columns by position, which relies on the grid
            ' generating its columns from the DataSource in table order.
            For i As Integer = 0 To NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Count - 1
                .Columns(i).HeaderText = NORNETIAStandardDesignsForSteelPipeArchDT.Columns(i).Caption
                .Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Next
        End With
    End Sub

    Public Sub ClearAllRowsFromNORNETIAStandardDesignsForSteelPipeArchDT()
        NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Runs two passes. The first creates one result per size row, with the total flow divided
    ''' evenly among the barrels. The second computes inlet-control headwater for each result. It
    ''' must run after the coefficient fields are loaded and before
    ''' AddResultsToNORNETIAStandardDesignsForSteelPipeArchDT.
    ''' </summary>
    Public Sub ComputeIDStandardDesignResultsForSteelPipeArches()

        NORNETIAStandardSteelPipeArchDesign1 = New NORNETIAStandardConcretePipeArchDesign

        NORNETIAStandardSteelPipeArchDesign1.DesignCriteria = NORNETIAStandardDesignCriteria1

        'Copy the data from the Standard Pipe sizes data table to the results
        ' Add new result to results
        Dim spResult As NORNETIAPipeArchDesignResult

        ' Add the structure size information to the results
        For Each row As DataRow In StandardSteelPipeArchSizesDT.Rows

            spResult = New NORNETIAPipeArchDesignResult
            With spResult
                .NominalSpanInches = CStr(row("NominalSpanInches"))
                .NominalRiseInches = CStr(row("NominalRiseInches"))
                .SpanFt = CDbl(row("SpanFt"))
                .RiseFt = CDbl(row("RiseFt"))
                .TRFt = CDbl(row("TRFt"))
                .BRFt = CDbl(row("BRFt"))
                .CRFt = CDbl(row("CRFt"))
                .NumberOfBarrels = CInt(row("NumberOfBarrels"))
                ' Flow is shared equally among the barrels. For example, a TotalQ of 300 with 3
                ' barrels gives a DesignQ of 100 for each barrel.
                .DesignQ = NORNETIAStandardDesignCriteria1.TotalQ / .NumberOfBarrels
            End With

            ' Add the spResult to results for this culvert
            NORNETIAStandardSteelPipeArchDesign1.StandardPipeArchResults.Add(spResult)

        Next

        ' next set unsubmerged and submerged input control parameters
        ' from Regression Equation CP-1 (slope submerged and not submerged)

        Dim sub_c As Double
        Dim sub_y As Double
        Dim unsub_K As Double
        Dim unsub_M As Double
        Dim unsub_Eq As Integer
        Dim issubmerged As Boolean


        ' These values are zero until GetParametersForEVTAZOStandardSteelPipeArchDesign has run,
        ' so that call must come before any computation.
        sub_c = mRCPICSub_c
        sub_y = mRCPICSub_Y
        unsub_K = mRCPICUnSub_K
        unsub_M = mRCPICUnSub_M
        unsub_Eq = mRCPICUnSubEqNum
        issubmerged = False

        ' Compute the results
        Dim Q As Double
        Dim culvertslope As Double


        culvertslope = NORNETIAStandardDesignCriteria1.CulvertSlope

        Dim spanft As Double
        Dim riseft As Double
        Dim TrFt As Double
        Dim Brft As Double
        Dim CrFt As Double

        ' Every result uses the same coefficients and the same culvert slope, so the only things
        ' that differ from size to size are flow and geometry.
        For Each SDR As NORNETIAPipeArchDesignResult In NORNETIAStandardSteelPipeArchDesign1.StandardPipeArchResults

            Q = SDR.DesignQ
            spanft = SDR.SpanFt
            riseft = SDR.RiseFt
            TrFt = SDR.TRFt
            Brft = SDR.BRFt
            CrFt = SDR.CRFt

            ' PipeArchHWiD returns a headwater ratio, and the lines below scale it by the rise in
            ' feet.
            SDR.InletHWioD = PipeArchHWiD(Q, spanft, riseft, Brft, TrFt, CrFt, culvertslope, unsub_Eq, unsub_K, unsub_M, sub_c, sub_y, issubmerged)
            ' For example, a ratio of 1.5 with a rise of 4 ft gives HWi = 6 ft and InletH = 2 ft,
            ' which is the headwater above the rise. HWiElevation is then 6 plus the inlet invert
            ' elevation.
            SDR.InletH = SDR.InletHWioD * riseft - riseft
            SDR.HWi = SDR.InletHWioD * riseft
            SDR.HWiElevation = SDR.HWi + NORNETIAStandardDesignCriteria1.InletInvertElevation

        Next

    End Sub
    ''' <summary>
    ''' Rebuilds the display table from the latest computed results.
    ''' NORNETIAStandardSteelPipeArchDesign1 must already have been set by
    ''' ComputeIDStandardDesignResultsForSteelPipeArches. A result is kept only when InletH lies in
    ''' the inclusive range from HMinimum to HMaximum, and a multi-barrel result is also kept only
    ''' when multiple barrels are allowed by the criteria.
    ''' </summary>
    Public Sub AddResultsToNORNETIAStandardDesignsForSteelPipeArchDT()

        ClearAllRowsFromNORNETIAStandardDesignsForSteelPipeArchDT()

        For Each pa As NORNETIAPipeArchDesignResult In NORNETIAStandardSteelPipeArchDesign1.StandardPipeArchResults
            ' If the inlet control depth is within criteria ALL designs are added to the table
            If pa.InletH >= NORNETIAStandardDesignCriteria1.HMinimum Then
                If pa.InletH <= NORNETIAStandardDesignCriteria1.HMaximum Then
                    If pa.NumberOfBarrels = 1 Then
                        Call AddRowToNORNETIAStandardSteelPipeArchDT(pa)
                    ElseIf NORNETIAStandardDesignCriteria1.IncludeMultipleBarrels And pa.NumberOfBarrels > 1 Then
                        Call AddRowToNORNETIAStandardSteelPipeArchDT(pa)
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Numbers are stored as N2 text, which has two decimals and follows the current culture's
    ''' separators. For example, 1234.567 becomes "1,234.57" under an English culture. These strings
    ''' are what the save routine writes.
    ''' </summary>
    Public Sub AddRowToNORNETIAStandardSteelPipeArchDT(ByVal sp As NORNETIAPipeArchDesignResult)
        Dim newrow As DataRow
        newrow = NORNETIAStandardDesignsForSteelPipeArchDT.NewRow
        newrow("SelectedDesign") = False
        newrow("NumberOfBarrels") = ConvertNumberOfBarrelsToText(sp.NumberOfBarrels)
        newrow("SpanInches") = sp.NominalSpanInches
        newrow("RiseInches") = sp.NominalRiseInches
        newrow("InletControlHfeet") = sp.InletH.ToString("N2")
        newrow("HWiOverD") = sp.InletHWioD.ToString("N2")
        newrow("HWifeet") = sp.HWi.ToString("N2")
        newrow("HWiElevfeet") = sp.HWiElevation.ToString("N2")
        NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Add(newrow)
    End Sub
    ''' <summary>
    ''' Restores one saved cell. irow is 1-based, so the loop appends blank rows until row irow
    ''' exists. For example, irow 3 on an empty table adds three rows, and the text then goes into
    ''' Rows(2) at column icol.
    ''' </summary>
    Public Sub AddItemToNORNETIAStandardSteelPipeArchDesignFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        Do While True
            If irow - 1 <= NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Count - 1 Then
                Exit Do
            Else
                Dim nrow As DataRow
                nrow = NORNETIAStandardDesignsForSteelPipeArchDT.NewRow

                NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Add(nrow)
            End If
        Loop
        NORNETIAStandardDesignsForSteelPipeArchDT.Rows(irow - 1)(icol) = tmptext.Trim

    End Sub
    ''' <summary>
    ''' Ignores row numbers outside the current table, so a selection record that arrives before its
    ''' row's cells have been restored is skipped.
    ''' </summary>
    Public Sub SetSelectedDesignFromFileOpen(ByVal irow As Integer)
        If irow < 1 Then Exit Sub
        If irow - 1 > NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Count - 1 Then Exit Sub
        NORNETIAStandardDesignsForSteelPipeArchDT.Rows(irow - 1)(0) = True
    End Sub

    ''' <summary>
    ''' Writes one record for each cell of columns 1 through the last, tagged with 11 and a 1-based
    ''' row number. It then writes one record tagged with 10 for each selected row. Column 0 is left
    ''' out of the cell pass because selection is stored separately and is restored through
    ''' SetSelectedDesignFromFileOpen.
    ''' </summary>
    Public Sub SaveTheNORNETIAStandardSteelPipeArchDesignsToAFile()

        'Only save the results that are in NORNETIAStandardDesignsForSteelPipeArchDT
        ' Data is in the print data table
        If NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Count < 1 Then Exit Sub

        Dim rowmax As Integer
        Dim irow1 As Integer
        Dim icol1 As Integer
        Dim icolmax As Integer
        Dim tmptext As String

        tmptext = ""

        rowmax = NORNETIAStandardDesignsForSteelPipeArchDT.Rows.Count - 1

        'In the save file the row numbers start at 1

        ' Save the table data
        icolmax = NORNETIAStandardDesignsForSteelPipeArchDT.Columns.Count - 1
        For irow1 = 0 To rowmax
            For icol1 = 1 To icolmax
                tmptext = NORNETIAStandardDesignsForSteelPipeArchDT.Rows(irow1)(icol1).ToString
                tmptext = tmptext.Trim
                ' This writes to file number 1, which must already be open for output. Row numbers
                ' are written 1-based to match
                ' AddItemToNORNETIAStandardSteelPipeArchDesignFromFileOpen.
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 11, irow1 + 1, icol1, tmptext)
            Next
        Next

        ' If the design check boxes are checked, save that to the data file
        For irow1 = 0 To rowmax
            ' CBool is always given a value here, because SelectedDesign does not allow nulls and
            ' defaults to False.
            If CBool(NORNETIAStandardDesignsForSteelPipeArchDT.Rows(irow1)(0)) Then
                'save the row number here to
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 10, 5, irow1 + 1)
            End If
        Next

    End Sub

End Module
