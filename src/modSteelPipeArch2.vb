' Loads a table of standard steel pipe-arch sizes from an embedded, semicolon-delimited resource
' at startup, reads five inlet coefficients from the shared parameters table, and builds an empty
' results table that is later bound to a form grid. When a design is computed, one result object
' is made per size row with its flow per barrel, PipeArchHWiD gives the headwater-to-rise ratio,
' and H, HWi and HWi elevation follow from it. Results whose H falls inside the criteria's limits
' are copied into the results table as formatted text. Saving and file-open code exchange that
' table's cells by 1-based row number and column position.
Option Compare Text
Module modSteelPipeArch2
    ''' <summary>
    ''' These coefficients are filled only by GetParametersForEVTAZOStandardSteelPipeArch2Design and
    ''' read by every compute, so startup must run before any design is computed.
    ''' </summary>
    Private mRCPICSub_c As Double
    Private mRCPICSub_Y As Double
    Private mRCPICUnSub_K As Double
    Private mRCPICUnSub_M As Double
    Private mRCPICUnSubEqNum As Integer
    ''' <summary>
    ''' Holds one row per data line of the embedded resource, plus a GeneralDesignSizes label column
    ''' that is appended once reading finishes.
    ''' </summary>
    Public StandardSteelPipeArch2SizesDT As DataTable
    Public NORNETIAStandardDesignsForSteelPipeArch2DT As DataTable
    ''' <summary>
    ''' Replaced by each call to ComputeIDStandardDesignResultsForSteelPipeArches2.
    ''' AddResultsToNORNETIAStandardDesignsForSteelPipeArch2DT reads it, so a compute must come
    ''' first.
    ''' </summary>
    Public NORNETIAStandardSteelPipeArch2Design1 As NORNETIAStandardConcretePipeArchDesign
    ''' <summary>
    ''' The order is required. The sizes table must exist before ReadTheDataFile adds rows to it,
    ''' and NORNETIAStandardDesignParametersDT must already be loaded before the coefficients are
    ''' read.
    ''' </summary>
    Public Sub GetParametersFromFilesAtStartUp()
        CreateStandardSteelPipeArch2SizesDataTable()
        ReadTheDataFile()

        GetParametersForEVTAZOStandardSteelPipeArch2Design()
        CreateNORNETIAStandardDesignDataTableForSteelPipeArch2()
    End Sub
    ''' <summary>
    ''' Column positions matter. ReadTheDataFile writes data fields 3 and up by index, so
    ''' SpanInches, RiseInches, BRInches, TRInches, CRInches and NumberOfBarrels must stay at
    ''' positions 3 to 8, in this order.
    ''' </summary>
    Public Sub CreateStandardSteelPipeArch2SizesDataTable()
        Dim col As DataColumn
        Dim keyar(0) As DataColumn

        StandardSteelPipeArch2SizesDT = New DataTable("StandardSteelPipeArchSizes2")

        col = New DataColumn
        With col
            .AllowDBNull = False
            .ColumnName = "IDNum"
            .Caption = "IDNum"
            .DataType = System.Type.GetType("System.Int32")
            ' IDNum is generated on each Rows.Add and also serves as the primary key. The first
            ' field of each data line (index 0) is never read.
            .AutoIncrement = True
            .AutoIncrementSeed = 1
            .AutoIncrementStep = 1
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)
        keyar(0) = col

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "NominalSpanInches"
            .Caption = "Span" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.String")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "NominalRiseInches"
            .Caption = "Rise" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.String")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "SpanInches"
            .Caption = "Span" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "RiseInches"
            .Caption = "Rise" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "BRInches"
            .Caption = "BR" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "TRInches"
            .Caption = "TR" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "CRInches"
            .Caption = "CR" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "NumberOfBarrels"
            .Caption = "Number of" & vbCrLf & "Barrels"
            .DataType = System.Type.GetType("System.Int32")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "SpanFt"
            .Caption = "Span" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "RiseFt"
            .Caption = "Rise" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)


        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "BRFt"
            .Caption = "BR" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "TRFt"
            .Caption = "TR" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "CRFt"
            .Caption = "CR" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.Double")
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        StandardSteelPipeArch2SizesDT.PrimaryKey = keyar
    End Sub
    Public Sub ReadTheDataFile()
        Dim sr As System.IO.StreamReader
        Dim ASM As System.Reflection.Assembly
        ASM = System.Reflection.Assembly.GetExecutingAssembly
        ' The resource name must match the embedded file exactly. If it does not,
        ' GetManifestResourceStream returns Nothing and the StreamReader constructor throws.
        sr = New System.IO.StreamReader(ASM.GetManifestResourceStream("ICHB1.NORNETIAStandardSteelPipeArch_2.txt"))
        Dim tmptxt As String = ""
        Dim tparmsar() As String
        Dim icount As Integer = 0
        Dim jcount As Integer = 0
        Dim newrow As DataRow
        Dim jucnt As Integer
        Do
            tmptxt = sr.ReadLine
            If tmptxt Is Nothing Then Exit Do
            tmptxt = tmptxt.Trim
            ' Blank lines are skipped before counting, so the two header lines that get skipped
            ' are the first two non-blank lines.
            If tmptxt = "" Then Continue Do
            icount = icount + 1
            If icount <= 2 Then Continue Do
            ' Field 0 is ignored, and fields 1 and 2 are kept as text for the nominal labels. A
            ' line with fewer than three fields fails on the indexing below.
            tparmsar = tmptxt.Split(";")
            newrow = StandardSteelPipeArch2SizesDT.NewRow
            newrow.Item("NominalSpanInches") = Convert.ToString(tparmsar(1)).Trim
            newrow.Item("NominalRiseInches") = Convert.ToString(tparmsar(2)).Trim
            jucnt = UBound(tparmsar)
            For jcount = 3 To jucnt
                ' Parsing uses the invariant culture, so the file must use '.' decimals whatever
                ' the machine's locale. The value for NumberOfBarrels is converted to Int32 when
                ' it is stored, and a non-numeric field throws.
                newrow.Item(jcount) = Convert.ToDouble(tparmsar(jcount), System.Globalization.CultureInfo.InvariantCulture)
            Next
            ' The foot columns are always recomputed from the inch values, for example a
            ' SpanInches of 60 gives a SpanFt of 5. Names such as BrFt still reach BRFt because
            ' DataTable column lookup falls back to a case-insensitive match.
            newrow.Item("SpanFt") = newrow.Item("SpanInches") / 12
            newrow.Item("RiseFt") = newrow.Item("RiseInches") / 12
            newrow.Item("BrFt") = newrow.Item("BrInches") / 12
            newrow.Item("TrFt") = newrow.Item("TrInches") / 12
            newrow.Item("CrFt") = newrow.Item("CrInches") / 12
            StandardSteelPipeArch2SizesDT.Rows.Add(newrow)
        Loop
        sr.Close()
        ' The label column is added after loading, with an empty default. It is then filled from
        ' each row's nominal span, nominal rise and barrel-count text, giving for example "60 x 46
        ' (inches) - " followed by the converted barrel count.
        Dim col As DataColumn
        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "GeneralDesignSizes"
            .Caption = "General Design" & vbCrLf & "Sizes"
            .DataType = System.Type.GetType("System.String")
            .DefaultValue = ""
        End With
        StandardSteelPipeArch2SizesDT.Columns.Add(col)

        For Each newrow In StandardSteelPipeArch2SizesDT.Rows
            newrow.Item("GeneralDesignSizes") = newrow.Item("NominalSpanInches").ToString & " x " & newrow.Item("NominalRiseInches").ToString & " (inches) - " & ConvertNumberOfBarrelsToText(newrow.Item("NumberOfBarrels"))
        Next
    End Sub
    ''' <summary>
    ''' Only the first row whose Parameter is SPA2InletParameters is used. Each value is converted
    ''' implicitly to Double or Integer, so a DBNull in any of these five columns throws.
    ''' </summary>
    Public Sub GetParametersForEVTAZOStandardSteelPipeArch2Design()
        Dim dr() As DataRow
        ' This needs a row named SPA2InletParameters in NORNETIAStandardDesignParametersDT; without
        ' it, dr(0) throws. That table must already be loaded when startup calls this.
        dr = NORNETIAStandardDesignParametersDT.Select("Parameter ='SPA2InletParameters'")
        mRCPICSub_c = dr(0).Item("Sub_c")
        mRCPICSub_Y = dr(0).Item("Sub_Y")
        mRCPICUnSub_K = dr(0).Item("UnSub_K")
        mRCPICUnSub_M = dr(0).Item("UnSub_M")
        mRCPICUnSubEqNum = dr(0).Item("UnsubmergedEquationNumber")
    End Sub
    ''' <summary>
    ''' Every column except SelectedDesign holds strings, so numbers are stored already formatted
    ''' and file-open code can put text straight into a cell by index. The positions are
    ''' SelectedDesign 0, NumberOfBarrels 1, SpanInches 2, RiseInches 3, InletControlHfeet 4,
    ''' HWiOverD 5, HWifeet 6 and HWiElevfeet 7.
    ''' </summary>
    Public Sub CreateNORNETIAStandardDesignDataTableForSteelPipeArch2()
        NORNETIAStandardDesignsForSteelPipeArch2DT = New DataTable("NORNETIAStandardDesignsForSteelPipeArch2")

        Dim col As New DataColumn
        With col
            .AllowDBNull = False
            .ColumnName = "SelectedDesign"
            .Caption = " " & vbCrLf & "Selected" & vbCrLf & "Design"
            .DataType = System.Type.GetType("System.Boolean")
            .DefaultValue = False
        End With
        NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Add(col)


        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "NumberOfBarrels"
            .Caption = "Number" & vbCrLf & "of" & vbCrLf & "Barrels"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "SpanInches"
            .Caption = vbCrLf & "Span" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "RiseInches"
            .Caption = vbCrLf & "Rise" & vbCrLf & "(inches)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Add(col)


        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "InletControlHfeet"
            .Caption = "Inlet" & vbCrLf & "Control H" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "HWiOverD"
            .Caption = vbCrLf & vbCrLf & "HWi/D"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "HWifeet"
            .Caption = vbCrLf & "HWi" & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Add(col)

        col = New DataColumn
        With col
            .AllowDBNull = True
            .ColumnName = "HWiElevfeet"
            .Caption = "HWi" & vbCrLf & "Elev." & vbCrLf & "(feet)"
            .DataType = System.Type.GetType("System.String")
        End With
        NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Add(col)
    End Sub
    Public Sub LinkNORNETIAStandardDesignsForSteelPipeArch2DTtoFormGrid()
        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmNORNETIAStandardDesigns1.dgvSteelPipeArch2.Handle
        frmNORNETIAStandardDesigns1.dgvSteelPipeArch2.DataSource = NORNETIAStandardDesignsForSteelPipeArch2DT
        For I = 0 To NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Count - 1
            frmNORNETIAStandardDesigns1.dgvSteelPipeArch2.Columns(I).HeaderText = NORNETIAStandardDesignsForSteelPipeArch2DT.Columns(I).Caption
            frmNORNETIAStandardDesigns1.dgvSteelPipeArch2.Columns(I).SortMode = DataGridViewColumnSortMode.NotSortable
            frmNORNETIAStandardDesigns1.dgvSteelPipeArch2.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            frmNORNETIAStandardDesigns1.dgvSteelPipeArch2.Columns(I).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
    End Sub
    Public Sub ClearAllRowsFromNORNETIAStandardDesignsForSteelPipeArch2DT()
        ' Only rows are removed, and the column layout stays for the next set of results.
        NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Clear()
    End Sub
    ''' <summary>
    ''' The work runs in two passes. The first builds a fresh result list from every size row, and
    ''' the second fills in the hydraulic values. Each call starts a new design object, so earlier
    ''' results are dropped.
    ''' </summary>
    Public Sub ComputeIDStandardDesignResultsForSteelPipeArches2()
        NORNETIAStandardSteelPipeArch2Design1 = New NORNETIAStandardConcretePipeArchDesign
        NORNETIAStandardSteelPipeArch2Design1.DesignCriteria = NORNETIAStandardDesignCriteria1

        Dim Q As Double
        Dim S As Double
        Dim Sub_c As Double
        Dim Sub_Y As Double
        Dim UnSub_K As Double
        Dim UnSub_M As Double
        Dim UnsubmergedEquationNumber As Integer
        Dim computedHWiOverD As Boolean

        Dim newrow As DataRow

        Dim isp As NORNETIAPipeArchDesignResult

        Dim Span As Double
        Dim Rise As Double
        Dim TopRadius As Double
        Dim BottomRadius As Double
        Dim ParallelCrownRadius As Double


        For Each newrow In StandardSteelPipeArch2SizesDT.Rows
            isp = New NORNETIAPipeArchDesignResult
            isp.NominalSpanInches = newrow.Item("NominalSpanInches")
            isp.NominalRiseInches = newrow.Item("NominalRiseInches")
            isp.SpanFt = newrow.Item("SpanFt")
            isp.RiseFt = newrow.Item("RiseFt")
            isp.TRFt = newrow.Item("TRFt")
            isp.BRFt = newrow.Item("BRFt")
            isp.CRFt = newrow.Item("CRFt")
            isp.NumberOfBarrels = newrow.Item("NumberOfBarrels")
            ' Flow is split evenly among the barrels, for example a TotalQ of 300 with 2 barrels
            ' gives a DesignQ of 150 for each barrel.
            isp.DesignQ = NORNETIAStandardDesignCriteria1.TotalQ / isp.NumberOfBarrels
            NORNETIAStandardSteelPipeArch2Design1.StandardPipeArchResults.Add(isp)
        Next

        '
        '              Find subContants in parameters file
        '
        Sub_c = mRCPICSub_c
        Sub_Y = mRCPICSub_Y
        UnSub_K = mRCPICUnSub_K
        UnSub_M = mRCPICUnSub_M
        UnsubmergedEquationNumber = mRCPICUnSubEqNum

        ' This flag is reset once before the loop and is passed on every PipeArchHWiD call.
        computedHWiOverD = False

        ' The slope is read from the criteria once and is the same for every size.
        S = NORNETIAStandardDesignCriteria1.CulvertSlope
        '
        '   Compute HWi/D and H and HWi
        '

        For Each isp In NORNETIAStandardSteelPipeArch2Design1.StandardPipeArchResults
            Q = isp.DesignQ
            Span = isp.SpanFt
            Rise = isp.RiseFt
            TopRadius = isp.TRFt
            BottomRadius = isp.BRFt
            ParallelCrownRadius = isp.CRFt

            ' Rise is passed as the height that PipeArchHWiD's ratio is measured against. Both
            ' span and rise are in feet here.
            isp.InletHWioD = PipeArchHWiD(Q, Span, Rise, BottomRadius, TopRadius, ParallelCrownRadius, S, UnsubmergedEquationNumber, UnSub_K, UnSub_M, Sub_c, Sub_Y, computedHWiOverD)
            ' H is the headwater above the crown. For example, an HWi/D of 1.5 with a rise of 4 ft
            ' gives an HWi of 6 ft and an H of 2 ft.
            isp.InletH = isp.InletHWioD * Rise - Rise
            isp.HWi = isp.InletHWioD * Rise

            ' This turns depth into elevation, for example an HWi of 6 with an inlet invert of 100
            ' gives 106.
            isp.HWiElevation = isp.HWi + NORNETIAStandardDesignCriteria1.InletInvertElevation
        Next
    End Sub
    Public Sub AddResultsToNORNETIAStandardDesignsForSteelPipeArch2DT()
        ' The rows are cleared first, so calling this again does not duplicate the results.
        ClearAllRowsFromNORNETIAStandardDesignsForSteelPipeArch2DT()

        Dim tbu As NORNETIAPipeArchDesignResult
        For Each tbu In NORNETIAStandardSteelPipeArch2Design1.StandardPipeArchResults
            ' Both limits are inclusive. Single-barrel sizes are always listed when H is in range,
            ' while multi-barrel sizes are listed only when IncludeMultipleBarrels is set. A
            ' barrel count below 1 is never listed.
            If (tbu.InletH >= NORNETIAStandardDesignCriteria1.HMinimum) AndAlso (tbu.InletH <= NORNETIAStandardDesignCriteria1.HMaximum) Then
                If tbu.NumberOfBarrels = 1 Then
                    AddRowToNORNETIAStandardSteelPipeArch2DT(tbu)
                ElseIf NORNETIAStandardDesignCriteria1.IncludeMultipleBarrels And tbu.NumberOfBarrels > 1 Then
                    AddRowToNORNETIAStandardSteelPipeArch2DT(tbu)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Values are stored as text. N2 formats with the current culture, for example 1234.5 becomes
    ''' "1,234.50" under an English locale, and the nominal span and rise are copied as their
    ''' original labels.
    ''' </summary>
    Public Sub AddRowToNORNETIAStandardSteelPipeArch2DT(ByVal sp As NORNETIAPipeArchDesignResult)
        Dim newrow As DataRow

        newrow = NORNETIAStandardDesignsForSteelPipeArch2DT.NewRow

        newrow.Item("SelectedDesign") = False
        newrow.Item("NumberOfBarrels") = ConvertNumberOfBarrelsToText(sp.NumberOfBarrels)
        newrow.Item("SpanInches") = sp.NominalSpanInches
        newrow.Item("RiseInches") = sp.NominalRiseInches

        newrow.Item("InletControlHfeet") = sp.InletH.ToString("N2")
        newrow.Item("HWiOverD") = sp.InletHWioD.ToString("N2")
        newrow.Item("HWifeet") = sp.HWi.ToString("N2")
        newrow.Item("HWiElevfeet") = sp.HWiElevation.ToString("N2")
        NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Add(newrow)

    End Sub
    ''' <summary>
    ''' irow is 1-based and icol is a 0-based column position. Empty rows are appended until row
    ''' irow exists, so cells can arrive in any row order; for example, irow 3 on an empty table
    ''' adds three rows and writes to index 2. New rows take SelectedDesign's default of False.
    ''' </summary>
    Public Sub AddItemToNORNETIAStandardSteelPipeArch2DesignFromFileOpen(ByVal irow As Integer, ByVal icol As Integer, ByVal tmptext As String)
        Dim newrow As DataRow

        Do
            If irow - 1 <= NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Count - 1 Then
                Exit Do
            Else
                newrow = NORNETIAStandardDesignsForSteelPipeArch2DT.NewRow
                NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Add(newrow)
            End If
        Loop
        NORNETIAStandardDesignsForSteelPipeArch2DT.Rows(irow - 1).Item(icol) = tmptext.Trim
    End Sub
    ''' <summary>
    ''' Unlike cell loading, this never creates rows, so a selection for a row that does not exist
    ''' yet is ignored and cells must be loaded before it. Column 0 is SelectedDesign.
    ''' </summary>
    Public Sub SetSelectedDesignFromFileOpen(ByVal irow As Integer)
        If irow < 1 Then Exit Sub
        If irow - 1 <= NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Count - 1 Then
            NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Item(irow - 1).Item(0) = True
        End If
    End Sub

    ''' <summary>
    ''' When the table is empty, nothing is written. Column 0 (SelectedDesign) is left out of the
    ''' cell records and saved separately below.
    ''' </summary>
    Public Sub SaveTheNORNETIAStandardSteelPipeArch2DesignsToAFile()
        If NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Count < 1 Then Exit Sub

        Dim ir As Integer
        Dim ic As Integer
        Dim jr As Integer
        Dim jc As Integer
        Dim tmpstr As String = ""

        jr = NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Count - 1
        jc = NORNETIAStandardDesignsForSteelPipeArch2DT.Columns.Count - 1

        For ir = 0 To jr
            For ic = 1 To jc
                tmpstr = NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Item(ir).Item(ic).ToString
                tmpstr = tmpstr.Trim
                ' Rows and columns are written 1-based by row and by column position. The file
                ' open code hands these back to
                ' AddItemToNORNETIAStandardSteelPipeArch2DesignFromFileOpen, so the column order of
                ' this table must not change between saving and opening. File number 1 must
                ' already be open for output.
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 12, (ir + 1), ic, tmpstr)
            Next
        Next

        ' Selections are written after all cell records and only for rows marked True, each as a
        ' 1-based row number. Read back in file order, every row already exists by the time its
        ' selection is applied.
        For ir = 0 To jr
            If CBool(NORNETIAStandardDesignsForSteelPipeArch2DT.Rows.Item(ir).Item(0)) Then
                WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 10, 6, (ir + 1))
            End If
        Next
    End Sub

End Module
