''' <summary>
''' Computes the geometry of a partly full circular conduit and the flow depths built on it.
''' FlowArea and TopWidth describe the wetted section from diameter and depth, WetP adds the wetted
''' perimeter, and ManningQ combines area and perimeter into a Manning discharge. NormalDepth and
''' CriticalDepth each invert one of these relations by bisection on depth, calling ManningQ, or
''' FlowArea with TopWidth, at every trial depth. The geometry functions and ManningQ return zero
''' instead of failing when the diameter or depth is not positive.
''' </summary>
Module modCircularGeometry
    Public Function ManningQ(ByVal Diam As Double, ByVal ManningN As Double, ByVal Depth As Double, ByVal CulSlope As Double) As Double
        '------------------------------------------------------------------
        'This function calculates flow in a circular pipe for given depth
        '------------------------------------------------------------------
        Dim FlowRate As Double = 0.0
        Dim A, P, R As Double
        ' These guards run before FlowArea and WetP, so for a non-positive diameter or depth R is
        ' never computed as 0/0.
        If Diam <= 0.0 Then
            ManningQ = FlowRate
            Exit Function
        End If
        If Depth <= 0.0 Then
            ManningQ = FlowRate
            Exit Function
        End If
        A = FlowArea(Diam, Depth)
        P = WetP(Diam, Depth)
        ' For a full pipe of diameter 2, A = π and P = 2π, so R = 0.5 and R^(2/3) ≈ 0.630.
        R = A / P
        R = R ^ (2.0 / 3.0)
        ' A negative CulSlope makes Math.Sqrt return NaN, and the whole result becomes NaN.
        FlowRate = (ManningCoefficient / ManningN) * A * R * Math.Sqrt(CulSlope)
        ManningQ = FlowRate
    End Function
    ''' <summary>
    ''' Returns 3 when QT exceeds the Manning flow at the upper trial depth (errflag 1, yn set to
    ''' Diam), 1 when a depth is found, and 0 if maxiter halvings pass without converging, with yn
    ''' left at Toler.
    ''' </summary>
    Public Function NormalDepth(ByVal Diam As Double, ByVal QT As Double, ByVal MannN As Double, ByVal CulSlope As Double, ByRef yn As Double, ByRef errflag As Integer, ByRef errmsg As String, ByRef itcount As Integer) As Integer
        '----------------------------------------------------------------
        'This function determines normal flow depth in a circular conduit
        '----------------------------------------------------------------
        Dim InconsistentDepth As Integer = 0
        Dim yn2 As Double
        Dim Q1 As Double
        errflag = 0
        errmsg = ""
        ' Depths above this fixed fraction of the diameter are never searched; it serves both as
        ' the error threshold and as the upper bisection bound.
        yn2 = 0.9381812109 * Diam
        Dim maxiter As Integer = 100
        itcount = 0
        Dim Toler As Double = 0.001
        'Check if QT > normal flowrate for depth of 0.938y
        yn = yn2
        Q1 = ManningQ(Diam, MannN, yn, CulSlope)
        If QT > Q1 Then
            errflag = 1
            errmsg = "Flowrate greater than maximum normal depth flowrate in the pipe"
            yn = Diam
            InconsistentDepth = 3
            NormalDepth = InconsistentDepth
            Exit Function
        ElseIf QT = Q1 Then
            yn = yn2
            InconsistentDepth = 1
            NormalDepth = InconsistentDepth
            Exit Function
        End If

        ' If a depth of only Toler already carries QT or more, which includes any QT of zero or
        ' less, yn is reported as 0 with code 1.
        yn = Toler
        Q1 = ManningQ(Diam, MannN, yn, CulSlope)
        If Q1 >= QT Then
            yn = 0.0
            InconsistentDepth = 1
            NormalDepth = InconsistentDepth
            Exit Function
        End If
        Dim ysmall As Double
        Dim ybig As Double
        Dim yn23 As Double
        Dim Qn23 As Double
        ysmall = Toler
        ybig = yn2
        Do While itcount < maxiter
            itcount = itcount + 1
            ' The midpoint is taken before the convergence test, so on exit yn is the centre of
            ' the last bracket; for Diam 1 the first midpoint is about 0.469.
            yn23 = (ysmall + ybig) / 2.0
            If Math.Abs(ybig - ysmall) < Toler Then
                yn = yn23
                InconsistentDepth = 1
                NormalDepth = InconsistentDepth
                Exit Function
            End If
            Qn23 = ManningQ(Diam, MannN, yn23, CulSlope)
            If QT = Qn23 Then
                yn = yn23
                InconsistentDepth = 1
                NormalDepth = InconsistentDepth
                Exit Function
            End If
            ' More flow than QT at the midpoint means the normal depth lies lower, so the upper
            ' bound moves down; otherwise the lower bound moves up.
            If Qn23 > QT Then
                ybig = yn23
            Else
                ysmall = yn23
            End If
        Loop
        NormalDepth = InconsistentDepth
    End Function
    ''' <summary>
    ''' Uses the half-angle subtended at the centre by the water surface chord, so Wp = 2θr; for
    ''' Diam 2 and y 0.5, θ = atan(0.866/0.5) = π/3 and Wp ≈ 2.094.
    ''' </summary>
    Public Function WetP(ByVal Diam As Double, ByVal y As Double) As Double
        '------------------------------
        'This function calcualtes wetted perimeter in a circular pipe
        '------------------------------
        Dim Wp As Double = 0.0
        Dim radc As Double
        Dim thetac2 As Double
        Dim ycstar As Double
        Dim zc As Double
        Dim wc As Double
        If Diam < 0.001 Then
            WetP = Wp
            Exit Function
        End If
        If y <= 0.0 Then
            WetP = Wp
            Exit Function
        End If
        radc = Diam / 2.0
        'Check for full pipe
        If y >= Diam Then
            Wp = 2.0 * Math.PI * radc
            WetP = Wp
            Exit Function
        End If
        'Check if y = radc
        If Math.Abs(y - radc) < 0.001 Then
            Wp = Math.PI * radc
            WetP = Wp
            Exit Function
        End If
        wc = TopWidth(Diam, y) / 2.0
        If y < radc Then
            ycstar = radc - y
            thetac2 = Math.Atan(wc / ycstar)
            Wp = 2.0 * thetac2 * radc
            WetP = Wp
            Exit Function
        End If
        Dim thetac As Double
        If y > radc Then
            zc = y - radc
            ' Above the centre the angle is a quarter turn plus the angle of the water line above
            ' the centre.
            thetac2 = Math.Atan(zc / wc)
            thetac = (Math.PI / 2.0) + thetac2
            Wp = 2.0 * thetac * radc
            WetP = Wp
            Exit Function
        End If
        ' Only reached when every comparison above fails, as with a NaN depth, and then 0 is
        ' returned.
        WetP = Wp
    End Function
    ''' <summary>
    ''' Bisects on depth until Q²/g equals A³/B, where Fc is the left side and C is the right side
    ''' at each trial depth; iter counts halvings and stays 0 on the early exits.
    ''' </summary>
    Public Function CriticalDepth(ByVal Q As Double, ByVal Diam As Double, ByRef iter As Integer) As Double
        'This program calculates critical flow in a circular channel
        iter = 0
        Dim Fc As Double
        Dim Yc As Double
        Dim Ybig As Double
        Dim ysmall As Double
        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim maxiter As Integer = 100
        Dim searchtol As Double = 0.001
        Dim mintol As Double = 0.001
        ' Keeps the upper bound below full depth, where TopWidth returns 0 and A³/B would divide
        ' by zero.
        Dim ubtframe As Double = 0.985
        'check for zero Q
        If Q <= 0.0 Then
            CriticalDepth = 0.0
            Exit Function
        End If
        'Check for too small pipe
        If Diam <= mintol Then
            CriticalDepth = 0.0
            Exit Function
        End If
        Fc = ((Q * Q) / GravityEnglishUnits)
        ysmall = mintol
        A = FlowArea(Diam, ysmall)
        B = TopWidth(Diam, ysmall)
        C = (A * A * A) / B
        ' A flow this small is critical below the smallest trial depth, so mintol itself is
        ' returned.
        If Fc <= C Then
            CriticalDepth = ysmall
            Exit Function
        End If
        'Find upper bound 
        Ybig = Diam * ubtframe
        A = FlowArea(Diam, Ybig)
        B = TopWidth(Diam, Ybig)
        C = (A * A * A) / B
        ' A flow that needs more than the upper bound reports the full diameter as its critical
        ' depth.
        If Fc >= C Then
            CriticalDepth = Diam
            Exit Function
        End If
        iter = 0
        maxiter = 100
        Do While iter < maxiter
            iter = iter + 1
            Yc = (ysmall + Ybig) / 2.0
            If Math.Abs(ysmall - Ybig) < searchtol Then
                CriticalDepth = Yc
                Exit Function
            End If
            A = FlowArea(Diam, Yc)
            B = TopWidth(Diam, Yc)
            C = (A * A * A) / B
            If C = Fc Then
                CriticalDepth = Yc
                Exit Function
            End If
            ' C below Fc means the trial depth is too shallow, so the lower bound is raised.
            If C < Fc Then
                ysmall = Yc
            Else
                Ybig = Yc
            End If
        Loop
        ' Reached after maxiter halvings without meeting searchtol, returning the last midpoint.
        CriticalDepth = Yc
    End Function
    ''' <summary>
    ''' Gives the chord length 2√(r² − (r − y)²); for Diam 2 and y 0.5, dist is 0.5 and the width is
    ''' 2√0.75 ≈ 1.732.
    ''' </summary>
    Public Function TopWidth(ByVal Diam As Double, ByVal y As Double) As Double
        '-----------------------------------
        'This function calculates the top width at depth y in a circular channel 
        '-----------------------------------
        Dim topw As Double = 0.0
        'Top width is 0 at y=0 and y=Diam
        If Diam < 0.001 Then
            TopWidth = topw
            Exit Function
        End If
        If y <= 0.0 Then
            TopWidth = topw
            Exit Function
        End If
        ' A zero width at and above full depth is why CriticalDepth keeps its upper bound below
        ' the diameter.
        If y >= Diam Then
            TopWidth = topw
            Exit Function
        End If
        Dim radc As Double = Diam / 2.0
        If Math.Abs(y - radc) < 0.001 Then
            topw = Diam
            TopWidth = topw
            Exit Function
        End If
        Dim dist As Double = radc - y
        topw = 2.0 * Math.Sqrt(radc * radc - dist * dist)
        TopWidth = topw
    End Function
    ''' <summary>
    ''' Builds the wetted area from a sector and triangles at the centre, with the chord half-width
    ''' taken from TopWidth.
    ''' </summary>
    Public Function FlowArea(ByVal Diam As Double, ByVal y As Double) As Double
        'This function calculates the flow area at depth y in a circular channel (conduit)
        Dim area As Double = 0.0
        Dim r As Double
        Dim w As Double
        If Diam < 0.001 Then
            FlowArea = area
            Exit Function
        End If
        If y <= 0.0 Then
            FlowArea = area
            Exit Function
        End If
        r = Diam / 2.0
        If y >= Diam Then
            area = Math.PI * r * r
            FlowArea = area
            Exit Function
        End If
        If Math.Abs(y - r) < 0.001 Then
            area = Math.PI * (r * r) / 2.0
            FlowArea = area
            Exit Function
        End If
        If y < r Then
            Dim yster As Double
            Dim theta As Double
            w = TopWidth(Diam, y) / 2.0
            yster = r - y
            theta = Math.Atan(w / yster)
            ' Below the centre the area is the sector θr² minus the triangle under the chord; for
            ' Diam 2 and y 0.5, π/3 − 0.5·0.866 ≈ 0.614.
            area = theta * (r * r) - yster * w
            FlowArea = area
            Exit Function
        End If
        If y > r Then
            Dim yster As Double
            Dim theta As Double
            w = TopWidth(Diam, y) / 2.0
            yster = y - r
            theta = Math.Atan(yster / w)
            ' Above the centre the area is a half circle plus two sectors of angle θ and two
            ' triangles; for Diam 2 and y 1.5, θ = π/6 and the area is ≈ 2.527, the full area
            ' minus 0.614.
            area = ((Math.PI / 2.0) + theta) * (r * r) + yster * w
            FlowArea = area
            Exit Function
        End If
        ' Only reached when every comparison above fails, as with a NaN depth.
        FlowArea = area
    End Function
End Module
