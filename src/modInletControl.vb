' Computes the inlet-control headwater as a ratio of headwater to barrel height for circular,
' pipe-arch and box culverts. Each shape has a selector (CircularHWiOverD, PipeArchHWiD, BoxHWiD)
' that computes the intensity Q / (A * sqrt(D)). It then calls that shape's submerged function,
' its unsubmerged function, or both, keeping the larger result. The unsubmerged functions support
' form 1, which uses critical depth from the geometry modules, and form 2, a plain power law.
' Every function returns 0 when the flow or any dimension is zero or negative, and no state is
' shared besides the gravity constant.
Option Strict Off
Option Explicit On

Module modInletControl
    'UPGRADE_NOTE (2070): Constant GRAVITY was changed to GravityEnglishUnits.

    Public Const GravityEnglishUnits As Double = 32.1726

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'ICHB1.BAS - Inlet Control Headwater Calculations For Hydraulic Elements 1.

    'INFORMATION SOURCES:
    '   1. Hydraulic Design Series 5
    '   2. Hydraulic Engineering Circular 14 (third edition)

    'NOTE:
    '   The information is come from several disparate sources.  The program
    '   expects that the components of the equations are consistent for the flow
    '   and geometry units.  A standard unit conversion factor that will make
    '   the units consistent is included as the program passes information
    '   between the several equations.

    '-------------------------------------------------------------------------------
    Public Function CircularHWiOverD(Q As Double, Diam As Double, CulSlope As Double, UnSubEqNum As Integer, UnSubK As Double, UnSubM As Double, SubC As Double, SubY As Double, Mitered As Boolean) As Double

        Dim FlowPerAr As Double
        Dim HdrElev As Double

        ' Stays 0 and is returned when Q or Diam is not positive, so callers get 0 rather than a
        ' division by zero or the square root of a negative number.
        HdrElev = 0
        If Q <= 0 Then
            CircularHWiOverD = HdrElev
            Exit Function
        End If
        If Diam <= 0 Then
            CircularHWiOverD = HdrElev
            Exit Function
        End If

        'Now ready to calculate.
        FlowPerAr = (System.Math.PI * Diam * Diam / 4)
        ' Divides by the full-barrel area and then by sqrt(Diam); for example, Q = 100 and Diam =
        ' 4 give 100 / 12.566 / 2 = 3.98, which falls in the blended band.
        FlowPerAr = Q / FlowPerAr / (System.Math.Sqrt(Diam))

        '1. For FlowPerAr values >= 4.0, use submerged equation.
        '2. For FlowPerAr values <= 3.5, use unsubmerged equation.
        '3. For values in between, compute headwater from both equations
        '   and select the maximum value.

        If FlowPerAr >= 4 Then
            HdrElev = CircSubHWiD(Q, Diam, CulSlope, SubC, SubY, Mitered)
            CircularHWiOverD = HdrElev
        ElseIf FlowPerAr <= 3.5 Then
            HdrElev = CircUnSubHWiD(Q, Diam, CulSlope, UnSubEqNum, UnSubK, UnSubM, Mitered)
            CircularHWiOverD = HdrElev
        Else
            Dim HW1 As Double
            Dim HW2 As Double

            ' Both equations get the same inputs; taking the larger ratio means the result never
            ' drops below either equation anywhere between 3.5 and 4.
            HW1 = CircSubHWiD(Q, Diam, CulSlope, SubC, SubY, Mitered)
            HW2 = CircUnSubHWiD(Q, Diam, CulSlope, UnSubEqNum, UnSubK, UnSubM, Mitered)
            If HW1 > HW2 Then
                HdrElev = HW1
            Else
                HdrElev = HW2
            End If
            CircularHWiOverD = HdrElev
        End If

    End Function

    '-------------------------------------------------------------------------------
    Public Function CircSubHWiD(Q As Double, Diam As Double, CulSlope As Double, SubC As Double, SubY As Double, Mitered As Boolean) As Double

        Dim H As Double
        Dim Area As Double
        Dim FlowPerAr As Double
        Dim EntrCoeff As Double

        H = 0
        If Q <= 0 Then
            CircSubHWiD = H
            Exit Function
        End If
        If Diam <= 0 Then
            CircSubHWiD = H
            Exit Function
        End If

        'Now ready to calculate.
        If Mitered Then
            ' The slope term adds 0.7 * CulSlope for a mitered inlet and subtracts 0.5 * CulSlope
            ' otherwise; the same choice is repeated in every submerged and form-1 function.
            EntrCoeff = 0.7
        Else
            EntrCoeff = -0.5
        End If

        Area = (System.Math.PI * Diam * Diam / 4)
        FlowPerAr = Q / Area / (System.Math.Sqrt(Diam))
        ' Quadratic in the intensity; for example, intensity 4, SubC 0.03, SubY 0.7, slope 0.01
        ' and not mitered give 0.48 + 0.7 - 0.005 = 1.175.
        H = SubC * FlowPerAr * FlowPerAr + SubY + EntrCoeff * CulSlope
        CircSubHWiD = H

    End Function

    '-------------------------------------------------------------------------------
    Public Function CircUnSubHWiD(Q As Double, Diam As Double, CulSlope As Double, UnSubEqNum As Integer, UnSubK As Double, UnSubM As Double, Mitered As Boolean) As Double

        Dim EntrCoeff As Double
        Dim FlowPerAr As Double
        Dim Area As Double
        Dim Velocity As Double
        Dim CritDepth As Double
        ' Passed to CriticalDepth and not read afterwards in this function.
        Dim Hcm As Integer

        Dim H As Double

        H = 0
        If Q <= 0 Then
            CircUnSubHWiD = H
            Exit Function
        End If
        If Diam <= 0 Then
            CircUnSubHWiD = H
            Exit Function
        End If

        'Now ready to calculate.
        Area = (System.Math.PI * Diam * Diam / 4)
        FlowPerAr = Q / Area / (System.Math.Sqrt(Diam))
        ' Reuses FlowPerAr to hold K * intensity ^ M, which both forms need; for example, K 0.5,
        ' intensity 2 and M 2 give 2.
        FlowPerAr = UnSubK * FlowPerAr ^ UnSubM
        ' Any UnSubEqNum other than 1 or 2 matches no case, so the function returns its default of
        ' 0.
        Select Case UnSubEqNum
            Case 1
                If Mitered Then
                    EntrCoeff = 0.7
                Else
                    EntrCoeff = -0.5
                End If
                CritDepth = modCircularGeometry.CriticalDepth(Q, Diam, Hcm)
                ' Critical depth is capped at the diameter, so the area and velocity below are
                ' never taken for a depth above the crown.
                If CritDepth > Diam Then
                    CritDepth = Diam
                End If
                Area = modCircularGeometry.FlowArea(Diam, CritDepth)
                ' A floor on the area keeps the velocity finite when the critical depth is near
                ' zero.
                If Area < 0.001 Then Area = 0.001
                Velocity = Q / Area
                ' Specific energy at critical depth (depth plus V^2 / 2g), divided by the
                ' diameter, plus the power-law term and the slope term.
                H = (CritDepth + Velocity * Velocity / 2 / GravityEnglishUnits) / Diam + FlowPerAr + EntrCoeff * CulSlope
                CircUnSubHWiD = H
            Case 2
                ' Form 2 is the power-law term alone, with no critical-depth or slope
                ' contribution.
                H = FlowPerAr
                CircUnSubHWiD = H
        End Select

    End Function

    '-------------------------------------------------------------------------------
    Public Function PipeArchHWiD(Q As Double, Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, CulSlope As Double, UnSubEqNum As Integer, UnSubK As Double, UnSubM As Double, SubC As Double, SubY As Double, Mitered As Boolean) As Double

        Dim FlowPerAr As Double
        Dim HdrElev As Double

        ' Returns 0 unless Q, Span and Rise are all positive; BR, TR and CR are passed to the
        ' geometry module without being checked here.
        HdrElev = 0
        If Q <= 0 Then
            PipeArchHWiD = HdrElev
            Exit Function
        End If
        If Span <= 0 Then
            PipeArchHWiD = HdrElev
            Exit Function
        End If
        If Rise <= 0 Then
            PipeArchHWiD = HdrElev
            Exit Function
        End If

        'Now ready to calculate.
        '1. A depth of one foot above the rise is used to compute flow per area.
        Dim TestDepth As Double
        Dim TestArea As Double

        ' The test depth sits above the rise, so the area from FlowArea is taken at that depth
        ' rather than at the rise itself.
        TestDepth = Rise + 1
        TestArea = modPipeArchGeometry.FlowArea(Span, Rise, BR, TR, CR, TestDepth)
        ' Normalized by sqrt(Rise), so the 3.5 and 4 thresholds below compare against the same
        ' measure used in the circular and box selectors.
        FlowPerAr = Q / TestArea / (System.Math.Sqrt(Rise))

        '2. For FlowPerAr values >= 4.0, use submerged equation.
        '3. For FlowPerAr values <= 3.5, use unsubmerged equation.
        '4. For values in between, compute headwater from both equations
        '   and select the maximum value.

        If FlowPerAr >= 4 Then
            HdrElev = PipeArchSubHWiD(Q, Span, Rise, BR, TR, CR, CulSlope, SubC, SubY, Mitered)
            PipeArchHWiD = HdrElev
        ElseIf FlowPerAr <= 3.5 Then
            HdrElev = PipeArchUnSubHWiD(Q, Span, Rise, BR, TR, CR, CulSlope, UnSubEqNum, UnSubK, UnSubM, Mitered)
            PipeArchHWiD = HdrElev
        Else
            Dim HW1 As Double
            Dim HW2 As Double

            ' In the band between 3.5 and 4, both equations are evaluated and the larger ratio
            ' wins, as in the other two selectors.
            HW1 = PipeArchSubHWiD(Q, Span, Rise, BR, TR, CR, CulSlope, SubC, SubY, Mitered)
            HW2 = PipeArchUnSubHWiD(Q, Span, Rise, BR, TR, CR, CulSlope, UnSubEqNum, UnSubK, UnSubM, Mitered)

            If HW1 > HW2 Then
                HdrElev = HW1
            Else
                HdrElev = HW2
            End If
            PipeArchHWiD = HdrElev

        End If

    End Function

    '-------------------------------------------------------------------------------
    Public Function PipeArchSubHWiD(Q As Double, Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, CulSlope As Double, SubC As Double, SubY As Double, Mitered As Boolean) As Double

        Dim H As Double
        Dim FlowPerAr As Double
        Dim Area As Double
        Dim EntrCoeff As Double
        Dim TestDepth As Double

        H = 0
        If Q <= 0 Then
            PipeArchSubHWiD = H
            Exit Function
        End If
        If Span <= 0 Then
            PipeArchSubHWiD = H
            Exit Function
        End If
        If Rise <= 0 Then
            PipeArchSubHWiD = H
            Exit Function
        End If

        'Now ready to calculate.
        If Mitered Then
            EntrCoeff = 0.7
        Else
            EntrCoeff = -0.5
        End If

        ' Recomputes the same test-depth area as PipeArchHWiD, so the intensity here matches the
        ' value the selector compared against its thresholds.
        TestDepth = Rise + 1
        Area = modPipeArchGeometry.FlowArea(Span, Rise, BR, TR, CR, TestDepth)
        FlowPerAr = Q / Area / (System.Math.Sqrt(Rise))
        ' Same quadratic form as the circular and box submerged equations, with the intensity
        ' based on the pipe-arch test-depth area and the rise.
        H = SubC * FlowPerAr * FlowPerAr + SubY + EntrCoeff * CulSlope
        PipeArchSubHWiD = H

    End Function

    '-------------------------------------------------------------------------------
    Public Function PipeArchUnSubHWiD(Q As Double, Span As Double, Rise As Double, BR As Double, TR As Double, CR As Double, CulSlope As Double, UnSubEqNum As Integer, UnSubK As Double, UnSubM As Double, Mitered As Boolean) As Double

        Dim EntrCoeff As Double
        Dim FlowPerAr As Double
        Dim Area As Double
        Dim Velocity As Double
        Dim CritDepth As Double
        Dim Hcm As Integer
        Dim H As Double
        Dim TestDepth As Double

        H = 0
        If Q <= 0 Then
            PipeArchUnSubHWiD = H
            Exit Function
        End If
        If Span <= 0 Then
            PipeArchUnSubHWiD = H
            Exit Function
        End If
        If Rise <= 0 Then
            PipeArchUnSubHWiD = H
            Exit Function
        End If

        'Now ready to calculate.
        '1. A depth of one foot above the rise is used to compute flow per area.
        TestDepth = Rise + 1
        ' The intensity is based on the test-depth area, while form 1 below replaces Area with the
        ' area at critical depth.
        Area = modPipeArchGeometry.FlowArea(Span, Rise, BR, TR, CR, TestDepth)
        FlowPerAr = Q / Area / (System.Math.Sqrt(Rise))
        ' K * intensity ^ M goes into both forms, just as in the circular version.
        FlowPerAr = UnSubK * FlowPerAr ^ UnSubM
        Select Case UnSubEqNum
            Case 1
                If Mitered Then
                    EntrCoeff = 0.7
                Else
                    EntrCoeff = -0.5
                End If
                ' The pipe-arch critical depth uses all six shape values; the result is capped at
                ' the rise on the next lines.
                CritDepth = modPipeArchGeometry.CriticalDepth(Q, Span, Rise, BR, TR, CR, Hcm)
                If CritDepth > Rise Then
                    CritDepth = Rise
                End If
                ' Area is overwritten with the flow area at the capped critical depth, so the
                ' velocity is Q over the critical-flow area.
                Area = modPipeArchGeometry.FlowArea(Span, Rise, BR, TR, CR, CritDepth)
                Velocity = Q / Area
                ' The energy term is divided by Rise, matching the intensity normalization, so the
                ' result is again a ratio to barrel height.
                H = (CritDepth + Velocity * Velocity / 2 / GravityEnglishUnits) / Rise + FlowPerAr + EntrCoeff * CulSlope
                PipeArchUnSubHWiD = H
            ' With a form number other than 1 or 2, the function returns its default of 0.
            Case 2
                H = FlowPerAr
                PipeArchUnSubHWiD = H
        End Select

    End Function

    '-------------------------------------------------------------------------------
    Public Function BoxSubHWiD(Q As Double, Width As Double, Height As Double, CulSlope As Double, SubC As Double, SubY As Double, Mitered As Boolean) As Double

        Dim H As Double
        Dim Area As Double
        Dim FlowPerAr As Double
        Dim EntrCoeff As Double

        H = 0
        If Q <= 0 Then
            BoxSubHWiD = H
            Exit Function
        End If
        If Width <= 0 Then
            BoxSubHWiD = H
            Exit Function
        End If
        If Height <= 0 Then
            BoxSubHWiD = H
            Exit Function
        End If

        'Now ready to calculate.
        If Mitered Then
            EntrCoeff = 0.7
        Else
            EntrCoeff = -0.5
        End If

        ' The full-barrel area is simply Width * Height; for example, 5 by 4 gives 20.
        Area = Width * Height
        FlowPerAr = Q / Area / (System.Math.Sqrt(Height))
        H = SubC * FlowPerAr * FlowPerAr + SubY + EntrCoeff * CulSlope
        BoxSubHWiD = H

    End Function

    '-------------------------------------------------------------------------------
    Public Function BoxUnSubHWiD(Q As Double, Width As Double, Height As Double, CulSlope As Double, UnSubEqNum As Integer, UnSubK As Double, UnSubM As Double, Mitered As Boolean) As Double

        Dim EntrCoeff As Double
        Dim FlowPerAr As Double
        Dim Area As Double
        Dim Velocity As Double
        Dim CritDepth As Double

        Dim H As Double
        H = 0
        If Q <= 0 Then
            BoxUnSubHWiD = H
            Exit Function
        End If
        If Width <= 0 Then
            BoxUnSubHWiD = H
            Exit Function
        End If
        If Height <= 0 Then
            BoxUnSubHWiD = H
            Exit Function
        End If

        'Now ready to calculate.
        Area = Width * Height
        ' For example, Q = 100, Width 5 and Height 4 give 100 / 20 / 2 = 2.5, which BoxHWiD would
        ' send only to this equation.
        FlowPerAr = Q / Area / (System.Math.Sqrt(Height))
        FlowPerAr = UnSubK * FlowPerAr ^ UnSubM
        Select Case UnSubEqNum
            Case 1
                If Mitered Then
                    EntrCoeff = 0.7
                Else
                    EntrCoeff = -0.5
                End If
                ' The critical depth depends only on Q and Width; it is capped at Height so the
                ' energy term never uses a depth above the box.
                CritDepth = RectangularGeometry.CriticalDepth(Q, Width)
                If CritDepth > Height Then
                    CritDepth = Height
                End If
                ' A rectangular section, so the area at critical depth is Width * CritDepth; it is
                ' positive because Q and Width passed the checks above.
                Area = Width * CritDepth
                Velocity = Q / Area
                ' Specific energy at critical depth divided by Height, plus the power-law and
                ' slope terms; any form number other than 1 or 2 returns 0.
                H = (CritDepth + Velocity * Velocity / 2 / GravityEnglishUnits) / Height + FlowPerAr + EntrCoeff * CulSlope
                BoxUnSubHWiD = H
            Case 2
                H = FlowPerAr
                BoxUnSubHWiD = H
        End Select

    End Function

    '-------------------------------------------------------------------------------
    Public Function BoxHWiD(Q As Double, Width As Double, Height As Double, CulSlope As Double, UnSubEqNum As Integer, UnSubK As Double, UnSubM As Double, SubC As Double, SubY As Double, Mitered As Boolean) As Double

        Dim Area As Double
        Dim FlowPerAr As Double
        Dim HdrElev As Double

        HdrElev = 0
        If Q <= 0 Then
            BoxHWiD = HdrElev
            Exit Function
        End If
        If Width <= 0 Then
            BoxHWiD = HdrElev
            Exit Function
        End If
        If Height <= 0 Then
            BoxHWiD = HdrElev
            Exit Function
        End If

        'Now ready to calculate.
        Area = Width * Height
        ' Uses the same intensity definition as BoxSubHWiD and BoxUnSubHWiD, so the threshold
        ' choice agrees with what those functions compute.
        FlowPerAr = Q / Area / (System.Math.Sqrt(Height))

        '1. For FlowPerAr values >= 4.0, use submerged equation.
        '2. For FlowPerAr values <= 3.5, use unsubmerged equation.
        '3. For values in between, compute headwater from both equations
        '   and select the maximum value.

        If FlowPerAr >= 4 Then
            HdrElev = BoxSubHWiD(Q, Width, Height, CulSlope, SubC, SubY, Mitered)
            BoxHWiD = HdrElev
        ElseIf FlowPerAr <= 3.5 Then
            HdrElev = BoxUnSubHWiD(Q, Width, Height, CulSlope, UnSubEqNum, UnSubK, UnSubM, Mitered)
            BoxHWiD = HdrElev
        Else
            Dim HW1 As Double
            Dim HW2 As Double

            ' Both box equations are called with identical inputs, and the larger ratio becomes
            ' the result.
            HW1 = BoxSubHWiD(Q, Width, Height, CulSlope, SubC, SubY, Mitered)
            HW2 = BoxUnSubHWiD(Q, Width, Height, CulSlope, UnSubEqNum, UnSubK, UnSubM, Mitered)
            If HW1 > HW2 Then
                HdrElev = HW1
            Else
                HdrElev = HW2
            End If
            BoxHWiD = HdrElev

        End If

    End Function

End Module
