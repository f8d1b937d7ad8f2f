Option Compare Text

Imports System.IO

Module modStandardConcretePipe

    Public StandardConcretePipeSizesDT As DataTable

    Public NORNETIAStandardConcretePipeDesign1 As NORNETIAStandardConcretePipeDesign
    Public NORNETIAStandardDesignsForConcretePipeDT As DataTable

    Private mRCPICSub_c As Double
    Private mRCPICSub_Y As Double
    Private mRCPICUnSub_K As Double
    Private mRCPICUnSub_M As Double
    Private mRCPICUnSubEqNum As Integer

    ''' <summary>
    ''' Order matters. The sizes table must exist before ReadTheDataFile adds rows to it. The inlet
    ''' coefficients are read from NORNETIAStandardDesignParametersDT, which must already be filled.
    ''' The design table starts empty; rows appear only when results are added or a file is opened.
    ''' </summary>
    Public Sub GetParametersFromFilesAtStartUp()
        CreateStandardConcretePipeSizesDataTable()
        ReadTheDataFile()

        GetParametersForEVTAZOStandardConcretePipeDesign()
        CreateNORNETIAStandardDesignDataTableForConcretePipe()
    End Sub

    Public Sub GetParametersForEVTAZOStandardConcretePipeDesign()
        ' Only the first RCPInletParameters row is used. If none matches, rows(0) throws. A DBNull
        ' in any of these columns also throws on the implicit conversion.
        Dim rows As DataRow() = NORNETIAStandardDesignParametersDT.Select("Parameter ='RCPInletParameters'")
        mRCPICSub_c = rows(0)("Sub_c")
        mRCPICSub_Y = rows(0)("Sub_Y")
        mRCPICUnSub_K = rows(0)("UnSub_K")
        mRCPICUnSub_M = rows(0)("UnSub_M")
        mRCPICUnSubEqNum = rows(0)("UnsubmergedEquationNumber")

    End Sub

    ''' <summary>
    ''' Builds one result per row of the sizes table, in file order, then fills in headwater. TotalQ
    ''' is split evenly across barrels: 300 cfs with 3 barrels gives 100 cfs per barrel.
    ''' </summary>
    Public Sub ComputeIDStandardDesignResultsForConcretePipes()
        Dim SlopePercent As Double
        Dim Q As Double
        Dim Diameter As Double
        Dim n As Integer
        Dim K As Double
        Dim M As Double
        Dim c As Double
        Dim Y As Double
        Dim outlet As Boolean
        ' Create a NORNETIAStandardConcretePipeDesign object with the results
        NORNETIAStandardConcretePipeDesign1 = New ICHB1.NORNETIAStandardConcretePipeDesign

        ' Set Design Criteria in the object equal to current Design Criteria
        NORNETIAStandardConcretePipeDesign1.DesignCriteria = NORNETIAStandardDesignCriteria1

        Dim StandardDesignRow As DataRow
        Dim NORNETIAStandardConcretePipeDesignResult As NORNETIAStandardPipeDesignResult

        For Each StandardDesignRow In StandardConcretePipeSizesDT.Rows
            NORNETIAStandardConcretePipeDesignResult = New NORNETIAStandardPipeDesignResult
            NORNETIAStandardConcretePipeDesignResult.SizeInches = StandardDesignRow.Item("PipeDiameterInches")
            NORNETIAStandardConcretePipeDesignResult.SizeFeet = StandardDesignRow.Item("PipeDiameterFeet")
            NORNETIAStandardConcretePipeDesignResult.NumberOfBarrels = StandardDesignRow.Item("NumberOfBarrels")
            NORNETIAStandardConcretePipeDesignResult.DesignQ = NORNETIAStandardDesignCriteria1.TotalQ / NORNETIAStandardConcretePipeDesignResult.NumberOfBarrels

            ' Add the result to the list
            NORNETIAStandardConcretePipeDesign1.StandardPipeResults.Add(NORNETIAStandardConcretePipeDesignResult)
        Next

        ' The same coefficients apply to every size; only Q and diameter change from one result to
        ' the next.
        c = mRCPICSub_c
        Y = mRCPICSub_Y
        K = mRCPICUnSub_K
        M = mRCPICUnSub_M
        n = mRCPICUnSubEqNum
        ' Always False, so every value stored here is an inlet-control result.
        outlet = False

        SlopePercent = NORNETIAStandardDesignCriteria1.CulvertSlope

        For Each PipeResult As NORNETIAStandardPipeDesignResult In NORNETIAStandardConcretePipeDesign1.StandardPipeResults

            Q = PipeResult.DesignQ
            Diameter = PipeResult.SizeFeet

            ' HW/D is for one barrel, because Q here is the per-barrel DesignQ.
            PipeResult.InletHWioD = CircularHWiOverD(Q, Diameter, SlopePercent, n, K, M, c, Y, outlet)
            ' InletH is headwater above the crown, HWi - D. Example: HW/D 1.5 with D 4 ft gives
            ' HWi 6 ft and InletH 2 ft. InletH is negative whenever HW/D is below 1.
            PipeResult.InletH = (PipeResult.InletHWioD * Diameter) - Diameter
            PipeResult.HWi = PipeResult.InletHWioD * Diameter
            PipeResult.HWiElevation = PipeResult.HWi + NORNETIAStandardDesignCriteria1.InletInvertElevation
        Next

    End Sub

    Public Sub CreateStandardConcretePipeSizesDataTable()
        ' Subroutine to create the DataTable to hold the data in memory

        ' Create DataTable object
        StandardConcretePipeSizesDT = New DataTable("StandardConcretePipeSizes")

        ' Create the columns of the Standard Concrete Pipes DataTable:column, column name, column type, etc.
        Dim StdConcretePipeColumn As DataColumn
        ' The (0) is the upper bound, so this is a one-element array for the single key column.
        Dim PrimaryKeyColumns(0) As DataColumn

        ' Set up IDNum column:  ID, name, type, etc
        StdConcretePipeColumn = New DataColumn()
        StdConcretePipeColumn.AllowDBNull = False
        StdConcretePipeColumn.ColumnName = "IDNum"
        StdConcretePipeColumn.Caption = "IDNum"
        StdConcretePipeColumn.DataType = Type.GetType("System.Int32")
        ' IDNum is never set when rows are added. The auto-increment gives each row a unique key,
        ' starting at 1.
        StdConcretePipeColumn.AutoIncrement = True
        StdConcretePipeColumn.AutoIncrementSeed = 1
        StdConcretePipeColumn.AutoIncrementStep = 1
        StandardConcretePipeSizesDT.Columns.Add(StdConcretePipeColumn)
        PrimaryKeyColumns(0) = StdConcretePipeColumn

        ' Set up DiameterInches column:  ID, name, type, etc
        StdConcretePipeColumn = New DataColumn()
        StdConcretePipeColumn.AllowDBNull = True
        StdConcretePipeColumn.ColumnName = "PipeDiameterInches"
        StdConcretePipeColumn.Caption = "Pipe Diameter" & vbCrLf & "(inches)"
        StdConcretePipeColumn.DataType = Type.GetType("System.Double")
        StandardConcretePipeSizesDT.Columns.Add(StdConcretePipeColumn)

        ' Set up DiameterFeet column:  ID, name, type, etc
        StdConcretePipeColumn = New DataColumn()
        StdConcretePipeColumn.AllowDBNull = True
        StdConcretePipeColumn.ColumnName = "PipeDiameterFeet"
        StdConcretePipeColumn.Caption = "Pipe Diameter" & vbCrLf & "(feet)"
        StdConcretePipeColumn.DataType = Type.GetType("System.Double")
        StandardConcretePipeSizesDT.Columns.Add(StdConcretePipeColumn)

        ' Set up NumberOfBarrels column:  ID, name, type, etc
        StdConcretePipeColumn = New DataColumn()
        StdConcretePipeColumn.AllowDBNull = True
        StdConcretePipeColumn.ColumnName = "NumberOfBarrels"
        StdConcretePipeColumn.Caption = "Number of" & vbCrLf & "Barrels"
        StdConcretePipeColumn.DataType = Type.GetType("System.Int32")
        StandardConcretePipeSizesDT.Columns.Add(StdConcretePipeColumn)


        ' Set the primary key
        StandardConcretePipeSizesDT.PrimaryKey = PrimaryKeyColumns

    End Sub

    ''' <summary>
    ''' Column order is part of the saved file format. Column 0 is the selection checkbox and is
    ''' saved separately. Columns 1 onward are written and reloaded by index, so reordering or
    ''' inserting columns changes how existing files load. Result columns are String, so each keeps
    ''' the exact text it was formatted or read with.
    ''' </summary>
    Public Sub CreateNORNETIAStandardDesignDataTableForConcretePipe()
        ' Create the new DataTable
        NORNETIAStandardDesignsForConcretePipeDT = New DataTable("NORNETIAStandardDesignsForConcretePipe")

        ' Add the columns to use, one at a time, in their specified order
        ' first check box column
        Dim NORNETIAStandardDesignForConcretePipeCBColumn As DataColumn = New DataColumn()
        NORNETIAStandardDesignForConcretePipeCBColumn.AllowDBNull = False
        NORNETIAStandardDesignForConcretePipeCBColumn.ColumnName = "SelectedDesign"
        NORNETIAStandardDesignForConcretePipeCBColumn.Caption = " " & vbCrLf & "Selected" & vbCrLf & "Design"
        NORNETIAStandardDesignForConcretePipeCBColumn.DataType = Type.GetType("System.Boolean")
        ' Rows padded in during file open get False here. The save loop calls CBool on this
        ' column, which would fail on DBNull.
        NORNETIAStandardDesignForConcretePipeCBColumn.DefaultValue = False
        NORNETIAStandardDesignsForConcretePipeDT.Columns.Add(NORNETIAStandardDesignForConcretePipeCBColumn)

        ' Number of barrels
        Dim NORNETIAStandardDesignForConcretePipeDColumn As DataColumn = New DataColumn()
        ' Array: Number of barrels, Diameter (in), Diameter (ft), Inlet Ctrl headwater in ft (Hi)
        NORNETIAStandardDesignForConcretePipeDColumn.AllowDBNull = True
        NORNETIAStandardDesignForConcretePipeDColumn.ColumnName = "NumberOfBarrels"
        NORNETIAStandardDesignForConcretePipeDColumn.Caption = "Number" & vbCrLf & "of" & vbCrLf & "Barrels"
        NORNETIAStandardDesignForConcretePipeDColumn.DataType = Type.GetType("System.String")
        NORNETIAStandardDesignsForConcretePipeDT.Columns.Add(NORNETIAStandardDesignForConcretePipeDColumn)

        ' DiameterInches
        Dim NORNETIAStandardDesignForConcretePipeDIColumn As DataColumn = New DataColumn()
        ' Array: Number of barrels, Diameter (in), Diameter (ft), Inlet Ctrl headwater in ft (Hi)
        NORNETIAStandardDesignForConcretePipeDIColumn.AllowDBNull = True
        NORNETIAStandardDesignForConcretePipeDIColumn.ColumnName = "DiameterInches"
        NORNETIAStandardDesignForConcretePipeDIColumn.Caption = vbCrLf + "Diameter" & vbCrLf & "(inches)"
        NORNETIAStandardDesignForConcretePipeDIColumn.DataType = Type.GetType("System.String")
        NORNETIAStandardDesignsForConcretePipeDT.Columns.Add(NORNETIAStandardDesignForConcretePipeDIColumn)

        ' InletControlHfeet
        Dim NORNETIAStandardDesignForConcretePipeHiColumn As DataColumn = New DataColumn()
        ' Array: Number of barrels, Diameter (in), Diameter (ft), Inlet Ctrl headwater in ft (Hi)
        NORNETIAStandardDesignForConcretePipeHiColumn.AllowDBNull = True
        NORNETIAStandardDesignForConcretePipeHiColumn.ColumnName = "InletControlHfeet"
        NORNETIAStandardDesignForConcretePipeHiColumn.Caption = "Inlet" & vbCrLf & "Control H" & vbCrLf & _
                                                              "(feet)"
        NORNETIAStandardDesignForConcretePipeHiColumn.DataType = Type.GetType("System.String")
        NORNETIAStandardDesignsForConcretePipeDT.Columns.Add(NORNETIAStandardDesignForConcretePipeHiColumn)

        ' HWiOverD
        Dim NORNETIAStandardDesignForConcretePipeHwdcolumn As DataColumn = New DataColumn()
        ' Array: Number of barrels, Diameter (in), Diameter (ft), Inlet Ctrl headwater in ft (Hi)
        NORNETIAStandardDesignForConcretePipeHwdcolumn.AllowDBNull = True
        NORNETIAStandardDesignForConcretePipeHwdcolumn.ColumnName = "HWiOverD"
        NORNETIAStandardDesignForConcretePipeHwdcolumn.Caption = vbCrLf + vbCrLf & "HWi/D"
        NORNETIAStandardDesignForConcretePipeHwdcolumn.DataType = Type.GetType("System.String")
        NORNETIAStandardDesignsForConcretePipeDT.Columns.Add(NORNETIAStandardDesignForConcretePipeHwdcolumn)

        ' HWifeet
        Dim NORNETIAStandardDesignForConcretePipeHwincolumn As DataColumn = New DataColumn()
        ' Array: Number of barrels, Diameter (in), Diameter (ft), Inlet Ctrl headwater in ft (Hi)
        NORNETIAStandardDesignForConcretePipeHwincolumn.AllowDBNull = True
        NORNETIAStandardDesignForConcretePipeHwincolumn.ColumnName = "HWifeet"
        NORNETIAStandardDesignForConcretePipeHwincolumn.Caption = vbCrLf + "HWi" & vbCrLf & "(feet)"
        NORNETIAStandardDesignForConcretePipeHwincolumn.DataType = Type.GetType("System.String")
        NORNETIAStandardDesignsForConcretePipeDT.Columns.Add(NORNETIAStandardDesignForConcretePipeHwincolumn)

        ' HWiElevfeet
        Dim NORNETIAStandardDesignForConcretePipeHwElevColumn As DataColumn = New DataColumn()
        ' Array: Number of barrels, Diameter (in), Diameter (ft), Inlet Ctrl headwater in ft (Hi)
        NORNETIAStandardDesignForConcretePipeHwElevColumn.AllowDBNull = True
        NORNETIAStandardDesignForConcretePipeHwElevColumn.ColumnName = "HWiElevfeet"
        NORNETIAStandardDesignForConcretePipeHwElevColumn.Caption = "HWi" & vbCrLf + "Elev." & vbCrLf & "(feet)"
        NORNETIAStandardDesignForConcretePipeHwElevColumn.DataType = Type.GetType("System.String")
        NORNETIAStandardDesignsForConcretePipeDT.Columns.Add(NORNETIAStandardDesignForConcretePipeHwElevColumn)


    End Sub

    Public Sub LinkNORNETIAStandardDesignsForConcretePipeDTtoFormGrid()
        ' Set the dgvStandardConcretePipe formgrid to the NORNETIAStandardConcretePipeDT Datatable
        Dim i As Integer
        ' The loop below addresses grid columns by the table's column index, so grid columns must
        ' follow the table's order. frmNORNETIAStandardDesigns1 must already exist.
        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmNORNETIAStandardDesigns1.dgvStandardConcretePipe.Handle
        frmNORNETIAStandardDesigns1.dgvStandardConcretePipe.DataSource = NORNETIAStandardDesignsForConcretePipeDT

        ' now add header names for each column
        For i = 0 To NORNETIAStandardDesignsForConcretePipeDT.Columns.Count - 1 Step 1
            frmNORNETIAStandardDesigns1.dgvStandardConcretePipe.Columns(i).HeaderText = NORNETIAStandardDesignsForConcretePipeDT.Columns(i).Caption()
            frmNORNETIAStandardDesigns1.dgvStandardConcretePipe.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

            ' Centers the data
            frmNORNETIAStandardDesigns1.dgvStandardConcretePipe.Columns(i).DefaultCellStyle.Alignment =
                DataGridViewContentAlignment.MiddleCenter

            ' Centers the header
            frmNORNETIAStandardDesigns1.dgvStandardConcretePipe.Columns(i).HeaderCell.Style.Alignment =
                DataGridViewContentAlignment.MiddleCenter
        Next i

    End Sub

    Public Sub ClearAllRowsFromNORNETIAStandardDesignsForConcretePipeDT()
        ' Subroutine to clear all rows.  No rows appear when finished
        NORNETIAStandardDesignsForConcretePipeDT.Rows.Clear()
    End Sub

    ''' <summary>
    ''' irow is 1-based and icol is a table column index. Missing rows are added blank, so cells may
    ''' arrive in any row order: irow 3 on an empty table adds three rows. With irow below 1 there
    ''' is no valid row and the assignment throws.
    ''' </summary>
    Public Sub AddItemToNORNETIAStandardConcretePipeDesignFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        While irow - 1 > NORNETIAStandardDesignsForConcretePipeDT.Rows.Count - 1
            Dim NORNETIAStandardDesignRow As DataRow = NORNETIAStandardDesignsForConcretePipeDT.NewRow
            NORNETIAStandardDesignsForConcretePipeDT.Rows.Add(NORNETIAStandardDesignRow)
        End While
        NORNETIAStandardDesignsForConcretePipeDT.Rows(irow - 1).Item(icol) = tmptext.Trim
    End Sub

    ''' <summary>
    ''' Row numbers outside the table are ignored. A selection read before its row's cells exist is
    ''' therefore dropped.
    ''' </summary>
    Public Sub SetSelectedDesignFromFileOpen(ByVal irow As Integer)
        If irow < 1 Then Exit Sub
        If irow - 1 > NORNETIAStandardDesignsForConcretePipeDT.Rows.Count - 1 Then Exit Sub

        NORNETIAStandardDesignsForConcretePipeDT.Rows(irow - 1).Item(0) = True
    End Sub

    ''' <summary>
    ''' Writes to file number 1, which the caller must have opened. Each cell in columns 1 onward
    ''' becomes one record: tag, 4, 1-based row, column index, text. Each checked row then gets a
    ''' record: tag, 10, 1, 1-based row. Reloading needs the cell records before the selection
    ''' records. An empty table writes nothing, not even a selection.
    ''' </summary>
    Public Sub SaveTheNORNETIAStandardConcretePipeDesignsToAFile()
        If NORNETIAStandardDesignsForConcretePipeDT.Rows.Count < 1 Then Exit Sub
        Dim i As Integer
        Dim j As Integer
        Dim tmptext As String
        tmptext = ""
        For i = 0 To NORNETIAStandardDesignsForConcretePipeDT.Rows.Count - 1
            For j = 1 To NORNETIAStandardDesignsForConcretePipeDT.Columns.Count - 1
                tmptext = NORNETIAStandardDesignsForConcretePipeDT.Rows(i).Item(j).ToString
                tmptext = tmptext.Trim
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 4, i + 1, j, tmptext)
            Next j
        Next i

        ' Focus leaves the grid before the checkbox column is read. A checkbox change still being
        ' edited in the grid then reaches the table first.
        frmNORNETIAStandardDesigns1.txtTotalQ.Focus()

        For i = 0 To NORNETIAStandardDesignsForConcretePipeDT.Rows.Count - 1
            If CBool(NORNETIAStandardDesignsForConcretePipeDT.Rows(i).Item(0)) Then
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 10, 1, i + 1)
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Rebuilds the grid rows from the last computed results. The headwater limits are inclusive at
    ''' both ends. Multi-barrel designs appear only when IncludeMultipleBarrels is set. A result
    ''' with fewer than 1 barrel never appears. Throws if
    ''' ComputeIDStandardDesignResultsForConcretePipes has not run yet.
    ''' </summary>
    Public Sub AddResultsToNORNETIAStandardDesignsForConcretePipeDT()
        ClearAllRowsFromNORNETIAStandardDesignsForConcretePipeDT()

        For Each NORNETIAStandardPipeDesignResult As NORNETIAStandardPipeDesignResult In NORNETIAStandardConcretePipeDesign1.StandardPipeResults
            ' If the headwater is on or between min and max headwater, show a row
            If NORNETIAStandardPipeDesignResult.InletH >= NORNETIAStandardDesignCriteria1.HMinimum Then
                If NORNETIAStandardPipeDesignResult.InletH <= NORNETIAStandardDesignCriteria1.HMaximum Then
                    If NORNETIAStandardPipeDesignResult.NumberOfBarrels = 1 Then
                        AddRowToNORNETIAStandardConcretePipeDT(NORNETIAStandardPipeDesignResult)
                    Else
                        ' The number of barrels is more than 1.  Only display these designs if the user wants to see them.
                        If NORNETIAStandardDesignCriteria1.IncludeMultipleBarrels = True And
                           NORNETIAStandardPipeDesignResult.NumberOfBarrels > 1 Then
                            AddRowToNORNETIAStandardConcretePipeDT(NORNETIAStandardPipeDesignResult)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    Public Sub AddRowToNORNETIAStandardConcretePipeDT(ByVal sp As NORNETIAStandardPipeDesignResult)
        Dim NORNETIAStandardDesignRow As DataRow = NORNETIAStandardDesignsForConcretePipeDT.NewRow

        NORNETIAStandardDesignRow("SelectedDesign") = False
        ' Apply the number of barrels Text and Add leading 0 if needed
        NORNETIAStandardDesignRow("NumberOfBarrels") = ConvertNumberOfBarrelsToText(sp.NumberOfBarrels)

        NORNETIAStandardDesignRow("DiameterInches") = sp.SizeInches.ToString
        ' N2 gives two decimals with the current culture's group separator, e.g. 1234.5 becomes
        ' "1,234.50" in en-US. This text is what gets saved.
        NORNETIAStandardDesignRow("InletControlHfeet") = sp.InletH.ToString("N2")
        NORNETIAStandardDesignRow("HWiOverD") = sp.InletHWioD.ToString("N2")
        NORNETIAStandardDesignRow("HWifeet") = sp.HWi.ToString("N2")
        NORNETIAStandardDesignRow("HWiElevfeet") = sp.HWiElevation.ToString("N2")

        NORNETIAStandardDesignsForConcretePipeDT.Rows.Add(NORNETIAStandardDesignRow)

    End Sub

    ''' <summary>
    ''' Results of one computation, together with the criteria they were computed against.
    ''' </summary>
    Public Class NORNETIAStandardConcretePipeDesign
        ' Contains the Standard Design Criteria that was used
        Public DesignCriteria As NORNETIAStandardDesignCriteria
        ' Contains the set of standard Designs (each 1 row of the datatable)
        Public StandardPipeResults As List(Of NORNETIAStandardPipeDesignResult)

        Public Sub New()
            ' New object.  Create empty Design Criteria and Designs objects
            Me.DesignCriteria = New NORNETIAStandardDesignCriteria
            Me.StandardPipeResults = New List(Of NORNETIAStandardPipeDesignResult)
        End Sub

    End Class

    ''' <summary>
    ''' One pipe size and barrel count. DesignQ is the flow through one barrel, not the total.
    ''' </summary>
    Public Class NORNETIAStandardPipeDesignResult
        ' This is one row of the data table.  It is one pipe size design.
        Public NumberOfBarrels As Integer
        Public SizeInches As Double
        Public SizeFeet As Double
        Public DesignQ As Double ' Q for one barrel
        Public InletHWioD As Double  ' HW/D at inlet
        Public InletH As Double  ' HW-D at inlet   (Ft)
        Public HWi As Double  ' HWi at inlet
        Public HWiElevation As Double  ' HWi Elevation at inlet


        Public Sub New() ' Constructor
            MyBase.New()
        End Sub

    End Class

    ''' <summary>
    ''' The resource name must match the project's default namespace plus the file name. Otherwise
    ''' no stream is found and the reader cannot be created. The first two non-blank lines are
    ''' headers. Each data line is "inches;barrels"; extra fields are ignored, and a missing or
    ''' non-numeric field throws. Numbers are parsed with the current culture.
    ''' </summary>
    Public Sub ReadTheDataFile()
        Dim StdConPipeDesignFile As System.IO.StreamReader

        ' Open the embedded resource file holding the standard pipe sizes
        Dim ThisExecutingAssembly As System.Reflection.Assembly =
           System.Reflection.Assembly.GetExecutingAssembly()

        StdConPipeDesignFile = New System.IO.StreamReader(ThisExecutingAssembly.GetManifestResourceStream(
           "ICHB1.NORNETIAStandardConcretePipe.txt"))

        ' Declare variables
        Dim oneline As String = ""
        Dim items As String()
        Dim iline As Integer = 0
        Dim StandardDesignRow As DataRow
        'Read in the data until end of file
        Do Until oneline Is Nothing
            oneline = StdConPipeDesignFile.ReadLine()
            ' Check if this is the end of the file
            If oneline Is Nothing Then Exit Do

            ' Remove leading and trailing blank spaces from oneline holding variable
            oneline = oneline.Trim
            ' Check if this is a blank line
            If oneline = "" Then Continue Do

            ' Increment the line counter by 1
            iline = iline + 1
            ' Blank lines are skipped before counting, so they never use up the two header lines.
            If iline <= 2 Then Continue Do

            ' Split oneline into its substrings denoted by a ; semicolon
            items = oneline.Split(";")

            'Add a row to the Standard data table using the input format
            StandardDesignRow = StandardConcretePipeSizesDT.NewRow
            StandardDesignRow("PipeDiameterInches") = Convert.ToDouble(items(0), System.Globalization.CultureInfo.InvariantCulture)
            StandardDesignRow("NumberOfBarrels") = Convert.ToInt32(items(1))
            ' 48 inches gives 4.0 ft.
            StandardDesignRow("PipeDiameterFeet") = StandardDesignRow("PipeDiameterInches") / 12.0
            StandardConcretePipeSizesDT.Rows.Add(StandardDesignRow)


        Loop
        StdConPipeDesignFile.Close()

        ' Sets the text in the design chart for selecting the standard design

        Dim GeneralDesignSizes As DataColumn
        GeneralDesignSizes = New DataColumn()
        GeneralDesignSizes.AllowDBNull = True
        GeneralDesignSizes.ColumnName = "GeneralDesignSizes"
        GeneralDesignSizes.Caption = "General Design" & vbCrLf & "Sizes"
        GeneralDesignSizes.DataType = Type.GetType("System.String")
        GeneralDesignSizes.DefaultValue = ""
        StandardConcretePipeSizesDT.Columns.Add(GeneralDesignSizes)

        For Each StandardDesignRow In StandardConcretePipeSizesDT.Rows
            StandardDesignRow("GeneralDesignSizes") = StandardDesignRow("PipeDiameterInches").ToString + " (inches) - " +
                                                    ConvertNumberOfBarrelsToText(StandardDesignRow("NumberOfBarrels"))
        Next

    End Sub

End Module
