Public Class frmNEScourHoleDesign

    Public Sub ShowTheForm()

        Me.Show()

    End Sub

    Private Sub frmNEScourHoleDesign_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' The instance survives the user closing it, so ShowTheForm can show it again with its inputs and
        ' results still in place.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True        '   this hides the form rather than closing it
            Me.Hide()
        End If

    End Sub

    Private Sub cmdCompute_Click(sender As Object, e As EventArgs) Handles cmdCompute.Click

        Dim īsError = False
        Dim ErrorMessage = ""

        '   first check to see if the input data are present
        CheckNEScourHoleDesignDataisValid(īsError, ErrorMessage)
        ' A failed check stops here, so the result labels keep whatever the last successful
        ' compute showed.
        If (īsError) Then
            MessageBox.Show(ErrorMessage)
            Exit Sub
        End If

        '   compute the dimensions of the scour hole
        ComputeScourHoleDimensions()

        '   Display the results
        DisplayScourDimensions()

    End Sub

    ''' <summary>
    ''' Index 0 fills the panel for the hole depressed half the span, index 1 the one depressed the
    ''' full span. ScourHoleDimensions must hold both entries before this is called.
    ''' </summary>
    Public Sub DisplayScourDimensions()

        ' N2 gives two decimals with group separators for the current culture, e.g. 1234.5 shows
        ' as 1,234.50 in en-US.
        lblADim.Text = NEScourHoleDesign1.ScourHoleDimensions(0).ADim.ToString("N2")
        lblCDim.Text = NEScourHoleDesign1.ScourHoleDimensions(0).CDim.ToString("N2")
        lblEDim.Text = NEScourHoleDesign1.ScourHoleDimensions(0).EDim.ToString("N2")
        lblFDim.Text = NEScourHoleDesign1.ScourHoleDimensions(0).FDim.ToString("N2")
        lblD50Calc.Text = NEScourHoleDesign1.ScourHoleDimensions(0).CalcRipRapD50.ToString("N2")
        lblThicknessCalc.Text = NEScourHoleDesign1.ScourHoleDimensions(0).CalcRipRapThicknessD.ToString("N2")
        ' The recommended values are already strings and are shown as given.
        lblD50Recommend.Text = NEScourHoleDesign1.ScourHoleDimensions(0).RecommendedRipRapSizeD50Str
        lblThicknessRecommend.Text = NEScourHoleDesign1.ScourHoleDimensions(0).RecommendedRipRapThickDStr


        lblADim1.Text = NEScourHoleDesign1.ScourHoleDimensions(1).ADim.ToString("N2")
        lblCDim1.Text = NEScourHoleDesign1.ScourHoleDimensions(1).CDim.ToString("N2")
        lblEDim1.Text = NEScourHoleDesign1.ScourHoleDimensions(1).EDim.ToString("N2")
        lblFDim1.Text = NEScourHoleDesign1.ScourHoleDimensions(1).FDim.ToString("N2")
        lblD50Calc1.Text = NEScourHoleDesign1.ScourHoleDimensions(1).CalcRipRapD50.ToString("N2")
        lblThicknessCalc1.Text = NEScourHoleDesign1.ScourHoleDimensions(1).CalcRipRapThicknessD.ToString("N2")
        lblD50Recommend1.Text = NEScourHoleDesign1.ScourHoleDimensions(1).RecommendedRipRapSizeD50Str
        lblThicknessRecommend1.Text = NEScourHoleDesign1.ScourHoleDimensions(1).RecommendedRipRapThickDStr

    End Sub

    Private Sub cmdComputeTWDepths_Click(sender As Object, e As EventArgs) Handles cmdComputeTWDepths.Click

        '   Need to use the line in the design data form to compute the tail water depth.

        '   Get the tailwater data, including the cross section and the additional downstream channel data
        '   compute the cross section segments and the hydraulic methodology.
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

        '   assume the data is valid
        '   divide the cross section into segments and save in SegmentBoundaryNodes(), which is set as a global variable in frmAddTailWaterXSecData
        '   nTULSegmentsRect(), nTULSegmentsTrap(), and nTULSegmentsTri(). next we have to decide which one to use.
        TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()

        '   now compute tailwater depth for the given Q.

        '   make sure you have the number of nodes and the flowrate
        '   check to make sure that the flowrate is a vaild value
        Dim īsHFECAError = False
        Dim HFECAErrorMessage = ""
        Dim HFECAQ = 0.0

        '   check that the Q data are valid
        modNEScourHoleDesign.CheckGivenQValueIsValidForComputingTailwater(īsHFECAError, HFECAErrorMessage, HFECAQ)
        If (īsHFECAError) Then
            MessageBox.Show(HFECAErrorMessage)
            Exit Sub
        End If

        ' The depth relies on the segments built above and on a Q that passed the check.
        Dim HFECATWDepth = 0.0
        modNEScourHoleDesign.ComputeTailWaterForGivenDesignQ(HFECAQ, HFECATWDepth)

        frmNEScourHoleDesign1.txtTailWaterDepth.Text = HFECATWDepth.ToString("N2")

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click

        '   print

        frmSelectPrinter1.WhichToPrint = WhatToPrint.NEScourHoleDesign
        ' WhichToPrint must be set before the modal dialog opens.
        frmSelectPrinter1.ShowDialog()

    End Sub

    Private Sub chkDoPrintPreview_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub frmNEScourHoleDesign_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' StartPosition is Manual, so these values place the form.
        Me.Left = 10
        Me.Top = 10

    End Sub
End Class
