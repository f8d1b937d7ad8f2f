''' <summary>
''' Computes outlet-control values for circular, box and pipe-arch barrels. The head loss is
''' entrance plus velocity head, (1+Ke)·V²/(2·32.1744), plus Manning friction over the barrel
''' length. The outlet depth is the mean of critical depth and barrel height unless tailwater is
''' higher. Each shape's pair differs only in where area, wetted perimeter and critical depth come
''' from, and no state is kept, so calls may come in any order.
''' </summary>
Module OutletControlMod

    Public Function CircHL(ByVal Q As Double, ByVal ManningN As Double, ByVal BarrelLength As Double, ByVal Diam As Double, ByVal Ke As Double) As Double
        Dim DC As Double = Diam
        ' The depth passed is the full diameter plus 0.1, so the geometry routines are asked for
        ' the section at a depth past the crown.
        Dim A As Double = modCircularGeometry.FlowArea(Diam, DC + 0.1)
        Dim P As Double = modCircularGeometry.WetP(Diam, DC + 0.1)
        Dim V As Double = Q / A
        ' RH holds the hydraulic radius already raised to 2/3, so Sf is the square root of the
        ' friction slope and is squared for Hf.
        Dim RH As Double = (A / P) ^ (2 / 3)
        Dim Sf As Double = (Q * ManningN / (ManningCoefficient * A * RH))
        Dim Hf As Double = Sf * Sf * BarrelLength
        CircHL = (1 + Ke) * (V * V) / (2 * 32.1744) + Hf

    End Function

    Public Function CircHo(ByVal Q As Double, ByVal Diam As Double, ByVal TW As Double) As Double
        Dim YC As Integer
        Dim DC As Double
        DC = modCircularGeometry.CriticalDepth(Q, Diam, YC)
        If (DC > Diam) Then DC = Diam
        ' For example, Diam 3 and a critical depth of 2 give 2.5, while a tailwater of 2.8 would
        ' be returned instead.
        CircHo = (DC + Diam) / 2.0
        If (TW > CircHo) Then CircHo = TW
    End Function

    Public Function BoxHL(ByVal Q As Double, ByVal ManningN As Double, ByVal BarrelLength As Double, ByVal Width As Double, ByVal Height As Double, ByVal Ke As Double) As Double

        Dim A As Double = Height * Width
        ' Full rectangle: Width 4 and Height 2 give A 8, P 12 and RH (8/12)^(2/3) ≈ 0.763.
        Dim P As Double = 2 * Height + 2 * Width
        Dim RH As Double
        Dim V As Double = Q / A
        RH = (A / P) ^ (2 / 3)
        Dim Sf As Double = (Q * ManningN / (ManningCoefficient * A * RH))
        Dim Hf As Double = Sf * Sf * BarrelLength

        BoxHL = (1 + Ke) * (V * V) / (2 * 32.1744) + Hf
    End Function

    Public Function BoxHo(ByVal Q As Double, ByVal Width As Double, ByVal Height As Double, ByVal TW As Double) As Double
        Dim YC As Double
        Dim DC As Double = 0
        YC = RectangularGeometry.CriticalDepth(Q, Width)
        If (YC > Height) Then YC = Height
        DC = (YC + Height) / 2.0
        If (TW > DC) Then DC = TW
        BoxHo = DC

    End Function

    Public Function ArchPipeHo(ByVal Q As Double, ByVal Span As Double, ByVal Rise As Double, ByVal BR As Double, ByVal TR As Double, ByVal CR As Double, ByVal TW As Double) As Double
        Dim YC As Double
        Dim iFlag As Integer
        Dim DC As Double = 0
        YC = modPipeArchGeometry.CriticalDepth(Q, Span, Rise, BR, TR, CR, iFlag)
        If (YC > Rise) Then YC = Rise
        DC = (YC + Rise) / 2.0
        If (TW > DC) Then DC = TW
        ArchPipeHo = DC
    End Function

    Public Function ArchPipeHL(ByVal Q As Double, ByVal ManningN As Double, ByVal BarrelLength As Double, ByVal Span As Double, ByVal Rise As Double, ByVal BR As Double, ByVal TR As Double, ByVal CR As Double, ByVal Ke As Double) As Double
        Dim DC As Double = Rise
        Dim A As Double = modPipeArchGeometry.FlowArea(Span, Rise, BR, TR, CR, DC + 0.1)
        Dim P As Double = modPipeArchGeometry.WetP(Span, Rise, BR, TR, CR, DC + 0.1)
        Dim RH As Double
        Dim V As Double = Q / A
        RH = (A / P) ^ (2 / 3)
        Dim Sf As Double = (Q * ManningN / (ManningCoefficient * A * RH))
        Dim Hf As Double = Sf * Sf * BarrelLength
        ArchPipeHL = (1 + Ke) * (V * V) / (2 * 32.1744) + Hf

    End Function

End Module
