Public Class frmNEPlungeBasinDesign

    Public Sub ShowTheForm()

        Me.Show()

    End Sub

    Private Sub frmNEPlungeBasinDesign_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The instance survives the user closing it, so ShowTheForm can show it again with its inputs and
        ' results still in place.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True        '   this hides the form rather than closing it
            Me.Hide()
        End If

    End Sub

    Private Sub frmNEPlungeBasinDesign_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' StartPosition is Manual, so these values place the form.
        Me.Left = 10
        Me.Top = 10

    End Sub

    ''' <summary>
    ''' Fills the barrel and culvert type combos. Selecting the first culvert type then loads
    ''' Manning n, the inlets with their Ke, the standard sizes and the size entries.
    ''' </summary>
    Public Sub InitializeFormAtLoad()

        cmboNumberOfBarrels.Items.Clear()
        For i As Integer = 1 To 3
            cmboNumberOfBarrels.Items.Add(ConvertNumberOfBarrelsToText(i))
        Next
        cmboNumberOfBarrels.SelectedIndex = 0

        cmboCulvertType.Items.Clear()
        For Each culverttyperow As DataRow In modGeneralDesign.CulvertTypesDT.Rows
            cmboCulvertType.Items.Add(culverttyperow("CulvertShortLabel") & ": " & culverttyperow("CulvertLongLabel"))
        Next
        cmboCulvertType.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' The arguments are 1-based IDs, and any ID outside its combo leaves that selection unchanged.
    ''' The culvert type goes first, because selecting it reloads the inlet and size combos.
    ''' </summary>
    Public Sub SetCulvertInletSize(tmpint1 As Integer, tmpint2 As Integer, tmpint3 As Integer)
        SelectCulvertInletSize(cmboCulvertType, cmboInletType, cmboEVTAZOStandardSizes, tmpint1, tmpint2, tmpint3)
    End Sub

    Private Sub cmboCulvertType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboCulvertType.SelectedIndexChanged

        ' Culvert type IDs are the 1-based combo position. No selection (-1) loads nothing.
        Dim ct As Integer = cmboCulvertType.SelectedIndex + 1
        If ct < 1 Then Exit Sub

        txtManningN.Text = DefaultManningNForACulvertType(ct)

        cmboInletType.Items.Clear()
        For Each inletdatarow As DataRow In InletsForACulverType(ct)
            cmboInletType.Items.Add(inletdatarow("Description"))
        Next
        ' Selecting the first inlet loads its Ke through cmboInletType_SelectedIndexChanged.
        cmboInletType.SelectedIndex = 0

        cmboEVTAZOStandardSizes.Items.Clear()
        For Each sizetext As String In GetStandardSizes(ct)
            cmboEVTAZOStandardSizes.Items.Add(sizetext)
        Next
        cmboEVTAZOStandardSizes.SelectedIndex = 0

        SetManualBarrelsEntries(GetCulvertTypesDataRow(ct))

    End Sub

    ''' <summary>
    ''' Captions the two radio buttons and shows one size entry per size parameter of the culvert
    ''' type, captioned from its Size1Text to Size5Text.
    ''' </summary>
    Private Sub SetManualBarrelsEntries(foundculverttype As DataRow)

        radbtnStandardSize.Text = "EVTAZO Standard Sizes: " & foundculverttype("StandardSizeNotes").ToString.Trim
        Dim tmpstr As String = foundculverttype("UserSizeNotes").ToString.Trim  'Metric is mm, English is in.
        If tmpstr = "" Then
            radbtnEnterBarrelSize.Text = "Enter Barrel Size"
        Else
            radbtnEnterBarrelSize.Text = "Enter Barrel Size" & " (" & tmpstr & ")"
        End If

        Dim NumSizeParmeters As Integer = CInt(foundculverttype("NumSizeParameters"))
        Dim SizeLabels() As Label = {lblSize1, lblSize2, lblSize3, lblSize4, lblSize5}
        Dim SizeBoxes() As TextBox = {txtSize1, txtSize2, txtSize3, txtSize4, txtSize5}

        For i As Integer = 0 To 4
            SizeLabels(i).Visible = i < NumSizeParmeters
            SizeBoxes(i).Visible = i < NumSizeParmeters
            If i < NumSizeParmeters Then SizeLabels(i).Text = foundculverttype("Size" & CStr(i + 1) & "Text")
        Next

    End Sub

    Private Sub cmboInletType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboInletType.SelectedIndexChanged

        ' Clearing the list leaves no inlet selected, and there is no Ke to load then.
        If cmboInletType.SelectedIndex < 0 Then Exit Sub

        ' Both IDs are 1-based combo positions.
        txtKe.Text = KeValueForInlet(cmboCulvertType.SelectedIndex + 1, cmboInletType.SelectedIndex + 1)

    End Sub

    Private Sub radbtnStandardSize_CheckedChanged(sender As Object, e As EventArgs) Handles radbtnStandardSize.CheckedChanged

        PanelEnterBarrelSize.Visible = Not radbtnStandardSize.Checked
        cmboEVTAZOStandardSizes.Enabled = radbtnStandardSize.Checked

    End Sub

    ''' <summary>
    ''' Runs the culvert hydraulics for the one design Q, turns the barrels' full flow area into
    ''' an equivalent pipe diameter and looks the basin up by that diameter and the exit velocity.
    ''' </summary>
    Private Sub cmdCompute_Click(sender As Object, e As EventArgs) Handles cmdCompute.Click

        Dim IsNotValid As Boolean = False
        Dim MsgToUser As String = ""

        CheckThatNEPlungeBasinDesignDataIsValid(IsNotValid, MsgToUser)
        ' A failed check stops here, so the result labels keep whatever the last compute showed.
        If IsNotValid Then
            MessageBox.Show(MsgToUser)
            Exit Sub
        End If

        ComputeGeneralCulvertDesignResults()

        ' The window has a single design Q, so there is exactly one result.
        Dim Result As GeneralDesignResult = myGeneralCulvertDesign.GeneralDesignResults(0)

        lblExitVelocity.Text = Result.strExitVelocity

        ' One pipe with the flow area of all the barrels: D = sqrt(4 A / pi), from feet to inches.
        ' Example: one 3 ft by 3 ft box, A = 9 ft^2, gives 3.385 ft or 40.62 in.
        Dim EquivalentDiameter As Double = Math.Sqrt(4 * Result.FullFlowArea * myGeneralCulvertDesign.NumDesignBarrels / Math.PI) * 12
        lblEquivalentPipeDiameter.Text = EquivalentDiameter.ToString("N2")

        modNEPlungeBasinDesign.InputPipeSize = EquivalentDiameter
        ' An "Undefined" exit velocity goes in as 0, which GetDimensions reports as an error.
        modNEPlungeBasinDesign.InputVelocity = 0
        If IsNumeric(Result.strExitVelocity) Then modNEPlungeBasinDesign.InputVelocity = CDbl(Result.strExitVelocity)
        modNEPlungeBasinDesign.GetDimensions()

        Dim BasinLabels() As Label = {lblDesignPipeDiameter, lblRiprapSize, lblRiprapThickness, lblADim, lblCDim, lblEDim, lblTDim, lblFDim, lblWDim, lblTotalLength}

        If modNEPlungeBasinDesign.ChkError Then
            ' No basin fits, so nothing from an earlier compute is left beside the new velocity.
            For Each BasinLabel As Label In BasinLabels
                BasinLabel.Text = ""
            Next
            lblRiprapClass.Text = "CLASS:"
            MessageBox.Show(modNEPlungeBasinDesign.GetErrorMessage)
            Exit Sub
        End If

        Dim A As Double = modNEPlungeBasinDesign.ADim
        Dim D50 As Double = modNEPlungeBasinDesign.RiprapSize / 12      ' the table holds inches

        lblDesignPipeDiameter.Text = modNEPlungeBasinDesign.UsedPipeSize.ToString("N0")
        lblRiprapSize.Text = D50.ToString("N2")
        lblRiprapThickness.Text = (modNEPlungeBasinDesign.RiprapThickness / 12).ToString("N2")

        ' The same classes as the scour hole design: Class E up to a D50 of 1.2 ft, Class B up to
        ' 2 ft, and above that out of range.
        If D50 <= 1.2 Then
            lblRiprapClass.Text = "CLASS: E"
        ElseIf D50 <= 2.0 Then
            lblRiprapClass.Text = "CLASS: B"
        Else
            lblRiprapClass.Text = "CLASS: OUT OF RANGE"
        End If

        lblADim.Text = A.ToString("N2")
        lblCDim.Text = modNEPlungeBasinDesign.CDim.ToString("N2")
        lblEDim.Text = modNEPlungeBasinDesign.EDim.ToString("N2")
        lblTDim.Text = modNEPlungeBasinDesign.TDim.ToString("N2")
        lblFDim.Text = modNEPlungeBasinDesign.FDim.ToString("N2")

        ' In every row of the table C is A / 2, the rise and run of a 2:1 side slope, E grows only
        ' with velocity (the floor length the jet needs) and F only with pipe size (the floor
        ' width). The basin is the floor with a slope of run A on every side, so it is F + 2A wide
        ' and E + 2A long. Example: a 36 in pipe at 20 ft/s gives A 3, E 5, F 5: W 11, length 11.
        lblWDim.Text = (modNEPlungeBasinDesign.FDim + 2 * A).ToString("N2")
        lblTotalLength.Text = (modNEPlungeBasinDesign.EDim + 2 * A).ToString("N2")

    End Sub

    Private Sub cmdComputeTWDepths_Click(sender As Object, e As EventArgs) Handles cmdComputeTWDepths.Click

        '   The tailwater depth comes from the channel cross-section for the design Q.
        Dim īsError = False
        Dim ErrorMessage = ""

        CheckTailwaterDataisValid(īsError, ErrorMessage)        '   check tailwater data
        If (īsError) Then
            ' The cross-section form opens before the message so the data can be corrected right
            ' away.
            frmMain.ShowTheTailWaterXSectionForm()

            MessageBox.Show(ErrorMessage)

            Exit Sub
        End If

        TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()

        Dim īsHFECAError = False
        Dim HFECAErrorMessage = ""
        Dim HFECAQ = 0.0

        '   check that the Q data are valid
        modNEPlungeBasinDesign.CheckGivenQValueIsValidForComputingTailwater(īsHFECAError, HFECAErrorMessage, HFECAQ)
        If (īsHFECAError) Then
            MessageBox.Show(HFECAErrorMessage)
            Exit Sub
        End If

        ' The depth relies on the segments built above and on a Q that passed the check.
        Dim HFECATWDepth = 0.0
        modNEPlungeBasinDesign.ComputeTailWaterForGivenDesignQ(HFECAQ, HFECATWDepth)

        txtTailwaterDepth.Text = HFECATWDepth.ToString("N2")

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        ' WhichToPrint must be set before the modal dialog opens.
        frmSelectPrinter1.WhichToPrint = WhatToPrint.NEPlungeBasinDesign
        frmSelectPrinter1.ShowDialog()

    End Sub

End Class
