''' <summary>
''' Sizes flow in a rectangular culvert barrel with Manning's equation in US customary units.
''' NormalDepth bisects on depth, calling ManningQ at each trial depth until the bracket around the
''' target discharge is narrower than 0.001 ft. CriticalDepth works from discharge per unit width,
''' and the two slope functions solve Manning's equation for friction slope, EGLSlope switching to a
''' closed full-barrel section once depth reaches the height.
''' </summary>
Module RectangularGeometry
    Public Const ManningCoefficient As Double = 1.486 'English  US Customary Units

    ''' <summary>
    ''' Returns 1 when yn is found and 3, with errflag 1, when even a full-height depth cannot carry
    ''' QT. It returns 0 if the loop runs out of iterations, because NormalDepth keeps its starting
    ''' value and yn is left as passed in.
    ''' </summary>
    Public Function NormalDepth(ByVal QT As Double, ByVal Width As Double, ByVal Height As Double, ByVal ManningN As Double, ByVal CulSlope As Double, ByRef yn As Double, ByRef errflag As Integer, ByRef errmsg As String, ByRef itcount As Integer) As Integer
        'Routine to compute normal depth in a rectangular Culvert
        NormalDepth = 0
        'Error Flag Initialization
        errflag = 0  'No error
        errmsg = ""
        Dim Qmax As Double
        Dim dmax As Double = Height
        Dim Qmin As Double
        Const itlim As Integer = 100
        itcount = 0
        'Check QT against maximum discharge
        Dim dlim As Double
        ' dlim is both the smallest trial depth and the bracket width that ends the bisection.
        dlim = 0.001
        dmax = Height
        Qmax = ManningQ(ManningN, Width, dmax, CulSlope)
        If QT > Qmax Then
            'Error: Q greater than Qmax (outlet control)
            errflag = 1
            errmsg = "Flowrate greater than maximum normal depth flowrate in the pipe"
            yn = Height
            NormalDepth = 3
            Exit Function
        ElseIf QT = Qmax Then
            yn = dmax
            NormalDepth = 1
            Exit Function
        End If
        'Check QT VS small number dlim
        Dim dmin As Double = dlim
        Qmin = ManningQ(ManningN, Width, dmin, CulSlope)
        ' If a depth of 0.001 ft already carries QT, the flow is treated as having zero depth.
        If Qmin >= QT Then
            yn = 0
            NormalDepth = 1
            Exit Function
        End If
        Dim Qmid As Double
        Dim dmid As Double
        Dim ymin, ymax As Double
        ymin = dlim
        ymax = Height
        ' Bisection keeps Q(ymin) below QT and Q(ymax) above it. A 10 ft height narrows to a
        ' bracket under 0.001 ft in about 15 passes, well inside the 100 allowed.
        Do While itcount < itlim
            itcount = itcount + 1
            dmid = 0.5 * (ymin + ymax)
            'convergence criterion
            If Math.Abs(ymax - ymin) < dlim Then
                yn = dmid
                Return 1
            End If
            Qmid = ManningQ(ManningN, Width, dmid, CulSlope)
            If QT = Qmid Then
                yn = dmid
                Return 1
            ElseIf Qmid > QT Then 'new root lies between dmin and dmid
                ymax = dmid
            Else 'new root lies between dmid and ymax
                ymin = dmid
            End If
        Loop
    End Function

    Public Function ManningQ(ByVal ManningN As Double, ByVal Width As Double, ByVal Depth As Double, ByVal CulSlope As Double) As Double
        ManningQ = 0.0
        If ManningN <= 0 Then Return ManningQ
        If Width <= 0 Then Return ManningQ
        If Depth <= 0 Then Return ManningQ
        If CulSlope <= 0 Then Return ManningQ
        'Routine to compute discharge for a particular normal depth
        Dim area, perimeter, hydradius As Double
        area = Width * Depth
        perimeter = 2.0 * Depth + Width
        ' The perimeter omits the top, so this is open-channel flow. For example, width 4, depth
        ' 2, n 0.013 and slope 0.01 give area 8, perimeter 8, R 1 and Q of about 91.5 cfs.
        hydradius = area / perimeter
        hydradius = Math.Pow(hydradius, 2 / 3)
        ManningQ = ManningCoefficient / ManningN * area * hydradius * Math.Sqrt(CulSlope)
    End Function

    Public Function CriticalDepth(ByVal Q As Double, ByVal Width As Double) As Double
        CriticalDepth = 0.0
        If Q <= 0 Then Return CriticalDepth
        If Width <= 0.001 Then Return CriticalDepth
        ' Uses unit discharge q = Q/Width in (q^2/g)^(1/3); widths of 0.001 or less return 0.
        CriticalDepth = (Q * Q / (Width * Width * GravityEnglishUnits)) ^ (1 / 3)
    End Function

    Public Function EGLSlope(ByVal Q As Double, ByVal Width As Double, ByVal Height As Double, ByVal Depth As Double, ByVal ManningN As Double) As Double
        EGLSlope = 0.0
        If Q <= 0 Then Return EGLSlope
        If Width <= 0 Then Return EGLSlope
        'Routine to compute the energy grade line slope
        Dim area, perimeter, hydradius, R23, V As Double
        area = Depth * Width
        perimeter = 2 * Depth + Width
        ' At or above the crown the section is treated as flowing full, so the wetted perimeter
        ' includes the top width.
        If Depth >= Height Then
            area = Height * Width
            perimeter = 2 * Height + 2 * Width
        End If
        hydradius = area / perimeter
        R23 = Math.Pow(hydradius, 2 / 3)
        ' V is Manning's equation solved for the square root of slope, not a velocity, so squaring
        ' it gives the friction slope.
        V = Q * ManningN / (ManningCoefficient * area * R23)
        EGLSlope = V * V
    End Function

    Public Function EGLSlopeOpen(ByVal Q As Double, ByVal Width As Double, ByVal Depth As Double, ByVal ManningN As Double) As Double
        'Routine to compute the energy grade line slope for open channel flow
        Dim area, perimeter, hydradius, R23, V As Double
        area = Depth * Width
        perimeter = 2 * Depth + Width
        hydradius = area / perimeter
        R23 = Math.Pow(hydradius, 2 / 3)
        V = Q * ManningN / (ManningCoefficient * area * R23)
        Return V * V
    End Function
End Module
