' Loads the standard corrugated metal pipe sizes from an embedded semicolon-separated resource,
' computes an inlet-control headwater for each size from the shared design criteria, and shows the
' sizes that pass the criteria in a grid. GetParametersFromFilesAtStartUp fills the sizes table
' and the inlet coefficients once. ComputeIDStandardDesignResultsForCorrugatedMetalPipes then
' turns each size row into a result object, and
' AddResultsToNORNETIAStandardDesignsForCorrugatedMetalPipeDT copies the filtered results as
' formatted text into the display table that
' LinkNORNETIAStandardDesignsForCorrugatedPipeDTtoFormGrid binds. The display table is also
' written to and rebuilt from a project file cell by cell, with the selected design stored as
' separate records.
Option Compare Text

Imports System.IO
Imports System.Reflection

Module modCorrugatedMetalPipe
    ''' <summary>
    ''' Inlet coefficients copied from the CMPInletParameters row at startup and passed unchanged to
    ''' CircularHWiOverD for every pipe size: two for the submerged case, and two plus an equation
    ''' number for the unsubmerged case.
    ''' </summary>
    Private mRCPICSub_c As Double
    Private mRCPICSub_Y As Double
    Private mRCPICUnSub_K As Double
    Private mRCPICUnSub_M As Double
    Private mRCPICUnSubEqNum As Integer
    ''' <summary>
    ''' Holds one row per standard size and barrel count, filled from the resource file and read by
    ''' the compute step.
    ''' </summary>
    Public StandardCorrugatedMetalPipeSizesDT As DataTable
    ''' <summary>
    ''' Display table of passing designs, in which every value except SelectedDesign is stored as
    ''' text.
    ''' </summary>
    Public NORNETIAStandardDesignsForCorrugatedMetalPipeDT As DataTable
    ''' <summary>
    ''' Replaced by a new object on each compute, so results never accumulate across runs.
    ''' </summary>
    Public NORNETIAStandardCorrugatedMetalPipeDesign1 As NORNETIAStandardConcretePipeDesign
    ''' <summary>
    ''' Order matters: the sizes table must exist before the data file adds rows to it, and
    ''' NORNETIAStandardDesignParametersDT must already be loaded before the coefficients are read.
    ''' </summary>
    Public Sub GetParametersFromFilesAtStartUp()
        CreateStandardCorrugatedMetalPipeSizesDataTable()
        ReadTheDataFile()
        GetParametersForEVTAZOStandardCorrugatedMetalPipeDesign()
        CreateNORNETIAStandardDesignDataTableForCorrugatedMetalPipe()
    End Sub

    Sub ReadTheDataFile()
        Dim TheFileReader As StreamReader
        Dim CurrentAssembly As [Assembly]
        CurrentAssembly = [Assembly].GetExecutingAssembly()
        ' If the resource name does not match, GetManifestResourceStream returns Nothing and the
        ' StreamReader constructor throws.
        TheFileReader = New StreamReader(CurrentAssembly.GetManifestResourceStream("ICHB1.NORNETIAStandardCorrugatedMetalPipe.txt"))
        Dim mstring As String = ""
        Dim parts() As String
        Dim RowNum As Integer = 0
        Dim newcolumn As DataColumn
        Dim newrow As DataRow
        Do
            mstring = TheFileReader.ReadLine
            If mstring Is Nothing Then Exit Do
            mstring = mstring.Trim
            ' Blank lines are skipped without being counted, so only non-blank lines advance
            ' RowNum.
            If mstring = "" Then
                Continue Do
            Else
                RowNum += 1
                ' The first two non-blank lines are skipped as headers. Each later line is
                ' "inches;barrels", so "36;2" gives 36 inches, 2 barrels and 3 feet.
                If RowNum > 2 Then
                    parts = mstring.Split(";"c)
                    newrow = StandardCorrugatedMetalPipeSizesDT.NewRow
                    ' Inches are parsed with the invariant culture, so the file must use a dot as
                    ' its decimal separator whatever the machine's locale.
                    newrow.Item("PipeDiameterInches") = Convert.ToDouble(parts(0), System.Globalization.CultureInfo.InvariantCulture)
                    newrow.Item("NumberOfBarrels") = Convert.ToInt32(parts(1))
                    ' Item returns Object, so this division relies on late binding of the Double
                    ' just stored.
                    newrow.Item("PipeDiameterFeet") = newrow.Item("PipeDiameterInches") / 12.0
                    StandardCorrugatedMetalPipeSizesDT.Rows.Add(newrow)
                End If
            End If
        Loop
        TheFileReader.Close()

        ' The label column is added only after loading, so the parser never writes to it. The loop
        ' below fills it for every row, for example "36 (inches) - " followed by the barrel text.
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "GeneralDesignSizes"
            .Caption = "General Design" & vbCrLf & "Sizes"
            .DataType = System.Type.GetType("System.String")
            .DefaultValue = ""
        End With
        StandardCorrugatedMetalPipeSizesDT.Columns.Add(newcolumn)

        For Each mrow As DataRow In StandardCorrugatedMetalPipeSizesDT.Rows
            mrow.Item("GeneralDesignSizes") = mrow.Item("PipeDiameterInches").ToString & " (inches) - " & ConvertNumberOfBarrelsToText(CType(mrow.Item("NumberOfBarrels"), Integer))
        Next

    End Sub
    Public Sub CreateStandardCorrugatedMetalPipeSizesDataTable()
        ' Each call replaces the table and discards its rows, so ReadTheDataFile must run after
        ' this method.
        StandardCorrugatedMetalPipeSizesDT = New DataTable("StandardCorrugatedMetalPipeSizes")
        Dim aKeyColumn(0) As DataColumn
        Dim newcolumn As DataColumn

        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = False
            .ColumnName = "IDNum"
            .Caption = "IDNum"
            .DataType = System.Type.GetType("System.Int32")
            .AutoIncrement = True
            .AutoIncrementSeed = 1
            .AutoIncrementStep = 1
        End With
        StandardCorrugatedMetalPipeSizesDT.Columns.Add(newcolumn)
        ' IDNum is the primary key and auto-increments from 1, so rows added by the parser need no
        ' key value.
        aKeyColumn(0) = newcolumn
        'NumberOfBarrels   PipeDiameterFeet   PipeDiameterInches  GeneralDesignSizes"
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "PipeDiameterInches"
            .Caption = "Pipe Diameter" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardCorrugatedMetalPipeSizesDT.Columns.Add(newcolumn)

        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "PipeDiameterFeet"
            .Caption = "Pipe Diameter" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardCorrugatedMetalPipeSizesDT.Columns.Add(newcolumn)
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "NumberOfBarrels"
            .Caption = "Number of" & vbCrLf & "Barrels"
            .DataType = System.Type.GetType("System.Int32")
        End With
        StandardCorrugatedMetalPipeSizesDT.Columns.Add(newcolumn)
        StandardCorrugatedMetalPipeSizesDT.PrimaryKey = aKeyColumn
    End Sub

    Sub GetParametersForEVTAZOStandardCorrugatedMetalPipeDesign()
        ' Only the first matching row is read. The table must hold at least one CMPInletParameters
        ' row with these five columns, or this indexing throws.
        Dim mrows() As DataRow = NORNETIAStandardDesignParametersDT.Select("Parameter ='CMPInletParameters'")
        mRCPICSub_c = CType(mrows(0).Item("Sub_c"), Double)
        mRCPICSub_Y = CType(mrows(0).Item("Sub_Y"), Double)
        mRCPICUnSub_K = CType(mrows(0).Item("UnSub_K"), Double)
        mRCPICUnSub_M = CType(mrows(0).Item("UnSub_M"), Double)
        mRCPICUnSubEqNum = CType(mrows(0).Item("UnsubmergedEquationNumber"), Integer)
    End Sub
    ''' <summary>
    ''' Every column except SelectedDesign is a String, so numbers arrive already formatted and the
    ''' file round-trip stores exactly what the grid shows. SelectedDesign cannot be null and
    ''' defaults to False, so blank rows added during file open stay valid.
    ''' </summary>
    Public Sub CreateNORNETIAStandardDesignDataTableForCorrugatedMetalPipe()
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT = New DataTable("NORNETIAStandardDesignsForCorrugatedMetalPipe")
        Dim newcolumn As DataColumn
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = False
            .ColumnName = "SelectedDesign"
            .Caption = " " & vbCrLf & "Selected" & vbCrLf & "Design"
            .DataType = System.Type.GetType("System.Boolean")
            .DefaultValue = False
        End With
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Add(newcolumn)
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "NumberOfBarrels"
            .Caption = "Number" & vbCrLf & "of" & vbCrLf & "Barrels"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Add(newcolumn)
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "DiameterInches"
            .Caption = vbCrLf & "Diameter" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Add(newcolumn)
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "InletControlHfeet"
            .Caption = "Inlet" & vbCrLf & "Control H" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Add(newcolumn)
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "HWiOverD"
            .Caption = vbCrLf & vbCrLf & "HWi/D"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Add(newcolumn)
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "HWifeet"
            .Caption = vbCrLf & "HWi" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Add(newcolumn)
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "HWiElevfeet"
            .Caption = "HWi" & vbCrLf & "Elev." & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Add(newcolumn)

    End Sub

    Public Sub LinkNORNETIAStandardDesignsForCorrugatedPipeDTtoFormGrid()
        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmNORNETIAStandardDesigns1.dgvCorrugatedMetalPipe.Handle
        ' The loop pairs grid column i with table column i, which relies on the grid creating its
        ' columns from the table in the same order.
        frmNORNETIAStandardDesigns1.dgvCorrugatedMetalPipe.DataSource = NORNETIAStandardDesignsForCorrugatedMetalPipeDT
        For mcol As Integer = 0 To NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Count - 1
            frmNORNETIAStandardDesigns1.dgvCorrugatedMetalPipe.Columns(mcol).HeaderText = NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns(mcol).Caption
            frmNORNETIAStandardDesigns1.dgvCorrugatedMetalPipe.Columns(mcol).SortMode = DataGridViewColumnSortMode.NotSortable
            frmNORNETIAStandardDesigns1.dgvCorrugatedMetalPipe.Columns(mcol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            frmNORNETIAStandardDesigns1.dgvCorrugatedMetalPipe.Columns(mcol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next

    End Sub

    ''' <summary>
    ''' The method works in two passes. The first builds one result per size row and splits the
    ''' total flow evenly over the barrels; the second fills in the headwater values.
    ''' </summary>
    Public Sub ComputeIDStandardDesignResultsForCorrugatedMetalPipes()
        NORNETIAStandardCorrugatedMetalPipeDesign1 = New NORNETIAStandardConcretePipeDesign
        NORNETIAStandardCorrugatedMetalPipeDesign1.DesignCriteria = NORNETIAStandardDesignCriteria1
        Dim sp As NORNETIAStandardPipeDesignResult
        Dim sneq As Integer
        For Each mrow As DataRow In StandardCorrugatedMetalPipeSizesDT.Rows
            sp = New NORNETIAStandardPipeDesignResult
            sp.SizeInches = CType(mrow.Item("PipeDiameterInches"), Double)
            sp.SizeFeet = CType(mrow.Item("PipeDiameterFeet"), Double)
            sp.NumberOfBarrels = CType(mrow.Item("NumberOfBarrels"), Integer)
            ' For example, a TotalQ of 120 ft^3/s over 2 barrels gives a DesignQ of 60 for each
            ' barrel.
            sp.DesignQ = NORNETIAStandardDesignCriteria1.TotalQ / sp.NumberOfBarrels
            NORNETIAStandardCorrugatedMetalPipeDesign1.StandardPipeResults.Add(sp)
        Next
        Dim cSub, YSub As Double
        cSub = mRCPICSub_c
        YSub = mRCPICSub_Y
        Dim cUnSub, MUnSub As Double
        cUnSub = mRCPICUnSub_K
        MUnSub = mRCPICUnSub_M
        sneq = mRCPICUnSubEqNum
        Dim useYForSubBecauseChartsAreOutsideYLimits As Boolean = False
        Dim Slope As Double = NORNETIAStandardDesignCriteria1.CulvertSlope
        Dim tmpdiameter, tmpdesignQ, HWioD As Double
        For Each mPipe As NORNETIAStandardPipeDesignResult In NORNETIAStandardCorrugatedMetalPipeDesign1.StandardPipeResults
            tmpdesignQ = mPipe.DesignQ
            tmpdiameter = mPipe.SizeFeet
            HWioD = CircularHWiOverD(tmpdesignQ, tmpdiameter, Slope,
                             sneq, cUnSub, MUnSub, cSub, YSub, useYForSubBecauseChartsAreOutsideYLimits)
            mPipe.InletHWioD = HWioD
            ' With HW/D of 1.5 and a 3 ft pipe, HWi is 4.5 ft and InletH is 1.5 ft, which is the
            ' headwater above the pipe's top. InletH is negative whenever HW/D is below 1.
            mPipe.InletH = (mPipe.InletHWioD * tmpdiameter) - tmpdiameter
            mPipe.HWi = mPipe.InletHWioD * tmpdiameter
            ' Adding an inlet invert elevation of 100.0 to that 4.5 ft gives 104.5.
            mPipe.HWiElevation = mPipe.HWi + NORNETIAStandardDesignCriteria1.InletInvertElevation
        Next
    End Sub

    Public Sub AddResultsToNORNETIAStandardDesignsForCorrugatedMetalPipeDT()
        ' The table is cleared first so repeated runs replace rows instead of appending them.
        ClearAllRowsFromNORNETIAStandardDesignsForCorrugatedMetalPipeDT()

        For Each mpipe As NORNETIAStandardPipeDesignResult In NORNETIAStandardCorrugatedMetalPipeDesign1.StandardPipeResults
            ' Both bounds are inclusive: a pipe is shown only when HMinimum <= InletH <= HMaximum.
            If mpipe.InletH >= NORNETIAStandardDesignCriteria1.HMinimum Then
                If mpipe.InletH <= NORNETIAStandardDesignCriteria1.HMaximum Then
                    ' Single barrels always pass. Multi-barrel sizes pass only when the criteria
                    ' allow them, and a barrel count below 1 never passes.
                    If mpipe.NumberOfBarrels = 1 Then
                        AddRowToNORNETIAStandardCorrugatedMetalPipeDT(mpipe)
                    Else
                        If NORNETIAStandardDesignCriteria1.IncludeMultipleBarrels = True And mpipe.NumberOfBarrels > 1 Then
                            AddRowToNORNETIAStandardCorrugatedMetalPipeDT(mpipe)
                        End If
                    End If
                End If
            End If
        Next
    End Sub
    Public Sub AddRowToNORNETIAStandardCorrugatedMetalPipeDT(ByVal sp As NORNETIAStandardPipeDesignResult)
        Dim newrow As DataRow
        newrow = NORNETIAStandardDesignsForCorrugatedMetalPipeDT.NewRow
        newrow.Item("SelectedDesign") = False
        ' N2 gives two decimals with the current culture's separators, so 1234.5 becomes
        ' "1,234.50" on an English locale. The diameter uses plain ToString.
        newrow.Item("NumberOfBarrels") = ConvertNumberOfBarrelsToText(sp.NumberOfBarrels)
        newrow.Item("DiameterInches") = sp.SizeInches.ToString
        newrow.Item("InletControlHfeet") = sp.InletH.ToString("N2")
        newrow.Item("HWiOverD") = sp.InletHWioD.ToString("N2")
        newrow.Item("HWifeet") = sp.HWi.ToString("N2")
        newrow.Item("HWiElevfeet") = sp.HWiElevation.ToString("N2")
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Add(newrow)

    End Sub

    Public Sub ClearAllRowsFromNORNETIAStandardDesignsForCorrugatedMetalPipeDT()
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Clear()
    End Sub

    ''' <summary>
    ''' irow is 1-based and icol is a 0-based column index, matching what the save routine writes.
    ''' Missing rows are appended as blanks first, so irow 3 on an empty table adds three rows and
    ''' writes into the third.
    ''' </summary>
    Public Sub AddItemToNORNETIAStandardCorrugatedMetalPipeDesignFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        Do
            If irow - 1 <= NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Count - 1 Then
                Exit Do
            Else
                Dim newrow As DataRow = NORNETIAStandardDesignsForCorrugatedMetalPipeDT.NewRow
                NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Add(newrow)
            End If
        Loop
        NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows(irow - 1).Item(icol) = tmptext.Trim


    End Sub
    ''' <summary>
    ''' Rows outside 1..Count are ignored, so the selection must be restored after the cell records
    ''' have created the rows.
    ''' </summary>
    Public Sub SetSelectedDesignFromFileOpen(ByVal irow As Integer)
        If irow >= 1 Then
            If irow - 1 <= NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Count - 1 Then
                NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows(irow - 1).Item(0) = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes through file number 1 with the VB FileSystem WriteLine, so the caller must already
    ''' have opened it. An empty table writes nothing.
    ''' </summary>
    Public Sub SaveTheNORNETIAStandardCorrugatedMetalPipeDesignsToAFile()
        If NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Count >= 1 Then
            Dim icol As Integer
            Dim irow As Integer
            Dim rowmax As Integer = NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows.Count - 1
            Dim colmax As Integer = NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Columns.Count - 1
            Dim tmptext As String = ""

            For irow = 0 To rowmax
                ' Column 0, SelectedDesign, is skipped here. Each cell becomes a record of tag, 5,
                ' 1-based row, column index and trimmed text.
                For icol = 1 To colmax
                    tmptext = NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows(irow).Item(icol).ToString
                    tmptext = tmptext.Trim
                    WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 5, irow + 1, icol, tmptext)
                Next
            Next

            ' Selection records (tag, 10, 2, row) follow all the cell records, so a reader that
            ' processes them in order finds the row already created.
            For irow = 0 To rowmax
                If CType(NORNETIAStandardDesignsForCorrugatedMetalPipeDT.Rows(irow).Item(0), Boolean) = True Then
                    WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 10, 2, irow + 1)
                End If
            Next

        End If
    End Sub
End Module
