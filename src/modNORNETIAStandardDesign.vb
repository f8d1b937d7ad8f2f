' Holds the standard-design parameter table and the validated inputs of
' frmNORNETIAStandardDesigns1. At start-up the table's columns are built first and then filled
' from an embedded semicolon-separated text resource. The columns must come first because the
' loader assigns fields by column position. CheckStandardDesignCriteriaIsValid reads the form's
' text boxes into a fresh NORNETIAStandardDesignCriteria1 and stops at the first bad value. The
' remaining routines reset the form and forward file-open selections to the per-shape modules by
' grid number.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Reflection

''' <summary>
''' Holds the standard-design parameter table loaded from the embedded text file, and the criteria
''' last checked from frmNORNETIAStandardDesigns1.
''' </summary>
Module modNORNETIAStandardDesign
    ''' <summary>
    ''' Columns by index are 0 IDNum, 1 Parameter, 2 Description, 3 UnSub_K, 4 UnSub_M, 5 Sub_c, 6
    ''' Sub_Y and 7 UnsubmergedEquationNumber. The loader depends on this order.
    ''' </summary>
    Public NORNETIAStandardDesignParametersDT As DataTable
    ''' <summary>
    ''' Holder for validated form values. CulvertSlope is not read from the form; the check routine
    ''' sets it to 0.
    ''' </summary>
    Public Class NORNETIAStandardDesignCriteria
        Public TotalQ As Double
        Public CulvertSlope As Double
        Public HMinimum As Double
        Public HMaximum As Double
        Public InletInvertElevation As Double
        Public IncludeMultipleBarrels As Boolean
    End Class
    ''' <summary>
    ''' Replaced by a new instance at the start of every CheckStandardDesignCriteriaIsValid call, so
    ''' after a failed check it holds only the fields validated before the failure.
    ''' </summary>
    Public NORNETIAStandardDesignCriteria1 As NORNETIAStandardDesignCriteria
    '*********************************************************************************************
    Public Sub ResetNORNETIAStandardDesignFormOnFileOpenOrFileNew()
        ' Blanks the inputs and clears the result rows in each of the six per-shape modules, so no
        ' rows from the previous file remain.
        frmNORNETIAStandardDesigns1.txtTotalQ.Text = ""
        frmNORNETIAStandardDesigns1.txtHMin.Text = ""
        frmNORNETIAStandardDesigns1.txtHMax.Text = ""
        frmNORNETIAStandardDesigns1.txtInletInvertElev.Text = ""
        frmNORNETIAStandardDesigns1.chkIncludeMultipleBarrels.Checked = False
        modStandardConcretePipe.ClearAllRowsFromNORNETIAStandardDesignsForConcretePipeDT()
        modCorrugatedMetalPipe.ClearAllRowsFromNORNETIAStandardDesignsForCorrugatedMetalPipeDT()
        modConcretePipeArch.ClearAllRowsFromNORNETIAStandardDesignsForConcretePipeArchDT()
        modSteelPipeArch.ClearAllRowsFromNORNETIAStandardDesignsForSteelPipeArchDT()
        modReinforcedConcreteBox.ClearAllRowsFromNORNETIAStandardDesignsForConcreteBoxDT()
        modSteelPipeArch2.ClearAllRowsFromNORNETIAStandardDesignsForSteelPipeArch2DT()
    End Sub
    Public Sub ReadStandardDesignParametersAtStartUp()
        ' The loader reads the column count and assigns by column index, so the columns must exist
        ' before it runs.
        NORNETIAStandardDesignParametersDataTable()
        ReadNORNETIAStandardDesignParametersFromFile()
    End Sub
    '**********************************************
    Public Sub NORNETIAStandardDesignParametersDataTable()
        NORNETIAStandardDesignParametersDT = New DataTable
        NORNETIAStandardDesignParametersDT = New DataTable("NORNETIAStandardDesignParameters")
        NORNETIAStandardDesignParametersDT.Locale = System.Globalization.CultureInfo.InvariantCulture
        Dim dc As DataColumn = New DataColumn
        dc.AllowDBNull = False
        dc.ColumnName = "IDNum"
        dc.Caption = "IDNum"
        dc.DataType = System.Type.GetType("System.Int32")
        ' IDNum is generated as 1, 2, 3 and so on as rows are added, which is why the loader
        ' starts filling at column 1 and never sets it.
        dc.AutoIncrement = True
        dc.AutoIncrementSeed = 1
        dc.AutoIncrementStep = 1
        NORNETIAStandardDesignParametersDT.Columns.Add(dc)
        '-------------------------------------------------------------------------------------
        dc = New DataColumn
        dc.AllowDBNull = True
        dc.ColumnName = "Parameter"
        dc.Caption = "Parameter"
        dc.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignParametersDT.Columns.Add(dc)
        '-------------------------------------------------------------------------------------
        dc = New DataColumn
        dc.AllowDBNull = True
        dc.ColumnName = "Description"
        dc.Caption = "Description"
        dc.DataType = System.Type.GetType("System.String")
        NORNETIAStandardDesignParametersDT.Columns.Add(dc)
        '-------------------------------------------------------------------------------------
        dc = New DataColumn
        dc.AllowDBNull = True
        dc.ColumnName = "UnSub_K"
        dc.Caption = "Unsubmerged K"
        dc.DataType = System.Type.GetType("System.Double")
        NORNETIAStandardDesignParametersDT.Columns.Add(dc)
        '-------------------------------------------------------------------------------------
        dc = New DataColumn
        dc.AllowDBNull = True
        dc.ColumnName = "UnSub_M"
        dc.Caption = "Unsubmerged M"
        dc.DataType = System.Type.GetType("System.Double")
        NORNETIAStandardDesignParametersDT.Columns.Add(dc)
        '-------------------------------------------------------------------------------------
        dc = New DataColumn
        dc.AllowDBNull = True
        dc.ColumnName = "Sub_c"
        dc.Caption = "Submerged c"
        dc.DataType = System.Type.GetType("System.Double")
        NORNETIAStandardDesignParametersDT.Columns.Add(dc)
        '-------------------------------------------------------------------------------------
        dc = New DataColumn
        dc.AllowDBNull = True
        dc.ColumnName = "Sub_Y"
        dc.Caption = "Submerged Y"
        dc.DataType = System.Type.GetType("System.Double")
        NORNETIAStandardDesignParametersDT.Columns.Add(dc)
        '-------------------------------------------------------------------------------------
        dc = New DataColumn
        dc.AllowDBNull = True
        dc.ColumnName = "UnsubmergedEquationNumber"
        dc.Caption = "Unsubmerged Equation Number"
        dc.DataType = System.Type.GetType("System.Int32")
        NORNETIAStandardDesignParametersDT.Columns.Add(dc)
    End Sub

    ''' <summary>
    ''' Reads the embedded resource line by line, and each data line is split on ';'. Field k goes
    ''' to column k + 1, so with JMax = 7 a line needs at least 7 fields; extra fields are ignored.
    ''' The DataRow converts each string to its column's type.
    ''' </summary>
    Public Sub ReadNORNETIAStandardDesignParametersFromFile()
        Dim sr As StreamReader
        Dim assembly As Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        sr = New StreamReader(assembly.GetManifestResourceStream("ICHB1.NORNETIAStandardDesignParameters.txt"))
        Dim InputLine As String = ""
        Dim SplitStrings() As String
        Dim Count As Integer = 0
        Dim JMax As Integer = NORNETIAStandardDesignParametersDT.Columns.Count - 1
        Do While True
            InputLine = sr.ReadLine()
            If InputLine Is Nothing Then
                Exit Do
            End If
            InputLine = InputLine.Trim()
            If InputLine = "" Then Continue Do
            Count += 1
            ' Blank lines are skipped before Count is incremented, so Count <= 1 drops exactly the
            ' first non-blank line, the header.
            If Count <= 1 Then Continue Do
            SplitStrings = InputLine.Split(";"c)
            Dim j As Integer
            Dim dr As DataRow = NORNETIAStandardDesignParametersDT.NewRow
            For j = 1 To JMax
                dr(j) = SplitStrings(j - 1)
            Next j
            NORNETIAStandardDesignParametersDT.Rows.Add(dr)
        Loop
        sr.Close()
    End Sub
    '************************************************************************************
    Public Sub CheckStandardDesignCriteriaIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        ' Validates in order Q, H-Min., H-Max., the rule H-Max. > H-Min., and then the inlet
        ' invert elevation. The first failure sets ErrorMessage and IsError and exits. IsError is
        ' only ever set to True here, so the caller must start it at False.
        NORNETIAStandardDesignCriteria1 = New NORNETIAStandardDesignCriteria
        '*******************************************************
        'Variables needed for some calls
        Dim ValueString As String = ""
        Dim Tempdouble As Double
        Dim ErrorFound As String = ""
        Dim InputLine As String = ""
        '*******************************************************************************************
        'Q
        InputLine = frmNORNETIAStandardDesigns1.txtTotalQ.Text.Trim
        ErrorFound = ""
        ValueString = ""
        ' Q is given a strict lower bound of zero and no upper bound; the H values and the
        ' elevation are passed no bounds at all.
        If Not IsValidDouble("Q", InputLine,
            LBBoundsType.GreaterThan, 0.0#, UBBoundsType.NoUBound, 0.0#,
            ErrorFound, ValueString, Tempdouble) Then
            ErrorMessage = "Error in Q: " & ErrorFound
            IsError = True
            Exit Sub
        End If
        NORNETIAStandardDesignCriteria1.TotalQ = Tempdouble
        '*********************************************************************************************
        'h-min, h-Max
        InputLine = frmNORNETIAStandardDesigns1.txtHMin.Text.Trim
        ErrorFound = ""
        ValueString = ""
        If Not IsValidDouble("H-Min.", InputLine,
            LBBoundsType.NoLBound, 0.0#, UBBoundsType.NoUBound, 0.0#,
            ErrorFound, ValueString, Tempdouble) Then
            ErrorMessage = "Error in H-Min.: " & ErrorFound
            IsError = True
            Exit Sub
        End If
        NORNETIAStandardDesignCriteria1.HMinimum = Tempdouble
        '*********************************************************************************************
        InputLine = frmNORNETIAStandardDesigns1.txtHMax.Text.Trim
        ErrorFound = ""
        ValueString = ""
        If Not IsValidDouble("H-Max.", InputLine,
            LBBoundsType.NoLBound, 0.0#, UBBoundsType.NoUBound, 0.0#,
            ErrorFound, ValueString, Tempdouble) Then
            ErrorMessage = "Error in H-Max.: " & ErrorFound
            IsError = True
            Exit Sub
        End If
        NORNETIAStandardDesignCriteria1.HMaximum = Tempdouble
        ' Equal values fail too: H-Min. 5 with H-Max. 5 is rejected.
        If NORNETIAStandardDesignCriteria1.HMaximum <= NORNETIAStandardDesignCriteria1.HMinimum Then
            ErrorMessage = "H-Max. must be larger than H-Min."
            IsError = True
            Exit Sub
        End If
        '*********************************************************************************************
        InputLine = frmNORNETIAStandardDesigns1.txtInletInvertElev.Text.Trim
        ' A blank elevation defaults to 0.00, and the default is written back into the text box so
        ' the form shows the value that was used.
        If InputLine = "" Then
            InputLine = "0.00"
            frmNORNETIAStandardDesigns1.txtInletInvertElev.Text = InputLine
        End If
        ErrorFound = ""
        ValueString = ""
        If Not IsValidDouble("Inlet Invert Elevation", InputLine,
            LBBoundsType.NoLBound, 0.0#, UBBoundsType.NoUBound, 0.0#,
            ErrorFound, ValueString, Tempdouble) Then
            ErrorMessage = "Error in Inlet Invert Elevation: " & ErrorFound
            IsError = True
            Exit Sub
        End If
        NORNETIAStandardDesignCriteria1.InletInvertElevation = Tempdouble
        '*********************************************************************************************
        NORNETIAStandardDesignCriteria1.IncludeMultipleBarrels = False
        If frmNORNETIAStandardDesigns1.chkIncludeMultipleBarrels.Checked Then _
            NORNETIAStandardDesignCriteria1.IncludeMultipleBarrels = True
        '*********************************************************************************************
        NORNETIAStandardDesignCriteria1.CulvertSlope = 0.0#
    End Sub
    '*********************************************************************************************
    Public Sub SetSelectedDesignsFromFileOpen(ByVal GridNum As Integer, ByVal RowNum As Integer)
        ' Grid 1 goes to modStandardConcretePipe, 2 to modCorrugatedMetalPipe and 3 to
        ' modReinforcedConcreteBox. Grid 4 goes to modConcretePipeArch, 5 to modSteelPipeArch and
        ' 6 to modSteelPipeArch2. Any other number does nothing.
        Select Case GridNum
            Case 1
                modStandardConcretePipe.SetSelectedDesignFromFileOpen(RowNum)
            Case 2
                modCorrugatedMetalPipe.SetSelectedDesignFromFileOpen(RowNum)
            Case 3
                modReinforcedConcreteBox.SetSelectedDesignFromFileOpen(RowNum)
            Case 4
                modConcretePipeArch.SetSelectedDesignFromFileOpen(RowNum)
            Case 5
                modSteelPipeArch.SetSelectedDesignFromFileOpen(RowNum)
            Case 6
                modSteelPipeArch2.SetSelectedDesignFromFileOpen(RowNum)
        End Select
    End Sub
End Module
