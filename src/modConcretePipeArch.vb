Option Compare Text

Module modConcretePipeArch
    Public StandardConcretePipeArchSizesDT As DataTable
    Public NORNETIAStandardDesignsForConcretePipeArchDT As DataTable
    Public NORNETIAStandardConcretePipeArchDesign1 As NORNETIAStandardConcretePipeArchDesign
    Private mRCPICSub_c As Double
    Private mRCPICSub_Y As Double
    Private mRCPICUnSub_K As Double
    Private mRCPICUnSub_M As Double
    Private mRCPICUnSubEqNum As Integer

    Public Sub GetParametersFromFilesAtStartUp()
        'This routine is called when the program starts up
        CreateStandardConcretePipeArchSizesDataTable()
        ' The sizes table must be created before the data file is read, because the reader adds
        ' rows to it by column position.
        ReadTheDataFile()
        ' The inlet parameters must be loaded before any headwater computation, which reads these
        ' module fields.
        GetParametersForEVTAZOStandardConcretePipeArchDesign()
        CreateNORNETIAStandardDesignDataTableForConcretePipeArch()

    End Sub

    Public Sub LinkNORNETIAStandardDesignsForConcretePipeArchDTtoFormGrid()

        ' The grid columns are generated from the table in table order, so the column index ic
        ' refers to the same column in both.
        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmNORNETIAStandardDesigns1.dgvConcretePipeArch.Handle
        frmNORNETIAStandardDesigns1.dgvConcretePipeArch.DataSource = NORNETIAStandardDesignsForConcretePipeArchDT
        'Set grid column names format etc.
        For ic As Integer = 0 To NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Count - 1
            frmNORNETIAStandardDesigns1.dgvConcretePipeArch.Columns(ic).HeaderText = _
            NORNETIAStandardDesignsForConcretePipeArchDT.Columns(ic).Caption
            ' With sorting off, grid rows stay in table row order. Save and load use the table row
            ' index as the row number.
            frmNORNETIAStandardDesigns1.dgvConcretePipeArch.Columns(ic).SortMode = DataGridViewColumnSortMode.NotSortable
            frmNORNETIAStandardDesigns1.dgvConcretePipeArch.Columns(ic).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            frmNORNETIAStandardDesigns1.dgvConcretePipeArch.Columns(ic).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

        Next

    End Sub

    Public Sub CreateNORNETIAStandardDesignDataTableForConcretePipeArch()
        ' A new table instance replaces the old one. Any grid bound to the previous instance must
        ' be relinked with LinkNORNETIAStandardDesignsForConcretePipeArchDTtoFormGrid.
        NORNETIAStandardDesignsForConcretePipeArchDT = New DataTable("NORNETIAStandardDesignsForConcretePipeArch")

        Dim dcSelected As New DataColumn
        With dcSelected
            .AllowDBNull = False
            .ColumnName = "SelectedDesign"
            ' The captions are padded to three lines so every header has the same height.
            .Caption = " " & vbNewLine & "Selected" & vbNewLine & "Design"
            .DataType = Type.GetType("System.Boolean")
            .DefaultValue = False
        End With
        NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Add(dcSelected)

        Dim dcNBarrels As New DataColumn
        With dcNBarrels
            .AllowDBNull = True
            .ColumnName = "NumberOfBarrels"
            .Caption = "Number" & vbNewLine & "of" & vbNewLine & "Barrels"
            .DataType = Type.GetType("System.String")

        End With
        NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Add(dcNBarrels)

        Dim dcSpan As New DataColumn
        With dcSpan
            .AllowDBNull = True
            .ColumnName = "SpanInches"
            .Caption = vbNewLine & "Span" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Add(dcSpan)

        Dim dcRise As New DataColumn
        With dcRise
            .AllowDBNull = True
            .ColumnName = "RiseInches"
            .Caption = vbNewLine & "Rise" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Add(dcRise)

        Dim dcHead As New DataColumn
        With dcHead
            .AllowDBNull = True
            .ColumnName = "InletControlHfeet"
            .Caption = "Inlet" & vbNewLine & "Control H" & vbNewLine & "(feet)"
            .DataType = Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Add(dcHead)

        Dim dcHWiD As New DataColumn
        With dcHWiD
            .AllowDBNull = True
            .ColumnName = "HWiOverD"
            .Caption = vbNewLine & vbNewLine & "HWi/D"
            .DataType = Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Add(dcHWiD)

        Dim dcHWi As New DataColumn
        With dcHWi
            .AllowDBNull = True
            .ColumnName = "HWifeet"
            .Caption = vbNewLine & "HWi" & vbNewLine & "(feet)"
            .DataType = Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Add(dcHWi)


        Dim dcHWiElev As New DataColumn
        With dcHWiElev
            .AllowDBNull = True
            .ColumnName = "HWiElevfeet"
            .Caption = "HWi" & vbNewLine & "Elev." & vbNewLine & "(feet)"
            .DataType = Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Add(dcHWiElev)

    End Sub

    Public Sub ClearAllRowsFromNORNETIAStandardDesignsForConcretePipeArchDT()

        NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Clear()

    End Sub


    Public Sub GetParametersForEVTAZOStandardConcretePipeArchDesign()
        'This procedure reads the parameters like c and Y, K and M etc for RCP ICs from the NORNETIAStandardDesignParametersDataTable and
        'convert them to Double type variables so that the program runs faster.

        Dim PACParameters() As DataRow
        ' At least one parameter row named PACInletParameters must exist, and only the first is
        ' used. NORNETIAStandardDesignParametersDT must already be filled before this runs at
        ' startup.
        PACParameters = NORNETIAStandardDesignParametersDT.Select("Parameter ='PACInletParameters'")
        'Now get the parameters and assign them to variables
        mRCPICSub_c = PACParameters(0).Item("Sub_c")
        mRCPICSub_Y = PACParameters(0).Item("Sub_Y")
        mRCPICUnSub_K = PACParameters(0).Item("UnSub_K")
        mRCPICUnSub_M = PACParameters(0).Item("UnSub_M")
        mRCPICUnSubEqNum = PACParameters(0).Item("UnsubmergedEquationNumber")

    End Sub

    Public Sub CreateStandardConcretePipeArchSizesDataTable()
        'Created a sub to create a data table that contains the NORNETIA Standard Pipe Arch names.
        'This is used in the version 126 and higher compared to version 125 and lower

        StandardConcretePipeArchSizesDT = New DataTable("StandardConcretePipeArchSizes")

        Dim dc1SpanNominal, dc1RiseNominal, _
            dcIDNum, dc1SpanInches, dc1RiseInches, dc1BrInches, dc1TrInches, dc1CrInches, dc1NumberOfBarrels, _
            dc1SpanFt, dc1RiseFt, dc1BrFt, dc1TrFt, dc1CrFt As DataColumn

        ' The primary key is a single-column array.
        Dim pk(0) As DataColumn 'Create an array for a single primary key (note the zero)

        dcIDNum = New DataColumn 'create a new column called IDNum for each row added to the table
        With dcIDNum
            .AllowDBNull = False      'cannot be null
            .ColumnName = "IDNum"
            .Caption = "IDNum"
            .DataType = Type.GetType("System.Int32")
            .AutoIncrement = True     'autoincrement (when new rows are added)
            .AutoIncrementSeed = 1    'start with 1
            .AutoIncrementStep = 1    'increment by
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dcIDNum)
        ' IDNum numbers rows from 1 in load order and is the table's primary key.
        pk(0) = dcIDNum 'set this column as the column that is the primary key. Note the zero!

        dc1SpanNominal = New DataColumn()
        With dc1SpanNominal
            .AllowDBNull = True
            .ColumnName = "NominalSpanInches"
            .Caption = "Span" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.String")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1SpanNominal)

        dc1RiseNominal = New DataColumn()
        With dc1RiseNominal
            .AllowDBNull = True
            .ColumnName = "NominalRiseInches"
            .Caption = "Rise" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.String")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1RiseNominal)

        dc1SpanInches = New DataColumn()
        With dc1SpanInches
            .AllowDBNull = True
            .ColumnName = "SpanInches"
            .Caption = "Span" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1SpanInches)

        dc1RiseInches = New DataColumn()
        With dc1RiseInches
            .AllowDBNull = True
            .ColumnName = "RiseInches"
            .Caption = "Rise" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1RiseInches)

        dc1BrInches = New DataColumn()
        With dc1BrInches
            .AllowDBNull = True
            .ColumnName = "BRInches"
            .Caption = "BR" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1BrInches)

        dc1TrInches = New DataColumn()
        With dc1TrInches
            .AllowDBNull = True
            .ColumnName = "TRInches"
            .Caption = "TR" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1TrInches)

        dc1CrInches = New DataColumn()
        With dc1CrInches
            .AllowDBNull = True
            .ColumnName = "CRInches"
            .Caption = "CR" & vbNewLine & "(inches)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1CrInches)

        dc1NumberOfBarrels = New DataColumn()
        With dc1NumberOfBarrels
            .AllowDBNull = True
            .ColumnName = "NumberOfBarrels"
            .Caption = "Number of" & vbNewLine & "Barrels"
            ' The barrel count is parsed as a double from the file and stored in this integer
            ' column.
            .DataType = Type.GetType("System.Int32")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1NumberOfBarrels)

        dc1SpanFt = New DataColumn()
        With dc1SpanFt
            .AllowDBNull = True
            .ColumnName = "SpanFt"
            .Caption = "Span" & vbNewLine & "(feet)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1SpanFt)

        dc1RiseFt = New DataColumn()
        With dc1RiseFt
            .AllowDBNull = True
            .ColumnName = "RiseFt"
            .Caption = "Rise" & vbNewLine & "(feet)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1RiseFt)

        dc1BrFt = New DataColumn()
        With dc1BrFt
            .AllowDBNull = True
            .ColumnName = "BRFt"
            .Caption = "BR" & vbNewLine & "(feet)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1BrFt)

        dc1TrFt = New DataColumn()
        With dc1TrFt
            .AllowDBNull = True
            .ColumnName = "TRFt"
            .Caption = "TR" & vbNewLine & "(feet)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1TrFt)

        dc1CrFt = New DataColumn()
        With dc1CrFt
            .AllowDBNull = True
            .ColumnName = "CRFt"
            .Caption = "CR" & vbNewLine & "(feet)"
            .DataType = Type.GetType("System.Double")
        End With
        StandardConcretePipeArchSizesDT.Columns.Add(dc1CrFt)

        StandardConcretePipeArchSizesDT.PrimaryKey = pk 'Set the primary key for the table

    End Sub
    Public Sub ReadTheDataFile()

        'Read the data associated with the standard concrete pipe arches
        'After this is completed, much of this data was then tabulated in a
        'data table called 'StandardConcretePipeArchSizesDT' as set up by the
        'CreateStandardConcretePipeArchSizesDataTable Sub

        Dim assem As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly
        ' The resource name is the root namespace plus the file name. If the embedded file is
        ' missing or renamed, the stream is Nothing and the StreamReader constructor throws.
        Dim reader As New System.IO.StreamReader(assem.GetManifestResourceStream("ICHB1.NORNETIAStandardConcretePipeArch.txt"))

        Dim sline As String = ""
        Dim SplitLine() As String
        Dim LineCnt As Integer = 0
        Dim Colcounter As Integer = 0

            'Read from the file and place into data columns in the datatable
            Do
                sline = reader.ReadLine()    'sLine is a single line from the file
                If sline Is Nothing Then Exit Do    'check if reached end of the file
                sline = sline.Trim          'trim off any spaces before the first character

                If sline <> "" Then
                    LineCnt += 1          'increment the line counter
                    ' The first two non-blank lines are headers. Blank lines are not counted, so a
                    ' blank line before the headers does not shift which lines are skipped.
                    If LineCnt > 2 Then 'In the data file each row contains the information from the line
                        ' Fields are separated by semicolons. Every data line needs at least
                        ' fields 0 to 7, or a later column lookup fails.
                        SplitLine = sline.Split(";"c) 'split each text line into the appropriate fields
                        Dim r As DataRow = StandardConcretePipeArchSizesDT.NewRow
                        r("NominalSpanInches") = Convert.ToString(SplitLine(1)).Trim
                        r("NominalRiseInches") = Convert.ToString(SplitLine(2)).Trim
                        Dim UB As Integer = UBound(SplitLine)
                        For Colcounter = 3 To UB
                            ' Positional copy: file field N goes to table column N, so fields 3 to
                            ' 8 fill SpanInches, RiseInches, BRInches, TRInches, CRInches and
                            ' NumberOfBarrels in the order they were added to the table. Field 0
                            ' is skipped because IDNum numbers itself. Reordering those columns
                            ' changes how every data line is read.
                            r(Colcounter) = Convert.ToDouble(SplitLine(Colcounter), System.Globalization.CultureInfo.InvariantCulture)
                        Next
                        ' The feet columns come from the inch values, for example a 60 inch span
                        ' gives 5.0 ft. Any extra fields that landed in these columns through the
                        ' loop above are overwritten here.
                        r("SpanFt") = r("SpanInches") / 12
                        r("RiseFt") = r("RiseInches") / 12
                        r("BrFt") = r("BrInches") / 12
                        r("TrFt") = r("TrInches") / 12
                        r("CrFt") = r("CrInches") / 12
                        StandardConcretePipeArchSizesDT.Rows.Add(r)

                    End If

                End If
            Loop
            reader.Close()    'close the file when completed

            'Add a final column to the standard pipe arch data table. This contains the span an rise and # of barrels
            ' as a text string shown on the form.
            Dim dcSizeText As DataColumn
            dcSizeText = New DataColumn()
            With dcSizeText
                .AllowDBNull = True
                .ColumnName = "GeneralDesignSizes"
                .Caption = "General Design" & vbNewLine & "Sizes"
                .DataType = Type.GetType("System.String")
                .DefaultValue = "" 'Set default value of the column to an empty string
            End With
            ' This column is added after loading, so it is the last column and does not disturb
            ' the positional copy above. The rows already in the table get the empty default until
            ' the loop below fills them.
            StandardConcretePipeArchSizesDT.Columns.Add(dcSizeText)

            'Now set the column GeneralDesignSizes for the rows added to the data table in the previous step
            For Each r As DataRow In StandardConcretePipeArchSizesDT.Rows
                ' This builds text such as 60 x 38 (inches) followed by " - " and the barrel count
                ' as text.
                r("GeneralDesignSizes") = r("NominalSpanInches").ToString & " x " & r("NominalRiseInches").ToString & " (inches) - " & _
                    ConvertNumberOfBarrelsToText(r("NumberOfBarrels"))
            Next

    End Sub
    Public Sub ComputeIDStandardDesignResultsForConcretePipeArches()

        'This set of calculations should be computed whenever the NORNETIA Standard Pipe Arch Design form is first opened and
        'whenever there is a change in the pass criteria at lower left of the form.  This also gets done if the Open
        'Defaults is selected in the menu.
        'N.B. The items in the NORNETIAStandardDesignCriteria1 are found in a module called 'modNORNETIAStandardDesign'

        NORNETIAStandardConcretePipeArchDesign1 = New NORNETIAStandardConcretePipeArchDesign()
        NORNETIAStandardConcretePipeArchDesign1.DesignCriteria = NORNETIAStandardDesignCriteria1

        'Compute the Q values per barrel from the total Q and number of barrels for the standard design sizes
        'and store them in the list called: 'StandardPipeArchResults'
        For Each r As DataRow In StandardConcretePipeArchSizesDT.Rows
            Dim sp As New NORNETIAPipeArchDesignResult
            sp.NominalSpanInches = r("NominalSpanInches")
            sp.NominalRiseInches = r("NominalRiseInches")
            sp.SpanFt = r("SpanFt")
            sp.RiseFt = r("RiseFt")
            sp.TRFt = r("TRFt")
            sp.BRFt = r("BRFt")
            sp.CRFt = r("CRFt")
            sp.NumberOfBarrels = r("NumberOfBarrels")
            ' The total flow is shared equally among the barrels, so 300 cfs over 3 barrels gives
            ' 100 cfs for each barrel's inlet computation.
            sp.DesignQ = NORNETIAStandardDesignCriteria1.TotalQ / sp.NumberOfBarrels

            NORNETIAStandardConcretePipeArchDesign1.StandardPipeArchResults.Add(sp)
        Next

        'Compute the inlet control table as usual. This gets computed each time the standard pipe arch form is opened
        ' or whenever there is a change to the parameters in the HWi/D window to the lower left in the form

        Dim Q, SpanFt, RiseFt, BrFt, TrFt, CrFt, Slope As Double
        Dim cRCPICSub, YRCPICSub, KRCPICUnsub, mRCPICUnsub As Double
        Dim RCPICUnsubEqNum As Integer
        Dim IsProjecting As Boolean

        cRCPICSub = mRCPICSub_c    ' c
        YRCPICSub = mRCPICSub_Y    'Y
        KRCPICUnsub = mRCPICUnSub_K    'K
        mRCPICUnsub = mRCPICUnSub_M    'M
        RCPICUnsubEqNum = mRCPICUnSubEqNum
        ' Every standard size is evaluated with a non-projecting inlet.
        IsProjecting = False
        Slope = NORNETIAStandardDesignCriteria1.CulvertSlope
        For Each sp As NORNETIAPipeArchDesignResult In NORNETIAStandardConcretePipeArchDesign1.StandardPipeArchResults
            Q = sp.DesignQ
            SpanFt = sp.SpanFt
            RiseFt = sp.RiseFt
            TrFt = sp.TRFt
            BrFt = sp.BRFt
            CrFt = sp.CRFt

            sp.InletHWioD = PipeArchHWiD(Q, SpanFt, RiseFt, BrFt, TrFt, CrFt, Slope, _
            RCPICUnsubEqNum, KRCPICUnsub, mRCPICUnsub, cRCPICSub, YRCPICSub, IsProjecting)
            ' This is the headwater depth less the rise, which is the head above the crown. For
            ' example, HWi/D 1.5 with a 4 ft rise gives HWi 6 ft and InletH 2 ft. The HMinimum and
            ' HMaximum filter is applied to this value.
            sp.InletH = sp.InletHWioD * RiseFt - RiseFt 'This is used for the sort
            'Now compute other values for the standard pipe arch design sizes
            sp.HWi = sp.InletHWioD * RiseFt
            ' The elevation is the headwater depth above the inlet invert elevation from the
            ' criteria.
            sp.HWiElevation = sp.HWi + NORNETIAStandardDesignCriteria1.InletInvertElevation

        Next


    End Sub

    Public Sub AddResultsToNORNETIAStandardDesignsForConcretePipeArchDT()

        'Now run through each line and add data into the Grid as appropriate from the combination of NORNETIAStandardPipeArch data and
        ' the parameter values set for the plot in the form (min HWi/D and max. inlet control H for example)

        ClearAllRowsFromNORNETIAStandardDesignsForConcretePipeArchDT()

        For Each sp As NORNETIAPipeArchDesignResult In NORNETIAStandardConcretePipeArchDesign1.StandardPipeArchResults
            ' Both limits are inclusive. A size exactly at HMinimum or HMaximum is listed.
            If sp.InletH >= NORNETIAStandardDesignCriteria1.HMinimum And sp.InletH <= NORNETIAStandardDesignCriteria1.HMaximum Then
                If sp.NumberOfBarrels = 1 Then 'write just one design previously computed
                    AddRowToNORNETIAStandardConcretePipeArchDT(sp)
                Else 'This is a multiple barrel design (sp.NumberofBarrels > 1)
                    'make sure that multiples of standard barrels are specified as approved in program options
                    If NORNETIAStandardDesignCriteria1.IncludeMultipleBarrels = True And sp.NumberOfBarrels > 1 Then
                        AddRowToNORNETIAStandardConcretePipeArchDT(sp)

                    End If
                End If

            End If
        Next

    End Sub

    Public Sub AddRowToNORNETIAStandardConcretePipeArchDT(ByVal sp As NORNETIAPipeArchDesignResult)

        Dim r As DataRow = NORNETIAStandardDesignsForConcretePipeArchDT.NewRow
        r("SelectedDesign") = False
        r("NumberOfBarrels") = ConvertNumberOfBarrelsToText(sp.NumberOfBarrels)
        r("SpanInches") = sp.NominalSpanInches
        r("RiseInches") = sp.NominalRiseInches
        ' The values are stored as formatted text using the current culture's number format.
        ' Whatever is saved and reloaded is this text, not the underlying double.
        r("InletControlHfeet") = sp.InletH.ToString("N2")
        r("HWiOverD") = sp.InletHWioD.ToString("N2")
        r("HWifeet") = sp.HWi.ToString("N2")
        r("HWiElevfeet") = sp.HWiElevation.ToString("N2")
        NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Add(r)


    End Sub

    ''' <summary>
    ''' irow is 1-based, matching the row numbers written on save, and icol is the column position.
    ''' Missing rows are padded with new rows whose SelectedDesign defaults to False and whose other
    ''' cells are null.
    ''' </summary>
    Public Sub AddItemToNORNETIAStandardConcretePipeArchDesignFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)

        Do
            'create more rows in the data table until there are enough to add the data being read by the file open procedure
            If irow - 1 <= NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Count - 1 Then Exit Do
            Dim r As DataRow = NORNETIAStandardDesignsForConcretePipeArchDT.NewRow
            NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Add(r)
        Loop

        NORNETIAStandardDesignsForConcretePipeArchDT.Rows(irow - 1)(icol) = tmptext.Trim

    End Sub
    ''' <summary>
    ''' irow is 1-based. A row number outside the table is ignored rather than raising an error.
    ''' </summary>
    Public Sub SetSelectedDesignFromFileOpen(ByVal irow As Integer)

        If irow < 1 Then Exit Sub
        If irow - 1 > NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Count - 1 Then Exit Sub
        ' Column 0 is SelectedDesign. Selections are restored after the cell records have created
        ' the rows.
        NORNETIAStandardDesignsForConcretePipeArchDT.Rows(irow - 1)(0) = True

    End Sub
    ''' <summary>
    ''' Each cell except column 0 is written as its own record: the tag, 7, the 1-based row, the
    ''' column index, and the trimmed text. Then each selected row is written as the tag, 10, 4 and
    ''' the 1-based row. File number 1 must already be open for output. Because cells are keyed by
    ''' column index, changing the column order in
    ''' CreateNORNETIAStandardDesignDataTableForConcretePipeArch changes what a saved file reloads
    ''' into.
    ''' </summary>
    Public Sub SaveTheNORNETIAStandardConcretePipeArchDesignsToAFile()
        'The row number in the grid determines the row number for data in the file

        If NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Count < 1 Then Exit Sub

        Dim ir As Integer
        Dim ic As Integer
        Dim ender As String = ""
        Dim lastrowr As Integer
        Dim lastcolc As Integer
        lastrowr = NORNETIAStandardDesignsForConcretePipeArchDT.Rows.Count - 1
        lastcolc = NORNETIAStandardDesignsForConcretePipeArchDT.Columns.Count - 1
        For ir = 0 To lastrowr
            For ic = 1 To lastcolc
                ender = NORNETIAStandardDesignsForConcretePipeArchDT.Rows(ir)(ic).ToString
                ender = ender.Trim
                'save everthing except for the selected design (column 0)
                'It has to be saved separately to avoid other parameters being
                'placed in the 'SelectedPipe' variable which affects the ShowSolutionOnFigureSheets subroutine
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 7, ir + 1, ic, ender)
            Next ic

        Next ir

        For ir = 0 To lastrowr
            If CBool(NORNETIAStandardDesignsForConcretePipeArchDT.Rows(ir)(0)) Then
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 10, 4, ir + 1)
            End If
        Next ir

    End Sub
    ''' <summary>
    ''' This holds the criteria and one result per standard size row for a single computation.
    ''' </summary>
    Public Class NORNETIAStandardConcretePipeArchDesign
        Public DesignCriteria As New NORNETIAStandardDesignCriteria
        Public StandardPipeArchResults As New List(Of NORNETIAPipeArchDesignResult)

    End Class

    ''' <summary>
    ''' These are the per-size inputs copied from the sizes table, together with the inlet-control
    ''' results computed from them. Lengths are in feet, and the nominal sizes are kept as text for
    ''' display.
    ''' </summary>
    Public Class NORNETIAPipeArchDesignResult

        Public NumberOfBarrels As Integer
        Public NominalSpanInches As String
        Public NominalRiseInches As String

        Public SpanFt As Double
        Public RiseFt As Double
        Public BRFt As Double
        Public CRFt As Double
        Public TRFt As Double

        Public DesignQ As Double
        Public InletHWioD As Double
        Public InletH As Double
        Public HWi As Double
        Public HWiElevation As Double

    End Class

End Module
