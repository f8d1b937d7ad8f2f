' Sizes a scour hole and its riprap from three values typed into frmNEScourHoleDesign1: design
' discharge, tailwater depth and culvert span or diameter. The validation routine puts a fresh
' NEScourHoleDesign in the shared variable and stores the parsed values there.
' ComputeScourHoleDimensions then reads them and appends two NEScourHoleResults, built with
' different F ratios and D50 coefficients. The tailwater pair validates the discharge on its own
' and passes it to the tailwater cross-section object.
Option Strict On
Option Explicit On

Module modNEScourHoleDesign
    
    ''' <summary>
    ''' Module-wide state, Nothing until InitializeAtStartUp or the validation routine assigns it;
    ''' each validation replaces it, which discards earlier results.
    ''' </summary>
    Public NEScourHoleDesign1 As NEScourHoleDesign
    
    Class NEScourHoleDesign
        Public DesignQ As Double
        Public TWDepth As Double
        Public CulvertSpanOrDiameter As Double

        ''' <summary>
        ''' Index 0 holds the case with F = 0.5·E and D50 type 1, and index 1 holds the case with F
        ''' = E and type 2.
        ''' </summary>
        Public ScourHoleDimensions As List(Of NEScourHoleResults)
        Sub New()
            ScourHoleDimensions = New List(Of NEScourHoleResults)()
        End Sub
    End Class

    Class NEScourHoleResults
        Public ADim As Double
        Public BDim As Double
        Public CDim As Double
        Public EDim As Double
        Public FDim As Double

        Public CalcRipRapD50 As Double
        Public RecommendedRipRapSizeD50Str As String
        Public CalcRipRapThicknessD As Double
        Public RecommendedRipRapThickDStr As String
    End Class

    Sub InitializeAtStartUp()
        NEScourHoleDesign1 = New NEScourHoleDesign()
    End Sub

    ''' <summary>
    ''' Parses the three inputs in turn with IsValidDouble, requiring each to be strictly above 0
    ''' with no upper bound. It stops at the first failure with IsError True and a message naming
    ''' that field; fields parsed before the failure stay stored. The positive tailwater bound keeps
    ''' the division by TW in D50 finite.
    ''' </summary>
    Sub CheckNEScourHoleDesignDataisValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)
        NEScourHoleDesign1 = New NEScourHoleDesign()
        IsError = False
        ErrorMessage = ""
        Dim ErrMsgTxt As String
        Dim ErrorTag As String
        Dim sData As String
        Dim tempDouble As New Double
        sData = ""
        sData = frmNEScourHoleDesign1.txtDesignQ.Text
        sData = sData.Trim()

        ErrMsgTxt = ""
        ErrorTag = ""
        'BEgin design Q
        If Not (IsValidDouble("Design Q", sData, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, ErrMsgTxt, ErrorTag, tempDouble)) Then
            ErrorMessage = "Error in Design Q: " & ErrMsgTxt
            IsError = True
            Exit Sub
        End If
        NEScourHoleDesign1.DesignQ = tempDouble
        'End design Q

        'BEgin tailwater depth
        sData = frmNEScourHoleDesign1.txtTailWaterDepth.Text.Trim()
        ErrMsgTxt = ""
        ErrorTag = ""
        If Not (IsValidDouble("Tailwater Depth", sData, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, ErrMsgTxt, ErrorTag, tempDouble)) Then
            ErrorMessage = "Error in Tailwater Depth: " & ErrMsgTxt
            IsError = True
            Exit Sub

        End If
        NEScourHoleDesign1.TWDepth = tempDouble
        'End tailwater depth

        'BEgin culvert diameter/span
        sData = frmNEScourHoleDesign1.txtNEScourHoleCulvertDiam.Text.Trim()
        ErrMsgTxt = ""
        ErrorTag = ""
        If Not (IsValidDouble("Culvert Diameter or Span", sData, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, ErrMsgTxt, ErrorTag, tempDouble)) Then
            ErrorMessage = "Error in Culvert Diameter or Span: " & ErrMsgTxt
            IsError = True
            Exit Sub

        End If
        NEScourHoleDesign1.CulvertSpanOrDiameter = tempDouble
        'End culvert diameter/span

        IsError = False
    End Sub
    ''' <summary>
    ''' Applies the same positive-only check to design Q alone and returns it in TWDesignQ, leaving
    ''' NEScourHoleDesign1 untouched; on failure TWDesignQ keeps the caller's value.
    ''' </summary>
    Sub CheckGivenQValueIsValidForComputingTailwater(ByRef IsError As Boolean, ByRef ErrorMessage As String, ByRef TWDesignQ As Double)
        IsError = False
        ErrorMessage = ""
        Dim ErrMsgTxt As String
        Dim ErrorTag As String
        Dim sData As String
        Dim tempDouble As New Double
        sData = ""
        sData = frmNEScourHoleDesign1.txtDesignQ.Text
        sData = sData.Trim()

        ErrMsgTxt = ""
        ErrorTag = ""
        'BEgin design Q
        If Not (IsValidDouble("Design Q", sData, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, ErrMsgTxt, ErrorTag, tempDouble)) Then
            ErrorMessage = "Error in Design Q: " & ErrMsgTxt
            IsError = True
            Exit Sub
        End If
        TWDesignQ = tempDouble
        'End design Q
        IsError = False
    End Sub
    ''' <summary>
    ''' TWDepth is handed straight through to the cross-section call; the iteration count lands in a
    ''' local that is never read.
    ''' </summary>
    Sub ComputeTailWaterForGivenDesignQ(ByRef TWDesignQ As Double, ByRef TWDepth As Double)
        Dim iter As Integer   'number of iterations for tailwater depth
        Call TailWaterCrossSectionData1.ComputeElevationGivenQ(TWDesignQ, 0.0, TWDepth, iter)
    End Sub
    ''' <summary>
    ''' Reads the values the validation routine stored, so that routine must run first; calling this
    ''' again without it appends a further pair. Each case sets E to the span, A = B = 2E + 6F, C =
    ''' 3E + 6F, and a raw riprap thickness of twice D50.
    ''' </summary>
    Sub ComputeScourHoleDimensions()
        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim E As Double
        Dim F As Double

        Dim CalcRipRapD50 As Double
        Dim CalcRipRapThicknessD As Double

        Dim RecommendedRipRapThicknessD As Double

        Dim results As New NEScourHoleResults()

        'SET UP "E" BEFORE COMPUTING "B"
        E = NEScourHoleDesign1.CulvertSpanOrDiameter
        ' With E = 4: F = 2, A = B = 8 + 12 = 20, C = 12 + 12 = 24.
        F = 0.5 * E
        A = 2 * E + 6 * F
        B = A
        C = 3 * E + 6 * F

        results.EDim = E
        results.FDim = F

        results.ADim = A
        results.BDim = B
        results.CDim = C

        ' For Q = 100, TWDepth = 2, E = 4: (100 / 32)^(4/3) ≈ 4.57 and 0.0125·16/2 = 0.1, so D50 ≈
        ' 0.457 and thickness ≈ 0.914.
        CalcRipRapD50 = D50(1, NEScourHoleDesign1.DesignQ, NEScourHoleDesign1.TWDepth, results.EDim)
        CalcRipRapThicknessD = 2 * CalcRipRapD50
        RecommendedRipRapThicknessD = CalcRipRapThicknessD

        results.CalcRipRapD50 = CalcRipRapD50
        results.CalcRipRapThicknessD = CalcRipRapThicknessD

        ' The three ranges do not overlap. Class E raises the thickness to at least 2 and Class B
        ' to at least 3, and larger values are kept; the 0.914 example is reported as 2.00.
        If CalcRipRapD50 <= 1.2 Then
            results.RecommendedRipRapSizeD50Str = "Class E Riprap"
            If CalcRipRapThicknessD < 2 Then
                RecommendedRipRapThicknessD = 2
            End If
            results.RecommendedRipRapThickDStr = RecommendedRipRapThicknessD.ToString("N2")
        End If

        If CalcRipRapD50 > 1.2 And CalcRipRapD50 <= 2 Then
            results.RecommendedRipRapSizeD50Str = "Class B Riprap"
            If CalcRipRapThicknessD < 3 Then
                RecommendedRipRapThicknessD = 3
            End If
            results.RecommendedRipRapThickDStr = RecommendedRipRapThicknessD.ToString("N2")
        End If

        If CalcRipRapD50 > 2.0 Then
            results.RecommendedRipRapSizeD50Str = "OUT OF RANGE"
            results.RecommendedRipRapThickDStr = "OUT OF RANGE"
        End If


        NEScourHoleDesign1.ScourHoleDimensions.Add(results)


        'CLEAR ANY PREVIOUS RESULTS 
        results = New NEScourHoleResults()
        ' With E = 4: A = B = 8 + 24 = 32 and C = 12 + 24 = 36; the same inputs give D50 ≈ 0.0656
        ' × 4.57 ≈ 0.30.
        F = E 'CALCULATE "F" BEFORE CALCULATING "B"
        A = 2 * E + 6 * F
        B = A
        C = 3 * E + 6 * F

        results.EDim = E
        results.FDim = F

        results.ADim = A
        results.BDim = B
        results.CDim = C

        CalcRipRapD50 = D50(2, NEScourHoleDesign1.DesignQ, NEScourHoleDesign1.TWDepth, results.EDim)
        CalcRipRapThicknessD = 2 * CalcRipRapD50
        RecommendedRipRapThicknessD = CalcRipRapThicknessD

        results.CalcRipRapD50 = CalcRipRapD50
        results.CalcRipRapThicknessD = CalcRipRapThicknessD

        If CalcRipRapD50 <= 1.2 Then
            results.RecommendedRipRapSizeD50Str = "Class E Riprap"
            If CalcRipRapThicknessD < 2 Then
                RecommendedRipRapThicknessD = 2
            End If
            results.RecommendedRipRapThickDStr = RecommendedRipRapThicknessD.ToString("N2")
        End If

        If CalcRipRapD50 > 1.2 And CalcRipRapD50 <= 2 Then
            results.RecommendedRipRapSizeD50Str = "Class B Riprap"
            If CalcRipRapThicknessD < 3 Then
                RecommendedRipRapThicknessD = 3
            End If
            results.RecommendedRipRapThickDStr = RecommendedRipRapThicknessD.ToString("N2")
        End If

        If CalcRipRapD50 > 2.0 Then
            results.RecommendedRipRapSizeD50Str = "OUT OF RANGE"
            results.RecommendedRipRapThickDStr = "OUT OF RANGE"
        End If

        NEScourHoleDesign1.ScourHoleDimensions.Add(results)

    End Sub
    ''' <summary>
    ''' Computes C·CulvS²/TW × (Q / CulvS^2.5)^(4/3), with C = 0.0125 for lType 1 and 0.0082 for
    ''' lType 2; any other lType leaves C at 0 and returns 0.
    ''' </summary>
    Function D50(lType As Integer, Q As Double, TW As Double, CulvS As Double) As Double
        'lType = 1 for culverts or 2 for weir
        'CulvS is the span of a box or pipe arch culvert or the diameter of a circular pipe

        Dim B As Double = 0.0
        Dim C As Double = 0.0
        Select Case lType
            Case 1
                C = 0.0125
            Case 2
                C = 0.0082
        End Select
        Dim A As Double = C * CulvS * CulvS / TW
        B = (Q / (CulvS ^ 2.5)) ^ (4.0 / 3.0)
        D50 = A * B

    End Function

    ''' <summary>
    ''' Blanks the inputs and both sets of result labels, unsuffixed and ending in 1, but leaves
    ''' NEScourHoleDesign1 and its results list as they are.
    ''' </summary>
    Sub ResetNEScourHoleDesignFormOnFileOpenOrFileNew()
        frmNEScourHoleDesign1.txtDesignQ.Text = ""
        frmNEScourHoleDesign1.txtNEScourHoleCulvertDiam.Text = ""
        frmNEScourHoleDesign1.txtTailWaterDepth.Text = ""

        frmNEScourHoleDesign1.lblADim.Text = ""
        frmNEScourHoleDesign1.lblEDim.Text = ""
        frmNEScourHoleDesign1.lblCDim.Text = ""
        frmNEScourHoleDesign1.lblFDim.Text = ""

        frmNEScourHoleDesign1.lblD50Calc.Text = ""
        frmNEScourHoleDesign1.lblThicknessCalc.Text = ""
        frmNEScourHoleDesign1.lblD50Recommend.Text = ""
        frmNEScourHoleDesign1.lblThicknessRecommend.Text = ""

        frmNEScourHoleDesign1.lblADim1.Text = ""
        frmNEScourHoleDesign1.lblEDim1.Text = ""
        frmNEScourHoleDesign1.lblCDim1.Text = ""
        frmNEScourHoleDesign1.lblFDim1.Text = ""

        frmNEScourHoleDesign1.lblD50Calc1.Text = ""
        frmNEScourHoleDesign1.lblThicknessCalc1.Text = ""
        frmNEScourHoleDesign1.lblD50Recommend1.Text = ""
        frmNEScourHoleDesign1.lblThicknessRecommend1.Text = ""

    End Sub
End Module
