' Holds the lookup tables, grid-bound tables and calculations for a general culvert design window
' on frmGeneralDesign1. At start-up, InitializeAtStartUp fills the culvert type, shape,
' standard-size-number and inlet tables from semicolon-delimited text resources embedded in the
' assembly. It also binds the design-Q/tailwater table and the results table to the window's two
' grids. A design run has three steps in order: CheckThatGeneralCulvertDesignDataIsValid copies
' validated grid and form inputs into the shared myGeneralCulvertDesign,
' ComputeGeneralCulvertDesignResults works out inlet- and outlet-control headwater, depths and
' velocities for each used design Q, and LoadDesignResultsIntoDataTable formats those results into
' the results grid. Other helpers fill the design-Q grid from other tables, compute tailwater
' depths, and rebuild grid cells when a saved file is opened.
Option Compare Text
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Drawing

''' <summary>
''' Every table and design object here is a module-level field shared by all the routines below, so
''' the module holds exactly one design and one set of lookup tables at a time.
''' </summary>
Module modGeneralDesign

    ''' <summary>
    ''' The DisplayUnits field of the culvert types file: the units the sizes are typed in.
    ''' </summary>
    Public Enum ICHBDisplayUnits
        ''' <summary>
        ''' CheckThatGeneralCulvertDesignDataIsValid tests for the value 1 to divide typed sizes by
        ''' 12; any other DisplayUnits value, including 2, leaves typed sizes as they are.
        ''' </summary>
        Inches = 1
        Feet = 2
    End Enum
    ''' <summary>
    ''' Keyed by IDNum. Routines below look it up with Rows.Find and a 1-based culvert type number
    ''' taken from a combo index.
    ''' </summary>
    Public CulvertTypesDT As DataTable
    ''' <summary>
    ''' Filled from its resource without a primary key, so it can only be searched by filter or by
    ''' scanning.
    ''' </summary>
    Public CulvertShapesDT As DataTable
    Public CulvertStandardSizeNumberDT As DataTable
    ''' <summary>
    ''' Its key is the pair CulvertID and InletID. Each Find against it passes a two-element array
    ''' holding those values in that order.
    ''' </summary>
    Public CulvertInletsDT As DataTable
    ''' <summary>
    ''' Bound to dgvDesignQTW. Its Q and tailwater columns are strings, so the grid keeps whatever
    ''' the user types, and the validation routines report bad text instead of the DataTable
    ''' rejecting it.
    ''' </summary>
    Public DesignQTailwaterDT As DataTable
    ''' <summary>
    ''' Bound to dgvGeneralCulvertResults. Every column is a string, so a cell can hold a formatted
    ''' number or a word such as Undefined.
    ''' </summary>
    Public GeneralDesignResultsDataTable As DataTable

    ''' <summary>
    ''' A validation call creates a new object here each time. The compute and load routines read
    ''' this field and expect it to be filled already.
    ''' </summary>
    Public myGeneralCulvertDesign As GeneralCulvertDesign
    ''' <summary>
    ''' CheckThatQDataForTailWaterCalcsIsValid rebuilds this list with one entry per design-Q row,
    ''' in row order. ComputeTailwaterDepthsForDesignQs relies on that order to write depths back by
    ''' position.
    ''' </summary>
    Public TailWatersFromDesignQs As List(Of DesignQTailwater)
    ''' <summary>
    ''' Each table is created before it is read or bound, because the read and link routines write
    ''' into the module fields that the create routines assign. The two link steps also need
    ''' frmGeneralDesign1 and its grids to exist when this runs.
    ''' </summary>
    Public Sub InitializeAtStartUp()

        CreateCulvertTypesDataTable()
        ReadCulvertTypesFromTheFile()

        CreateCulvertShapesDataTable()
        ReadCulvertShapesFromTheFile()

        CreateCulvertStandardSizeNumberDataTable()
        ReadCulvertStandardSizeNumbersFromTheFile()

        CreateCulvertInletsDataTable()
        ReadCulvertInletsFromTheFile()

        CreateDesignQTailwaterDataTable()
        LinkDesignQTailwaterDataTabletoFormGrid()

        CreateGeneralDesignResultsDataTable()
        LinkGeneralCulvertResultsDataTableToFormGrid()

    End Sub
    ''' <summary>
    ''' Builds fifteen string columns in the order the results grid shows them.
    ''' AddItemToResultTableFromFileOpen writes cells by column index, so reordering these columns
    ''' changes where saved values land.
    ''' </summary>
    Public Sub CreateGeneralDesignResultsDataTable()

        GeneralDesignResultsDataTable = New DataTable("GeneralDesignResults")

        Dim newcol As DataColumn
        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "ReturnPeriod"
        ' The vbCrLf breaks make each header three lines tall, and
        ' LinkGeneralCulvertResultsDataTableToFormGrid copies these captions to the grid headers.
        newcol.Caption = "Return" & vbCrLf & "Period" & vbCrLf & "(years)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Q"
        ' A caption with only two text lines starts with vbCrLf, leaving its top line empty so its
        ' text lines up with the three-line headers.
        newcol.Caption = vbCrLf & "Q" & vbCrLf & "(cfs)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Tailwater"
        newcol.Caption = vbCrLf & "TW" & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "HeadwaterElevation"
        newcol.Caption = "HW" & vbCrLf & "Elev." & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "HeadwaterH"
        newcol.Caption = "HW" & vbCrLf & "H" & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "ExitVelocity"
        newcol.Caption = "Exit" & vbCrLf & "Vel." & vbCrLf & "(ft/s)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        'inlet and outlet control calcs
        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "InletControlHeadwaterElevation"
        newcol.Caption = "I.C. HW" & vbCrLf & "Elev." & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)


        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "InletControlHeadwaterH"
        newcol.Caption = "I.C." & vbCrLf & "H" & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "OutletControlHeadwaterElevation"
        newcol.Caption = "O.C. HW" & vbCrLf & "Elev." & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "OutletControlHeadwaterH"
        newcol.Caption = "O.C." & vbCrLf & "H" & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "InletControlExitVelocity"
        newcol.Caption = "Exit Vel." & vbCrLf & "I.C." & vbCrLf & "(ft/s)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "OutletControlExitVelocity"
        newcol.Caption = "Exit Vel." & vbCrLf & "O.C." & vbCrLf & "(ft/s)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "CriticalDepth"
        newcol.Caption = "Crit." & vbCrLf & "Depth" & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "NormalDepth"
        newcol.Caption = "Normal" & vbCrLf & "Depth" & vbCrLf & "(ft)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "HydraulicSlope"
        newcol.Caption = vbCrLf & "Hydraulic" & vbCrLf & "Slope"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        GeneralDesignResultsDataTable.Columns.Add(newcol)

    End Sub
    ''' <summary>
    ''' Returns one dimension, in feet, of standard size ssnum for culvert type cn. Each Find treats
    ''' ssnum as the primary key of that type's standard table; if no row matches, Find returns
    ''' Nothing and reading Item throws. sizenum is the 0-based size parameter index used by the
    ''' validation loop: for a box, 0 is width and 1 is height; pipes always return the diameter;
    ''' the three arch types map 0 to 4 onto SpanFt, RiseFt, BRFt, TRFt and CRFt. Any other cn or
    ''' sizenum returns 0.
    ''' </summary>
    Public Function GetStandardSizeFeet(cn As Integer, ssnum As Integer, sizenum As Integer) As Double
        Dim a As Double
        Dim myrow As DataRow

        ' Type numbers 1 to 6 pick the same six standard tables as GetStandardSizes and
        ' GetNumberOfStandardBarrels.
        Select Case cn
            Case 1
                myrow = StandardConcreteBoxSizesDT.Rows.Find(ssnum)
                Select Case sizenum
                    Case 0
                        a = CDbl(myrow.Item("WidthFt"))
                        Return a
                    Case 1
                        a = CDbl(myrow.Item("HeightFt"))
                        Return a
                End Select
            Case 2
                ' Round pipes have one size parameter, so sizenum is not read and every index gets
                ' the diameter.
                myrow = StandardConcretePipeSizesDT.Rows.Find(ssnum)
                a = CDbl(myrow.Item("PipeDiameterFeet"))
            Case 3
                myrow = StandardCorrugatedMetalPipeSizesDT.Rows.Find(ssnum)
                a = CDbl(myrow.Item("PipeDiameterFeet"))
            Case 4
                myrow = StandardConcretePipeArchSizesDT.Rows.Find(ssnum)
                Select Case sizenum
                    Case 0
                        a = CDbl(myrow.Item("SpanFt"))
                    Case 1
                        a = CDbl(myrow.Item("RiseFt"))
                    Case 2
                        a = CDbl(myrow.Item("BRFt"))
                    Case 3
                        a = CDbl(myrow.Item("TRFt"))
                    Case 4
                        a = CDbl(myrow.Item("CRFt"))
                End Select
            Case 5
                myrow = StandardSteelPipeArchSizesDT.Rows.Find(ssnum)
                Select Case sizenum
                    Case 0
                        a = CDbl(myrow.Item("SpanFt"))
                    Case 1
                        a = CDbl(myrow.Item("RiseFt"))
                    Case 2
                        a = CDbl(myrow.Item("BRFt"))
                    Case 3
                        a = CDbl(myrow.Item("TRFt"))
                    Case 4
                        a = CDbl(myrow.Item("CRFt"))
                End Select
            Case 6
                myrow = StandardSteelPipeArch2SizesDT.Rows.Find(ssnum)
                Select Case sizenum
                    Case 0
                        a = CDbl(myrow.Item("SpanFt"))
                    Case 1
                        a = CDbl(myrow.Item("RiseFt"))
                    Case 2
                        a = CDbl(myrow.Item("BRFt"))
                    Case 3
                        a = CDbl(myrow.Item("TRFt"))
                    Case 4
                        a = CDbl(myrow.Item("CRFt"))
                End Select

            ' An unknown type number leaves a at its default of 0, and the caller receives 0.
            Case Else

        End Select
        Return a
    End Function
    ''' <summary>
    ''' Uses the same lookup as GetStandardSizeFeet but reads the inch columns for the pipe and arch
    ''' types. Box sizes still come from the WidthFt and HeightFt columns.
    ''' </summary>
    Public Function GetStandardSizeDisplayUnits(cn As Integer, ssnum As Integer, sizenum As Integer) As Double
        Dim a As Double
        Dim myrow As DataRow

        Select Case cn
            Case 1
                myrow = StandardConcreteBoxSizesDT.Rows.Find(ssnum)
                Select Case sizenum
                    Case 0
                        a = CDbl(myrow.Item("WidthFt"))
                        Return a
                    Case 1
                        a = CDbl(myrow.Item("HeightFt"))
                        Return a
                End Select
            Case 2
                myrow = StandardConcretePipeSizesDT.Rows.Find(ssnum)
                a = CDbl(myrow.Item("PipeDiameterInches"))
            Case 3
                myrow = StandardCorrugatedMetalPipeSizesDT.Rows.Find(ssnum)
                a = CDbl(myrow.Item("PipeDiameterInches"))
            Case 4
                myrow = StandardConcretePipeArchSizesDT.Rows.Find(ssnum)
                Select Case sizenum
                    Case 0
                        a = CDbl(myrow.Item("NominalSpanInches"))
                    Case 1
                        a = CDbl(myrow.Item("NominalRiseInches"))
                    Case 2
                        a = CDbl(myrow.Item("BRInches"))
                    Case 3
                        a = CDbl(myrow.Item("TRInches"))
                    Case 4
                        a = CDbl(myrow.Item("CRInches"))
                End Select
            Case 5
                myrow = StandardSteelPipeArchSizesDT.Rows.Find(ssnum)
                Select Case sizenum
                    Case 0
                        a = CDbl(myrow.Item("NominalSpanInches"))
                    Case 1
                        a = CDbl(myrow.Item("NominalRiseInches"))
                    Case 2
                        a = CDbl(myrow.Item("BRInches"))
                    Case 3
                        a = CDbl(myrow.Item("TRInches"))
                    Case 4
                        a = CDbl(myrow.Item("CRInches"))
                End Select
            Case 6
                myrow = StandardSteelPipeArch2SizesDT.Rows.Find(ssnum)
                Select Case sizenum
                    Case 0
                        a = CDbl(myrow.Item("NominalSpanInches"))
                    Case 1
                        a = CDbl(myrow.Item("NominalRiseInches"))
                    Case 2
                        a = CDbl(myrow.Item("BRInches"))
                    Case 3
                        a = CDbl(myrow.Item("TRInches"))
                    Case 4
                        a = CDbl(myrow.Item("CRInches"))
                End Select

            Case Else

        End Select
        Return a
    End Function
    Public Sub ClearAllRowsFromDesignResultsDataTable()
        GeneralDesignResultsDataTable.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Binding lets the grid generate one column per DataTable column in the same order, which is
    ''' why grid column i can take its header from table column i.
    ''' </summary>
    Public Sub LinkGeneralCulvertResultsDataTableToFormGrid()
        Dim i As Integer
        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmGeneralDesign1.dgvGeneralCulvertResults.Handle
        frmGeneralDesign1.dgvGeneralCulvertResults.DataSource = GeneralDesignResultsDataTable

        For i = 0 To GeneralDesignResultsDataTable.Columns.Count - 1
            ' Header text, fixed order and centred alignment are set after binding, because the
            ' columns only exist once DataSource is assigned.
            frmGeneralDesign1.dgvGeneralCulvertResults.Columns(i).HeaderText = GeneralDesignResultsDataTable.Columns(i).Caption ' set the header
            frmGeneralDesign1.dgvGeneralCulvertResults.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable ' disable sorting
            frmGeneralDesign1.dgvGeneralCulvertResults.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter ' align text to center
            frmGeneralDesign1.dgvGeneralCulvertResults.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next i

    End Sub
    ''' <summary>
    ''' Binds the design-Q table to dgvDesignQTW and styles its columns the same way as the results
    ''' grid.
    ''' </summary>
    Public Sub LinkDesignQTailwaterDataTabletoFormGrid()
        Dim i As Integer

        ' Mono's DataGridView throws in CalculateColumnCellWidth when it binds an AllCells grid
        ' that shows the new-row line (here, and again when its handle is made), so the table is
        ' bound and the handle made with autosize off.
        frmGeneralDesign1.dgvDesignQTW.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        frmGeneralDesign1.dgvDesignQTW.DataSource = DesignQTailwaterDT
        Dim gridHandle As IntPtr = frmGeneralDesign1.dgvDesignQTW.Handle
        ' AllCells is turned back on only after the handle exists, so later edits still resize
        ' columns to fit their content.
        frmGeneralDesign1.dgvDesignQTW.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        ' The loop matches grid column i to table column i, which holds because the grid generated
        ' its columns from this table.
        For i = 0 To DesignQTailwaterDT.Columns.Count - 1
            frmGeneralDesign1.dgvDesignQTW.Columns(i).HeaderText = DesignQTailwaterDT.Columns(i).Caption ' set the header
            frmGeneralDesign1.dgvDesignQTW.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable ' disable sorting
            frmGeneralDesign1.dgvDesignQTW.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter ' align text to center
            frmGeneralDesign1.dgvDesignQTW.Columns(i).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next i


    End Sub
    Public Sub ClearAllRowsFromDesignQTailwaterDataTable()

        DesignQTailwaterDT.Rows.Clear()

    End Sub
    ''' <summary>
    ''' Use is a non-null Boolean that defaults to False, so a row added from the grid starts
    ''' unchecked. The column order Use, ReturnPeriod, DesignQ, TailwaterDepth is what
    ''' AddItemToDesignQTableFromFileOpen addresses by number.
    ''' </summary>
    Public Sub CreateDesignQTailwaterDataTable()

        DesignQTailwaterDT = New DataTable("DesignQTailwater")
        Dim newcol As DataColumn
        newcol = New DataColumn
        newcol.AllowDBNull = False
        newcol.ColumnName = "Use"
        newcol.Caption = vbCrLf & "Use"
        newcol.DataType = Type.GetType("System.Boolean")
        newcol.DefaultValue = CObj(False)
        DesignQTailwaterDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "ReturnPeriod"
        newcol.Caption = "Return Period" & vbCrLf & "(years)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        DesignQTailwaterDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "DesignQ"
        newcol.Caption = "Design Q" & vbCrLf & "(cfs)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        DesignQTailwaterDT.Columns.Add(newcol)


        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "TailwaterDepth"
        newcol.Caption = "TW Depth" & vbCrLf & "(feet)"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        DesignQTailwaterDT.Columns.Add(newcol)

    End Sub

    ''' <summary>
    ''' The columns are in the same order as the fields of each record in the types resource,
    ''' because ReadCulvertTypesFromTheFile stores field i in column i. The DataTable converts each
    ''' string field to the column's Int32 or Double type as it is stored.
    ''' </summary>
    Public Sub CreateCulvertTypesDataTable()

        CulvertTypesDT = New DataTable("GeneralDesignCulvertTypes")
        CulvertTypesDT.Locale = System.Globalization.CultureInfo.InvariantCulture

        ' Create the typed columns in the DataTable.
        Dim DataCol(0) As DataColumn

        Dim newcol As DataColumn
        newcol = New DataColumn
        newcol.AllowDBNull = False
        newcol.ColumnName = "IDNum"
        newcol.Caption = "IDNum"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertTypesDT.Columns.Add(newcol)
        ' Saved so it can become the primary key; every Rows.Find(cn) on this table depends on
        ' IDNum being that key.
        DataCol(0) = newcol


        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "CulvertShortLabel"
        newcol.Caption = "CulvertShortLabel"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "CulvertLongLabel"
        newcol.Caption = "CulvertLongLabel"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "DefaultManningN"
        newcol.Caption = "DefaultManningN"
        newcol.DataType = Type.GetType("System.Double")
        newcol.DefaultValue = CObj(0)
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "ShapeNum"
        newcol.Caption = "ShapeNum"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertTypesDT.Columns.Add(newcol)


        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "EVTAZOStandardSizeNum"
        newcol.Caption = "EVTAZOStandardSizeNum"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "DisplayUnits"
        newcol.Caption = "DisplayUnits"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "NumSizeParameters"
        newcol.Caption = "NumSizeParameters"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Size1Text"
        newcol.Caption = "Size1Text"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Size2Text"
        newcol.Caption = "Size2Text"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Size3Text"
        newcol.Caption = "Size3Text"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Size4Text"
        newcol.Caption = "Size4Text"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Size5Text"
        newcol.Caption = "Size5Text"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "UserSizeNotes"
        newcol.Caption = "UserSizeNotes"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "StandardSizeNotes"
        newcol.Caption = "StandardSizeNotes"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertTypesDT.Columns.Add(newcol)

        'make IDNum primary key of table
        CulvertTypesDT.PrimaryKey = DataCol

    End Sub
    ''' <summary>
    ''' Maps an inlet number saved under the earlier numbering to the current InletID by filtering
    ''' on InletIDOld. If several rows share the old number, the first row Select returns is used.
    ''' If none match, indexing element 0 throws.
    ''' </summary>
    Public Function GetNewInletIDNumFromOldInletIDNum(OldInletNum As Integer) As Integer
        Dim MyInletRow() As DataRow
        Dim a As Integer

        MyInletRow = CulvertInletsDT.Select("InletIDOld = " & CStr(OldInletNum))
        a = CInt(MyInletRow(0).Item("InletID"))
        Return a

    End Function
    ''' <summary>
    ''' Reads the embedded resource line by line. Blank lines are skipped without being counted, and
    ''' the first two non-blank lines are treated as headings. Every later line is split on
    ''' semicolons, and field i goes into column i. A record with more fields than columns throws on
    ''' Item, while a shorter record leaves the remaining columns at their defaults.
    ''' </summary>
    Public Sub ReadCulvertTypesFromTheFile()
        Dim sr As StreamReader
        Dim assembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        ' GetManifestResourceStream returns Nothing when the name matches no embedded resource,
        ' and the StreamReader constructor then throws.
        sr = New StreamReader(assembly.GetManifestResourceStream("ICHB1.NORNETIAGeneralDesignCulvertTypes.txt"))

        Dim str1 As String = ""
        Dim str() As String
        Dim recordNum As Integer = 0
        Dim i As Integer = 0
        Dim myrow As DataRow


        Do
            str1 = sr.ReadLine
            ' ReadLine returns Nothing only at the end of the stream, which is the loop's one
            ' exit.
            If str1 Is Nothing Then
                Exit Do
            End If
            str1 = str1.Trim
            ' A line that trims to empty falls through to the loop end without raising recordNum,
            ' so blank lines never count toward the two heading lines.
            If str1 = "" Then

            Else
                recordNum = recordNum + 1
                ' The GoTo jumps to the end of the loop body and works like Continue for the two
                ' heading records.
                If recordNum <= 2 Then GoTo NextTable1
                str = str1.Split(New Char() {CChar(";")}) ' for semicolon delimited data
                myrow = CulvertTypesDT.NewRow
                For i = 0 To UBound(str)
                    ' Each field is stored untrimmed, so spaces around a semicolon stay in string
                    ' columns, and numeric columns must be able to convert the text as it is.
                    myrow.Item(i) = str(i)
                Next i
                CulvertTypesDT.Rows.Add(myrow)
            End If
NextTable1:
        Loop
        sr.Close()
    End Sub


    ''' <summary>
    ''' Two columns, ShapeNum and Description, in resource field order, with no primary key.
    ''' </summary>
    Public Sub CreateCulvertShapesDataTable()

        CulvertShapesDT = New DataTable("GeneralCulvertShapes")
        CulvertShapesDT.Locale = System.Globalization.CultureInfo.InvariantCulture

        Dim newcol As DataColumn

        newcol = New DataColumn
        newcol.AllowDBNull = False
        newcol.ColumnName = "ShapeNum"
        newcol.Caption = "ShapeNum"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertShapesDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Description"
        newcol.Caption = "Description"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertShapesDT.Columns.Add(newcol)

    End Sub

    ''' <summary>
    ''' Follows the same record rules as ReadCulvertTypesFromTheFile: two heading lines, blank lines
    ''' ignored, semicolon fields stored by position.
    ''' </summary>
    Public Sub ReadCulvertShapesFromTheFile()
        Dim sr As StreamReader
        Dim assembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        sr = New StreamReader(assembly.GetManifestResourceStream("ICHB1.NORNETIAGeneralCulvertShapes.txt"))

        Dim str1 As String = ""
        Dim str() As String
        Dim recordNum As Integer = 0
        Dim i As Integer = 0
        Dim myrow As DataRow

        Do
            str1 = sr.ReadLine
            If str1 Is Nothing Then
                Exit Do
            End If
            str1 = str1.Trim
            If str1 = "" Then

            Else
                recordNum = recordNum + 1
                If recordNum <= 2 Then GoTo NextTable2
                str = str1.Split(New Char() {CChar(";")}) ' for semicolon delimited data
                myrow = CulvertShapesDT.NewRow
                For i = 0 To UBound(str)
                    myrow.Item(i) = str(i)
                Next i
                CulvertShapesDT.Rows.Add(myrow)
            End If
NextTable2:
        Loop
        sr.Close()
    End Sub

    ''' <summary>
    ''' Three columns in resource field order, with no primary key.
    ''' </summary>
    Public Sub CreateCulvertStandardSizeNumberDataTable()

        CulvertStandardSizeNumberDT = New DataTable("GeneralCulvertStandardSizeNumber")
        CulvertStandardSizeNumberDT.Locale = System.Globalization.CultureInfo.InvariantCulture


        Dim newcol As DataColumn
        newcol = New DataColumn
        newcol.AllowDBNull = False
        newcol.ColumnName = "IDSizeNum"
        newcol.Caption = "IDSizeNum"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertStandardSizeNumberDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = False
        newcol.ColumnName = "EVTAZOStandardNum"
        newcol.Caption = "EVTAZOStandardNum"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertStandardSizeNumberDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Description"
        newcol.Caption = "Description"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertStandardSizeNumberDT.Columns.Add(newcol)

    End Sub
    ''' <summary>
    ''' Uses the same two-heading, semicolon, by-position reading as the other resource readers.
    ''' </summary>
    Public Sub ReadCulvertStandardSizeNumbersFromTheFile()
        Dim sr As StreamReader
        Dim assembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        sr = New StreamReader(assembly.GetManifestResourceStream("ICHB1.NORNETIAGeneralCulvertStandardSizeNumber.txt"))


        Dim str1 As String = ""
        Dim str() As String
        Dim recordNum As Integer = 0
        Dim i As Integer = 0
        Dim myrow As DataRow


        Do
            str1 = sr.ReadLine
            If str1 Is Nothing Then
                Exit Do
            End If
            str1 = str1.Trim
            If str1 = "" Then

            Else
                recordNum = recordNum + 1
                If recordNum <= 2 Then GoTo NextTable3
                str = str1.Split(New Char() {CChar(";")}) ' for semicolon delimited data
                myrow = CulvertStandardSizeNumberDT.NewRow
                For i = 0 To UBound(str)
                    myrow.Item(i) = str(i)
                Next i
                CulvertStandardSizeNumberDT.Rows.Add(myrow)
            End If
NextTable3:
        Loop
        sr.Close()
    End Sub


    'Create Culvert Inlets datatable with collection of inlets for each culvert type 
    Public Sub CreateCulvertInletsDataTable()
        ' Twelve columns in resource field order. The last, Mitered, is Boolean and is filled
        ' separately by ReadCulvertInletsFromTheFile from an integer field.
        Dim newcol As DataColumn

        CulvertInletsDT = New DataTable("GeneralDesignCulvertInlets")
        CulvertInletsDT.Locale = System.Globalization.CultureInfo.InvariantCulture

        ' Create the typed columns in the DataTable.
        Dim DataCol(1) As DataColumn
        newcol = New DataColumn
        newcol.AllowDBNull = False
        newcol.ColumnName = "CulvertID"
        newcol.Caption = "CulvertID"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)
        ' First half of the composite key, so each culvert type has its own set of inlet numbers.
        DataCol(0) = newcol

        newcol = New DataColumn
        newcol.AllowDBNull = False
        newcol.ColumnName = "InletID"
        newcol.Caption = "InletID"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)
        ' With CulvertID, this makes the pair unique: one InletID may appear under several culvert
        ' types but only once within a type.
        DataCol(1) = newcol

        newcol = New DataColumn
        newcol.AllowDBNull = False
        newcol.ColumnName = "InletIDOld"
        newcol.Caption = "InletIDOld"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "HDS5ChartScale"
        newcol.Caption = "HDS5ChartScale"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Description"
        newcol.Caption = "Description"
        newcol.DataType = Type.GetType("System.String")
        newcol.DefaultValue = CObj("")
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "UnSubEqNum"
        newcol.Caption = "UnSubEqNum"
        newcol.DataType = Type.GetType("System.Int32")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "UnSub_K"
        newcol.Caption = "UnSub_K"
        newcol.DataType = Type.GetType("System.Double")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "UnSub_M"
        newcol.Caption = "UnSub_M"
        newcol.DataType = Type.GetType("System.Double")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Sub_c"
        newcol.Caption = "Sub_c"
        newcol.DataType = Type.GetType("System.Double")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Sub_Y"
        newcol.Caption = "Sub_Y"
        newcol.DataType = Type.GetType("System.Double")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Ke"
        newcol.Caption = "Ke"
        newcol.DataType = Type.GetType("System.Double")
        newcol.DefaultValue = CObj(0)
        CulvertInletsDT.Columns.Add(newcol)

        newcol = New DataColumn
        newcol.AllowDBNull = True
        newcol.ColumnName = "Mitered"
        newcol.Caption = "Mitered"
        newcol.DataType = Type.GetType("System.Boolean")
        newcol.DefaultValue = CObj(False)
        CulvertInletsDT.Columns.Add(newcol)

        'make CulvertID and InletID primary key of table
        CulvertInletsDT.PrimaryKey = DataCol

    End Sub
    ''' <summary>
    ''' Works like the other readers except for the last field of each record. Every field before
    ''' the last is stored by position. The last is parsed as an integer and turned into a Boolean,
    ''' so 0 gives False and any other integer gives True. Text that is not an integer throws.
    ''' </summary>
    Public Sub ReadCulvertInletsFromTheFile()
        Dim sr As StreamReader
        Dim assembly As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        sr = New StreamReader(assembly.GetManifestResourceStream("ICHB1.NORNETIAGeneralCulvertInlets.txt"))

        Dim str1 As String = ""

        Dim str() As String
        Dim recordNum As Integer = 0
        Dim myrow As DataRow
        Dim ln As Integer = 0
        Dim i As Integer = 0

        Do
            str1 = sr.ReadLine
            If str1 Is Nothing Then
                Exit Do
            End If
            str1 = str1.Trim
            If str1 = "" Then

            Else
                recordNum = recordNum + 1
                If recordNum <= 2 Then GoTo NextInletRow
                str = str1.Split(New Char() {CChar(";")}) ' for semicolon delimited data
                myrow = CulvertInletsDT.NewRow
                ' ln is the index of the last field, so the loop below stops one field short of
                ' it.
                ln = UBound(str)
                For i = 0 To ln - 1
                    myrow.Item(i) = str(i)
                Next i
                ' The converted last field lands in column ln, which is Mitered only when the
                ' record has exactly twelve fields.
                myrow.Item(ln) = Convert.ToBoolean(Convert.ToInt32(str(ln).Trim))

                CulvertInletsDT.Rows.Add(myrow)
            End If
NextInletRow:
        Loop
        sr.Close()
    End Sub

    ''' <summary>
    ''' Returns every inlet row whose CulvertID equals cn, using a filter expression; an empty array
    ''' means the type has no inlets.
    ''' </summary>
    Public Function InletsForACulverType(cn As Integer) As DataRow()
        Dim MyInletRows() As DataRow

        MyInletRows = CulvertInletsDT.Select("CulvertID = " & CStr(cn))
        Return MyInletRows

    End Function

    ''' <summary>
    ''' Returns Nothing when cn is not an IDNum in the table.
    ''' </summary>
    Public Function GetCulvertTypesDataRow(cn As Integer) As DataRow
        Dim a As DataRow

        a = CulvertTypesDT.Rows.Find(cn)
        Return a
    End Function
    ''' <summary>
    ''' CStr formats the stored Double as text. A cn that is not in the table makes Find return
    ''' Nothing, and reading Item then throws.
    ''' </summary>
    Public Function DefaultManningNForACulvertType(cn As Integer) As String
        Dim a As String
        a = CStr(CulvertTypesDT.Rows.Find(cn).Item("DefaultManningN"))
        Return a
    End Function
    ''' <summary>
    ''' Reads the shape number that ComputeCulvertHydraulicsForADesignQ uses to choose circular, box
    ''' or pipe-arch geometry.
    ''' </summary>
    Public Function GetCulvertShapeNumber(cn As Integer) As Integer
        Dim ShapeNumb As Integer

        ShapeNumb = CInt(CulvertTypesDT.Rows.Find(cn).Item("ShapeNum"))
        Return ShapeNumb

    End Function
    ''' <summary>
    ''' The returned value is compared with 1 in the validation routine to decide whether typed
    ''' sizes are in inches.
    ''' </summary>
    Public Function GetCulvertDisplayUnitsNum(cn As Integer) As Integer
        Dim a As Integer
        a = CInt(CulvertTypesDT.Rows.Find(cn).Item("DisplayUnits"))
        Return a
    End Function
    ''' <summary>
    ''' Finds the inlet row by the (cn, inlet) key pair and returns Ke as text. A pair that is not
    ''' in the table throws when Item is read.
    ''' </summary>
    Public Function KeValueForInlet(cn As Integer, inlet As Integer) As String
        Dim strKe As String
        Dim myValues(1) As Object
        Dim myrow As DataRow

        myValues(0) = cn
        myValues(1) = inlet
        myrow = CulvertInletsDT.Rows.Find(myValues)
        strKe = myrow.Item("Ke").ToString

        Return strKe
    End Function
    ''' <summary>
    ''' Lists the GeneralDesignSizes text of each standard row of type ct, in row order. An unknown
    ''' ct returns an empty list.
    ''' </summary>
    Public Function GetStandardSizes(ct As Integer) As List(Of String)
        Dim a As New List(Of String)

        Select Case ct
            Case 1
                For Each currentRow As DataRow In StandardConcreteBoxSizesDT.Rows
                    a.Add(CStr(currentRow.Item("GeneralDesignSizes")))
                Next
            Case 2
                For Each currentRow As DataRow In StandardConcretePipeSizesDT.Rows
                    a.Add(CStr(currentRow.Item("GeneralDesignSizes")))
                Next
            Case 3
                For Each currentRow As DataRow In StandardCorrugatedMetalPipeSizesDT.Rows
                    a.Add(CStr(currentRow.Item("GeneralDesignSizes")))
                Next
            Case 4
                For Each currentRow As DataRow In StandardConcretePipeArchSizesDT.Rows
                    a.Add(CStr(currentRow.Item("GeneralDesignSizes")))
                Next
            Case 5
                For Each currentRow As DataRow In StandardSteelPipeArchSizesDT.Rows
                    a.Add(CStr(currentRow.Item("GeneralDesignSizes")))
                Next
            Case 6
                For Each currentRow As DataRow In StandardSteelPipeArch2SizesDT.Rows
                    a.Add(CStr(currentRow.Item("GeneralDesignSizes")))
                Next

        End Select

        Return a
    End Function

    ''' <summary>
    ''' Checks the design inputs in a fixed order and stops at the first failure, setting IsError
    ''' and a message. On success, myGeneralCulvertDesign holds every input that
    ''' ComputeGeneralCulvertDesignResults reads. A new GeneralCulvertDesign is assigned before any
    ''' check, so a failed call leaves a new, partly filled object in the shared field.
    ''' </summary>
    Public Sub CheckThatGeneralCulvertDesignDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)


        IsError = False
        ErrorMessage = ""

        myGeneralCulvertDesign = New GeneralCulvertDesign

        Dim bValue As String = ""
        Dim valueErrorMessage As String = ""
        Dim tempstr As String = ""
        Dim dValue As Double = 0.0#

        'valid data test

        For Each currentRow As DataRow In DesignQTailwaterDT.Rows
            ' Rows with a blank Design Q are skipped here and removed below. A non-blank Q must be
            ' a number above 0, and its tailwater, if given, must be 0 or more.
            bValue = currentRow.Item("DesignQ").ToString.Trim
            If bValue <> "" Then
                valueErrorMessage = ""
                tempstr = ""
                If Not IsValidDouble("Design Q", bValue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                    ErrorMessage = "Error in Design Q: " & valueErrorMessage
                    IsError = True
                    Return
                End If
                bValue = currentRow.Item("TailWaterDepth").ToString.Trim
                If bValue <> "" Then
                    valueErrorMessage = ""
                    tempstr = ""
                    If Not IsValidDouble("TW Depth", bValue, LBBoundsType.GreaterThanOrEqual, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                        ErrorMessage = "Error in TW Depth: " & valueErrorMessage
                        IsError = True
                        Return
                    End If
                Else
                    currentRow.Item("TailWaterDepth") = "0.00"
                End If
            End If
        Next

        ' Removes blank-Q rows, so every row still in the table has a Q and a tailwater that
        ' passed the checks above.
        DeleteDesignQRowsNotNeeded()

        'Check that at least one Q have is selected to design
        Dim AtLeastOneCheckedFlag As Boolean = False

        ' After the removal, a table that held only blank rows counts as empty.
        If DesignQTailwaterDT.Rows.Count < 1 Then
            IsError = True
            ErrorMessage = "There are no Design Q values."
            Return
        End If

        Dim myNewDesignQTailWater As DesignQTailwater
        ' Every remaining row is copied, checked or not; ComputeGeneralCulvertDesignResults later
        ' keeps only entries with Use set.
        For Each currentRow As DataRow In DesignQTailwaterDT.Rows
            myNewDesignQTailWater = New DesignQTailwater
            myNewDesignQTailWater.DesignQ = Convert.ToDouble(currentRow.Item("DesignQ").ToString.Trim)
            myNewDesignQTailWater.Tailwater = Convert.ToDouble(currentRow.Item("TailwaterDepth").ToString.Trim)
            myNewDesignQTailWater.ReturnPeriod = currentRow.Item("ReturnPeriod").ToString.Trim
            myNewDesignQTailWater.Use = CBool(currentRow.Item("Use"))
            If myNewDesignQTailWater.Use = True Then AtLeastOneCheckedFlag = True
            myGeneralCulvertDesign.DesignQTailWaters.Add(myNewDesignQTailWater)
        Next
        If AtLeastOneCheckedFlag = False Then
            IsError = True
            ErrorMessage = "No Design Q value has Use checked."
            Return
        End If

        'Manning N open form
        bValue = frmGeneralDesign1.txtManningN.Text.Trim
        valueErrorMessage = ""
        tempstr = ""
        ' The lower bound is GreaterThan, so a Manning n of exactly 0 is rejected along with
        ' negative values.
        If Not IsValidDouble("Manning n", bValue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
            ErrorMessage = "Error in Manning n: " & valueErrorMessage
            IsError = True
            Return
        End If
        myGeneralCulvertDesign.ManningN = dValue

        'Ke
        bValue = frmGeneralDesign1.txtKe.Text.Trim
        valueErrorMessage = ""
        tempstr = ""
        ' Ke also uses GreaterThan, so 0 is rejected.
        If Not IsValidDouble("Ke", bValue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
            ErrorMessage = "Error in Ke: " & valueErrorMessage
            IsError = True
            Return
        End If
        myGeneralCulvertDesign.Ke = dValue


        'Inlet INvert Elevation 
        bValue = frmGeneralDesign1.txtInletInvertElevation.Text.Trim
        valueErrorMessage = ""
        tempstr = ""
        ' The invert elevations have no bounds in either direction, so negative elevations are
        ' accepted.
        If Not IsValidDouble("Inlet Invert Elevation", bValue, LBBoundsType.NoLBound, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
            ErrorMessage = "Error in Inlet Invert Elevation: " & valueErrorMessage
            IsError = True
            Return
        End If
        myGeneralCulvertDesign.InletInvertElevation = dValue
        bValue = frmGeneralDesign1.txtOutletInvertElevation.Text.Trim
        valueErrorMessage = ""
        tempstr = ""
        If Not IsValidDouble("Outlet Invert Elevation", bValue, LBBoundsType.NoLBound, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
            ErrorMessage = "Error in Outlet Invert Elevation: " & valueErrorMessage
            IsError = True
            Return
        End If
        myGeneralCulvertDesign.OutletInvertElevation = dValue

        'Culvert Barrel Length 
        bValue = frmGeneralDesign1.txtCulvertBarrelLength.Text.Trim
        valueErrorMessage = ""
        tempstr = ""
        ' A length above 0 also keeps the slope division in ComputeCulvertHydraulicsForADesignQ
        ' from dividing by zero.
        If Not IsValidDouble("Culvert Barrel Length", bValue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
            ErrorMessage = "Error in Culvert Barrel Length: " & valueErrorMessage
            IsError = True
            Return
        End If
        myGeneralCulvertDesign.CulvertBarrelLength = dValue

        'Allowable Headwater Elevation
        bValue = frmGeneralDesign1.txtAllowableHeadwaterElevation.Text.Trim
        ' The allowable headwater is optional. When given, it must be any number strictly above
        ' the inlet invert.
        If bValue <> "" Then
            valueErrorMessage = ""
            tempstr = ""
            If Not IsValidDouble("Allowable Headwater Elevation", bValue, LBBoundsType.NoLBound, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                ErrorMessage = "Error in Allowable Headwater Elevation: " & valueErrorMessage
                IsError = True
                Return
            End If
            myGeneralCulvertDesign.AllowableHeadWaterElevation = dValue
            If myGeneralCulvertDesign.AllowableHeadWaterElevation <= myGeneralCulvertDesign.InletInvertElevation Then
                ErrorMessage = "If an Allowable Headwater Elevation value is entered it must be larger than the Inlet Invert Elevation."
                IsError = True
                Return
            End If

        Else
            myGeneralCulvertDesign.AllowableHeadWaterElevation = -1.0 'the flag to indicate that there is none
        End If

        ' Combo indexes are 0-based and table keys are 1-based, so the combos must list culvert
        ' types, inlets and standard sizes in key order. A combo with nothing selected (index -1)
        ' gives 0.
        myGeneralCulvertDesign.CulvertType = frmGeneralDesign1.cmboCulvertType.SelectedIndex + 1
        myGeneralCulvertDesign.InletType = frmGeneralDesign1.cmboInletType.SelectedIndex + 1


        myGeneralCulvertDesign.NumManualBarrels = frmGeneralDesign1.cmboNumberOfBarrels.SelectedIndex + 1
        myGeneralCulvertDesign.NORNETIAStandardSize = frmGeneralDesign1.cmboEVTAZOStandardSizes.SelectedIndex + 1

        'manual sizes, need 5 slots to load
        Dim sz As ManualSize
        ' All five slots are always filled from the five text boxes, even when the culvert type
        ' uses fewer, so ManualSizes(0) to ManualSizes(4) always exist.
        sz = New ManualSize
        sz.ManualSizeStr = frmGeneralDesign1.txtSize1.Text.Trim
        sz.ManualSizeLabel = frmGeneralDesign1.lblSize1.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(sz)

        sz = New ManualSize
        sz.ManualSizeStr = frmGeneralDesign1.txtSize2.Text.Trim
        sz.ManualSizeLabel = frmGeneralDesign1.lblSize2.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(sz)

        sz = New ManualSize
        sz.ManualSizeStr = frmGeneralDesign1.txtSize3.Text.Trim
        sz.ManualSizeLabel = frmGeneralDesign1.lblSize3.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(sz)

        sz = New ManualSize
        sz.ManualSizeStr = frmGeneralDesign1.txtSize4.Text.Trim
        sz.ManualSizeLabel = frmGeneralDesign1.lblSize4.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(sz)

        sz = New ManualSize
        sz.ManualSizeStr = frmGeneralDesign1.txtSize5.Text.Trim
        sz.ManualSizeLabel = frmGeneralDesign1.lblSize5.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(sz)


        ' The radio button decides whether sizes come from the standard tables or from the typed
        ' boxes.
        If frmGeneralDesign1.radbtnStandardSize.Checked = True Then
            myGeneralCulvertDesign.UseNORNETIAStandardSize = True
        Else
            myGeneralCulvertDesign.UseNORNETIAStandardSize = False
        End If

        'at this point I will have the culvert type number, get the culvert data row from culverttypes table.
        Dim mycRow As DataRow
        ' If the culvert type is not in the table, this returns Nothing and the next line throws.
        mycRow = GetCulvertTypesDataRow(myGeneralCulvertDesign.CulvertType)
        myGeneralCulvertDesign.NumManualSizes = CInt(mycRow.Item("NumSizeParameters"))

        Dim displayUnitsConversion As Double = 1.0
        ' Display units of 1 mean sizes are typed in inches. For example, a typed 36 becomes 36 /
        ' 12 = 3 ft in the manual loop below. Any other value leaves typed sizes in feet.
        If GetCulvertDisplayUnitsNum(myGeneralCulvertDesign.CulvertType) = 1 Then displayUnitsConversion = 12.0

        Dim i As Integer = 0

        ' Standard sizes skip the manual-size checks entirely, and the typed text is ignored.
        If myGeneralCulvertDesign.UseNORNETIAStandardSize Then

            ' Slot i takes dimension i in feet from the standard table, with the slot index used
            ' as sizenum; e.g. a box fills slot 0 with width and slot 1 with height.
            For i = 0 To myGeneralCulvertDesign.NumManualSizes - 1
                myGeneralCulvertDesign.ManualSizes(i).a = GetStandardSizeFeet(myGeneralCulvertDesign.CulvertType, myGeneralCulvertDesign.NORNETIAStandardSize, i)
            Next
            Return

        End If

        ' Only the first NumManualSizes boxes are checked; any later boxes may hold any text.
        For i = 0 To myGeneralCulvertDesign.NumManualSizes - 1
            With myGeneralCulvertDesign.ManualSizes(i)
                valueErrorMessage = ""
                tempstr = ""

                bValue = .ManualSizeStr
                ' The slot's label text is passed as the field name, so the error message names
                ' the size box that failed.
                If Not IsValidDouble(.ManualSizeLabel, bValue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                    ErrorMessage = "Error in manual size: " & valueErrorMessage
                    IsError = True
                    Return
                End If
                ' The stored value is always in feet, whichever units were typed.
                .a = dValue / displayUnitsConversion

            End With
        Next i


    End Sub

    ''' <summary>
    ''' Deletes every design-Q row whose Q text is blank. Delete removes a newly added row from the
    ''' collection, which shifts the indexes of later rows, so after each deletion the scan restarts
    ''' from the top. The routine ends after a full pass that finds no blank row.
    ''' </summary>
    Public Sub DeleteDesignQRowsNotNeeded()
        Dim i As Integer = 0
        Dim tmpstr As String
Top:
        For i = 0 To DesignQTailwaterDT.Rows.Count - 1
            tmpstr = CStr(DesignQTailwaterDT.Rows.Item(i).Item("DesignQ").ToString.Trim)
            If tmpstr = "" Then
                DesignQTailwaterDT.Rows.Item(i).Delete()
                GoTo Top
            End If
        Next i

    End Sub

    ''' <summary>
    ''' A lighter check that runs before the tailwater calculation. Only Design Q values are
    ''' validated, blank rows are removed, and TailWatersFromDesignQs gets one entry per remaining
    ''' row with tailwater 0, in row order.
    ''' </summary>
    Public Sub CheckThatQDataForTailWaterCalcsIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)

        IsError = False
        ErrorMessage = ""

        TailWatersFromDesignQs = New List(Of DesignQTailwater)

        Dim bValue As String = ""
        Dim valueErrorMessage As String = ""
        Dim tempstr As String = ""
        Dim dValue As Double = 0.0#

        'valid data test

        For Each currentRow As DataRow In DesignQTailwaterDT.Rows
            bValue = currentRow.Item("DesignQ").ToString.Trim
            If bValue <> "" Then
                valueErrorMessage = ""
                tempstr = ""
                If Not IsValidDouble("Design Q", bValue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                    ErrorMessage = "Error in Design Q: " & valueErrorMessage
                    IsError = True
                    Return
                End If
            End If
        Next

        DeleteDesignQRowsNotNeeded()

        ' If every row was blank, the table is now empty and the call fails with a message.
        If DesignQTailwaterDT.Rows.Count < 1 Then
            IsError = True
            ErrorMessage = "There are no Design Q values."
            Return
        End If

        Dim mydq As DesignQTailwater
        For Each currentRow As DataRow In DesignQTailwaterDT.Rows
            mydq = New DesignQTailwater
            ' Only rows that survived the Q check remain, so this parse has validated text to
            ' read.
            mydq.DesignQ = Convert.ToDouble(currentRow.Item("DesignQ").ToString.Trim)
            mydq.Tailwater = 0.0#
            mydq.Use = CBool(currentRow.Item("Use"))
            TailWatersFromDesignQs.Add(mydq)
        Next

    End Sub
    ''' <summary>
    ''' Solves each design Q against TailWaterCrossSectionData1, passing the entry's Tailwater field
    ''' to receive the result. It then copies each entry's Tailwater into the table row at the same
    ''' position, formatted to two decimals. The flow area and flag outputs are not used. The rows
    ''' must not be added, removed or reordered between CheckThatQDataForTailWaterCalcsIsValid and
    ''' this call.
    ''' </summary>
    Public Sub ComputeTailwaterDepthsForDesignQs()
        Dim myFlag As Integer
        Dim myFlowArea As Double
        For Each currentDesignQTW As DesignQTailwater In TailWatersFromDesignQs
            TailWaterCrossSectionData1.ComputeElevationGivenQ(currentDesignQTW.DesignQ, myFlowArea, currentDesignQTW.Tailwater, myFlag)
        Next

        Dim i As Integer = 0
        ' i moves through TailWatersFromDesignQs in step with the table rows, pairing the nth
        ' entry with the nth row.
        For Each currentRowOfDesignQTWDataTable As DataRow In DesignQTailwaterDT.Rows
            Dim myDesignQTW As DesignQTailwater = TailWatersFromDesignQs(i)
            currentRowOfDesignQTWDataTable.Item("TailwaterDepth") = myDesignQTW.Tailwater.ToString("N2")
            i = i + 1
        Next

    End Sub
    ''' <summary>
    ''' The barrel count is NumberOfBarrels from the standard table when a standard size is used,
    ''' and otherwise the number chosen on the form. Each used design Q is split evenly across the
    ''' barrels; for example, 300 cfs over 3 barrels gives 100 cfs per barrel, and only that
    ''' per-barrel flow enters the hydraulics. Results are appended to GeneralDesignResults, which
    ''' this routine does not clear, so a validation call must come first to start from an empty
    ''' list.
    ''' </summary>
    Public Sub ComputeGeneralCulvertDesignResults()


        If myGeneralCulvertDesign.UseNORNETIAStandardSize Then
            myGeneralCulvertDesign.NumDesignBarrels = GetNumberOfStandardBarrels(myGeneralCulvertDesign.CulvertType, myGeneralCulvertDesign.NORNETIAStandardSize)
        Else
            myGeneralCulvertDesign.NumDesignBarrels = myGeneralCulvertDesign.NumManualBarrels
        End If

        Dim myGenDesignResults As GeneralDesignResult
        For Each RowDesignQ As DesignQTailwater In myGeneralCulvertDesign.DesignQTailWaters
            If RowDesignQ.Use Then
                myGenDesignResults = New GeneralDesignResult
                myGenDesignResults.DesignQ = RowDesignQ.DesignQ
                myGenDesignResults.ReturnPeriod = RowDesignQ.ReturnPeriod
                myGenDesignResults.Tailwater = RowDesignQ.Tailwater
                myGenDesignResults.DesignQPerBarrel = myGenDesignResults.DesignQ / myGeneralCulvertDesign.NumDesignBarrels
                myGeneralCulvertDesign.GeneralDesignResults.Add(myGenDesignResults)
            End If
        Next

        ' Each result is filled in place, and the results keep the order of the used design-Q
        ' rows.
        For Each mydq As GeneralDesignResult In myGeneralCulvertDesign.GeneralDesignResults
            ComputeCulvertHydraulicsForADesignQ(mydq)
        Next

    End Sub

    ''' <summary>
    ''' Computes inlet-control and outlet-control headwater for one barrel carrying DesignQPerBarrel
    ''' and takes the higher one as the governing headwater. It also sets critical and normal depth,
    ''' the velocities and a hydraulic slope tag. The culvert type's shape number picks the
    ''' geometry: 1 circular, 2 box, 3 pipe arch. The shared design's ActualCulvertSlope is
    ''' overwritten on every call.
    ''' </summary>
    Public Sub ComputeCulvertHydraulicsForADesignQ(ByRef myDesignQ As GeneralDesignResult)

        ' Index 0 is never used. Sizes sit in slots 1 to NumManualSizes, one place after their
        ' ManualSizes index, and slot 2 is always read as the barrel rise in the headwater
        ' formulas below.
        Dim üsizes(6) As Double
        Dim uQperB As Double
        Dim uHwi_d As Double
        Dim uCulvLength As Double, uManN As Double, uKe As Double, uTW As Double
        Dim uNormDepth As Double
        Dim uMinNormDepthSect As Integer
        Dim uY As Double
        Dim uUnSubEqNum As Integer
        Dim uMitered As Boolean
        Dim uUnSub_K As Double
        Dim uUnSub_M As Double
        Dim uSub_c As Double
        Dim uSub_y As Double

        Dim uHL As Double
        Dim uHo As Double

        Dim uArea As Double
        Dim uCriticalDepth As Double

        Dim uCulvertType As Integer
        Dim uShape As Integer
        Dim uInlet As Integer

        Dim utemp As String = ""

        Dim uSo As Double

        Dim uInletControlVelocity As Double
        Dim uOutletControlVelocity As Double
        Dim uhltoc As Integer

        Dim uFlowArea As Double

        uCulvLength = myGeneralCulvertDesign.CulvertBarrelLength
        uManN = myGeneralCulvertDesign.ManningN
        uKe = myGeneralCulvertDesign.Ke
        uTW = myDesignQ.Tailwater

        uSo = 0.0#
        Dim udiffelev As Double

        ' A positive difference means the inlet is higher than the outlet. For example, inlet
        ' 100.0, outlet 99.0 and length 200 give a slope of 0.005.
        udiffelev = myGeneralCulvertDesign.InletInvertElevation - myGeneralCulvertDesign.OutletInvertElevation

        Dim uCalcCulvertSlope As Double = udiffelev / uCulvLength
        myGeneralCulvertDesign.ActualCulvertSlope = uCalcCulvertSlope

        ' uSo keeps only a downhill slope. A drop of 0.0001 ft or less, or an uphill barrel,
        ' leaves uSo at 0, which blocks the normal-depth calculation below.
        If udiffelev > 0.0001 Then
            uSo = udiffelev / uCulvLength
            If uSo < 0.0000001 Then uSo = 0.0#
        End If

        myDesignQ.strHydraulicSlope = ""
        ' Flat and uphill barrels are tagged here. Downhill barrels get Steep, Mild or Critical
        ' from the normal-depth comparison further down, and a tag still blank by then becomes
        ' Undefined.
        If System.Math.Abs(uCalcCulvertSlope) < 0.000001 Then myDesignQ.strHydraulicSlope = "Horizontal"
        If uCalcCulvertSlope <= -0.000001 Then myDesignQ.strHydraulicSlope = "Adverse"

        ' Flag codes as used below: 0 means not yet computed, 1 found, 2 not found (also forced
        ' here for a zero slope), and 3 means normal depth is above the barrel top.
        myDesignQ.NormalDepthFlag = 0

        If uSo <= 0.0000001 Then
            myDesignQ.NormalDepthFlag = 2
        End If

        uQperB = myDesignQ.DesignQPerBarrel

        uCulvertType = myGeneralCulvertDesign.CulvertType
        uInlet = myGeneralCulvertDesign.InletType

        uShape = GetCulvertShapeNumber(myGeneralCulvertDesign.CulvertType)

        ' Fills the submerged and unsubmerged inlet coefficients, the equation number and the
        ' mitered flag from the inlet row for this culvert type and inlet pair.
        GetInletControlParameters(uCulvertType, uInlet, uSub_c, uSub_y, uUnSub_K, uUnSub_M, uUnSubEqNum, uMitered)

        Dim i As Integer
        ' Copies the feet values from ManualSizes into slots 1 onward of the size array.
        For i = 1 To myGeneralCulvertDesign.NumManualSizes
            üsizes(i) = myGeneralCulvertDesign.ManualSizes(i - 1).a
        Next

        Select Case uShape
            ' A circular barrel has only a diameter, so slot 2 is set equal to it and then serves
            ' as the rise for the critical-depth cap, the outlet depth and the headwater formulas.
            Case 1 ' circular
                uHwi_d = CircularHWiOverD(uQperB, üsizes(1), uSo, uUnSubEqNum, uUnSub_K, uUnSub_M, uSub_c, uSub_y, uMitered)
                üsizes(2) = üsizes(1)
                uHL = OutletControlMod.CircHL(uQperB, uManN, uCulvLength, üsizes(1), uKe)
                uHo = OutletControlMod.CircHo(uQperB, üsizes(1), uTW)
                uCriticalDepth = modCircularGeometry.CriticalDepth(uQperB, üsizes(1), uhltoc)
                ' Critical depth is capped at the barrel rise, so a flow whose critical depth is
                ' above the top is treated as full.
                If uCriticalDepth > üsizes(2) Then uCriticalDepth = üsizes(2)

                ' Outlet depth: the full rise if tailwater reaches the top, the tailwater if it
                ' lies between critical depth and the top, and critical depth otherwise. For
                ' example, with a 4 ft rise and a critical depth of 2.5, a tailwater of 3 gives 3
                ' and a tailwater of 1 gives 2.5.
                If uTW >= üsizes(2) Then
                    uY = üsizes(2)
                ElseIf uTW >= uCriticalDepth Then
                    uY = uTW
                Else
                    uY = uCriticalDepth
                End If

                ' Flow area at that outlet depth; the outlet-control velocity below divides by it.
                uFlowArea = modCircularGeometry.FlowArea(üsizes(1), uY)
                myDesignQ.FullFlowArea = modCircularGeometry.FlowArea(üsizes(1), üsizes(1))

                ' Normal depth is tried only while the flag is still 0, that is, only for a
                ' downhill barrel.
                If myDesignQ.NormalDepthFlag = 0 Then

                    ' uArea becomes the flow area at normal depth (flag 1) or the full barrel area
                    ' (flag 3), and it feeds the inlet-control velocity.
                    myDesignQ.NormalDepthFlag = modCircularGeometry.NormalDepth(üsizes(1), uQperB, uManN, uSo, uNormDepth, uMinNormDepthSect, utemp, uhltoc)
                    If myDesignQ.NormalDepthFlag = 1 Then
                        uArea = modCircularGeometry.FlowArea(üsizes(1), uNormDepth)
                    End If

                    If myDesignQ.NormalDepthFlag = 3 Then
                        uArea = modCircularGeometry.FlowArea(üsizes(1), üsizes(1))
                    End If

                End If

            Case 2 'box
                ' Slot 1 is the span and slot 2 the rise, matching the width-then-height order of
                ' the standard box table.
                uHwi_d = BoxHWiD(uQperB, üsizes(1), üsizes(2), uSo, uUnSubEqNum, uUnSub_K, uUnSub_M, uSub_c, uSub_y, uMitered)
                uHL = OutletControlMod.BoxHL(uQperB, uManN, uCulvLength, üsizes(1), üsizes(2), uKe)
                uHo = OutletControlMod.BoxHo(uQperB, üsizes(1), üsizes(2), uTW)
                ' Rectangular critical depth depends only on flow and width; it is capped at the
                ' rise on the next line.
                uCriticalDepth = RectangularGeometry.CriticalDepth(uQperB, üsizes(1))

                If uCriticalDepth > üsizes(2) Then uCriticalDepth = üsizes(2)

                ' Same outlet-depth rule as the circular case.
                If uTW >= üsizes(2) Then
                    uY = üsizes(2)
                ElseIf uTW >= uCriticalDepth Then
                    uY = uTW
                Else
                    uY = uCriticalDepth
                End If

                ' A rectangular flow area is width times depth; for example, a 6 ft wide box at 2
                ' ft deep gives 12 sq ft.
                uFlowArea = üsizes(1) * uY
                myDesignQ.FullFlowArea = üsizes(1) * üsizes(2)

                If myDesignQ.NormalDepthFlag = 0 Then

                    myDesignQ.NormalDepthFlag = RectangularGeometry.NormalDepth(uQperB, üsizes(1), üsizes(2), uManN, uSo, uNormDepth, uMinNormDepthSect, utemp, uhltoc)
                    If myDesignQ.NormalDepthFlag = 1 Then
                        uArea = üsizes(1) * uNormDepth
                    End If

                    If myDesignQ.NormalDepthFlag = 3 Then
                        uArea = üsizes(1) * üsizes(2)
                    End If
                End If

            Case 3 'Arch PipeArch
                ' A pipe arch passes all five slots, in the span, rise, BR, TR, CR order of the
                ' standard arch tables.
                uHwi_d = PipeArchHWiD(uQperB, üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), uSo, uUnSubEqNum, uUnSub_K, uUnSub_M, uSub_c, uSub_y, uMitered)
                uHL = OutletControlMod.ArchPipeHL(uQperB, uManN, uCulvLength, üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), uKe)
                uHo = OutletControlMod.ArchPipeHo(uQperB, üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), uTW)
                uCriticalDepth = modPipeArchGeometry.CriticalDepth(uQperB, üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), uhltoc)
                If uCriticalDepth > üsizes(2) Then uCriticalDepth = üsizes(2)

                ' Same outlet-depth rule as the circular case, with slot 2 as the rise.
                If uTW >= üsizes(2) Then
                    uY = üsizes(2)
                ElseIf uTW >= uCriticalDepth Then
                    uY = uTW
                Else
                    uY = uCriticalDepth
                End If

                uFlowArea = modPipeArchGeometry.FlowArea(üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), uY)
                ' The full area is the flow area at a depth equal to the rise.
                myDesignQ.FullFlowArea = modPipeArchGeometry.FlowArea(üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), üsizes(2))

                If myDesignQ.NormalDepthFlag = 0 Then

                    myDesignQ.NormalDepthFlag = modPipeArchGeometry.NormalDepth(uQperB, üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), uManN, uSo, uNormDepth, uMinNormDepthSect, utemp, uhltoc)
                    If myDesignQ.NormalDepthFlag = 1 Then
                        uArea = modPipeArchGeometry.FlowArea(üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), uNormDepth)
                    End If

                    If myDesignQ.NormalDepthFlag = 3 Then
                        uArea = modPipeArchGeometry.FlowArea(üsizes(1), üsizes(2), üsizes(3), üsizes(4), üsizes(5), üsizes(2))
                    End If
                End If

        End Select

        ' uHwi_d is headwater as a multiple of the barrel rise, so the elevation is that multiple
        ' times the rise above the inlet invert, and H is the height above the barrel top. For
        ' example, a ratio of 1.5, a rise of 4 ft and an invert of 100 give an elevation of 106
        ' and H = 6 - 4 = 2.
        myDesignQ.InletControlHeadwaterElevation = (uHwi_d * üsizes(2)) + myGeneralCulvertDesign.InletInvertElevation
        myDesignQ.InletControlH = (uHwi_d * üsizes(2)) - üsizes(2)

        ' Outlet control adds uHo and the barrel loss uHL to the outlet invert. Its H is measured
        ' from the inlet barrel top, the same reference as the inlet-control H. For example, an
        ' outlet invert of 99 with uHo 3.5 and uHL 1.2 gives 103.7; with an inlet invert of 100
        ' and a rise of 4, H = -0.3.
        myDesignQ.OutletControlHeadwaterElevation = myGeneralCulvertDesign.OutletInvertElevation + uHo + uHL
        myDesignQ.OutletControlH = myDesignQ.OutletControlHeadwaterElevation - myGeneralCulvertDesign.InletInvertElevation - üsizes(2)

        ' Inlet control is the starting value. Outlet control replaces it only when strictly
        ' higher, so a tie reports inlet control.
        myDesignQ.HeadwaterElevation = myDesignQ.InletControlHeadwaterElevation
        myDesignQ.HeadwaterH = myDesignQ.InletControlH

        If myDesignQ.OutletControlHeadwaterElevation > myDesignQ.HeadwaterElevation Then
            myDesignQ.HeadwaterElevation = myDesignQ.OutletControlHeadwaterElevation
            myDesignQ.HeadwaterH = myDesignQ.OutletControlH
        End If


        myDesignQ.CriticalDepth = uCriticalDepth

        ' Velocity at the outlet depth; for example, 100 cfs through 12 sq ft gives 8.33 ft/s.
        uOutletControlVelocity = uQperB / uFlowArea

        ' The format adds group separators, e.g. 1,234.50. The exit-velocity step below reads this
        ' text back with IsNumeric and CDbl.
        myDesignQ.strOutletControlVelocity = Format(uOutletControlVelocity, "###,###,###,###,###,##0.00")

        Select Case myDesignQ.NormalDepthFlag
            Case 1 'Normal Depth found
                myDesignQ.NormalDepthstr = Format(uNormDepth, "###,###,###,###,###,##0.00")
                myDesignQ.NormalDepthd = uNormDepth
                ' Normal depth below critical gives Steep and above gives Mild. A difference under
                ' 0.001 ft gives Critical, and that test runs last, so it overrides the other two.
                If uNormDepth < uCriticalDepth Then
                    myDesignQ.strHydraulicSlope = "Steep"
                End If
                If uNormDepth > uCriticalDepth Then
                    myDesignQ.strHydraulicSlope = "Mild"
                End If
                If System.Math.Abs(uNormDepth - uCriticalDepth) < 0.001 Then
                    myDesignQ.strHydraulicSlope = "Critical"
                End If
                ' A flow area of zero or less cannot give a velocity, so the text Undefined is
                ' stored.
                If uArea > 0.0 Then
                    uInletControlVelocity = uQperB / uArea
                    myDesignQ.strInletControlVelocity = Format(uInletControlVelocity, "###,###,###,###,###,###,##0.00")
                Else
                    myDesignQ.strInletControlVelocity = "Undefined"
                End If
            ' With no normal depth there is no area for the inlet-control velocity, so it is
            ' Undefined.
            Case 2 'Normal Depth not found
                myDesignQ.NormalDepthstr = "Undefined(1)"
                myDesignQ.NormalDepthd = 0.0#
                If myDesignQ.strHydraulicSlope = "" Then
                    myDesignQ.strHydraulicSlope = "Undefined"
                End If
                myDesignQ.strInletControlVelocity = "Undefined"

            ' Normal depth is above the barrel top, so the velocity uses the full barrel area set
            ' earlier.
            Case 3 'Normal Depth higher than culvert
                myDesignQ.NormalDepthstr = "Undefined(2)"
                myDesignQ.NormalDepthd = 0.0#
                If myDesignQ.strHydraulicSlope = "" Then
                    myDesignQ.strHydraulicSlope = "Undefined"
                End If
                uInletControlVelocity = uQperB / uArea
                myDesignQ.strInletControlVelocity = Format(uInletControlVelocity, "###,###,###,###,###,###,##0.00")
        End Select

        ' Exit velocity is the larger of the two velocity texts that parse as numbers. The
        ' starting value of -1 means no number has been found yet. If neither parses, or neither
        ' is above 0, Undefined stays. For example, an outlet velocity of 8.33 and an inlet
        ' velocity of 6.10 give 8.33.
        Dim tmpVelocity As Double
        tmpVelocity = -1.0#

        myDesignQ.strExitVelocity = "Undefined"
        If IsNumeric(myDesignQ.strOutletControlVelocity) Then tmpVelocity = CDbl(myDesignQ.strOutletControlVelocity)
        If IsNumeric(myDesignQ.strInletControlVelocity) Then
            If CDbl(myDesignQ.strInletControlVelocity) > tmpVelocity Then tmpVelocity = CDbl(myDesignQ.strInletControlVelocity)
        End If

        If tmpVelocity > 0.0 Then myDesignQ.strExitVelocity = Format(tmpVelocity, "###,###,###,###,###,###,##0.00")

    End Sub
    ''' <summary>
    ''' Returns the inlet coefficients through the ByRef parameters. The (cn, inletNum) pair must
    ''' exist in CulvertInletsDT, or reading Item from the Nothing row throws.
    ''' </summary>
    Public Sub GetInletControlParameters(cn As Integer, inletNum As Integer, ByRef C As Double, ByRef y As Double, ByRef K As Double, ByRef M As Double, ByRef UnSubEqNum As Integer, ByRef Mitered As Boolean)
        Dim myrow As DataRow

        Dim myValues(1) As Object
        myValues(0) = cn
        myValues(1) = inletNum
        myrow = CulvertInletsDT.Rows.Find(myValues)

        C = CDbl(myrow.Item("Sub_c"))

        y = CDbl(myrow.Item("Sub_Y"))
        K = CDbl(myrow.Item("UnSub_K"))

        M = CDbl(myrow.Item("UnSub_M"))

        UnSubEqNum = CInt(myrow.Item("UnSubEqNum"))
        Mitered = CBool(myrow.Item("Mitered"))

    End Sub

    ''' <summary>
    ''' Reads NumberOfBarrels from the standard table for type ct. An unknown type returns 1, so the
    ''' per-barrel split then divides by 1.
    ''' </summary>
    Public Function GetNumberOfStandardBarrels(ct As Integer, StandardSizeNum As Integer) As Integer

        Dim RowNum As Integer = 1
        Dim rtnvalue As Integer

        Select Case ct

            Case 1  'box
                rtnvalue = CInt(StandardConcreteBoxSizesDT.Rows.Find(StandardSizeNum).Item("NumberOfBarrels"))

            Case 2  'pipe
                rtnvalue = CInt(StandardConcretePipeSizesDT.Rows.Find(StandardSizeNum).Item("NumberOfBarrels"))

            Case 3  ' Corrugated Metal Pipe
                rtnvalue = CInt(StandardCorrugatedMetalPipeSizesDT.Rows.Find(StandardSizeNum).Item("NumberOfBarrels"))

            Case 4  'Concrete Pipe Arch
                rtnvalue = CInt(StandardConcretePipeArchSizesDT.Rows.Find(StandardSizeNum).Item("NumberOfBarrels"))

            Case 5  'Steel Pipe Arch
                rtnvalue = CInt(StandardSteelPipeArchSizesDT.Rows.Find(StandardSizeNum).Item("NumberOfBarrels"))

            Case 6  'Steel Pipe Arch 2
                rtnvalue = CInt(StandardSteelPipeArch2SizesDT.Rows.Find(StandardSizeNum).Item("NumberOfBarrels"))

            Case Else
                rtnvalue = RowNum

        End Select

        Return rtnvalue

    End Function



    ''' <summary>
    ''' Replaces every row of the results table with one row per result, in result order. Numbers
    ''' are written with N2 formatting (grouping and two decimals in the current culture), and the
    ''' string fields go in as they are, so text such as Undefined shows unchanged.
    ''' </summary>
    Public Sub LoadDesignResultsIntoDataTable()

        ClearAllRowsFromDesignResultsDataTable()

        Dim myrow As DataRow

        For Each done As GeneralDesignResult In myGeneralCulvertDesign.GeneralDesignResults

            myrow = GeneralDesignResultsDataTable.NewRow
            myrow("ReturnPeriod") = done.ReturnPeriod
            myrow("Q") = done.DesignQ.ToString("N2")
            myrow("Tailwater") = done.Tailwater.ToString("N2")

            myrow("HeadwaterElevation") = done.HeadwaterElevation.ToString("N2")
            myrow("HeadwaterH") = done.HeadwaterH.ToString("N2")
            myrow("ExitVelocity") = done.strExitVelocity

            'these show both inlet and outlet control
            myrow("InletControlHeadwaterElevation") = done.InletControlHeadwaterElevation.ToString("N2")
            myrow("InletControlHeadwaterH") = done.InletControlH.ToString("N2")
            myrow("OutletControlHeadwaterElevation") = done.OutletControlHeadwaterElevation.ToString("N2")
            myrow("OutletControlHeadwaterH") = done.OutletControlH.ToString("N2")

            myrow("InletControlExitVelocity") = done.strInletControlVelocity
            myrow("OutletControlExitVelocity") = done.strOutletControlVelocity
            myrow("CriticalDepth") = done.CriticalDepth.ToString("N2")
            myrow("NormalDepth") = done.NormalDepthstr
            myrow("HydraulicSlope") = done.strHydraulicSlope

            GeneralDesignResultsDataTable.Rows.Add(myrow)


        Next
    End Sub

    ''' <summary>
    ''' Empties the input boxes and both grids and selects the standard-size option.
    ''' </summary>
    Public Sub ResetGeneralDesignFormAtFileNewOrFileOpen()

        With frmGeneralDesign1
            .txtAllowableHeadwaterElevation.Text = ""


            .txtInletInvertElevation.Text = ""
            .txtOutletInvertElevation.Text = ""
            .txtCulvertBarrelLength.Text = ""

            'labels for design q tailwater are set based upon file.txt


            'labels for size parameters are set based upon culvert type

            .txtSize1.Text = ""
            .txtSize2.Text = ""
            .txtSize3.Text = ""
            .txtSize4.Text = ""
            .txtSize5.Text = ""

            ClearAllRowsFromDesignQTailwaterDataTable()

            ClearAllRowsFromDesignResultsDataTable()

            .radbtnStandardSize.Checked = True


            ' Setting index 1 first when the index is already 0 makes the return to 0 a real
            ' change, so SelectedIndexChanged is raised even when the first type was already
            ' selected. This needs at least two culvert types in the combo.
            If .cmboCulvertType.SelectedIndex = 0 Then
                .cmboCulvertType.SelectedIndex = 1
            End If
            .cmboCulvertType.SelectedIndex = 0


            ' Resets the barrel choice to the first entry, which the validation routine reads as 1
            ' barrel.
            .cmboNumberOfBarrels.SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' Writes one saved cell into the design-Q table. irow is 1-based, and missing rows are
    ''' appended until row irow exists; for example, irow 3 on an empty table adds three rows.
    ''' Column 0 is the Use checkbox. It becomes True only for the text CHECKED, compared without
    ''' regard to case because of Option Compare Text; any other text leaves the default False.
    ''' </summary>
    Public Sub AddItemToDesignQTableFromFileOpen(irow As Integer, icol As Integer, tmptext As String)


        Do While irow - 1 > DesignQTailwaterDT.Rows.Count - 1
            Dim myrow As DataRow
            myrow = DesignQTailwaterDT.NewRow
            DesignQTailwaterDT.Rows.Add(myrow)
        Loop

        If icol = 0 Then
            If tmptext = "CHECKED" Then DesignQTailwaterDT.Rows(irow - 1).Item(icol) = True
            Exit Sub
        End If

        ' Older files hold an extra column at index 2 that this table does not have. That column
        ' is dropped and later columns shift left by one, so saved column 3 goes to DesignQ and
        ' saved column 4 goes to TailwaterDepth.
        If OlderThanVersion3 Then
            If icol = 2 Then Exit Sub
            If icol > 2 Then icol = icol - 1
        End If

        DesignQTailwaterDT.Rows(irow - 1).Item(icol) = tmptext.Trim

    End Sub
    ''' <summary>
    ''' Writes one saved, trimmed value into the results table by 1-based row and 0-based column
    ''' position, appending rows as needed. When tmpint3 is 1, the cell in column HWElevColNum is
    ''' shown in red in the grid.
    ''' </summary>
    Public Sub AddItemToResultTableFromFileOpen(irow As Integer, icol As Integer, tmptext As String, tmpint3 As Integer, HWElevColNum As Integer)

        Do While irow - 1 > GeneralDesignResultsDataTable.Rows.Count - 1
            Dim myrow As DataRow
            myrow = GeneralDesignResultsDataTable.NewRow
            GeneralDesignResultsDataTable.Rows.Add(myrow)
        Loop


        GeneralDesignResultsDataTable.Rows(irow - 1).Item(icol) = tmptext.Trim


        If tmpint3 = 1 Then
            If icol = HWElevColNum Then
                ' The grid row already exists here because adding a row to the bound table adds
                ' the matching grid row.
                frmGeneralDesign1.dgvGeneralCulvertResults.Rows(irow - 1).Cells(icol).Style.ForeColor = Color.Red

            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the valid Qs from ZallerelRunoffChartDT into the design-Q table, each with Use
    ''' checked and its return period. A first pass only checks whether any Q is above 0. If none
    ''' is, the current design-Q rows stay untouched; otherwise all of them are replaced. Rows whose
    ''' Q is blank or not above 0 are left out.
    ''' </summary>
    Public Sub LoadZallerelRunoffChartQs()

        Dim Qvalue As String = ""
        Dim valueErrorMessage As String = ""
        Dim tempstr As String = ""
        Dim dValue As Double = 0.0#
        Dim atLeastoneQ As Boolean = False

        For Each currentRow As DataRow In ZallerelRunoffChartDT.Rows
            Qvalue = currentRow.Item("Q").ToString.Trim
            If IsValidDouble("Design Q", Qvalue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                atLeastoneQ = True
                Exit For
            End If
        Next

        'this will at least replace values that were in DesignQTW table
        If atLeastoneQ Then

            ClearAllRowsFromDesignQTailwaterDataTable()
            Dim newrow As DataRow
            Dim ReturnPeriod As String = ""
            For Each currentRow As DataRow In ZallerelRunoffChartDT.Rows
                Qvalue = currentRow.Item("Q").ToString.Trim
                If IsValidDouble("Design Q", Qvalue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                    ReturnPeriod = CStr(currentRow.Item("ReturnPeriod"))
                    newrow = DesignQTailwaterDT.NewRow
                    ' DataRow looks up column names without regard to case when there is no exact
                    ' match, so USE finds the Use column.
                    newrow("USE") = True
                    newrow("ReturnPeriod") = ReturnPeriod
                    newrow("DesignQ") = Qvalue
                    DesignQTailwaterDT.Rows.Add(newrow)
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Same rule as LoadZallerelRunoffChartQs, reading from DesignQTableDT.
    ''' </summary>
    Public Sub LoadDesignQTableQs()

        Dim Qvalue As String = ""
        Dim valueErrorMessage As String = ""
        Dim tempstr As String = ""
        Dim dValue As Double = 0.0#
        Dim atLeastoneQ As Boolean = False

        ' This first pass only decides whether the design-Q table gets replaced, and it stops at
        ' the first valid Q.
        For Each currentRow As DataRow In DesignQTableDT.Rows
            Qvalue = currentRow.Item("Q").ToString.Trim
            If IsValidDouble("Design Q", Qvalue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                atLeastoneQ = True
                Exit For
            End If
        Next

        'this will at least replace values that were in DesignQTW table
        If atLeastoneQ Then

            ClearAllRowsFromDesignQTailwaterDataTable()
            Dim newrow As DataRow
            Dim ReturnPeriod As String = ""
            For Each currentRow As DataRow In DesignQTableDT.Rows
                Qvalue = currentRow.Item("Q").ToString.Trim
                If IsValidDouble("Design Q", Qvalue, LBBoundsType.GreaterThan, 0.0, UBBoundsType.NoUBound, 0.0, valueErrorMessage, tempstr, dValue) Then
                    ReturnPeriod = CStr(currentRow.Item("ReturnPeriod"))
                    newrow = DesignQTailwaterDT.NewRow
                    newrow("USE") = True
                    newrow("ReturnPeriod") = ReturnPeriod
                    newrow("DesignQ") = Qvalue
                    DesignQTailwaterDT.Rows.Add(newrow)
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Holds one design's inputs, the derived barrel count and the results. The constructor creates
    ''' the three lists, so callers can add to them straight away.
    ''' </summary>
    Public Class GeneralCulvertDesign
        Public AllowableHeadWaterElevation As Double
        Public InletInvertElevation As Double
        Public OutletInvertElevation As Double
        Public CulvertBarrelLength As Double
        ''' <summary>
        ''' Signed: negative when the outlet invert is above the inlet invert. Each hydraulics call
        ''' sets it again.
        ''' </summary>
        Public ActualCulvertSlope As Double
        Public ManningN As Double
        Public Ke As Double
        Public CulvertType As Integer
        Public InletType As Integer

        ''' <summary>
        ''' The 1-based standard size number, taken from the standard-size combo index plus one.
        ''' </summary>
        Public NORNETIAStandardSize As Integer
        Public UseNORNETIAStandardSize As Boolean

        ''' <summary>
        ''' The number of size parameters this culvert type uses, read from NumSizeParameters.
        ''' ManualSizes always holds five entries, of which only this many are used.
        ''' </summary>
        Public NumManualSizes As Integer
        Public ManualSizes As List(Of ManualSize)

        Public NumManualBarrels As Integer
        ''' <summary>
        ''' Set by ComputeGeneralCulvertDesignResults, either from the standard table or from
        ''' NumManualBarrels; each design Q is divided by it.
        ''' </summary>
        Public NumDesignBarrels As Integer

        Public DesignQTailWaters As List(Of DesignQTailwater)

        Public GeneralDesignResults As List(Of GeneralDesignResult)


        Public Sub New()

            DesignQTailWaters = New List(Of DesignQTailwater)
            ManualSizes = New List(Of ManualSize)
            GeneralDesignResults = New List(Of GeneralDesignResult)

        End Sub

    End Class

    ''' <summary>
    ''' One row of the design-Q grid as numbers. Tailwater is a depth in feet, and Use decides
    ''' whether the row is designed.
    ''' </summary>
    Public Class DesignQTailwater
        Public ReturnPeriod As String = ""
        Public DesignQ As Double = 0.0#
        Public Tailwater As Double = 0.0#
        Public Use As Boolean = False
        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' a is the dimension in feet. ManualSizeStr and ManualSizeLabel keep the typed text and its
    ''' box label, which the validation error message uses.
    ''' </summary>
    Public Class ManualSize
        Public a As Double
        Public ManualSizeStr As String
        Public ManualSizeLabel As String
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Results for one used design Q. The str-prefixed fields hold display text that may be a word
    ''' such as Undefined instead of a number.
    ''' </summary>
    Public Class GeneralDesignResult
        Public ReturnPeriod As String = ""
        Public DesignQ As Double
        Public DesignQPerBarrel As Double = 0.0#
        Public Tailwater As Double
        Public HeadwaterElevation As Double
        Public HeadwaterH As Double
        Public ExitVelocity As Double
        Public strExitVelocity As String
        Public InletControlHeadwaterElevation As Double
        Public InletControlH As Double
        Public OutletControlHeadwaterElevation As Double
        Public OutletControlH As Double
        Public InletControlExitVelocity As Double
        Public strInletControlVelocity As String
        Public OutletControlExitVelocity As Double
        Public strOutletControlVelocity As String
        Public CriticalDepth As Double
        Public NormalDepthstr As String
        Public NormalDepthd As Double
        Public NormalDepthFlag As Integer
        Public HydraulicSlope As String
        Public strHydraulicSlope As String
        ''' <summary>
        ''' The barrel area at full depth, set in each geometry branch of
        ''' ComputeCulvertHydraulicsForADesignQ.
        ''' </summary>
        Public FullFlowArea As Double

        Public Sub New()

        End Sub
    End Class

    ''' <summary>
    ''' Selects a window's culvert type, inlet and standard size from their 1-based IDs, as
    ''' frmGeneralDesign.SetCulvertInletSize does; any ID outside its combo leaves that selection
    ''' unchanged. The culvert type goes first, because selecting it reloads the other two combos.
    ''' </summary>
    Public Sub SelectCulvertInletSize(cmboCulvertType As ComboBox, cmboInletType As ComboBox, cmboEVTAZOStandardSizes As ComboBox,
                                      tmpint1 As Integer, tmpint2 As Integer, tmpint3 As Integer)

        Dim indexnum As Integer

        indexnum = tmpint1 - 1
        ' An ID whose index is below 0 or past the last item is ignored, so the combo keeps its
        ' current selection.
        If indexnum >= 0 And indexnum <= cmboCulvertType.Items.Count - 1 Then
            cmboCulvertType.SelectedIndex = indexnum
        End If

        ' Inlet numbers from older files use the earlier numbering and are translated through
        ' InletIDOld first. An old number with no match makes GetNewInletIDNumFromOldInletIDNum
        ' throw.
        indexnum = tmpint2 - 1
        If OlderThanVersion3 Then
            indexnum = GetNewInletIDNumFromOldInletIDNum(tmpint2) - 1
        End If

        If indexnum >= 0 And indexnum <= cmboInletType.Items.Count - 1 Then
            cmboInletType.SelectedIndex = indexnum
        End If

        ' The standard-size combo is set last, after the culvert type selection has reloaded it.
        indexnum = tmpint3 - 1
        If indexnum >= 0 And indexnum <= cmboEVTAZOStandardSizes.Items.Count - 1 Then
            cmboEVTAZOStandardSizes.SelectedIndex = indexnum
        End If

    End Sub
End Module
