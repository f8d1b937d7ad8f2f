''' <summary>
''' The culvert windows (EVTAZO standard design, tapered inlet, general design), each driven through
''' its menu item and window; then the HDS-5 inlet and outlet control equations they rest on.
''' </summary>
Public Class CulvertDesignTests

    Private Const G As Double = 32.174
    Private ReadOnly MainForm As frmMain

    Public Sub New()
        EnsureStarted()
        MainForm = Global.ICHB1.My.MyProject.Forms.frmMain
    End Sub

    Private Shared Function Num(v As Object) As Double
        Return CDbl(v.ToString())
    End Function

    ''' <summary>Types Q 150, H -3 to 6 ft and invert 100 and presses Compute (single barrels).</summary>
    Private Sub ComputeStandardDesigns()
        MainForm.EVTAZOStandardDesignToolStripMenuItem.PerformClick()
        Dim f = frmNORNETIAStandardDesigns1
        Type(f.txtTotalQ, "150")
        Type(f.txtHMin, "-3")
        Type(f.txtHMax, "6")
        Type(f.txtInletInvertElev, "100")
        f.chkIncludeMultipleBarrels.Checked = False
        ' Compute shows a message box only when this check fails.
        Dim bad As Boolean, msg As String = ""
        CheckStandardDesignCriteriaIsValid(bad, msg)
        Assert.False(bad, msg)
        f.btnCompute.PerformClick()
    End Sub

    <Fact>
    Public Sub StandardDesign_ComputeFillsAllSixGrids_AndFileNewResetEmptiesThem()
        ComputeStandardDesigns()
        Dim f = frmNORNETIAStandardDesigns1
        For Each dg In {f.dgvStandardConcretePipe, f.dgvCorrugatedMetalPipe, f.dgvConcretePipeArch,
                        f.dgvSteelPipeArch, f.dgvConcreteBox, f.dgvSteelPipeArch2}
            Assert.True(dg.Rows.Count > 0, dg.Name & " has no designs")
            For Each r As DataGridViewRow In dg.Rows
                Assert.InRange(Num(r.Cells("InletControlHfeet").Value), -3.0, 6.0)
                Assert.Equal(Num(r.Cells("HWifeet").Value) + 100.0, Num(r.Cells("HWiElevfeet").Value), 0.011)
                Assert.Equal("Single", r.Cells("NumberOfBarrels").Value.ToString())
            Next
        Next

        ' What File > New and File > Open run once the user confirms.
        ResetNORNETIAStandardDesignFormOnFileOpenOrFileNew()
        For Each dt In {NORNETIAStandardDesignsForConcretePipeDT, NORNETIAStandardDesignsForCorrugatedMetalPipeDT,
                        NORNETIAStandardDesignsForConcretePipeArchDT, NORNETIAStandardDesignsForSteelPipeArchDT,
                        NORNETIAStandardDesignsForConcreteBoxDT, NORNETIAStandardDesignsForSteelPipeArch2DT}
            Assert.True(dt.Rows.Count = 0, dt.TableName & " was not cleared")
        Next
        Assert.Equal("", f.txtTotalQ.Text)
    End Sub

    <Fact>
    Public Sub StandardDesign_GridsEditOnlyTheSelectedColumn()
        ComputeStandardDesigns()
        Dim f = frmNORNETIAStandardDesigns1
        For Each dg In {f.dgvSteelPipeArch2, f.dgvConcreteBox}
            dg.CurrentCell = dg.Rows(0).Cells(2)
            dg.BeginEdit(False)
            Assert.False(dg.IsCurrentCellInEditMode, dg.Name & ": a computed cell went into edit mode")
            dg.CurrentCell = dg.Rows(0).Cells(0)
            dg.BeginEdit(False)
            Assert.True(dg.IsCurrentCellInEditMode, dg.Name & ": the Selected column could not be edited")
            dg.CancelEdit()
            dg.EndEdit()
        Next
    End Sub

    <Fact>
    Public Sub TaperedInlet_ComputeListsInletsWithinTheHeadWindow()
        MainForm.TaperedInletDesignToolStripMenuItem.PerformClick()
        Dim f = frmTaperedInletDesign1
        Type(f.txtQAuto, "400")
        Type(f.txtHMinAuto, "0")
        Type(f.txtHMaxAuto, "4")
        f.chkIncludeMultipleBarrels.Checked = False
        Dim bad As Boolean, msg As String = ""
        CheckThatTaperedInletDesignDataIsValid(bad, msg)
        Assert.False(bad, msg)
        f.cmdComputeAuto.PerformClick()

        Assert.True(f.dgvTaperedInletDesign.Rows.Count > 0)
        Dim p = TaperedInletParametersDT.Select("Parameter ='RCBICCoeffs'")(0)
        For Each r As DataGridViewRow In f.dgvTaperedInletDesign.Rows
            Dim w = Num(r.Cells("InletWidthFt").Value), ht = Num(r.Cells("InletHeightFt").Value)
            Dim h = Num(r.Cells("InletHfeet").Value)
            Assert.Equal("Single", r.Cells("NumberOfBarrels").Value.ToString())
            Assert.InRange(h, 0.0, 4.0)
            ' H is the head above the box inlet's top; single barrels carry the whole Q.
            Dim hwd = BoxHWiD(400, w, ht, 0, CInt(p("Value5")), CDbl(p("Value1")), CDbl(p("Value2")),
                              CDbl(p("Value3")), CDbl(p("Value4")), False)
            Assert.Equal((hwd - 1) * ht, h, 0.006)
            ' The body barrel is a narrower box of the same height.
            Assert.Equal(ht, Num(r.Cells("BarrelHeightFt").Value), 0.05)
            Assert.True(Num(r.Cells("BarrelWidthFt").Value) < w)
        Next
    End Sub

    <Fact>
    Public Sub GeneralDesign_GivesAResultForEachOfTheSixCulvertTypes()
        MainForm.GeneralDesignToolStripMenuItem.PerformClick()
        Dim f = frmGeneralDesign1
        DesignQTailwaterDT.Rows.Clear()
        Dim q = DesignQTailwaterDT.NewRow()
        q("Use") = True : q("ReturnPeriod") = "50" : q("DesignQ") = "120" : q("TailwaterDepth") = "1.5"
        DesignQTailwaterDT.Rows.Add(q)
        Type(f.txtInletInvertElevation, "100")
        Type(f.txtOutletInvertElevation, "99")
        Type(f.txtCulvertBarrelLength, "80")
        Type(f.txtAllowableHeadwaterElevation, "")
        f.radbtnStandardSize.Checked = True

        For ct = 1 To 6
            f.cmboCulvertType.SelectedIndex = ct - 1
            Dim ss = f.cmboEVTAZOStandardSizes.Items.Count \ 2
            f.cmboEVTAZOStandardSizes.SelectedIndex = ss
            Dim bad As Boolean, msg As String = ""
            CheckThatGeneralCulvertDesignDataIsValid(bad, msg)
            Assert.False(bad, msg)
            f.btnComputeCulvertHydralics.PerformClick()

            Assert.Equal(1, f.dgvGeneralCulvertResults.Rows.Count)
            Dim r = f.dgvGeneralCulvertResults.Rows(0)
            Dim sz(4) As Double
            For i = 0 To 4 : sz(i) = GetStandardSizeFeet(ct, ss + 1, i) : Next
            Dim qb = 120.0 / GetNumberOfStandardBarrels(ct, ss + 1)
            Dim n = CDbl(f.txtManningN.Text), ke = CDbl(f.txtKe.Text)
            Dim rise As Double, hl As Double, ho As Double
            Select Case GetCulvertShapeNumber(ct)
                Case 1
                    rise = sz(0)
                    hl = CircHL(qb, n, 80, rise, ke) : ho = CircHo(qb, rise, 1.5)
                Case 2
                    rise = sz(1)
                    hl = BoxHL(qb, n, 80, sz(0), rise, ke) : ho = BoxHo(qb, sz(0), rise, 1.5)
                Case Else
                    rise = sz(1)
                    hl = ArchPipeHL(qb, n, 80, sz(0), rise, sz(2), sz(3), sz(4), ke)
                    ho = ArchPipeHo(qb, sz(0), rise, sz(2), sz(3), sz(4), 1.5)
            End Select
            Dim ic = Num(r.Cells("InletControlHeadwaterElevation").Value)
            Dim oc = Num(r.Cells("OutletControlHeadwaterElevation").Value)
            ' H is taken above the crown: elevation - H = invert + rise, for both controls.
            Assert.Equal(100 + rise, ic - Num(r.Cells("InletControlHeadwaterH").Value), 0.011)
            Assert.Equal(100 + rise, oc - Num(r.Cells("OutletControlHeadwaterH").Value), 0.011)
            Assert.True(ic > 100, "type " & ct)
            ' HDS-5: HWo = H + ho - L S above the inlet invert, i.e. outlet invert + ho + H.
            Assert.Equal(99 + ho + hl, oc, 0.006)
            Assert.Equal(Math.Max(ic, oc), Num(r.Cells("HeadwaterElevation").Value), 0.001)
        Next
    End Sub

    ' ---- HDS-5 inlet control, Ku = 1 (US units); X = Q / (A D^0.5) ----

    Private Shared Function Form1(hcOverD As Double, k As Double, m As Double, x As Double, s As Double,
                                  Optional mitered As Boolean = False) As Double
        Return hcOverD + k * x ^ m + If(mitered, 0.7, -0.5) * s
    End Function

    Private Shared Function Submerged(c As Double, y As Double, x As Double, s As Double) As Double
        Return c * x * x + y - 0.5 * s
    End Function

    Private Shared Function CircleArea(d As Double, y As Double) As Double
        Dim r = d / 2
        Return r * r * Math.Acos((r - y) / r) - (r - y) * Math.Sqrt(y * (d - y))
    End Function

    ''' <summary>Critical depth in a circle, from Q²/g = A³/T by bisection.</summary>
    Private Shared Function CircleDc(q As Double, d As Double) As Double
        Dim lo = 0.0, hi = d
        For i = 1 To 80
            Dim y = (lo + hi) / 2
            If CircleArea(d, y) ^ 3 / (2 * Math.Sqrt(y * (d - y))) < q * q / G Then lo = y Else hi = y
        Next
        Return lo
    End Function

    ''' <summary>Critical specific energy dc + V²/2g in a circle.</summary>
    Private Shared Function CircleHc(q As Double, d As Double) As Double
        Dim dc = CircleDc(q, d), v = q / CircleArea(d, dc)
        Return dc + v * v / (2 * G)
    End Function

    ' A 6 ft span, 4 ft rise pipe arch: bottom radius 5, corner 1, top 3.098 (tangent to the corners).
    Private Const Span As Double = 6, Rise As Double = 4, BR As Double = 5, TR As Double = 3.098, CR As Double = 1

    Private Shared Function ArchArea() As Double
        Return modPipeArchGeometry.FlowArea(Span, Rise, BR, TR, CR, Rise)
    End Function

    <Fact>
    Public Sub InletControl_UnsubmergedForm1_CircleBoxAndPipeArch_WithSlope()
        Const S As Double = 0.04
        ' Circle, D 4 ft, X 1.2: square edge with headwall, K 0.0098, M 2.
        Dim a = Math.PI * 4, q = 1.2 * a * 2
        Dim expected = Form1(CircleHc(q, 4) / 4, 0.0098, 2, 1.2, S)
        Assert.Equal(expected, CircUnSubHWiD(q, 4, S, 1, 0.0098, 2, False), 0.001)
        Assert.Equal(expected, CircularHWiOverD(q, 4, S, 1, 0.0098, 2, 0.0398, 0.67, False), 0.001)
        ' A mitered inlet adds 0.7 S instead of taking off 0.5 S.
        Assert.Equal(Form1(CircleHc(q, 4) / 4, 0.0098, 2, 1.2, S, True), CircUnSubHWiD(q, 4, S, 1, 0.0098, 2, True), 0.001)

        ' Box 5 ft wide, 4 ft high, X 2.5: dc = (q²/g)^(1/3) and Hc = 1.5 dc.
        q = 2.5 * 20 * 2
        Dim dc = ((q / 5) ^ 2 / G) ^ (1 / 3.0)
        expected = Form1(1.5 * dc / 4, 0.026, 1, 2.5, S)
        Assert.Equal(expected, BoxUnSubHWiD(q, 5, 4, S, 1, 0.026, 1, False), 0.001)
        Assert.Equal(expected, BoxHWiD(q, 5, 4, S, 1, 0.026, 1, 0.0347, 0.81, False), 0.001)

        ' Pipe arch, X 1.2 on the full area: K 0.0083, M 2.
        q = 1.2 * ArchArea() * 2
        dc = modPipeArchGeometry.CriticalDepth(q, Span, Rise, BR, TR, CR, 0)
        Assert.True(dc < Rise)
        Dim v = q / modPipeArchGeometry.FlowArea(Span, Rise, BR, TR, CR, dc)
        expected = Form1((dc + v * v / (2 * G)) / Rise, 0.0083, 2, 1.2, S)
        Assert.Equal(expected, PipeArchUnSubHWiD(q, Span, Rise, BR, TR, CR, S, 1, 0.0083, 2, False), 0.001)
        Assert.Equal(expected, PipeArchHWiD(q, Span, Rise, BR, TR, CR, S, 1, 0.0083, 2, 0.0379, 0.69, False), 0.001)
    End Sub

    <Fact>
    Public Sub InletControl_Form2_Submerged_AndTheChoiceBetweenThem()
        Const S As Double = 0.02
        Dim ca = Math.PI * 4, pa = ArchArea()
        ' Form 2 is K X^M alone, with no slope term.
        Assert.Equal(0.0018 * 1.5 ^ 2.5, CircUnSubHWiD(1.5 * ca * 2, 4, S, 2, 0.0018, 2.5, False), 0.000001)
        Assert.Equal(0.495 * 2.5 ^ 0.667, BoxUnSubHWiD(2.5 * 20 * 2, 5, 4, S, 2, 0.495, 0.667, False), 0.000001)
        Assert.Equal(0.0018 * 1.5 ^ 2.5, PipeArchUnSubHWiD(1.5 * pa * 2, Span, Rise, BR, TR, CR, S, 2, 0.0018, 2.5, False), 0.000001)

        ' X >= 4 takes the submerged form.
        Assert.Equal(Submerged(0.0398, 0.67, 4.3, S), CircularHWiOverD(4.3 * ca * 2, 4, S, 2, 0.0018, 2.5, 0.0398, 0.67, False), 0.000001)
        Assert.Equal(Submerged(0.0347, 0.81, 4.3, S), BoxHWiD(4.3 * 20 * 2, 5, 4, S, 2, 0.495, 0.667, 0.0347, 0.81, False), 0.000001)
        Assert.Equal(Submerged(0.0379, 0.69, 4.3, S), PipeArchHWiD(4.3 * pa * 2, Span, Rise, BR, TR, CR, S, 2, 0.0018, 2.5, 0.0379, 0.69, False), 0.000001)
        ' A mitered inlet adds 0.7 S in the submerged form too.
        Assert.Equal(Submerged(0.0398, 0.67, 4.3, S) + 1.2 * S, CircSubHWiD(4.3 * ca * 2, 4, S, 0.0398, 0.67, True), 0.000001)

        ' Between X 3.5 and 4 the larger form governs: submerged for this pipe, form 2 for this box.
        Assert.Equal(Math.Max(Submerged(0.0398, 0.67, 3.8, S), 0.0018 * 3.8 ^ 2.5),
                     CircularHWiOverD(3.8 * ca * 2, 4, S, 2, 0.0018, 2.5, 0.0398, 0.67, False), 0.000001)
        Assert.Equal(Math.Max(Submerged(0.0347, 0.81, 3.8, S), 0.5 * 3.8 ^ 0.9),
                     BoxHWiD(3.8 * 20 * 2, 5, 4, S, 2, 0.5, 0.9, 0.0347, 0.81, False), 0.000001)
    End Sub

    <Fact>
    Public Sub OutletControl_BarrelLossesAndExitHead()
        ' H = (1 + Ke + 29 n² L / R^1.33) V²/2g, with HDS-5's 29 = 2g/1.486². D 4 ft pipe, 4 x 4 box:
        ' both flow full with R = 1 ft.
        Dim ku = 2 * G / 1.486 ^ 2
        Dim v = 60 / (Math.PI * 4)
        Assert.Equal((1 + 0.5 + ku * 0.012 ^ 2 * 100) * v * v / (2 * G), CircHL(60, 0.012, 100, 4, 0.5), 0.001)
        v = 60 / 16.0
        Assert.Equal((1 + 0.2 + ku * 0.012 ^ 2 * 100) * v * v / (2 * G), BoxHL(60, 0.012, 100, 4, 4, 0.2), 0.001)
        Dim a = ArchArea(), rh = a / modPipeArchGeometry.WetP(Span, Rise, BR, TR, CR, Rise)
        v = 60 / a
        Assert.Equal((1 + 0.5 + ku * 0.024 ^ 2 * 100 / rh ^ (4 / 3.0)) * v * v / (2 * G),
                     ArchPipeHL(60, 0.024, 100, Span, Rise, BR, TR, CR, 0.5), 0.001)

        ' ho = max((dc + D)/2, TW), with dc no more than D.
        Assert.Equal((CircleDc(60, 4) + 4) / 2, CircHo(60, 4, 1), 0.001)
        Assert.Equal(3.9, CircHo(60, 4, 3.9), 0.000001)
        Assert.Equal(4.0, CircHo(400, 4, 1), 0.000001)
        Dim dcb = ((60 / 4.0) ^ 2 / G) ^ (1 / 3.0)
        Assert.Equal((dcb + 4) / 2, BoxHo(60, 4, 4, 1), 0.0001)
        Assert.Equal(3.9, BoxHo(60, 4, 4, 3.9), 0.000001)
        Assert.Equal(3.0, BoxHo(400, 4, 3, 1), 0.000001)
        Assert.Equal(Rise, ArchPipeHo(600, Span, Rise, BR, TR, CR, 1), 0.000001)
    End Sub

End Class
