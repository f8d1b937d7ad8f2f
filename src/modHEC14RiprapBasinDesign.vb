' Computes a riprap energy-dissipation basin design for a culvert outlet and fills a two-column
' name/value results table shown in the form's grid. Init must run first. It builds that table and
' its fixed list of parameter rows. It also sets up the piecewise-linear equations that RatioHsYe
' interpolates to get scour depth over Ye. The cHec14RipRap class carries the culvert inputs and a
' 1-based list of design flows: a caller sets the properties, runs DoPreCalcs, then runs
' DesignQCompute1 for one flow followed by DesignQComputeD50, and reads the results back through
' the getter functions. Results that can fail are kept as strings, so markers such as "O.O.R." or
' "ERROR" can appear in place of numbers.
Option Compare Text
Option Explicit On

Imports System.Runtime.InteropServices

Module modHEC14RiprapBasinDesign

    Private FigII_C_1_Coeffs() As Double 'Coeffs for determining Y_1^+_Cr. Assume a 3rd order polynomial.

    Private FigII_C_1_InvCoeffs() As Double 'Coeffs for determining Fr1 given Y1+ 
    Private Fig11_3InvCoeffs() As Double
    Private Fig11_3Coeffs() As Double

    ''' <summary>
    ''' Shared results table: built by CreateHec14RiprapBasinDesignDataTable, bound to the grid by
    ''' LinkHec14ResultsDataTableToFormGrid, emptied by the reset routine and refilled by row
    ''' position in AddToResultsGridOnFileOpen; it is Nothing until Init has run.
    ''' </summary>
    Public Hec14DesignResultsDataTable As DataTable

    ''' <summary>
    ''' Count of line equations in mFigX1_2Eqs; the array is used from index 1 up to this count, and
    ''' index 0 is left empty.
    ''' </summary>
    Private mFigX1_2NumEqs As Integer

    ''' <summary>
    ''' One straight line of hs/Ye against Froude number for a band of d50/Ye. RatioHsYe uses only
    ''' MidRange, as the d50/Ye value the line stands for when interpolating between neighbouring
    ''' lines.
    ''' </summary>
    Private Structure FigX1_2Type
        Dim dSlope As Double
        Dim dIntercept As Double
        Dim LowerRange As Double
        Dim UpperRange As Double
        Dim MidRange As Double
    End Structure
    Private mFigX1_2Eqs() As FigX1_2Type


    ''' <summary>
    ''' Must run before anything else here, since the results table and the equation arrays start
    ''' out as Nothing.
    ''' </summary>
    Public Sub Init()

        'Will be the source of the Channel Design dialog's result table
        Call CreateHec14RiprapBasinDesignDataTable()

        'Only add the row for column 1
        Call AddColumn1RowsToResultsDataTable()

        ReDim FigII_C_1_Coeffs(2)
        FigII_C_1_Coeffs(0) = -0.054662665
        FigII_C_1_Coeffs(1) = 0.0028688166
        FigII_C_1_Coeffs(2) = 0.0064966827

        ReDim FigII_C_1_InvCoeffs(4)
        FigII_C_1_InvCoeffs(0) = 3.195607962217
        FigII_C_1_InvCoeffs(1) = 13.8138430001
        FigII_C_1_InvCoeffs(2) = -5.63888197935
        FigII_C_1_InvCoeffs(3) = 1.432897887901
        FigII_C_1_InvCoeffs(4) = -0.137574476951

        ReDim Fig11_3InvCoeffs(4)
        Fig11_3InvCoeffs(0) = 25.333142
        Fig11_3InvCoeffs(1) = -10.315459
        Fig11_3InvCoeffs(2) = -90.917715
        Fig11_3InvCoeffs(3) = 155.70067
        Fig11_3InvCoeffs(4) = -78.719072

        ReDim Fig11_3Coeffs(3)
        Fig11_3Coeffs(0) = 1.0033466
        Fig11_3Coeffs(1) = 0.00098898839
        Fig11_3Coeffs(2) = -0.007164803
        Fig11_3Coeffs(3) = 0.0002976272





        ' Six lines, one per d50/Ye band from 0.1 to 0.71. Their MidRange values run 0.15 to 0.65
        ' in steps of 0.1 and match the limits RatioHsYe enforces, so every accepted d50/Ye lies
        ' between two adjacent mid-values.
        mFigX1_2NumEqs = 6
        ReDim mFigX1_2Eqs(mFigX1_2NumEqs)

        mFigX1_2Eqs(1).dSlope = 3.067797 '(?)
        mFigX1_2Eqs(1).dIntercept = -2.015981 '(?)
        mFigX1_2Eqs(1).LowerRange = 0.1
        mFigX1_2Eqs(1).UpperRange = 0.21
        mFigX1_2Eqs(1).MidRange = 0.15

        mFigX1_2Eqs(2).dSlope = 1.842105
        mFigX1_2Eqs(2).dIntercept = -1.526316
        mFigX1_2Eqs(2).LowerRange = 0.21
        mFigX1_2Eqs(2).UpperRange = 0.31
        mFigX1_2Eqs(2).MidRange = 0.25

        mFigX1_2Eqs(3).dSlope = 1.548673
        mFigX1_2Eqs(3).dIntercept = -1.438053
        mFigX1_2Eqs(3).LowerRange = 0.31
        mFigX1_2Eqs(3).UpperRange = 0.41
        mFigX1_2Eqs(3).MidRange = 0.35

        mFigX1_2Eqs(4).dSlope = 1.359223
        mFigX1_2Eqs(4).dIntercept = -1.436893
        mFigX1_2Eqs(4).LowerRange = 0.41
        mFigX1_2Eqs(4).UpperRange = 0.51
        mFigX1_2Eqs(4).MidRange = 0.45

        mFigX1_2Eqs(5).dSlope = 1.296703
        mFigX1_2Eqs(5).dIntercept = -1.556044
        mFigX1_2Eqs(5).LowerRange = 0.51
        mFigX1_2Eqs(5).UpperRange = 0.61
        mFigX1_2Eqs(5).MidRange = 0.55

        mFigX1_2Eqs(6).dSlope = 1.156627
        mFigX1_2Eqs(6).dIntercept = -1.520138
        mFigX1_2Eqs(6).LowerRange = 0.61
        mFigX1_2Eqs(6).UpperRange = 0.71
        mFigX1_2Eqs(6).MidRange = 0.65


    End Sub


    ''' <summary>
    ''' Builds a new table on each call and replaces the previous one, so a grid bound to the old
    ''' table must be linked again. Both columns are text, so a value can be a number or a word such
    ''' as "Steep".
    ''' </summary>
    Public Sub CreateHec14RiprapBasinDesignDataTable()
        Dim dc As DataColumn

        Hec14DesignResultsDataTable = New DataTable("HEC14DesignResults")
        'ParameterName
        dc = New DataColumn()
        dc.AllowDBNull = True
        dc.ColumnName = "ParameterName"
        dc.Caption = "Parameter" & vbCrLf & "Name"
        dc.DataType = System.Type.GetType("System.String")
        dc.DefaultValue = ""
        Hec14DesignResultsDataTable.Columns.Add(dc)

        'ParameterValue
        dc = New DataColumn()
        dc.AllowDBNull = True
        dc.ColumnName = "ParameterValue"
        dc.Caption = "Parameter" & vbCrLf & "Value"
        dc.DataType = System.Type.GetType("System.String")
        dc.DefaultValue = ""
        Hec14DesignResultsDataTable.Columns.Add(dc)
    End Sub

    ''' <summary>
    ''' Adds the result rows in a fixed order. AddToResultsGridOnFileOpen addresses them by 0-based
    ''' position, so inserting or reordering rows here changes where saved values land (row 0 is
    ''' Brink TW, row 16 is hs/Ye). All values start empty.
    ''' </summary>
    Public Sub AddColumn1RowsToResultsDataTable()
        Dim r As DataRow

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Brink TW (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)


        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "hs (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Basin Length (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)


        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Pool Length (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Apron Length (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "hs/d50"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "TW/Yo"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)


        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Yo (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Vo (ft/s)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Brink Flow Area (ft^2)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Critical Depth (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)


        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Normal Depth (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)


        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Hydraulic Slope"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)


        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Ye (ft)"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "Froude Number"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)


        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "d50/Ye"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)

        r = Hec14DesignResultsDataTable.NewRow()
        r("ParameterName") = "hs/Ye"
        r("ParameterValue") = ""
        Hec14DesignResultsDataTable.Rows.Add(r)


    End Sub

    ''' <summary>
    ''' Binds the shared table to the results grid, copies each column's Caption (which contains a
    ''' line break) into the grid header, and turns off sorting so the rows keep the fixed order
    ''' that positional updates rely on.
    ''' </summary>
    Public Sub LinkHec14ResultsDataTableToFormGrid()
        Dim i As Integer

        ' Mono binds a grid again when its handle is made, which drops the captions set
        ' below, so the handle is made first.
        Dim gridHandle As IntPtr = frmHEC14RiprapBasinDesign1.dgvResults.Handle
        frmHEC14RiprapBasinDesign1.dgvResults.DataSource = Hec14DesignResultsDataTable
        '-----------------------------
        'Format Graph Table Headings
        '-----------------------------
        For i = 0 To Hec14DesignResultsDataTable.Columns.Count - 1
            frmHEC14RiprapBasinDesign1.dgvResults.Columns(i).HeaderText = Hec14DesignResultsDataTable.Columns(i).Caption
            frmHEC14RiprapBasinDesign1.dgvResults.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable

        Next

        ' Parameter names are right-aligned and values are centered, in both cells and headers.
        frmHEC14RiprapBasinDesign1.dgvResults.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        frmHEC14RiprapBasinDesign1.dgvResults.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight

        frmHEC14RiprapBasinDesign1.dgvResults.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        frmHEC14RiprapBasinDesign1.dgvResults.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

    End Sub

    ''' <summary>
    ''' Reads the design flow from the form's text box and checks that it is a number greater than
    ''' zero. On success TWDesignQ receives the parsed flow. On failure IsError is True,
    ''' ErrorMessage carries the validator's description, and TWDesignQ is left as the caller passed
    ''' it.
    ''' </summary>
    Public Sub CheckGivenQValueIsValidForComputingTailwater(ByRef IsError As Boolean, ByRef ErrorMessage As String, ByRef TWDesignQ As Double)

        ' The parameter "TWDesignQ" is returned by this method. It MUST be passed by reference (byRef).
        IsError = False
        ErrorMessage = ""

        Dim Desc As String
        Dim strErrMsg As String
        Dim dDesignQ As Double
        Dim strInput As String = ""

        strInput = frmHEC14RiprapBasinDesign1.txtDesignQ.Text
        ' Text that is Nothing is treated as empty so that Trim can run.
        If strInput Is Nothing Then strInput = ""
        strInput = strInput.Trim

        Desc = ""
        strErrMsg = ""

        If Not IsValidDouble("Design Q", strInput, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, Desc, strErrMsg, dDesignQ) Then
            ErrorMessage = "Error in Design Q: " & Desc
            IsError = True
            Exit Sub
        End If
        TWDesignQ = dDesignQ
        IsError = False
    End Sub

    ''' <summary>
    ''' Hands the flow to the tailwater cross-section object, which writes the depth back into
    ''' TWDepth; the elevation and index it also returns are kept only in locals and discarded.
    ''' </summary>
    Public Sub ComputeTailWaterForGivenDesignQ(ByRef TWDesignQ As Double, ByRef TWDepth As Double)

        '-----------------------------------------------------------------------------------------------------------
        ' Function ComputeTailWaterForGivenDesignQ()
        ' This procedure computes the tailwater depth at the channel reference section. 
        '-----------------------------------------------------------------------------------------------------------
        ' Inputs: 
        '----------------------------
        ' The ComputeElevationGivenQ() method returns values for: TWDepth, TWElevation, TWFSIndex, 
        ' but the value of TWElevation is not used in this procedure and so is not specified as a parameter
        ' but is declared as a local variable within this proecdure. 
        '----------------------------
        Dim TWFSIndex As Integer
        Dim TWElevation As Double

        '----------------------------
        ' Returns: TWDepth, TWElevation, TWFSIndex
        '----------------------------
        TailWaterCrossSectionData1.ComputeElevationGivenQ(TWDesignQ, TWElevation, TWDepth, TWFSIndex)
    End Sub

    Public Function RatioHsYe(ByVal Fr As Double, ByVal D50 As Double, ByVal Ye As Double, ByRef bIsError As Boolean, ByRef errmsg As String) As String

        Dim eqnum As Integer
        Dim FR1RA As Double

        Dim i As Integer


        Dim tmph As String = ""


        'NOTE: Not sure this logic is 100% correct
        bIsError = True
        errmsg = ""
        tmph = "ERROR"

        ' Froude numbers above 3 lie beyond the tabulated lines.
        If Fr > 3 Then
            errmsg = "Froude Number > 3. Out of range for design table."
            RatioHsYe = tmph
            Exit Function
        End If

        FR1RA = D50 / Ye

        ' The accepted range of 0.15 to 0.65 equals the first and last MidRange values, which
        ' guarantees that the bracket search below finds a pair.
        If FR1RA < 0.15 Then
            errmsg = "d50/yYe = " & FR1RA.ToString & ". Must be >= 0.15"
            RatioHsYe = tmph
            Exit Function
        End If

        If FR1RA > 0.65 Then
            errmsg = "d50/yYe = " & FR1RA.ToString & ". Must be <= 0.65"
            RatioHsYe = tmph
            Exit Function
        End If


        eqnum = 0
        ' Checks pairs (i, i+1) for i = 1 to 5. A ratio equal to a shared mid-value matches the
        ' lower pair first; there the weight becomes 1 and the result equals the upper line, so
        ' both possible pairs give the same answer.
        For i = 1 To mFigX1_2NumEqs - 1
            If FR1RA >= mFigX1_2Eqs(i).MidRange And FR1RA <= mFigX1_2Eqs(i + 1).MidRange Then
                eqnum = i
                Exit For
            End If
        Next


        Dim yUL As Double
        Dim yLL As Double
        Dim slope As Double
        Dim intermittentvalue As Double

        ' A line that falls below zero at this Froude number is clamped to zero before
        ' interpolating, so the result is never negative.
        yLL = mFigX1_2Eqs(eqnum).dSlope * Fr + mFigX1_2Eqs(eqnum).dIntercept
        If yLL < 0 Then yLL = 0

        yUL = mFigX1_2Eqs(eqnum + 1).dSlope * Fr + mFigX1_2Eqs(eqnum + 1).dIntercept
        If yUL < 0 Then yUL = 0

        ' The weight runs from 0 at the lower line's MidRange to 1 at the upper line's; the
        ' denominator is 0.1 for every pair set in Init.
        slope = (FR1RA - mFigX1_2Eqs(eqnum).MidRange) / (mFigX1_2Eqs(eqnum + 1).MidRange - mFigX1_2Eqs(eqnum).MidRange)

        intermittentvalue = 0
        intermittentvalue = yLL + (slope * (yUL - yLL))

        Dim txt As String = ""

        bIsError = False

        ' Returned unformatted; callers turn it back into a number with CDbl.
        txt = intermittentvalue.ToString

        RatioHsYe = txt

    End Function


    ''' <summary>
    ''' Clears the form's inputs and results for a new or opened file. Rows of the shared table are
    ''' kept and only their values are emptied, so positional row updates still work afterwards.
    ''' </summary>
    Public Sub ResetHEC14RiprapBasinDesignFormOnFileOpenOrFileNew()

        'Set Tab 1 form fields to default values (usually in close file procedure but putting here instead 
        'in case code is changed to behave differently). This is the procedure called form FileOpen.
        frmHEC14RiprapBasinDesign1.txtInletInvertElevation.Text = ""
        frmHEC14RiprapBasinDesign1.txtInletInvertElevation.Text = ""
        frmHEC14RiprapBasinDesign1.txtOutletInvertElevation.Text = ""
        frmHEC14RiprapBasinDesign1.txtCulvertBarrelLength.Text = ""
        frmHEC14RiprapBasinDesign1.txtManningN.Text = ""
        frmHEC14RiprapBasinDesign1.txtKe.Text = ""
        frmHEC14RiprapBasinDesign1.txtSize1.Text = ""
        frmHEC14RiprapBasinDesign1.txtSize2.Text = ""
        frmHEC14RiprapBasinDesign1.txtSize3.Text = ""
        frmHEC14RiprapBasinDesign1.txtSize4.Text = ""
        frmHEC14RiprapBasinDesign1.txtSize5.Text = ""

        frmHEC14RiprapBasinDesign1.cmboNumberOfBarrels.SelectedIndex = 0
        frmHEC14RiprapBasinDesign1.txtDesignQ.Text = ""
        frmHEC14RiprapBasinDesign1.txtTailwaterDepth.Text = ""
        frmHEC14RiprapBasinDesign1.lblMinimumWidthAtInlet.Text = ""
        frmHEC14RiprapBasinDesign1.lblCalculatedRiprapSize.Text = ""
        frmHEC14RiprapBasinDesign1.lblRecommendedRiprapSizeClass.Text = ""
        frmHEC14RiprapBasinDesign1.lblApproachCalculatedRiprapThickness.Text = ""
        frmHEC14RiprapBasinDesign1.lblApproachRecommendedRiprapThickness.Text = ""
        frmHEC14RiprapBasinDesign1.lblBasinCalculatedRiprapThickness.Text = ""
        frmHEC14RiprapBasinDesign1.lblBasinRecommendedRiprapThickness.Text = ""

        'Clear all values in the results datatable
        Dim r As DataRow

        For Each r In Hec14DesignResultsDataTable.Rows
            r("ParameterValue") = ""
        Next

        'Toggle combo box so it fires the changed box so all controls are reset to undisplayed
        If frmHEC14RiprapBasinDesign1.cmboCulvertType.SelectedIndex = 0 Then
            frmHEC14RiprapBasinDesign1.cmboCulvertType.SelectedIndex = 1
        End If
        frmHEC14RiprapBasinDesign1.cmboCulvertType.SelectedIndex = 0

        'Reset radio buttons
        frmHEC14RiprapBasinDesign1.radbtnStandardSize.Checked = True

    End Sub

    ''' <summary>
    ''' Writes a saved value into the value column (Item 1) of the row at 0-based position rownum,
    ''' following the order set in AddColumn1RowsToResultsDataTable. Positions outside the table are
    ''' ignored without raising an error.
    ''' </summary>
    Public Sub AddToResultsGridOnFileOpen(ByVal rownum As Integer, ByVal strValue As String)

        Dim maxrow As Integer

        If rownum < 0 Then Exit Sub

        maxrow = Hec14DesignResultsDataTable.Rows.Count - 1
        If rownum > maxrow Then Exit Sub

        Dim str As String
        str = strValue.Trim
        Hec14DesignResultsDataTable.Rows(rownum).Item(1) = str

    End Sub

    ''' <summary>
    ''' Holds one culvert's geometry and hydraulic inputs plus a list of design flows, and computes
    ''' basin results for one flow at a time. Results live in fields that each call to
    ''' DesignQCompute1 and DesignQComputeD50 overwrites, so read them back before computing the
    ''' next flow.
    ''' </summary>
    Public Class cHec14RipRap

        Private mInletInvertElevation As Double
        Private mOutletInvertElevation As Double
        Private mCulvertBarrelLength As Double
        Private mChannelBottomElevation As Double
        Private mCulvertType As Integer       'This is the pipe/arch/box selection in the form
        Private mGeomType As Integer          'This var accounts for circular, rectangluar, etc.
        Private mInletType As Integer       '1=square edge; 2=projecting; 3=Flared or rounded edge
        Private mManningN As Double
        Private mKe As Double
        Private mStandardUserSizeFlag As Integer
        Private mStandardSizeNum As Integer
        Private mNumUserSize As Integer
        ''' <summary>
        ''' Barrel dimensions, indexed from 1. Circular shapes use index 1 as the full depth. Box
        ''' shapes use index 1 as the width that multiplies depth to give area and index 2 as the
        ''' rise. Pipe arches use indices 1 to 5, with index 2 as the rise.
        ''' </summary>
        Private mUserSize() As Double
        Private mUserNumBarrels As Integer
        Private mActualCulvertSlope As Double 'This is the slope actually calculated. It could be negative...or zero
        Private mCalcCulvertSlope As Double 'this is the slope that can be used in manning's equation. It cannot be negative and
        'cannot be less than 1.00E-07
        Private mNormalDepthFlag As Integer
        Private mstrHydraulicSlope As String
        Private mdNormalDepth As Double
        Private mstrNormalDepth As String
        Private mdNormalDepthFlowArea As Double
        Private mdCritDepthFlowArea As Double
        ''' <summary>
        ''' Tailwater depth measured from the culvert outlet invert; never negative.
        ''' </summary>
        Private mdEffectTW As Double
        Private mdRatioTWD As Double
        ''' <summary>
        ''' Brink depth over barrel rise; set only for circular and box culverts on non-steep
        ''' slopes.
        ''' </summary>
        Private mdRatioYoD As Double
        Private mdRatioTwYo As Double
        Private mdYo As Double
        Private mdFA As Double
        Private mdVo As Double
        ''' <summary>
        ''' Equivalent depth: Yo for box culverts, Sqrt(FA / 2) for the other shapes.
        ''' </summary>
        Private mdYe As Double
        Private mdFrNum As Double
        Private mdD50oYe As Double
        ''' <summary>
        ''' Scour results are kept as strings so they can hold "ERROR" or "O.O.R." instead of a
        ''' number.
        ''' </summary>
        Private mvhsoYe As String
        Private mvhs As String
        Private mvRatiohsd50 As String
        Private mvPoolLs As String
        Private mvApronL As String
        Private mvBasinLength As String
        Private mUserD50 As Double
        Private mD50Sol As Double
        Private mvChannelTargetVel As String
        Private mdDe As Double
        Private mdRatioVLVo As Double
        Private mdRatioLDe As Double
        Private mdLMax As Double
        Private mdD50Min As Double
        Private mdLMin As Double
        Private mdVLMax As Double
        Private mdD50Max As Double

        ''' <summary>
        ''' The design-flow lists are 1-based. Each array starts with one unused slot at index 0 and
        ''' AddDesignQTW grows it by one, so valid indices run from 1 to mNumQs.
        ''' </summary>
        Private mNumQs As Integer = 0
        Private mRP() As String = New String(mNumQs) {}
        Private mTotalQ() As Double = New Double(mNumQs) {}
        Private mTailwaterDepth() As Double = New Double(mNumQs) {}
        Private md50() As Double = New Double(mNumQs) {}

        Private mDesignQ As Double
        Private mCriticalDepth As Double

        Private Structure ChannelLD50Type
            Dim dL As Double
            Dim dVL As Double
            Dim dD50 As Double
        End Structure
        Private mChannelLD50() As ChannelLD50Type

        Private mlNumChan As Integer
        Private mdChannelStepSize As Double = 0.2


        ''' <summary>
        ''' Appends a flow with its return-period label, tailwater depth and user D50. ReDim
        ''' Preserve keeps the earlier entries, and the new entry's index equals the new count.
        ''' </summary>
        Sub AddDesignQTW(ByVal sRP As String, ByVal dQ As Double, ByVal dTWD As Double, ByVal D50 As Double)

            mNumQs += 1
            ReDim Preserve mRP(mNumQs), mTotalQ(mNumQs), mTailwaterDepth(mNumQs), md50(mNumQs)

            mRP(mNumQs) = sRP
            mTotalQ(mNumQs) = dQ
            mTailwaterDepth(mNumQs) = dTWD
            md50(mNumQs) = D50

        End Sub

        Function NumQs() As Integer

            NumQs = mNumQs

        End Function

        ''' <summary>
        ''' i must be between 1 and NumQs; index 0 is never filled.
        ''' </summary>
        Function ReturnPeriod(ByVal i As Integer) As String

            ReturnPeriod = mRP(i)

        End Function

        Function TotalQ(ByVal i As Integer) As Double
            TotalQ = mTotalQ(i)
        End Function

        Function D50(ByVal i As Integer) As Double
            D50 = md50(i)
        End Function

        Function TailwaterDepth(ByVal i As Integer) As Double

            TailwaterDepth = mTailwaterDepth(i)

        End Function

        'Output Section
        Public Property InletInvertElevation() As Double
            Get
                Return mInletInvertElevation
            End Get
            Set(ByVal value As Double)
                mInletInvertElevation = value
            End Set
        End Property

        Public Property OutletInvertElevation() As Double
            Get
                Return mOutletInvertElevation
            End Get
            Set(ByVal value As Double)
                mOutletInvertElevation = value
            End Set
        End Property

        Public Property CulvertBarrelLength() As Double
            Get
                Return mCulvertBarrelLength
            End Get
            Set(ByVal value As Double)
                mCulvertBarrelLength = value
            End Set
        End Property

        Public Property ChannelBottomElevation() As Double
            Get
                Return mChannelBottomElevation
            End Get
            Set(ByVal value As Double)
                mChannelBottomElevation = value
            End Set
        End Property

        Public Property CulvertType() As Integer
            Get
                Return mCulvertType
            End Get
            Set(ByVal value As Integer)
                mCulvertType = value
            End Set
        End Property

        Public Property InletType() As Integer
            Get
                Return mInletType
            End Get
            Set(ByVal value As Integer)
                mInletType = value
            End Set
        End Property

        Public Property ManningN() As Double
            Get
                Return mManningN
            End Get
            Set(ByVal value As Double)
                mManningN = value
            End Set
        End Property

        Public Property Ke() As Double
            Get
                Return mKe
            End Get
            Set(ByVal value As Double)
                mKe = value
            End Set
        End Property

        Public Property StandardUserSizeFlag() As Integer
            Get
                Return mStandardUserSizeFlag
            End Get
            Set(ByVal value As Integer)
                mStandardUserSizeFlag = value
            End Set
        End Property

        ''' <summary>
        ''' Setting the count reallocates mUserSize without Preserve and discards earlier sizes, so
        ''' set NumUserSize before filling UserSize(1) to UserSize(n).
        ''' </summary>
        Public Property NumUserSize() As Integer
            Get
                Return mNumUserSize
            End Get
            Set(ByVal value As Integer)
                mNumUserSize = value
                ReDim mUserSize(mNumUserSize)
            End Set
        End Property

        ''' <summary>
        ''' Default property, so an instance can be indexed directly as obj(i).
        ''' </summary>
        Default Public Property UserSize(ByVal i As Integer) As Double
            Get
                Return mUserSize(i)
            End Get
            Set(ByVal value As Double)
                mUserSize(i) = value
            End Set
        End Property

        Public Property UserNumBarrels() As Integer
            Get
                Return mUserNumBarrels
            End Get
            Set(ByVal value As Integer)
                mUserNumBarrels = value
            End Set
        End Property

        Public Property StandardSizeNum() As Integer
            Get
                Return mStandardSizeNum
            End Get
            Set(ByVal value As Integer)
                mStandardSizeNum = value
            End Set
        End Property

        ''' <summary>
        ''' Must run before DesignQCompute1, which reads mGeomType and both slopes.
        ''' mActualCulvertSlope keeps its sign (inverts of 100 and 101 over a length of 50 give
        ''' -0.02). mCalcCulvertSlope stays 0 unless the drop exceeds 0.0001, so Manning's equation
        ''' never receives a negative slope.
        ''' </summary>
        Public Sub DoPreCalcs()

            'Called from the Click event for the Output tab
            Dim InvertDrop As Double

            mGeomType = GetCulvertShapeNumber(mCulvertType)

            mCalcCulvertSlope = 0
            InvertDrop = mInletInvertElevation - mOutletInvertElevation
            mActualCulvertSlope = InvertDrop / mCulvertBarrelLength

            If InvertDrop > 0.0001 Then
                mCalcCulvertSlope = InvertDrop / mCulvertBarrelLength
                If mCalcCulvertSlope < 0.0000001 Then
                    mCalcCulvertSlope = 0
                End If
            End If

        End Sub

        ''' <summary>
        ''' Computes the brink state for design flow QNum (1 to NumQs): effective tailwater,
        ''' per-barrel flow, critical and normal depth, hydraulic slope class, brink depth Yo, flow
        ''' area, velocity Vo, equivalent depth Ye and Froude number. DesignQComputeD50 reads these
        ''' fields, so it must run after this.
        ''' </summary>
        Sub DesignQCompute1(ByVal QNum As Integer)

            'Do the calculations for the Channel Design Step 1...the calculations that stop before computing D50.

            Dim errstate As Integer = 0 'Error State Flag: 0=no error; 1=state set but no error; 2=have warning; 3=have error
            Dim errdesc As String = ""
            Dim NormalDepthExists As Integer = 0

            mUserD50 = md50(QNum)

            ' Converts the tailwater depth, measured from the channel bottom, to a depth above the
            ' outlet invert. Example: tailwater 3.0, channel bottom 100.0 and outlet invert 101.5
            ' give 1.5; a result below zero becomes 0.
            mdEffectTW = mTailwaterDepth(QNum) + mChannelBottomElevation - mOutletInvertElevation
            If mdEffectTW < 0 Then mdEffectTW = 0

            'Set Hydraulic Slope = Horizontal when slope = 0 
            'Changed on 7.25.2013
            mstrHydraulicSlope = ""
            ' Horizontal and Adverse labels come from the signed slope; any other slope keeps an
            ' empty label until normal and critical depth are compared below.
            If Math.Abs(mActualCulvertSlope) < 0.000001 Then mstrHydraulicSlope = "Horizontal"
            If mActualCulvertSlope <= -0.000001 Then mstrHydraulicSlope = "Adverse"


            'For slope = 0 or adverse, normal depth is undefined. Must set to 2.  para 11.4  
            'Changed on 7.25.2013
            '-----------------------------------------------------------------------
            'Compute Normal and Critical Depth
            '-----------------------------------------------------------------------

            mNormalDepthFlag = 0
            ' With no usable slope, normal depth is marked undefined so the shape branches below
            ' skip the Manning's calculation.
            If mCalcCulvertSlope <= 0.0000001 Then mNormalDepthFlag = 2


            '-----------------------------------------------------------------------
            'Compute Critical Depth
            '-----------------------------------------------------------------------

            mDesignQ = mTotalQ(QNum) / mUserNumBarrels

            Select Case mGeomType
                Case 1
                    mCriticalDepth = modCircularGeometry.CriticalDepth(mDesignQ, mUserSize(1), errstate)
                    ' Critical depth is capped at the barrel's full depth; box and pipe-arch
                    ' shapes use their rise, UserSize(2), as the cap.
                    If mCriticalDepth > mUserSize(1) Then mCriticalDepth = mUserSize(1)
                    mdCritDepthFlowArea = modCircularGeometry.FlowArea(mUserSize(1), mCriticalDepth)

                    '-----------------------------------------------------------------------
                    'Compute Normal Depth and slope
                    '-----------------------------------------------------------------------
                    'If NormalDepthFlag still = 0 then must compute normal depth and flow area
                    If mNormalDepthFlag = 0 Then
                        mNormalDepthFlag = modCircularGeometry.NormalDepth(mUserSize(1), mDesignQ, mManningN, mCalcCulvertSlope, mdNormalDepth, NormalDepthExists, errdesc, errstate)
                        If mNormalDepthFlag = 1 Then
                            mdNormalDepthFlowArea = modCircularGeometry.FlowArea(mUserSize(1), mdNormalDepth)
                        End If
                        ' When the barrel flows full, the full-section area is used as the
                        ' normal-depth flow area.
                        If mNormalDepthFlag = 3 Then mdNormalDepthFlowArea = modCircularGeometry.FlowArea(mUserSize(1), mUserSize(1))

                    End If

                Case 2
                    mCriticalDepth = RectangularGeometry.CriticalDepth(mDesignQ, mUserSize(1))
                    If mCriticalDepth > mUserSize(2) Then mCriticalDepth = mUserSize(2)
                    mdCritDepthFlowArea = mUserSize(1) * mCriticalDepth


                    '-----------------------------------------------------------------------
                    'Compute Normal Depth and slope
                    '-----------------------------------------------------------------------
                    If mNormalDepthFlag = 0 Then
                        mNormalDepthFlag = RectangularGeometry.NormalDepth(mDesignQ, mUserSize(1), mUserSize(2), mManningN, mCalcCulvertSlope, mdNormalDepth, NormalDepthExists, errdesc, errstate)
                        If mNormalDepthFlag = 1 Then
                            mdNormalDepthFlowArea = mUserSize(1) * mdNormalDepth
                        End If
                        If mNormalDepthFlag = 3 Then mdNormalDepthFlowArea = mUserSize(1) * mUserSize(2)
                    End If

                Case 3
                    mCriticalDepth = modPipeArchGeometry.CriticalDepth(mDesignQ, mUserSize(1), mUserSize(2), mUserSize(3), mUserSize(4), mUserSize(5), errstate)
                    If mCriticalDepth > mUserSize(2) Then mCriticalDepth = mUserSize(2)
                    mdCritDepthFlowArea = modPipeArchGeometry.FlowArea(mUserSize(1), mUserSize(2), mUserSize(3), mUserSize(4), mUserSize(5), mCriticalDepth)

                    '-----------------------------------------------------------------------
                    'Compute Normal Depth and slope
                    '-----------------------------------------------------------------------
                    If mNormalDepthFlag = 0 Then
                        mNormalDepthFlag = modPipeArchGeometry.NormalDepth(mDesignQ, mUserSize(1), mUserSize(2), mUserSize(3), mUserSize(4), mUserSize(5), mManningN, mCalcCulvertSlope, mdNormalDepth, NormalDepthExists, errdesc, errstate)
                        If mNormalDepthFlag = 1 Then
                            mdNormalDepthFlowArea = modPipeArchGeometry.FlowArea(mUserSize(1), mUserSize(2), mUserSize(3), mUserSize(4), mUserSize(5), mdNormalDepth)
                        End If
                        If mNormalDepthFlag = 3 Then mdNormalDepthFlowArea = modPipeArchGeometry.FlowArea(mUserSize(1), mUserSize(2), mUserSize(3), mUserSize(4), mUserSize(5), mUserSize(2))
                    End If
            End Select

            'Moved this variable (once Critical was calculated) on 7.25.2013
            Select Case mNormalDepthFlag
                ' Steep when normal depth is below critical depth, Mild when above; a difference
                ' under 0.001 overrides both with Critical.
                Case 1 ' Normal depth exists
                    mstrNormalDepth = Format(mdNormalDepth, "###,###,###,###,###,##0.00")

                    If mdNormalDepth < mCriticalDepth Then mstrHydraulicSlope = "Steep"
                    If mdNormalDepth > mCriticalDepth Then mstrHydraulicSlope = "Mild"
                    If Math.Abs(mdNormalDepth - mCriticalDepth) < 0.001 Then mstrHydraulicSlope = "Critical"

                ' A Horizontal or Adverse label set earlier is kept; only an empty label becomes
                ' Undefined.
                Case 2 'Slope is horizontal or a pressure slope.  Normal depth is undefined (as determined by programmer)
                    mstrNormalDepth = "Undefined(1)"
                    mdNormalDepth = 0
                    If mstrHydraulicSlope = "" Then
                        mstrHydraulicSlope = "Undefined"
                    End If

                Case 3 'Critical depth >= the size (specifically depth) of the pipe and thus the 'depth' of 
                    'flow cannot exceed the size of the pipe. Normal depth is greater than the size of the pipe.
                    mstrNormalDepth = "Undefined(2)"
                    mdNormalDepth = 0
                    If mstrHydraulicSlope = "" Then
                        mstrHydraulicSlope = "Undefined"
                    End If

            End Select

            ' Brink depth Yo: on non-steep slopes, circular and box barrels scale their full depth
            ' by a ratio that depends on tailwater, while pipe arches use the larger of critical
            ' depth and tailwater. On steep slopes, every shape uses the larger of normal depth
            ' and tailwater. Yo is then capped at the full depth before area and velocity are
            ' found.
            Select Case mGeomType
                Case 1
                    If mstrHydraulicSlope <> "Steep" Then
                        mdRatioYoD = GetRatioYoDCir(mDesignQ, mdEffectTW, mUserSize(1))
                        mdYo = mdRatioYoD * mUserSize(1)
                        If mdYo > mUserSize(1) Then mdYo = mUserSize(1)
                        mdRatioTwYo = mdEffectTW / mdYo
                        mdFA = modCircularGeometry.FlowArea(mUserSize(1), mdYo)
                        mdVo = mDesignQ / mdFA
                        mdYe = Math.Sqrt(mdFA / 2)
                        ' The Froude number uses g = 32.2 ft/s². Example: Vo = 10 and Ye = 2 give
                        ' 10 / Sqrt(64.4), about 1.25.
                        mdFrNum = mdVo / (Math.Sqrt(32.2 * mdYe))
                    Else
                        mdYo = mdNormalDepth
                        If mdEffectTW > mdYo Then mdYo = mdEffectTW
                        If mdYo > mUserSize(1) Then mdYo = mUserSize(1)
                        mdRatioTwYo = mdEffectTW / mdYo
                        mdFA = modCircularGeometry.FlowArea(mUserSize(1), mdYo)
                        mdVo = mDesignQ / mdFA
                        mdYe = Math.Sqrt(mdFA / 2)
                        mdFrNum = mdVo / (Math.Sqrt(32.2 * mdYe))
                    End If
                Case 2
                    If mstrHydraulicSlope <> "Steep" Then
                        mdRatioYoD = GetRatioYoDBox(mDesignQ, mUserSize(1), mdEffectTW, mUserSize(2))
                        mdYo = mdRatioYoD * mUserSize(2)
                        If mdYo > mUserSize(2) Then mdYo = mUserSize(2)
                        mdRatioTwYo = mdEffectTW / mdYo
                        mdFA = mUserSize(1) * mdYo
                        mdVo = mDesignQ / mdFA
                        ' For a rectangular barrel the equivalent depth is the brink depth itself.
                        mdYe = mdYo
                        mdFrNum = mdVo / (Math.Sqrt(32.2 * mdYe))
                    Else
                        mdYo = mdNormalDepth
                        If mdEffectTW > mdYo Then mdYo = mdEffectTW
                        If mdYo > mUserSize(2) Then mdYo = mUserSize(2)
                        mdRatioTwYo = mdEffectTW / mdYo
                        mdFA = mUserSize(1) * mdYo
                        mdVo = mDesignQ / mdFA
                        mdYe = mdYo
                        mdFrNum = mdVo / (Math.Sqrt(32.2 * mdYe))
                    End If
                Case 3
                    If mstrHydraulicSlope <> "Steep" Then
                        mdYo = mCriticalDepth
                        If mdEffectTW > mdYo Then mdYo = mdEffectTW
                        If mdYo > mUserSize(2) Then mdYo = mUserSize(2)
                        mdRatioTwYo = mdEffectTW / mdYo
                        mdFA = modPipeArchGeometry.FlowArea(mUserSize(1), mUserSize(2), mUserSize(3), mUserSize(4), mUserSize(5), mdYo)
                        mdVo = mDesignQ / mdFA
                        mdYe = Math.Sqrt(mdFA / 2)
                        mdFrNum = mdVo / (Math.Sqrt(32.2 * mdYe))
                    Else
                        mdYo = mdNormalDepth
                        If mdEffectTW > mdYo Then mdYo = mdEffectTW
                        If mdYo > mUserSize(2) Then mdYo = mUserSize(2)
                        mdRatioTwYo = mdEffectTW / mdYo
                        mdFA = modPipeArchGeometry.FlowArea(mUserSize(1), mUserSize(2), mUserSize(3), mUserSize(4), mUserSize(5), mdYo)
                        mdVo = mDesignQ / mdFA
                        mdYe = Math.Sqrt(mdFA / 2)
                        mdFrNum = mdVo / (Math.Sqrt(32.2 * mdYe))
                    End If
            End Select


        End Sub

        ''' <summary>
        ''' Tries D50 sizes in steps of 0.1 between bounds derived from Ye. It keeps the size whose
        ''' hs/d50 lies strictly between 2 and 4 and is closest to 3; on a tie the larger size wins
        ''' because of the &lt;= comparison. It then recomputes hs/Ye for that size and derives hs,
        ''' pool, apron and basin lengths. bIsSolution becomes False, with a message, when Fr
        ''' exceeds 3 or no size qualifies.
        ''' </summary>
        Public Sub DesignQComputeD50(ByRef bIsSolution As Boolean, ByRef sMessage As String)

            Dim msg As String = ""
            Dim bIsError As Boolean
            Dim D50_1 As Double
            Dim D50_2 As Double
            Dim D50 As Double
            Dim Diff As Double = 10000

            bIsSolution = True
            sMessage = ""

            Dim CompDiff As Double
            Dim FoundSoln As Boolean = False

            If mdFrNum > 3.0 Then
                bIsSolution = False
                sMessage = "Froude Number > 3. Out of range for design table. A larger culvert might work."
                Exit Sub
            End If

            'Three equations have limits of 0.1 <= d50/Ye <= 0.2, 0.2 < d50/Ye < 0.3, 0.3 <= d50/Ye <= 0.65
            'as inputs. Computing both upper and lower limits anyway (computes D50_1, D50_2) but limits the
            'range of user input to these limits by checking for bounds. If not in range, entire set of D50s not computed.

            'Compute lower bounds
            D50_1 = 0.151 * mdYe
            ' Math.Round gives the nearest tenth, and adding 0.1 when that falls below the value
            ' makes the bound round up. Example: Ye = 2 gives 0.302, rounded to 0.3, so D50_1 =
            ' 0.4; the upper bound 1.298 rounds to 1.3 and is lowered to 1.2. Every trial d50/Ye
            ' therefore stays within the 0.15 to 0.65 range that RatioHsYe accepts.
            Diff = Math.Round(D50_1, 1)
            If Diff < D50_1 Then
                Diff = Diff + 0.1
            End If
            D50_1 = Diff

            'Compute upper bounds
            D50_2 = 0.649 * mdYe
            Diff = Math.Round(D50_2, 1)
            If Diff > D50_2 Then
                Diff = Diff - 0.1
            End If
            D50_2 = Diff

            D50 = D50_1
            Diff = 10000

            ' Do ... Loop Until runs the body at least once, even when D50_1 is not below D50_2.
            Do
                mvhsoYe = RatioHsYe(mdFrNum, D50, mdYe, bIsError, msg)
                ' An error from RatioHsYe shows a message box and ends the search, keeping the
                ' best size found so far.
                If bIsError Then
                    MsgBox(msg)
                    Exit Do
                End If

                ' hs = (hs/Ye) * Ye. With Ye = 2, hs/Ye = 1.909 and D50 = 0.6, hs is about 3.82
                ' and hs/d50 about 6.4, outside 2 to 4, so that size is not kept.
                mvhs = CStr(CDbl(mvhsoYe) * mdYe)
                mvRatiohsd50 = CStr(CDbl(mvhs) / D50)
                If CDbl(mvRatiohsd50) > 2 AndAlso CDbl(mvRatiohsd50) < 4 Then
                    FoundSoln = True
                    CompDiff = Math.Abs(3 - CDbl(mvRatiohsd50))
                    If CompDiff <= Diff Then
                        Diff = CompDiff
                        mD50Sol = D50
                    End If
                End If
                D50 = D50 + 0.1
            Loop Until D50 >= D50_2

            If Not FoundSoln Then
                bIsSolution = False
                sMessage = "No feasible solution. Check exit velocity, Vo. Erosion protection may not be needed."
                Exit Sub
            End If

            ' Uses the chosen size, so d50/Ye refers to mD50Sol and not to the last trial.
            mdD50oYe = mD50Sol / mdYe


            'Set these up so they get written to dat file even if they are not numbers
            'in order to distinguish form open file situation.
            'If they are numbers then reset below.
            mvhs = "O.O.R."
            mvRatiohsd50 = "O.O.R."

            ' Recomputed with the chosen size because the loop's last values belong to the last
            ' trial size, not to mD50Sol.
            mvhsoYe = RatioHsYe(mdFrNum, mD50Sol, mdYe, bIsError, msg)
            If bIsError Then
                MsgBox(msg)
            End If

            If IsNumeric(mvhsoYe) Then
                mvhs = CStr(CDbl(mvhsoYe) * mdYe)
                mvRatiohsd50 = CStr(CDbl(mvhs) / mD50Sol)
                ' Pool length is 10 * hs but at least 3 times the first size times the barrel
                ' count; apron length is 5 * hs but at least the first size times the barrel
                ' count. Example: hs = 1.5, size 3, 2 barrels: pool 15 is raised to 18, apron 7.5
                ' is kept, basin 25.5.
                mvPoolLs = CStr(10 * CDbl(mvhs))

                'Changed 8-17-2011.  if 3*D*nbr is greater than Pool Length then
                'Set it to 3*D*nbr
                If 3 * mUserSize(1) * mUserNumBarrels > CDbl(mvPoolLs) Then
                    mvPoolLs = CStr(3 * mUserSize(1) * mUserNumBarrels)
                End If

                mvApronL = CStr(5 * CDbl(mvhs))

                'Changed 8-17-2011.  if D*nbr is greater than Apron Length then
                'Set it to D*nbr

                If mUserSize(1) * mUserNumBarrels > CDbl(mvApronL) Then
                    mvApronL = CStr(mUserSize(1) * mUserNumBarrels)
                End If

                mvBasinLength = CStr(CDbl(mvPoolLs) + CDbl(mvApronL))

            End If

        End Sub

        ''' <summary>
        ''' These getters return values from the last DesignQCompute1 run, and from the last
        ''' DesignQComputeD50 run for the D50 and length results.
        ''' </summary>
        Public Function EffectTW() As Double

            Dim tmp As Double

            tmp = mdEffectTW

            Return tmp

        End Function

        Public Function RatioTwYo() As Double

            Dim tmp As Double

            tmp = mdRatioTwYo

            Return tmp

        End Function

        Public Function Yo() As Double

            Dim tmp As Double

            tmp = mdYo

            Return tmp

        End Function

        Public Function Vo() As Double

            Dim tmp As Double
            tmp = mdVo

            Return tmp

        End Function

        Public Function BrinkFlowArea() As Double

            Dim tmp As Double
            tmp = mdFA

            Return tmp

        End Function

        Public Function CriticalDepth() As Double

            Dim tmp As Double
            tmp = mCriticalDepth

            Return tmp

        End Function

        Public Function strNormalDepth() As String

            Dim tmp As String
            tmp = mstrNormalDepth

            Return tmp

        End Function

        Public Function strHydraulicSlope() As String

            Dim tmp As String

            tmp = mstrHydraulicSlope

            Return tmp

        End Function

        Public Function Ye() As Double

            Dim tmp As Double

            tmp = mdYe

            Return tmp

        End Function

        Public Function FrNum() As Double

            Dim tmp As Double

            tmp = mdFrNum

            Return tmp

        End Function

        ''' <summary>
        ''' Set only when the search finds a solution; otherwise it keeps the value from an earlier
        ''' run, or 0 on a new instance.
        ''' </summary>
        Public Function D50Sol() As Double

            Dim tmp As Double

            tmp = mD50Sol

            Return tmp

        End Function

        ''' <summary>
        ''' Can return "O.O.R." instead of a number when the final hs/Ye lookup in DesignQComputeD50
        ''' did not give a number.
        ''' </summary>
        Public Function hs() As String

            Dim tmp As String

            tmp = mvhs.ToString

            Return tmp

        End Function

        Public Function BasinLength() As String

            Dim tmp As String

            tmp = mvBasinLength.ToString

            Return tmp

        End Function

        Public Function PoolLs() As String

            Dim tmp As String

            tmp = mvPoolLs.ToString

            Return tmp

        End Function

        Public Function ApronL() As String

            Dim tmp As String

            tmp = mvApronL.ToString

            Return tmp

        End Function

        Public Function Ratiohsd50() As String

            Dim tmp As String

            tmp = mvRatiohsd50.ToString

            Return tmp

        End Function

        Public Function D50oYe() As Double

            Dim tmp As Double

            tmp = mdD50oYe

            Return tmp

        End Function

        ''' <summary>
        ''' Holds the text from the last RatioHsYe call, which can be "ERROR".
        ''' </summary>
        Public Function hsoYe() As String
            Dim tmp As String

            tmp = mvhsoYe.ToString

            Return tmp
        End Function


    End Class


End Module
