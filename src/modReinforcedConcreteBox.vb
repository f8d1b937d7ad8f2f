Option Compare Text
Option Explicit On
Module modReinforcedConcreteBox

    Private mRCPICSub_c As Double    'c for submerged orifice equation
    Private mRCPICSub_Y As Double 'y for submerged orifice equation
    Private mRCPICUnSub_K As Double 'k for unsubmerged orifice equation
    Private mRCPICUnSub_M As Double 'm for unsubmerged orifice equation
    Private mRCPICUnSubEqNum As Integer 'EQ number for unsubmerged orifice equation (1 or 2)

    Public StandardConcreteBoxSizesDT As DataTable 'V4 of the ICHB1.1 program (2379 new file)
    Public NORNETIAStandardDesignsForConcreteBoxDT As DataTable 'v4 of the ICHB1.1 program
    Public BoxCulvertDataV4 As BoxCulvertData
    Public BoxCulvertDataV3 As BoxCulvertData

    Public NORNETIAStandardConcreteBoxDesign1 As NORNETIAStandardBoxDesign

    ''' <summary>
    ''' Order matters: the sizes table must exist before ReadTheDataFile adds rows to it, and
    ''' NORNETIAStandardDesignParametersDT must already be loaded before the inlet parameters are read.
    ''' </summary>
    Public Sub GetParametersFromFilesAtStartUp()

        ' Must run before ReadTheDataFile, which adds rows to this table and then appends the
        ' GeneralDesignSizes column.
        CreateStandardConcreteBoxSizesDataTable()
        ReadTheDataFile()
        ReadTheV3StandardBoxSizeFile()
        GetParametersForEVTAZOStandardConcreteBoxDesign()
        CreateNORNETIAStandardDesignDataTableForConcreteBox()

    End Sub

    Public Sub CreateStandardConcreteBoxSizesDataTable()
        StandardConcreteBoxSizesDT = New DataTable("StandardConcreteBoxSizes")

        Dim refncolumn As DataColumn
        Dim PrimaryKeys(0) As DataColumn

        'IDNum   is "Not Null" + Autoincrement 
        refncolumn = New DataColumn
        refncolumn.AllowDBNull = False
        refncolumn.ColumnName = "IDNum"
        refncolumn.Caption = "IDNum"
        refncolumn.DataType = System.Type.GetType("System.Int32")
        ' The file's own IDNum is never stored here, so this key is 1, 2, 3... in file order and
        ' can differ from the IDNum in BoxCulvertDataV4.
        refncolumn.AutoIncrement = True
        refncolumn.AutoIncrementSeed = 1
        refncolumn.AutoIncrementStep = 1
        StandardConcreteBoxSizesDT.Columns.Add(refncolumn)
        PrimaryKeys(0) = refncolumn
        'WidthFt    is Double
        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "WidthFt"
        refncolumn.Caption = "Width" & vbCrLf & "(feet)"
        refncolumn.DataType = System.Type.GetType("System.Double")
        StandardConcreteBoxSizesDT.Columns.Add(refncolumn)
        'HeightFt    is Double
        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "HeightFt"
        refncolumn.Caption = "Height" & vbCrLf & "(feet)"
        refncolumn.DataType = System.Type.GetType("System.Double")
        StandardConcreteBoxSizesDT.Columns.Add(refncolumn)
        'Number Of Barrels  is Integer      
        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "NumberOfBarrels"
        refncolumn.Caption = "Number of" & vbCrLf & "Barrels"
        refncolumn.DataType = System.Type.GetType("System.Int32")
        StandardConcreteBoxSizesDT.Columns.Add(refncolumn)

        'Specify the PrimaryKeyColumn 
        StandardConcreteBoxSizesDT.PrimaryKey = PrimaryKeys

    End Sub

    Public Sub ReadTheDataFile()
        BoxCulvertDataV4 = New BoxCulvertData()

        Dim fin As System.IO.StreamReader   '2379 NORNETIAStandardConcreteBox.txt file version 4
        Dim assembly As System.Reflection.Assembly
        assembly = System.Reflection.Assembly.GetExecutingAssembly
        '"ICHB1.NORNETIAStandardConcreteBox.txt"
        fin = New System.IO.StreamReader(assembly.GetManifestResourceStream("ICHB1.NORNETIAStandardConcreteBox.txt"))
        Dim inString As String = ""
        Dim strArray() As String
        Dim nlines As Integer = 0
        Dim refnrow As DataRow

        Dim IDNum As Integer
        Dim WidthFt As Double
        Dim HeightFt As Double
        Dim Barrels As Integer

        '2379 header rows (2 lines) not read,
        '        row 1 of the box data file is general design sizes
        'Box data format  IDNum;     WidthFt; HeightFt; Barrels; GeneralDesignSize
        '                  Integer,  double   double   Integer   string  

        Do
            inString = fin.ReadLine()
            If inString Is Nothing Then Exit Do
            inString = inString.Trim()
            If inString = "" Then Continue Do
            nlines = nlines + 1
            ' The first two non-blank lines are the header; blank lines are skipped before
            ' counting, so they never shift the header.
            If nlines <= 2 Then Continue Do

            ' A line with fewer than four fields throws here; the fifth field is ignored because
            ' the display text is rebuilt from the numbers below.
            strArray = inString.Split(";"c)

            refnrow = StandardConcreteBoxSizesDT.NewRow
            refnrow("WidthFt") = Convert.ToDouble(strArray(1), System.Globalization.CultureInfo.InvariantCulture)
            refnrow("HeightFt") = Convert.ToDouble(strArray(2), System.Globalization.CultureInfo.InvariantCulture)
            refnrow("NumberOfBarrels") = Convert.ToInt32(strArray(3))
            StandardConcreteBoxSizesDT.Rows.Add(refnrow)

            IDNum = Convert.ToInt32(strArray(0))
            WidthFt = Convert.ToDouble(strArray(1), System.Globalization.CultureInfo.InvariantCulture)
            HeightFt = Convert.ToDouble(strArray(2), System.Globalization.CultureInfo.InvariantCulture)
            Barrels = Convert.ToInt32(strArray(3))

            BoxCulvertDataV4.AddNewRow(IDNum, WidthFt, HeightFt, Barrels)

        Loop

        fin.Close()

        ' Added after the rows are loaded, so every existing row starts at the default "" and is
        ' filled in the loop below.
        Dim refnColumn As DataColumn
        refnColumn = New DataColumn
        refnColumn.AllowDBNull = True
        refnColumn.ColumnName = "GeneralDesignSizes"
        refnColumn.Caption = "General Design" & vbCrLf & "Sizes"
        refnColumn.DataType = System.Type.GetType("System.String")
        refnColumn.DefaultValue = ""
        StandardConcreteBoxSizesDT.Columns.Add(refnColumn)

        For Each refnrow In StandardConcreteBoxSizesDT.Rows
            ' For example, width 10 and height 8 give "10 x 8 (feet) - " followed by the barrel
            ' text.
            refnrow.Item("GeneralDesignSizes") = refnrow.Item("WidthFt").ToString _
                                             & " x " & refnrow.Item("HeightFt").ToString _
                                             & " (feet) - " & ConvertNumberOfBarrelsToText(CInt(refnrow.Item("NumberOfBarrels")))
        Next refnrow

    End Sub

    ''' <summary>
    ''' Fills only BoxCulvertDataV3; StandardConcreteBoxSizesDT is not touched, so the design
    ''' computation uses only the version 4 sizes.
    ''' </summary>
    Public Sub ReadTheV3StandardBoxSizeFile()
        BoxCulvertDataV3 = New BoxCulvertData()

        Dim fin As System.IO.StreamReader   '2379 NORNETIAStandardConcreteBox.txt file version 3
        Dim assembly As System.Reflection.Assembly
        assembly = System.Reflection.Assembly.GetExecutingAssembly
        fin = New System.IO.StreamReader(assembly.GetManifestResourceStream("ICHB1.NORNETIAStandardConcreteBoxV3.txt"))
        Dim inString As String = ""
        Dim strArray() As String
        Dim nlines As Integer = 0

        Dim IDNum As Integer
        Dim WidthFt As Double
        Dim HeightFt As Double
        Dim Barrels As Integer

        '2379 header rows (2 lines) not read,
        '        row 1 of the box data file is general design sizes
        'Box data format  IDNum;     WidthFt; HeightFt; Barrels; GeneralDesignSize
        '                  Integer,  double   double   Integer   string  

        Do
            inString = fin.ReadLine()
            If inString Is Nothing Then Exit Do
            inString = inString.Trim()
            If inString = "" Then Continue Do
            nlines = nlines + 1
            If nlines <= 2 Then Continue Do

            strArray = inString.Split(";"c)

            IDNum = Convert.ToInt32(strArray(0))
            WidthFt = Convert.ToDouble(strArray(1), System.Globalization.CultureInfo.InvariantCulture)
            HeightFt = Convert.ToDouble(strArray(2), System.Globalization.CultureInfo.InvariantCulture)
            Barrels = Convert.ToInt32(strArray(3))

            BoxCulvertDataV3.AddNewRow(IDNum, WidthFt, HeightFt, Barrels)

        Loop

        fin.Close()

    End Sub

    Public Sub GetParametersForEVTAZOStandardConcreteBoxDesign()

        Dim refnrows() As DataRow

        ' Select returns an empty array when no row matches, and refnrows(0) then throws; with
        ' duplicates only the first row is used.
        refnrows = NORNETIAStandardDesignParametersDT.Select("Parameter ='RCBInletParameters'")
        mRCPICSub_c = CDbl(refnrows(0).Item("Sub_c"))
        mRCPICSub_Y = CDbl(refnrows(0).Item("Sub_Y"))
        mRCPICUnSub_K = CDbl(refnrows(0).Item("UnSub_K"))
        mRCPICUnSub_M = CDbl(refnrows(0).Item("UnSub_M"))
        mRCPICUnSubEqNum = CInt(refnrows(0).Item("UnsubmergedEquationNumber"))

    End Sub

    Public Sub CreateNORNETIAStandardDesignDataTableForConcreteBox()

        NORNETIAStandardDesignsForConcreteBoxDT = New DataTable("NORNETIAStandardDesignsForConcreteBox")

        '2379 NORNETIAStandardDesignsForConcreteBoxDT 
        '   SelectedDesign  Boolean, Initial Value = false
        '   NumberOfBarrelsText string  x barrels
        '   WidthFt String x feet
        '   HeightFt String x feet
        '   InletControlH String x feet
        '   HWiOverD String 
        '   HWi String x feet
        '   HWiElev String x feet

        Dim refncolumn As DataColumn

        ' SelectedDesign must stay at column 0: the save skips index 0 and writes it as a separate
        ' record, and SetSelectedDesignFromFileOpen writes index 0. The order of the other columns
        ' is the column number stored in project files.
        refncolumn = New DataColumn
        refncolumn.AllowDBNull = False
        refncolumn.ColumnName = "SelectedDesign"
        refncolumn.Caption = " " & vbCrLf & "Selected" & vbCrLf & "Design"
        refncolumn.DataType = System.Type.GetType("System.Boolean")
        ' Padding rows created while opening a file get False here, so CBool in the save never
        ' sees DBNull in this column.
        refncolumn.DefaultValue = False
        NORNETIAStandardDesignsForConcreteBoxDT.Columns.Add(refncolumn)

        ' Result values are kept as preformatted strings for display and are saved and restored as
        ' text.
        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "NumberOfBarrels"
        refncolumn.Caption = "Number" & vbCrLf & "of" & vbCrLf & "Barrels"
        refncolumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForConcreteBoxDT.Columns.Add(refncolumn)

        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "WidthFt"
        refncolumn.Caption = vbCrLf & "Width" & vbCrLf & "(feet)"
        refncolumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForConcreteBoxDT.Columns.Add(refncolumn)

        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "HeightFt"
        refncolumn.Caption = vbCrLf & "Height" & vbCrLf & "(feet)"
        refncolumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForConcreteBoxDT.Columns.Add(refncolumn)

        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "InletControlHfeet"
        refncolumn.Caption = "Inlet" & vbCrLf & "Control H" & vbCrLf & "(feet)"
        refncolumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForConcreteBoxDT.Columns.Add(refncolumn)

        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "HWiOverD"
        refncolumn.Caption = vbCrLf & vbCrLf & "HWi/D"
        refncolumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForConcreteBoxDT.Columns.Add(refncolumn)

        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "HWifeet"
        refncolumn.Caption = vbCrLf & "HWi" & vbCrLf & "(feet)"
        refncolumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForConcreteBoxDT.Columns.Add(refncolumn)

        refncolumn = New DataColumn
        refncolumn.AllowDBNull = True
        refncolumn.ColumnName = "HWiElevfeet"
        refncolumn.Caption = "HWi" & vbCrLf & "Elev." & vbCrLf & "(feet)"
        refncolumn.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignsForConcreteBoxDT.Columns.Add(refncolumn)

    End Sub

    Public Sub LinkNORNETIAStandardDesignsForConcreteBoxDTtoFormGrid()

        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmNORNETIAStandardDesigns1.dgvConcreteBox.Handle
        frmNORNETIAStandardDesigns1.dgvConcreteBox.DataSource = NORNETIAStandardDesignsForConcreteBoxDT
        ' Assumes grid column i is table column i, which holds only while the grid generates its
        ' columns from this table.
        For i As Integer = 0 To NORNETIAStandardDesignsForConcreteBoxDT.Columns.Count - 1
            frmNORNETIAStandardDesigns1.dgvConcreteBox.Columns(i).HeaderText = _
                NORNETIAStandardDesignsForConcreteBoxDT.Columns(i).Caption
            frmNORNETIAStandardDesigns1.dgvConcreteBox.Columns(i). _
                            SortMode = DataGridViewColumnSortMode.NotSortable
            frmNORNETIAStandardDesigns1.dgvConcreteBox.Columns(i). _
                             DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            frmNORNETIAStandardDesigns1.dgvConcreteBox.Columns(i).HeaderCell. _
                                  Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next i

    End Sub

    Public Sub ClearAllRowsFromNORNETIAStandardDesignsForConcreteBoxDT()
        NORNETIAStandardDesignsForConcreteBoxDT.Rows.Clear()
    End Sub

    ''' <summary>
    ''' NORNETIAStandardDesignCriteria1 must be set first; each call builds a new design object, which
    ''' drops any earlier results.
    ''' </summary>
    Public Sub ComputeIDStandardDesignResultsForConcreteBoxes()

        NORNETIAStandardConcreteBoxDesign1 = New NORNETIAStandardBoxDesign()
        NORNETIAStandardConcreteBoxDesign1.DesignCriteria = NORNETIAStandardDesignCriteria1

        '2379 Copy the concrete box sizes into the design results
        Dim aSizes As NORNETIAStandardBoxDesignResult

        For Each refnrow As DataRow In StandardConcreteBoxSizesDT.Rows
            aSizes = New NORNETIAStandardBoxDesignResult()
            aSizes.WidthFt = CDbl(refnrow("WidthFt"))
            aSizes.HeightFt = CDbl(refnrow("HeightFt"))
            aSizes.NumberOfBarrels = CInt(refnrow("NumberOfBarrels"))
            ' The total flow is split evenly across barrels, e.g. TotalQ 600 with 3 barrels gives
            ' 200 per barrel. A zero barrel count gives Infinity or NaN here and not an error.
            aSizes.DesignQ = NORNETIAStandardDesignCriteria1.TotalQ / aSizes.NumberOfBarrels
            NORNETIAStandardConcreteBoxDesign1.StandardBoxResults.Add(aSizes)
        Next refnrow

        Dim loopQ, loopWidthFt, loopHeightFt, loopSlope As Double
        '2379 concrete box inletcontrol inputs, these are parameters for each 2379 standard concrete box design
        Dim Loopk, loopM, loopc, loopY As Double
        Dim loopeqNum As Integer
        Dim loopKmcalc As Boolean

        '2379 concrete box inlet control parameters for the program
        loopc = mRCPICSub_c
        loopY = mRCPICSub_Y
        Loopk = mRCPICUnSub_K
        loopM = mRCPICUnSub_M
        loopeqNum = mRCPICUnSubEqNum

        loopKmcalc = False
        loopSlope = NORNETIAStandardDesignCriteria1.CulvertSlope

        '2379 Now compute HWi/D, HWi, and Elev as a function of Q (Q / nbarrels) * width *height)
        For Each aresult As NORNETIAStandardBoxDesignResult In NORNETIAStandardConcreteBoxDesign1.StandardBoxResults
            loopQ = aresult.DesignQ
            loopWidthFt = aresult.WidthFt
            loopHeightFt = aresult.HeightFt
            aresult.InletHWioD = BoxHWiD(loopQ, loopWidthFt, loopHeightFt, loopSlope,
                            loopeqNum, Loopk, loopM, loopc, loopY, loopKmcalc)
            ' Inlet H is the headwater above the top of the box and is negative when HWi/D is
            ' below 1. For example, HWi/D 1.5 with height 8 gives HWi 12 and InletH 4, and an
            ' inlet invert of 100 gives an elevation of 112.
            aresult.InletH = (aresult.InletHWioD * loopHeightFt) - loopHeightFt
            aresult.HWi = aresult.InletHWioD * loopHeightFt '2379 HWi
            aresult.HWiElevation = aresult.HWi + NORNETIAStandardDesignCriteria1.InletInvertElevation
        Next aresult

    End Sub

    Public Sub AddResultsToNORNETIAStandardDesignsForConcreteBoxDT()

        Dim adesignresult As NORNETIAStandardBoxDesignResult

        ' The table is rebuilt from scratch, so any selections the user made are lost.
        ClearAllRowsFromNORNETIAStandardDesignsForConcreteBoxDT()

        '2379 for each of the computed standard design results, check whether to add the design to the form table
        'fn = 1 only one barrel design 
        'fn > 1, add additional multi barreled designs 

        For Each adesignresult In NORNETIAStandardConcreteBoxDesign1.StandardBoxResults
            ' Both bounds are inclusive and are compared with the unrounded InletH, while the grid
            ' shows it rounded to two decimals.
            If adesignresult.InletH < NORNETIAStandardDesignCriteria1.HMinimum Then Continue For
            If adesignresult.InletH > NORNETIAStandardDesignCriteria1.HMaximum Then Continue For

            If adesignresult.NumberOfBarrels = 1 Then
                'Add the single barreled design 
                AddRowToNORNETIAStandardConcreteBoxDT(adesignresult)
            Else
                ' Barrel counts below 1 also reach this branch and are never added.
                If NORNETIAStandardDesignCriteria1.IncludeMultipleBarrels And adesignresult.NumberOfBarrels > 1 Then
                    'Add the multi barreled design 
                    AddRowToNORNETIAStandardConcreteBoxDT(adesignresult)
                End If
            End If

        Next adesignresult

    End Sub

    Public Sub AddRowToNORNETIAStandardConcreteBoxDT(ByVal sp As NORNETIAStandardBoxDesignResult)
        ' NORNETIAStandardDesignsForConcreteBoxDT 
        '   SelectedDesign  Boolean, Initial Value = false
        '   NumberOfBarrelsText string  x barrels
        '   WidthFt String x feet
        '   HeightFt String x feet
        '   InletControlH String x feet
        '   HWiOverD String 
        '   HWi String x feet
        '   HWiElev String x feet

        Dim refnrow As DataRow

        refnrow = NORNETIAStandardDesignsForConcreteBoxDT.NewRow()
        refnrow("SelectedDesign") = False
        refnrow("NumberOfBarrels") = ConvertNumberOfBarrelsToText(sp.NumberOfBarrels)
        refnrow("WidthFt") = sp.WidthFt.ToString
        refnrow("HeightFt") = sp.HeightFt.ToString
        ' N2 gives two decimals with culture-dependent group separators, e.g. 1234.567 becomes
        ' "1,234.57" in en-US.
        refnrow("InletControlHfeet") = sp.InletH.ToString("N2")
        refnrow("HWiOverD") = sp.InletHWioD.ToString("N2")
        refnrow("HWifeet") = sp.HWi.ToString("N2")
        refnrow("HWiElevfeet") = sp.HWiElevation.ToString("N2")

        NORNETIAStandardDesignsForConcreteBoxDT.Rows.Add(refnrow)

    End Sub

    ''' <summary>
    ''' irow is one-based, matching the i + 1 written by the save; icol is the zero-based column
    ''' index.
    ''' </summary>
    Public Sub AddItemToNORNETIAStandardConcreteBoxDesignFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        '2379 SETCRITERIA 1216 tmptext.Trim()
        Dim refnrow As DataRow

        ' Pads the table with default rows until row irow exists, so row records may arrive in any
        ' order. For example, irow 3 on an empty table adds three rows.
        Do While irow - 1 > NORNETIAStandardDesignsForConcreteBoxDT.Rows.Count - 1
            refnrow = NORNETIAStandardDesignsForConcreteBoxDT.NewRow()
            NORNETIAStandardDesignsForConcreteBoxDT.Rows.Add(refnrow)
        Loop

        '2379 one based rows to zero based rows
        NORNETIAStandardDesignsForConcreteBoxDT.Rows(irow - 1)(icol) = tmptext.Trim

    End Sub

    ''' <summary>
    ''' A selection for a row that does not exist yet is ignored, so selection records must be read
    ''' after the row records. The save writes them in that order.
    ''' </summary>
    Public Sub SetSelectedDesignFromFileOpen(ByVal irow As Integer)

        If irow < 1 Then Exit Sub
        If irow - 1 > NORNETIAStandardDesignsForConcreteBoxDT.Rows.Count - 1 Then Exit Sub
        NORNETIAStandardDesignsForConcreteBoxDT.Rows(irow - 1)(0) = True

    End Sub

    ''' <summary>
    ''' File number 1 must already be open for output by the caller.
    ''' </summary>
    Public Sub SaveTheNORNETIAStandardConcreteBoxDesignsToAFile()

        '2379 STANDARDDESIGNFORM  'use a standard to distinguish from other ID 2379 STANDARDDESIGN IO 
        '2379 155 STANDARDDESIGNSELECTED 'line has STDDSGNSELECTED 2379, 1, STDDSGNRow

        If NORNETIAStandardDesignsForConcreteBoxDT.Rows.Count < 1 Then Exit Sub

        Dim i, j, loopnrows, loopncols As Integer
        Dim tmptext As String = ""
        '2379 STANDARDDESIGNFORM 2379, 6, i + 1, j, tmptext 'row and col are zero based 2379
        '2379 155 STANDARDDESIGNSELECTED 2379, 10, 3, i, tmptext

        'created 2379 STANDARD DESIGN records
        loopnrows = NORNETIAStandardDesignsForConcreteBoxDT.Rows.Count - 1
        loopncols = NORNETIAStandardDesignsForConcreteBoxDT.Columns.Count - 1
        For i = 0 To loopnrows
            '2379    STANDARDDESIGNFORM  handles for SETVALUE overpass, concrete and steel box by control number
            For j = 1 To loopncols
                tmptext = NORNETIAStandardDesignsForConcreteBoxDT.Rows(i)(j).ToString
                tmptext = tmptext.Trim
                ' Record layout: tag, 6, one-based row, zero-based column index, text. It is read
                ' back by AddItemToNORNETIAStandardConcreteBoxDesignFromFileOpen.
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 6, i + 1, j, tmptext)
            Next j
        Next i

        'looped over rows saving the selectdesigns
        For i = 0 To loopnrows
            If CBool(NORNETIAStandardDesignsForConcreteBoxDT.Rows(i)(0)) = True Then
                ' Record layout: tag, 10, 3, one-based row. It is read back by
                ' SetSelectedDesignFromFileOpen.
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 10, 3, i + 1)
            End If
        Next i

    End Sub

    Public Class NORNETIAStandardBoxDesign
        Public DesignCriteria As New NORNETIAStandardDesignCriteria
        Public StandardBoxResults As New List(Of NORNETIAStandardBoxDesignResult)
    End Class

    Public Class BoxCulvertData

        Public StandardBoxRows As New List(Of EVTAZOStandardBoxCulvertDataRow)

        Public Sub AddNewRow(ByVal idnum As Integer, ByVal widthft As Double,
                        ByVal heightft As Double, ByVal barrels As Integer)

            Dim row As New EVTAZOStandardBoxCulvertDataRow()
            row.IDNum = idnum
            row.WidthFt = widthft
            row.HeightFt = heightft
            row.Barrels = barrels
            StandardBoxRows.Add(row)
        End Sub
        ''' <summary>
        ''' When no row matches, dr is a new default row with IDNum -1. When a row matches, dr is
        ''' the stored instance itself, so changes to it alter the list. With duplicates the first
        ''' match wins.
        ''' </summary>
        Public Sub GetDataRowForIDNum(ByVal idnum As Integer, ByRef dr As EVTAZOStandardBoxCulvertDataRow)
            dr = New EVTAZOStandardBoxCulvertDataRow()
            For i As Integer = 0 To StandardBoxRows.Count - 1
                If StandardBoxRows(i).IDNum = idnum Then
                    dr = StandardBoxRows(i)
                    Exit Sub
                End If
            Next i
        End Sub
        ''' <summary>
        ''' Width and height match within 0.1 ft (exclusive) and barrels must match exactly. For
        ''' example, 10.05 matches 10 but 10.2 does not. Returns the first match, or -1 when none is
        ''' found.
        ''' </summary>
        Public Function FindIDNumForWidthHeightBarrels(ByVal width As Double, ByVal height As Double,
                                         ByVal barrels As Integer) As Integer
            Dim maxdiff As Double = 0.1

            For Each sp As EVTAZOStandardBoxCulvertDataRow In StandardBoxRows
                If Math.Abs(sp.WidthFt - width) < maxdiff AndAlso
                    Math.Abs(sp.HeightFt - height) < maxdiff AndAlso
                    sp.Barrels = barrels Then
                    Return sp.IDNum
                End If
            Next sp

            Return -1

        End Function

    End Class
    Public Class EVTAZOStandardBoxCulvertDataRow
        ''' <summary>
        ''' -1 marks a row that was not found in the size list.
        ''' </summary>
        Public IDNum As Integer = -1
        Public WidthFt As Double = 0.0
        Public HeightFt As Double = 0.0
        Public Barrels As Integer = 1
    End Class
    Public Class NORNETIAStandardBoxDesignResult
        Public NumberOfBarrels As Integer
        Public WidthFt As Double
        Public HeightFt As Double
        Public DesignQ As Double
        Public InletHWioD As Double
        Public InletH As Double
        Public HWi As Double
        Public HWiElevation As Double
    End Class

End Module
