''' <summary>
''' Drives Erosion > HEC - 14 Riprap Basin Design as a user would: a 36 inch concrete pipe (culvert
''' type 2, one barrel, entered size) on a 1 % slope.
''' </summary>
Public Class HEC14RiprapBasinTests

    Private ReadOnly frm As frmHEC14RiprapBasinDesign

    Public Sub New()
        TestStart.EnsureStarted()
        Global.ICHB1.My.MyProject.Forms.frmMain.HEC14StripMenuItem.PerformClick()
        Application.DoEvents()
        frm = frmHEC14RiprapBasinDesign1
    End Sub

    Private Sub EnterPipeCulvert(designQ As String, tailwaterDepth As String)
        Assert.Equal(1, GetCulvertShapeNumber(2)) ' circular
        frm.SetCulvertInletSize(2, 1, 1)
        frm.radbtnEnterBarrelSize.Checked = True
        frm.cmboNumberOfBarrels.SelectedIndex = 0
        Type(frm.txtSize1, If(GetCulvertDisplayUnitsNum(2) = 1, "36", "3"))
        Type(frm.txtManningN, "0.012")
        Type(frm.txtInletInvertElevation, "101")
        Type(frm.txtOutletInvertElevation, "100")
        Type(frm.txtCulvertBarrelLength, "100")
        Type(frm.txtDesignQ, designQ)
        Type(frm.txtTailwaterDepth, tailwaterDepth)
    End Sub

    Private Function Result(row As Integer) As String
        Return frm.dgvResults.Rows(row).Cells(1).Value.ToString
    End Function

    <Fact>
    Public Sub ComputeShowsTheBasinAndItsRiprap()
        EnterPipeCulvert("50", "1")
        frm.btnCompute.PerformClick()

        ' By hand: normal depth 1.84 ft is below critical depth 2.3 ft, so the barrel is steep and
        ' the brink depth is the normal depth; A = 4.56 ft2, Ye = 1.51 ft, Fr = 1.57. Of the stones
        ' 0.3 to 0.8 ft only 0.5 (hs/d50 = 3.2) and 0.6 (2.2) lie between 2 and 4, and 0.5 is nearer 3.
        Assert.Equal("Steep", Result(12))
        Assert.Equal(1.84, CDbl(Result(11)), 0.05)
        Assert.Equal(1.57, CDbl(Result(14)), 0.05)
        Assert.Equal("0.50", frm.lblCalculatedRiprapSize.Text)
        Dim hsOverD50 As Double = CDbl(Result(5))
        Assert.InRange(hsOverD50, 2.0, 4.0)
        ' Pool 10 hs (at least 3 widths), apron 5 hs (at least 1 width), basin both.
        Dim hs As Double = CDbl(Result(1))
        Assert.Equal(Math.Max(10 * hs, 9), CDbl(Result(3)), 0.1)
        Assert.Equal(Math.Max(5 * hs, 3), CDbl(Result(4)), 0.05)
        Assert.Equal(CDbl(Result(3)) + CDbl(Result(4)), CDbl(Result(2)), 0.011)

        Assert.Equal("3.00", frm.lblMinimumWidthAtInlet.Text)
        Assert.Equal("Class E Riprap", frm.lblRecommendedRiprapSizeClass.Text)
        Assert.Equal("1.50", frm.lblApproachCalculatedRiprapThickness.Text)
        Assert.Equal("2.00", frm.lblApproachRecommendedRiprapThickness.Text)
        Assert.Equal("1.00", frm.lblBasinCalculatedRiprapThickness.Text)
        Assert.Equal("2.00", frm.lblBasinRecommendedRiprapThickness.Text)
    End Sub

    <Fact>
    Public Sub BrinkDepthOfAPipeRisesWithQAndStaysBelowTheFullPipe()
        ' A 48 inch pipe on a 0.001 slope under 2 ft of tailwater: Q/D^2.5 runs from 3.0 to 5.0,
        ' through the curve keys 3.5 (Q 112) and 4.5 (Q 144).
        Dim lastYo As Double = 0
        For Each q As String In {"96", "112", "128", "144", "160"}
            EnterPipeCulvert(q, "2")
            Type(frm.txtSize1, If(GetCulvertDisplayUnitsNum(2) = 1, "48", "4"))
            Type(frm.txtInletInvertElevation, "100.1")
            frm.btnCompute.PerformClick()
            Dim yo As Double = CDbl(Result(7))
            Assert.InRange(yo, lastYo + 0.01, 3.99)
            lastYo = yo
        Next
    End Sub

    <Fact>
    Public Sub HsOverYeRunsOnUpToTheLastCurveAtD50OverYe065()
        Dim isError As Boolean
        Dim message As String = ""
        Dim justBelow As Double = CDbl(RatioHsYe(2, 0.6499, 1, isError, message))
        Dim atTheTop As Double = CDbl(RatioHsYe(2, 0.65, 1, isError, message))
        Assert.False(isError)
        Assert.Equal(justBelow, atTheTop, 2)
    End Sub

    <Fact>
    Public Sub TailwaterButtonFillsTheDepthFromTheChannel()
        ' A trapezoidal channel: bottom 10 ft wide, side slopes 2:1, n 0.035, slope 0.01.
        Type(frmTailwaterXSection1.txtChannelSlope, "0.01")
        Type(frmTailwaterXSection1.txtLeftOverBankStation, "")
        Type(frmTailwaterXSection1.txtRightOverBankStation, "")
        TWDataTable.Rows.Clear()
        For Each point As String() In {New String() {"0", "105", "0.035"}, New String() {"10", "100", ""},
                                       New String() {"20", "100", ""}, New String() {"30", "105", ""}}
            TWDataTable.Rows.Add(point(0), point(1), point(2))
        Next
        EnterPipeCulvert("50", "")

        frm.btnComputeTWDepth.PerformClick()

        ' Manning's equation for the whole section, solved by bisection.
        Dim low As Double = 0, high As Double = 5
        For i As Integer = 1 To 60
            Dim y As Double = (low + high) / 2
            Dim area As Double = 10 * y + 2 * y * y
            Dim q As Double = 1.486 / 0.035 * area * (area / (10 + 2 * y * Math.Sqrt(5))) ^ (2 / 3) * Math.Sqrt(0.01)
            If q > 50 Then high = y Else low = y
        Next
        Assert.Equal(low, CDbl(frm.txtTailwaterDepth.Text), 0.006)
    End Sub

    <Fact>
    Public Sub BadEntriesAreRejectedWithTheirMessage()
        Dim isError As Boolean
        Dim message As String = ""

        EnterPipeCulvert("-5", "1")
        frm.CheckThatHEC14RiprapBasinDesignDataIsValid(isError, message)
        Assert.True(isError)
        Assert.Equal("Error in Design Q: The value entered for Design Q must be > 0, Please re-enter.", message)

        EnterPipeCulvert("50", "1")
        Type(frm.txtSize1, "abc")
        frm.CheckThatHEC14RiprapBasinDesignDataIsValid(isError, message)
        Assert.True(isError)
        Assert.Equal("Error in manual size: The value entered for " & frm.lblSize1.Text.Trim &
                     " can not be evaluated as a number. Please re-enter.", message)
    End Sub

End Class
