Public Class frmHEC14RiprapBasinDesign

    Private DisableComboChaining As Boolean
    Private DisableInletTypeChaining As Boolean

    ' Filled by CheckThatHEC14RiprapBasinDesignDataIsValid and used by the compute that follows it.
    Private RipRap As modHEC14RiprapBasinDesign.cHec14RipRap

    Public Sub ShowTheForm()
        Me.Show()
    End Sub

    Private Sub frmHEC14RiprapBasinDesign_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The instance survives the user closing it, so ShowTheForm can show it again with its inputs and
        ' results still in place.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmHEC14RiprapBasinDesign_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' StartPosition is Manual, so this places the form at 10,10 on every load.
        Me.Left = 10
        Me.Top = 10
    End Sub

    ''' <summary>
    ''' The arguments are 1-based IDs, as in frmGeneralDesign.SetCulvertInletSize. The culvert type
    ''' is set first because selecting it reloads the inlet and size combos. The results table is
    ''' left alone: a file open reads its rows before this record.
    ''' </summary>
    Public Sub SetCulvertInletSize(tmpint1 As Integer, tmpint2 As Integer, tmpint3 As Integer)
        SelectCulvertInletSize(cmboCulvertType, cmboInletType, cmboEVTAZOStandardSizes, tmpint1, tmpint2, tmpint3)
    End Sub

    ''' <summary>
    ''' Fills the barrels and culvert type combos; selecting the first type then loads Manning n,
    ''' the inlets with Ke, the standard sizes and the size captions.
    ''' </summary>
    Public Sub InitializeFormAtLoad()

        cmboNumberOfBarrels.Items.Clear()
        For i As Integer = 1 To 3
            cmboNumberOfBarrels.Items.Add(ConvertNumberOfBarrelsToText(i))
        Next
        cmboNumberOfBarrels.SelectedIndex = 0

        DisableComboChaining = True
        cmboCulvertType.Items.Clear()
        For Each culverttyperow As DataRow In modGeneralDesign.CulvertTypesDT.Rows
            cmboCulvertType.Items.Add(culverttyperow("CulvertShortLabel") & ": " & culverttyperow("CulvertLongLabel"))
        Next
        DisableComboChaining = False
        cmboCulvertType.SelectedIndex = 0

    End Sub

    Private Sub cmboCulvertType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboCulvertType.SelectedIndexChanged

        If DisableComboChaining Then Exit Sub

        ' Culvert type IDs are the 1-based combo position.
        Dim ct As Integer = cmboCulvertType.SelectedIndex + 1

        txtManningN.Text = DefaultManningNForACulvertType(ct)

        ' The last selection fires cmboInletType_SelectedIndexChanged, which loads Ke for the new
        ' type.
        DisableInletTypeChaining = True
        cmboInletType.Items.Clear()
        For Each inletdatarow As DataRow In InletsForACulverType(ct)
            cmboInletType.Items.Add(inletdatarow("Description"))
        Next
        DisableInletTypeChaining = False
        cmboInletType.SelectedIndex = 0

        cmboEVTAZOStandardSizes.Items.Clear()
        For Each standardsize As String In GetStandardSizes(ct)
            cmboEVTAZOStandardSizes.Items.Add(standardsize)
        Next
        cmboEVTAZOStandardSizes.SelectedIndex = 0

        SetManualBarrelsEntries(ct)

    End Sub

    ''' <summary>
    ''' Captions of the two size radio buttons, and one caption and box for each size parameter of
    ''' the culvert type; the others are hidden.
    ''' </summary>
    Private Sub SetManualBarrelsEntries(ct As Integer)

        Dim foundculverttype As DataRow = GetCulvertTypesDataRow(ct)
        radbtnStandardSize.Text = "EVTAZO Standard Sizes: " & foundculverttype("StandardSizeNotes").ToString.Trim
        Dim tmpstr As String = foundculverttype("UserSizeNotes").ToString.Trim  'Metric is mm, English is in.
        radbtnEnterBarrelSize.Text = "Enter Barrel Size" & If(tmpstr = "", "", " (" & tmpstr & ")")

        Dim NumSizeParameters As Integer = CInt(foundculverttype("NumSizeParameters"))
        Dim SizeLabels() As Label = {lblSize1, lblSize2, lblSize3, lblSize4, lblSize5}
        Dim SizeBoxes() As TextBox = {txtSize1, txtSize2, txtSize3, txtSize4, txtSize5}
        For i As Integer = 0 To 4
            SizeLabels(i).Visible = i < NumSizeParameters
            SizeBoxes(i).Visible = i < NumSizeParameters
            If i < NumSizeParameters Then SizeLabels(i).Text = foundculverttype("Size" & CStr(i + 1) & "Text")
        Next

    End Sub

    Private Sub cmboInletType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboInletType.SelectedIndexChanged

        If DisableInletTypeChaining Then Exit Sub
        ' Both IDs are 1-based combo positions.
        txtKe.Text = KeValueForInlet(cmboCulvertType.SelectedIndex + 1, cmboInletType.SelectedIndex + 1)

    End Sub

    Private Sub radbtnStandardSize_CheckedChanged(sender As Object, e As EventArgs) Handles radbtnStandardSize.CheckedChanged

        PanelEnterBarrelSize.Visible = Not radbtnStandardSize.Checked
        cmboEVTAZOStandardSizes.Enabled = radbtnStandardSize.Checked

    End Sub

    ''' <summary>
    ''' Validates the entries in the style of CheckThatNEPlungeBasinDesignDataIsValid and fills a new
    ''' cHec14RipRap with them, sizes in feet. Stops at the first invalid entry with IsError True and
    ''' its message. A blank tailwater depth becomes "0.00".
    ''' </summary>
    Public Sub CheckThatHEC14RiprapBasinDesignDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)

        IsError = True
        ErrorMessage = ""
        RipRap = New modHEC14RiprapBasinDesign.cHec14RipRap

        Dim DesignQ As Double
        Dim TWDepth As Double
        Dim dVal As Double

        If Not IsValidEntry("Design Q", txtDesignQ.Text, LBBoundsType.GreaterThan, DesignQ, ErrorMessage) Then Exit Sub
        If txtTailwaterDepth.Text.Trim = "" Then txtTailwaterDepth.Text = "0.00"
        If Not IsValidEntry("TW Depth", txtTailwaterDepth.Text, LBBoundsType.GreaterThanOrEqual, TWDepth, ErrorMessage) Then Exit Sub
        RipRap.AddDesignQTW("", DesignQ, TWDepth, 0)

        If Not IsValidEntry("Manning n", txtManningN.Text, LBBoundsType.GreaterThan, dVal, ErrorMessage) Then Exit Sub
        RipRap.ManningN = dVal
        If Not IsValidEntry("Ke", txtKe.Text, LBBoundsType.GreaterThan, dVal, ErrorMessage) Then Exit Sub
        RipRap.Ke = dVal
        ' Elevations take any sign.
        If Not IsValidEntry("Inlet Invert Elevation", txtInletInvertElevation.Text, LBBoundsType.NoLBound, dVal, ErrorMessage) Then Exit Sub
        RipRap.InletInvertElevation = dVal
        If Not IsValidEntry("Outlet Invert Elevation", txtOutletInvertElevation.Text, LBBoundsType.NoLBound, dVal, ErrorMessage) Then Exit Sub
        RipRap.OutletInvertElevation = dVal
        ' The tailwater depth is measured at the outlet, so the channel bottom is the outlet invert.
        RipRap.ChannelBottomElevation = dVal
        If Not IsValidEntry("Culvert Barrel Length", txtCulvertBarrelLength.Text, LBBoundsType.GreaterThan, dVal, ErrorMessage) Then Exit Sub
        RipRap.CulvertBarrelLength = dVal

        Dim ct As Integer = cmboCulvertType.SelectedIndex + 1
        Dim StandardSize As Integer = cmboEVTAZOStandardSizes.SelectedIndex + 1
        RipRap.CulvertType = ct
        RipRap.InletType = cmboInletType.SelectedIndex + 1
        ' NumUserSize re-dimensions the size array, so it is set before the sizes.
        RipRap.NumUserSize = CInt(GetCulvertTypesDataRow(ct)("NumSizeParameters"))

        If radbtnStandardSize.Checked Then
            RipRap.UserNumBarrels = GetNumberOfStandardBarrels(ct, StandardSize)
            For i As Integer = 1 To RipRap.NumUserSize
                RipRap(i) = GetStandardSizeFeet(ct, StandardSize, i - 1)
            Next
        Else
            RipRap.UserNumBarrels = cmboNumberOfBarrels.SelectedIndex + 1
            ' Display units 1 means the sizes are typed in inches.
            Dim UnitsConversion As Double = If(GetCulvertDisplayUnitsNum(ct) = 1, 12.0, 1.0)
            Dim SizeLabels() As Label = {lblSize1, lblSize2, lblSize3, lblSize4, lblSize5}
            Dim SizeBoxes() As TextBox = {txtSize1, txtSize2, txtSize3, txtSize4, txtSize5}
            For i As Integer = 1 To RipRap.NumUserSize
                If Not IsValidEntry(SizeLabels(i - 1).Text.Trim, SizeBoxes(i - 1).Text, LBBoundsType.GreaterThan, dVal, ErrorMessage, "manual size") Then Exit Sub
                RipRap(i) = dVal / UnitsConversion
            Next
        End If

        IsError = False

    End Sub

    ''' <summary>
    ''' IsValidDouble with no upper bound. On failure ErrorMessage reads "Error in ErrorIn: " and the
    ''' reason, ErrorIn being DataName unless given.
    ''' </summary>
    Private Function IsValidEntry(DataName As String, Entry As String, LBType As LBBoundsType, ByRef Value As Double, ByRef ErrorMessage As String, Optional ErrorIn As String = "") As Boolean

        Dim ErrMsg As String = ""
        Dim ReturnStr As String = ""
        If IsValidDouble(DataName, Entry.Trim, LBType, 0, UBBoundsType.NoUBound, 0, ErrMsg, ReturnStr, Value) Then Return True
        ErrorMessage = "Error in " & If(ErrorIn = "", DataName, ErrorIn) & ": " & ErrMsg
        Return False

    End Function

    Private Sub btnCompute_Click(sender As Object, e As EventArgs) Handles btnCompute.Click

        Dim IsError As Boolean = False
        Dim ErrorMessage As String = ""
        CheckThatHEC14RiprapBasinDesignDataIsValid(IsError, ErrorMessage)
        If IsError Then
            MessageBox.Show(ErrorMessage)
            Exit Sub
        End If

        ComputeHEC14RiprapBasinDesign()

    End Sub

    ''' <summary>
    ''' Runs the HEC-14 riprap basin procedure of cHec14RipRap on the checked entries and shows the
    ''' results. Without a feasible stone size the rows and labels that depend on D50 are blanked and
    ''' the reason is shown.
    ''' </summary>
    Private Sub ComputeHEC14RiprapBasinDesign()

        Dim IsSolution As Boolean
        Dim Message As String = ""

        RipRap.DoPreCalcs()
        RipRap.DesignQCompute1(1)
        RipRap.DesignQComputeD50(IsSolution, Message)

        ' In the row order of AddColumn1RowsToResultsDataTable; "" stands for the D50 results.
        Dim Values() As Object = {RipRap.EffectTW, "", "", "", "", "", RipRap.RatioTwYo, RipRap.Yo, RipRap.Vo,
            RipRap.BrinkFlowArea, RipRap.CriticalDepth, RipRap.strNormalDepth, RipRap.strHydraulicSlope,
            RipRap.Ye, RipRap.FrNum, "", ""}

        ' The basin is as wide as the barrels at the culvert end: the width that the class uses as
        ' the pool (3 x) and apron (1 x) length minimums.
        lblMinimumWidthAtInlet.Text = (RipRap(1) * RipRap.UserNumBarrels).ToString("N2")
        lblCalculatedRiprapSize.Text = ""
        lblRecommendedRiprapSizeClass.Text = ""
        lblApproachCalculatedRiprapThickness.Text = ""
        lblApproachRecommendedRiprapThickness.Text = ""
        lblBasinCalculatedRiprapThickness.Text = ""
        lblBasinRecommendedRiprapThickness.Text = ""

        If IsSolution Then
            Values(1) = RipRap.hs
            Values(2) = RipRap.BasinLength
            Values(3) = RipRap.PoolLs
            Values(4) = RipRap.ApronL
            Values(5) = RipRap.Ratiohsd50
            Values(15) = RipRap.D50oYe
            Values(16) = RipRap.hsoYe

            Dim D50 As Double = RipRap.D50Sol
            lblCalculatedRiprapSize.Text = D50.ToString("N2")

            ' Riprap class and least layer thickness by the rule of the NE scour hole design.
            Dim MinThickness As Double = 0
            If D50 <= 1.2 Then
                lblRecommendedRiprapSizeClass.Text = "Class E Riprap"
                MinThickness = 2
            ElseIf D50 <= 2 Then
                lblRecommendedRiprapSizeClass.Text = "Class B Riprap"
                MinThickness = 3
            Else
                lblRecommendedRiprapSizeClass.Text = "OUT OF RANGE"
            End If

            ' FHWA HEC-14 riprap basin: the layer is 3 D50 thick on the approach and 2 D50 in the
            ' basin.
            lblApproachCalculatedRiprapThickness.Text = (3 * D50).ToString("N2")
            lblApproachRecommendedRiprapThickness.Text = RecommendedThickness(3 * D50, MinThickness)
            lblBasinCalculatedRiprapThickness.Text = (2 * D50).ToString("N2")
            lblBasinRecommendedRiprapThickness.Text = RecommendedThickness(2 * D50, MinThickness)
        End If

        For i As Integer = 0 To Values.Length - 1
            Hec14DesignResultsDataTable.Rows(i)("ParameterValue") = If(IsNumeric(Values(i)), CDbl(Values(i)).ToString("N2"), CStr(Values(i)))
        Next

        If Not IsSolution Then MessageBox.Show(Message)

    End Sub

    ''' <summary>
    ''' The calculated thickness raised to the class minimum; "OUT OF RANGE" when there is no class
    ''' (MinThickness 0).
    ''' </summary>
    Private Function RecommendedThickness(Thickness As Double, MinThickness As Double) As String
        If MinThickness = 0 Then Return "OUT OF RANGE"
        Return Math.Max(Thickness, MinThickness).ToString("N2")
    End Function

    Private Sub btnComputeTWDepth_Click(sender As Object, e As EventArgs) Handles btnComputeTWDepth.Click

        Dim IsError = False
        Dim ErrorMessage = ""

        CheckTailwaterDataisValid(IsError, ErrorMessage)
        If IsError Then
            ' The cross-section form opens before the message so the data can be corrected right
            ' away.
            frmMain.ShowTheTailWaterXSectionForm()
            MessageBox.Show(ErrorMessage)
            Exit Sub
        End If

        TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()

        Dim TWDesignQ = 0.0
        modHEC14RiprapBasinDesign.CheckGivenQValueIsValidForComputingTailwater(IsError, ErrorMessage, TWDesignQ)
        If IsError Then
            MessageBox.Show(ErrorMessage)
            Exit Sub
        End If

        Dim TWDepth = 0.0
        modHEC14RiprapBasinDesign.ComputeTailWaterForGivenDesignQ(TWDesignQ, TWDepth)

        txtTailwaterDepth.Text = TWDepth.ToString("N2")

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        ' WhichToPrint must be set before the modal dialog opens.
        frmSelectPrinter1.WhichToPrint = WhatToPrint.HEC14RiprapBasinDesign
        frmSelectPrinter1.ShowDialog()

    End Sub

End Class
