' Computes hydraulic properties of a pipe-arch section made of a bottom arc of radius BR, corner
' arcs of radius CR and a top arc of radius TR within the given Span and Rise. GetB, GetY1 and
' GetY2 locate the corner-arc centre height and the heights where the wall passes from one arc to
' the next. Area, wetted perimeter and top width then split a depth into those three bands and
' apply modCircularGeometry to each circle. CriticalDepth and NormalDepth bisect on depth over
' these values, and NormalDepth bounds its search with FindDepthForAR23Max.
Option Explicit On

Module modPipeArchGeometry
#Region "Pipe Arch Geomertry"

    ''' <summary>
    ''' Height of the corner-arc centres above the invert: each lies Span/2 − CR from the centreline
    ''' and BR − CR from the bottom-arc centre at height BR, as for internally tangent circles.
    ''' Non-positive sizes, CR ≥ BR, or YD ≥ XD return 0. Example: Span 6, BR 5, CR 1 gives XD 4, YD
    ''' 2, B = 5 − √12 ≈ 1.536.
    ''' </summary>
    Function GetB(Span As Double, BR As Double, CR As Double) As Double
        Dim B As Double = 0
        If (Span <= 0) Then
            GetB = B
            Exit Function
        End If

        If (BR <= 0) Then
            GetB = B
            Exit Function
        End If

        If (CR <= 0) Then
            GetB = B
            Exit Function
        End If

        If (CR >= BR) Then
            GetB = B
            Exit Function
        End If

        Dim XD As Double = BR - CR
        Dim YD As Double = Span / 2 - CR
        If (YD >= XD) Then
            GetB = B
            Exit Function
        End If

        B = BR - Math.Sqrt(XD * XD - YD * YD)
        GetB = B
    End Function
    ''' <summary>
    ''' The junction lies on the line through both centres, CR·cos(alpha) below the corner centre,
    ''' where alpha is that line's angle from vertical. Continuing the example: XD ≈ 3.464, YD = 2,
    ''' cos(alpha) ≈ 0.866, y1 ≈ 0.670.
    ''' </summary>
    Function GetY1(Span As Double, BR As Double, CR As Double) As Double
        ' distance from the pipe arch flowline to the bottom end of the straight middle segment of the pipe arch 
        Dim y1 As Double = 0
        If (Span <= 0) Then
            GetY1 = y1
            Exit Function
        End If

        If (BR <= 0) Then
            GetY1 = y1
            Exit Function
        End If

        If (CR <= 0) Then
            GetY1 = y1
            Exit Function
        End If

        If (CR >= BR) Then
            GetY1 = y1
            Exit Function
        End If

        Dim alpha As Double
        Dim B As Double = GetB(Span, BR, CR)
        Dim XD As Double = BR - B
        Dim YD As Double = Span / 2 - CR
        alpha = Math.Atan(YD / XD)
        y1 = B - CR * Math.Cos(alpha)
        GetY1 = y1
    End Function
    ''' <summary>
    ''' Same construction against the top arc, centred at Rise − TR; y2 lies above B when the corner
    ''' centre is above that centre and below it otherwise.
    ''' </summary>
    Function GetY2(Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double) As Double
        ' distance from the pipe arch flowline to the top end of the straight middle segment of the pipe arch 
        Dim B As Double = GetB(Span, BR, CR)
        Dim XD As Double = Span / 2 - CR
        Dim YD As Double = B - (Rise - TR)
        Dim alpha As Double = Math.Atan(YD / XD)
        GetY2 = B + CR * Math.Sin(alpha)
    End Function
    ''' <summary>
    ''' Bottom-circle area (diameter 2·BR) to the depth capped at y1, so depths above y1 give the
    ''' full bottom band.
    ''' </summary>
    Function FlowArea1(BR As Double, y1 As Double, y As Double) As Double
        Dim TW As Double = 0
        Dim yy As Double = y
        If (yy <= 0) Then
            FlowArea1 = TW
            Exit Function
        End If
        If (yy > y1) Then
            yy = y1
        End If
        FlowArea1 = modCircularGeometry.FlowArea(2 * BR, yy)
    End Function
    ''' <summary>
    ''' Heights are re-measured from the corner circle's bottom, B − CR, so the two corner arcs act
    ''' as one circle of diameter 2·CR. The band is that circle's segment area between yu and yy
    ''' plus a rectangle Span − 2·CR wide over the same heights. It is zero at or below y1.
    ''' </summary>
    Function FlowArea2(Span As Double, CR As Double, B As Double, y1 As Double, y2 As Double, y As Double) As Double
        Dim A2 As Double = 0
        Dim yy As Double
        Dim yu As Double
        Dim A21 As Double
        Dim A22 As Double

        If (y <= y1) Then
            FlowArea2 = A2
            Exit Function
        End If


        yy = y
        If (y > y2) Then
            yy = y2
        End If
        Dim LL As Double = B - CR
        yy = yy - LL
        yu = y1 - LL

        A21 = modCircularGeometry.FlowArea(2 * CR, yy)
        A22 = modCircularGeometry.FlowArea(2 * CR, yu)

        A2 = (Span - 2 * CR) * (yy - yu) + A21 - A22
        FlowArea2 = A2
    End Function
    ''' <summary>
    ''' Depths are measured down from the crown so the top circle (diameter 2·TR) can be treated as
    ''' inverted: the area filled to Rise − y2 minus the area filled to Rise − y.
    ''' </summary>
    Function FlowArea3(Rise As Double, TR As Double, y2 As Double, y As Double) As Double
        Dim A3 As Double = 0
        Dim yy As Double
        Dim yu As Double
        Dim A31 As Double
        Dim A32 As Double

        If (y <= y2) Then
            FlowArea3 = A3
            Exit Function
        End If

        yy = y
        If (y > Rise) Then
            yy = Rise
        End If
        yy = Rise - yy
        yu = Rise - y2

        A31 = modCircularGeometry.FlowArea(2 * TR, yu)
        A32 = modCircularGeometry.FlowArea(2 * TR, yy)
        A3 = A31 - A32
        FlowArea3 = A3
    End Function
    ''' <summary>
    ''' Each band function returns 0 below its band and the full band above it, so the sum is the
    ''' wetted area at any depth up to Rise.
    ''' </summary>
    Function FlowArea(Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, y As Double) As Double
        Dim A As Double = 0.0

        If (y <= 0) Then
            FlowArea = A
            Exit Function
        End If

        Dim yy As Double
        yy = y
        If (y > Rise) Then
            yy = Rise
        End If

        Dim B As Double
        B = GetB(Span, BR, CR)

        Dim y1 As Double
        y1 = GetY1(Span, BR, CR)

        Dim y2 As Double
        y2 = GetY2(Span, Rise, BR, TR, CR)

        Dim A1 As Double
        Dim A2 As Double
        Dim A3 As Double

        A1 = FlowArea1(BR, y1, yy)
        A2 = FlowArea2(Span, CR, B, y1, y2, yy)
        A3 = FlowArea3(Rise, TR, y2, yy)
        A = A1 + A2 + A3
        FlowArea = A
    End Function
    ''' <summary>
    ''' Chord of the bottom circle at or below y1, of the top circle measured from the crown at or
    ''' above y2, and between them Span − 2·CR plus a corner-circle chord. Zero at non-positive
    ''' depth and at or above Rise.
    ''' </summary>
    Function TopWidth(Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, y As Double) As Double
        Dim TW As Double = 0.0

        If (y <= 0) Then
            TopWidth = TW
            Exit Function
        End If

        If (y >= Rise) Then
            TopWidth = TW
            Exit Function
        End If

        Dim B As Double
        B = GetB(Span, BR, CR)

        Dim y1 As Double
        y1 = GetY1(Span, BR, CR)

        Dim y2 As Double
        y2 = GetY2(Span, Rise, BR, TR, CR)

        Dim yu As Double
        yu = y

        Dim iflag As Integer = 2
        If (yu <= y1) Then
            iflag = 1
        ElseIf (yu >= y2) Then
            iflag = 3
        End If


        Dim yd As Double
        Select Case iflag
            Case 1
                TW = modCircularGeometry.TopWidth(2 * BR, yu)
                TopWidth = TW
                Exit Function
            Case 2
                yd = yu - (B - CR)
                TW = Span - 2 * CR + modCircularGeometry.TopWidth(2 * CR, yd)
                TopWidth = TW
                Exit Function
            Case 3
                yd = Rise - yu
                TW = modCircularGeometry.TopWidth(2 * TR, yd)
                TopWidth = TW
                Exit Function
        End Select
        TopWidth = TW
    End Function
    ''' <summary>
    ''' Bisects for A³/T = Q²/g, assuming A³/T grows with depth. Returns 0 if the 0.0001 depth
    ''' already reaches the target and Rise if 0.985·Rise falls short. Otherwise it halves until the
    ''' bracket is under 0.001, a midpoint matches exactly, or 100 passes run; for Rise 4 about 12
    ''' halvings suffice.
    ''' </summary>
    Function CriticalDepth(Q As Double, Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, iter As Integer) As Double
        Dim yc As Double = 0
        iter = 0
        Dim SmallDepth As Double = 0.0001
        If (Q <= 0) Then
            CriticalDepth = yc
            Exit Function
        End If

        If (Rise <= SmallDepth) Then
            CriticalDepth = yc
            Exit Function
        End If

        ' QQ is the target value, Q²/g, that A³/T must reach.
        Dim QQ As Double = Q * Q / GravityEnglishUnits
        Dim y1 As Double = SmallDepth
        Dim A1 As Double = FlowArea(Span, Rise, BR, TR, CR, y1)
        Dim T1 As Double = TopWidth(Span, Rise, BR, TR, CR, y1)
        Dim Q1 As Double = A1 * A1 * A1 / T1

        ' if Q1 >= QQ, the critical depth is less than the small depth in the pipe arch.
        If (Q1 >= QQ) Then
            yc = 0
            CriticalDepth = yc
            Exit Function
        End If
        ' Stopping short of the crown keeps T positive, since TopWidth returns 0 at Rise and A³/T
        ' would divide by zero.
        Dim y2 As Double = Rise * 0.985
        Dim A2 As Double = FlowArea(Span, Rise, BR, TR, CR, y2)
        Dim T2 As Double = TopWidth(Span, Rise, BR, TR, CR, y2)
        Dim Q2 As Double = A2 * A2 * A2 / T2

        ' if Q2 <= QQ, the critical depth is greater than the rise of the pipe arch 
        If (Q2 <= QQ) Then
            yc = Rise
            CriticalDepth = yc
            Exit Function
        End If

        Dim y_tmp As Double
        Dim A_tmp As Double
        Dim T_tmp As Double
        Dim Q_tmp As Double
        Dim closeCriteria As Double = 0.001
        iter = 0
        Dim itermax As Integer = 100
        While (iter < itermax)
            iter = iter + 1
            y_tmp = (y1 + y2) / 2
            If (Math.Abs(y1 - y2) < closeCriteria) Then
                yc = y_tmp
                CriticalDepth = yc
                Exit Function
            End If

            A_tmp = FlowArea(Span, Rise, BR, TR, CR, y_tmp)
            T_tmp = TopWidth(Span, Rise, BR, TR, CR, y_tmp)
            Q_tmp = A_tmp * A_tmp * A_tmp / T_tmp
            If (Q_tmp = QQ) Then
                yc = y_tmp
                CriticalDepth = yc
                Exit Function
            End If
            ' Too little A³/T means the trial is below critical depth, so the lower end rises.
            If (Q_tmp < QQ) Then
                y1 = y_tmp
            Else
                y2 = y_tmp
            End If
        End While
        yc = y_tmp
        CriticalDepth = yc
    End Function
    Function WP1(BR As Double, y1 As Double, y As Double) As Double
        Dim WP As Double = 0.0
        If (y <= 0) Then
            WP1 = WP
            Exit Function
        End If

        Dim yy As Double = y
        If (y > y1) Then
            yy = y1
        End If

        WP1 = modCircularGeometry.WetP(2 * BR, yy)
    End Function

    ''' <summary>
    ''' The flat width Span − 2·CR adds area in this band but no wall, so only the corner-circle
    ''' perimeter difference counts.
    ''' </summary>
    Function WP2(CR As Double, B As Double, y1 As Double, y2 As Double, y As Double) As Double
        Dim WP As Double = 0.0
        If (y <= y1) Then
            WP2 = WP
            Exit Function
        End If
        Dim yy As Double
        yy = y
        If (y > y2) Then
            yy = y2
        End If

        Dim LL As Double = B - CR
        Dim yu As Double = y1 - LL
        Dim yd As Double = yy - LL

        WP = modCircularGeometry.WetP(2 * CR, yd) - modCircularGeometry.WetP(2 * CR, yu)
        WP2 = WP
    End Function
    ''' <summary>
    ''' Top-circle perimeter between y2 and the capped depth, measured from the crown like
    ''' FlowArea3.
    ''' </summary>
    Function WP3(Rise As Double, TR As Double, y2 As Double, y As Double) As Double
        Dim WP As Double = 0.0
        If (y <= y2) Then
            WP3 = WP
            Exit Function
        End If
        Dim yy As Double
        yy = y
        If (y > Rise) Then
            yy = Rise
        End If

        Dim yu As Double = Rise - yy
        Dim yd As Double = Rise - y2

        WP = modCircularGeometry.WetP(2 * TR, yd) - modCircularGeometry.WetP(2 * TR, yu)
        WP3 = WP
    End Function
    ''' <summary>
    ''' Caps depth at Rise and sums the three wall bands in the same way as FlowArea.
    ''' </summary>
    Function WetP(Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, y As Double) As Double
        Dim WP As Double = 0.0
        If (y <= 0) Then
            WetP = WP
            Exit Function
        End If

        Dim yy As Double

        Dim B As Double = GetB(Span, BR, CR)
        Dim y1 As Double = GetY1(Span, BR, CR)
        Dim y2 As Double = GetY2(Span, Rise, BR, TR, CR)

        yy = y
        If (y > Rise) Then
            yy = Rise
        End If

        Dim wpPart1 As Double
        Dim wpPart2 As Double
        Dim wpPart3 As Double
        wpPart1 = WP1(BR, y1, yy)
        wpPart2 = WP2(CR, B, y1, y2, yy)
        wpPart3 = WP3(Rise, TR, y2, yy)
        WP = wpPart1 + wpPart2 + wpPart3
        WetP = WP
    End Function
    ''' <summary>
    ''' Manning section factor A·(A/P)^(2/3), returning 0 for non-positive depth or perimeter so no
    ''' division by zero occurs.
    ''' </summary>
    Function AR23(Depth As Double, Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double) As Double
        Dim ar As Double = 0
        If (Depth <= 0) Then
            AR23 = ar
            Exit Function
        End If

        Dim A As Double = FlowArea(Span, Rise, BR, TR, CR, Depth)
        Dim WP As Double = WetP(Span, Rise, BR, TR, CR, Depth)

        If (WP <= 0) Then
            AR23 = ar
            Exit Function
        End If


        Dim RR As Double = A / WP
        RR = RR ^ (2 / 3)
        ar = A * RR
        AR23 = ar
    End Function


    ''' <summary>
    ''' Locates the AR23 peak in three sweeps. It steps down from Rise by 0.1 until AR23 first
    ''' falls, which leaves yc below the peak; then up by 0.01 until it falls again; then down by
    ''' 0.001, returning the depth just before the fall, within 0.001 of the peak. A first or third
    ''' sweep that sees no fall returns 0, and a second that reaches Rise returns that depth.
    ''' </summary>
    Function FindDepthForAR23Max(Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double) As Double
        Dim depth As Double
        Dim itermax As Integer = 0, iter As Integer = 0
        Dim yc As Double = 0, _
            yu As Double, _
            yd As Double, _
            arc As Double, _
            aru As Double, _
            ard As Double, _
            deltaY As Double
        Dim found As Boolean
        deltaY = 0.1
        yc = Rise
        aru = AR23(yc, Span, Rise, BR, TR, CR)
        found = False
        Do
            yd = yc - deltaY
            ard = AR23(yd, Span, Rise, BR, TR, CR)
            If (ard < aru) Then
                yc = yd
                aru = ard
                found = True
                Exit Do
            End If
            yc = yd
            aru = ard
        Loop While (yd > 0.001)

        If Not found Then
            depth = 0
            FindDepthForAR23Max = depth
            Exit Function
        End If
        deltaY = 0.01
        found = False
        Do
            yd = yc + deltaY
            ard = AR23(yd, Span, Rise, BR, TR, CR)
            If (ard < aru) Then
                yc = yd
                aru = ard
                found = True
                Exit Do
            End If
            yc = yd
            aru = ard
        Loop While (yc + 0.001 < Rise)

        If Not found Then
            depth = yc
            FindDepthForAR23Max = depth
            Exit Function
        End If
        deltaY = 0.001
        found = False
        Do
            yd = yc - deltaY
            ard = AR23(yd, Span, Rise, BR, TR, CR)
            If (ard < aru) Then
                depth = yc
                yc = yd
                aru = ard
                found = True
                Exit Do
            End If
            yc = yd
            aru = ard
        Loop While (yd >= 0.0001)

        If Not found Then
            depth = 0
        End If
        FindDepthForAR23Max = depth
    End Function

    ''' <summary>
    ''' Discharge ManningCoefficient/n · AR23 · √slope; 0 when Rise or depth is not positive.
    ''' </summary>
    Function ManningQ(Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, ManningN As Double, Depth As Double, CulSlope As Double) As Double
        Dim qt As Double = 0
        If (Rise <= 0) Then
            ManningQ = qt
            Exit Function
        End If

        If (Depth <= 0) Then
            ManningQ = qt
            Exit Function
        End If

        Dim ar As Double = AR23(Depth, Span, Rise, BR, TR, CR)

        qt = ManningCoefficient / ManningN * ar * Math.Sqrt(CulSlope)
        ManningQ = qt

    End Function
    ''' <summary>
    ''' Bisects between depth 0.001 and the AR23-peak depth, where discharge rises with depth.
    ''' Returns 3 with errflag 1 and yn = Rise when QT exceeds the peak discharge, which also
    ''' happens for any positive QT if the peak search returned 0. Returns 1 once yn is set by a
    ''' match, by the bracket narrowing below 0.001, or to 0 when depth 0.001 already carries QT.
    ''' Returns 0 if 100 passes end first, leaving yn as the caller passed it.
    ''' </summary>
    Function NormalDepth(QT As Double, Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, MannN As Double, CulSlope As Double, ByRef yn As Double, ByRef errflag As Integer, ByRef errmsg As String, ByRef itcount As Integer) As Integer
        Dim iflag As Integer = 0
        errflag = 0
        errmsg = ""
        Dim d_arMax As Double = FindDepthForAR23Max(Span, Rise, BR, TR, CR)
        Dim d_Low As Double = 0.001
        Dim itMax As Integer = 100
        itcount = 0

        Dim d_t As Double = d_arMax
        Dim q_t As Double = ManningQ(Span, Rise, BR, TR, CR, MannN, d_t, CulSlope)
        If (QT > q_t) Then
            errflag = 1
            errmsg = "Flowrate greater than maximum normal depth flowrate in the pipe"
            yn = Rise
            iflag = 3
            NormalDepth = iflag
            Exit Function
        End If

        If QT = q_t Then
            yn = d_t
            iflag = 1
            NormalDepth = iflag
            Exit Function
        End If

        d_t = d_Low

        q_t = ManningQ(Span, Rise, BR, TR, CR, MannN, d_t, CulSlope)
        If (q_t >= QT) Then
            yn = 0
            iflag = 1
            NormalDepth = iflag
            Exit Function
        End If

        Dim d1 As Double = d_Low
        Dim d2 As Double = d_arMax
        Dim d_tmp As Double
        Dim q_tmp As Double
        While (itcount < itMax)
            itcount = itcount + 1
            d_tmp = (d1 + d2) / 2
            ' check how close between d1 and d2
            If (Math.Abs(d2 - d1) < d_Low) Then
                yn = d_tmp
                iflag = 1
                NormalDepth = iflag
                Exit Function
            End If

            q_tmp = ManningQ(Span, Rise, BR, TR, CR, MannN, d_tmp, CulSlope)
            If (QT = q_tmp) Then
                yn = d_tmp
                iflag = 1
                NormalDepth = iflag
                Exit Function
            End If

            ' Too much flow means the trial depth is above normal depth, so the upper end drops.
            If (q_tmp > QT) Then
                d2 = d_tmp
            Else
                d1 = d_tmp
            End If
        End While
        NormalDepth = iflag
    End Function

#End Region
End Module
