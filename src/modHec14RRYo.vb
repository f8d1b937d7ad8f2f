' Estimates a ratio held between 0 and 1 for circular and box sections from Q, TW and the section
' size, using two tables of fitted polynomial curves. Initialize fills both tables and must run
' before either Get function, because the arrays and mNumEq are set only there. GetRatioYoDCir and
' GetRatioYoDBox each compute a normalized flow key and find the two table rows that bracket it.
' They evaluate each row's curve at RatioTWD through CalcRatioYoDCir or CalcRatioYoDBox, then
' interpolate linearly between the two results. Several inputs short-circuit straight to 1, and
' every computed result is clamped to 0..1.
Option Explicit On
Option Strict On
Module modHec14RRYo
    ''' <summary>
    ''' Highest table index, set to 12 in Initialize, so each table holds 13 rows (0 to 12) and the
    ''' bracket searches test neighbouring pairs up to index 12.
    ''' </summary>
    Private mNumEq As Integer
    ''' <summary>
    ''' One circular-section curve: a cubic in RatioTWD (coeff 0 to 3), the QD25 key it applies at,
    ''' and the RatioTWD cutoff ub at or above which UBType decides the result instead of the cubic.
    ''' </summary>
    Private Structure EqType
        Dim coeff() As Double
        Dim QD25 As Double
        Dim ub As Double
        Dim UBType As Integer
    End Structure
    ''' <summary>
    ''' Box-section counterpart of EqType, keyed by QBD15; its curve is a quartic, so coeff holds
    ''' five terms.
    ''' </summary>
    Private Structure EqBoxType
        Dim coeff() As Double
        Dim QBD15 As Double
        Dim ub As Double
        Dim UBType As Integer
    End Structure
    Dim Eqs() As EqType
    Dim EqsBox() As EqBoxType
    ''' <summary>
    ''' Rows must stay in ascending key order because the Get functions interpolate between
    ''' neighbours and take the first bracket found. QD25 keys run from 0 to 6 in steps of 0.5.
    ''' QBD15 keys step by 0.5 up to 4, then by 1 up to 8.
    ''' </summary>
    Public Sub Initialize()
        mNumEq = 12
        ReDim Eqs(mNumEq)
        ReDim EqsBox(mNumEq)
        Dim i As Integer
        For i = 0 To mNumEq
            ReDim Eqs(i).coeff(3)
            ReDim EqsBox(i).coeff(4)
        Next i
        ' Row 0 of each table has a coefficient only on the linear term, so its curve returns
        ' RatioTWD unchanged. Its ub of 1 means the cutoff never applies below 1.
        Eqs(0).QD25 = 0.0#
        Eqs(0).coeff(0) = 0.0#
        Eqs(0).coeff(1) = 1.0#
        Eqs(0).coeff(2) = 0.0#
        Eqs(0).coeff(3) = 0.0#
        Eqs(0).ub = 1.0#
        Eqs(0).UBType = 0
        Eqs(1).QD25 = 0.5
        Eqs(1).coeff(0) = 0.225
        Eqs(1).coeff(1) = -0.025
        Eqs(1).coeff(2) = 0.75
        Eqs(1).coeff(3) = 9.094947E-13
        Eqs(1).ub = 0.3
        Eqs(1).UBType = 0
        Eqs(2).QD25 = 1.0#
        Eqs(2).coeff(0) = 0.32503289
        Eqs(2).coeff(1) = 0.1024081
        Eqs(2).coeff(2) = -0.55663647
        Eqs(2).coeff(3) = 2.0467745
        Eqs(2).ub = 0.42
        Eqs(2).UBType = 0
        Eqs(3).QD25 = 1.5
        Eqs(3).coeff(0) = 0.39609284
        Eqs(3).coeff(1) = 0.054007349
        Eqs(3).coeff(2) = -0.019658001
        Eqs(3).coeff(3) = 0.65486065
        Eqs(3).ub = 0.52
        Eqs(3).UBType = 0
        Eqs(4).QD25 = 2.0#
        Eqs(4).coeff(0) = 0.4705723
        Eqs(4).coeff(1) = 0.036814322
        Eqs(4).coeff(2) = -0.091314718
        Eqs(4).coeff(3) = 0.6471886
        Eqs(4).ub = 0.61
        Eqs(4).UBType = 0
        Eqs(5).QD25 = 2.5
        Eqs(5).coeff(0) = 0.52008589
        Eqs(5).coeff(1) = 0.049940884
        Eqs(5).coeff(2) = -0.097911327
        Eqs(5).coeff(3) = 0.52930076
        Eqs(5).ub = 0.68
        Eqs(5).UBType = 0
        Eqs(6).QD25 = 3.0#
        Eqs(6).coeff(0) = 0.57570643
        Eqs(6).coeff(1) = 0.03569866
        Eqs(6).coeff(2) = -0.064374386
        Eqs(6).coeff(3) = 0.41425702
        Eqs(6).ub = 0.74
        Eqs(6).UBType = 0
        Eqs(7).QD25 = 3.5
        Eqs(7).coeff(0) = 0.61510101
        Eqs(7).coeff(1) = 0.0436207311
        Eqs(7).coeff(2) = -0.0468975469
        Eqs(7).coeff(3) = 0.349326599
        Eqs(7).ub = 0.8
        Eqs(7).UBType = 0
        Eqs(8).QD25 = 4.0#
        Eqs(8).coeff(0) = 0.65103068
        Eqs(8).coeff(1) = 0.16067237
        Eqs(8).coeff(2) = -0.46509226
        Eqs(8).coeff(3) = 0.71408364
        Eqs(8).ub = 0.95
        ' From row 8 on, UBType 1 makes any RatioTWD at or above ub return 1. Rows with UBType 0
        ' return RatioTWD itself above their cutoff.
        Eqs(8).UBType = 1
        Eqs(9).QD25 = 4.5
        Eqs(9).coeff(0) = 0.73953831
        Eqs(9).coeff(1) = 0.077119755
        Eqs(9).coeff(2) = -0.31421196
        Eqs(9).coeff(3) = 0.68552818
        Eqs(9).ub = 0.85
        Eqs(9).UBType = 1
        Eqs(10).QD25 = 5.0#
        Eqs(10).coeff(0) = 0.81327147
        Eqs(10).coeff(1) = 0.080881293
        Eqs(10).coeff(2) = -0.306947
        Eqs(10).coeff(3) = 0.74026522
        Eqs(10).ub = 0.73
        Eqs(10).UBType = 1
        Eqs(11).QD25 = 5.5
        Eqs(11).coeff(0) = 0.89428436
        Eqs(11).coeff(1) = 0.10212739
        Eqs(11).coeff(2) = -0.39028975
        Eqs(11).coeff(3) = 0.82836861
        Eqs(11).ub = 0.61
        Eqs(11).UBType = 1
        Eqs(12).QD25 = 6.0#
        Eqs(12).coeff(0) = 0.975
        Eqs(12).coeff(1) = 0.064005602
        Eqs(12).coeff(2) = -0.21008403
        Eqs(12).coeff(3) = 0.70028011
        Eqs(12).ub = 0.34
        Eqs(12).UBType = 1
        EqsBox(0).QBD15 = 0.0#
        EqsBox(0).coeff(0) = 0.0#
        EqsBox(0).coeff(1) = 1.0#
        EqsBox(0).coeff(2) = 0.0#
        EqsBox(0).coeff(3) = 0.0#
        EqsBox(0).coeff(4) = 0.0#
        EqsBox(0).ub = 1.0#
        EqsBox(0).UBType = 0
        EqsBox(1).QBD15 = 0.5
        EqsBox(1).coeff(0) = 0.15
        EqsBox(1).coeff(1) = 0.013157895
        EqsBox(1).coeff(2) = 0.65789474
        EqsBox(1).coeff(3) = 0.0#
        EqsBox(1).coeff(4) = 0.0#
        EqsBox(1).ub = 0.18
        EqsBox(1).UBType = 0
        EqsBox(2).QBD15 = 1.0#
        EqsBox(2).coeff(0) = 0.23684211
        EqsBox(2).coeff(1) = 0.23391813
        EqsBox(2).coeff(2) = -1.7982456
        EqsBox(2).coeff(3) = 5.1169591
        EqsBox(2).coeff(4) = 0.0#
        EqsBox(2).ub = 0.28
        EqsBox(2).UBType = 0
        EqsBox(3).QBD15 = 1.5
        EqsBox(3).coeff(0) = 0.32105263
        EqsBox(3).coeff(1) = 0.055797388
        EqsBox(3).coeff(2) = 1.1846502
        EqsBox(3).coeff(3) = -8.4553489
        EqsBox(3).coeff(4) = 15.554236
        EqsBox(3).ub = 0.38
        EqsBox(3).UBType = 0
        EqsBox(4).QBD15 = 2.0#
        EqsBox(4).coeff(0) = 0.3841661
        EqsBox(4).coeff(1) = 0.045726472
        EqsBox(4).coeff(2) = 0.24754277
        EqsBox(4).coeff(3) = -1.9044804
        EqsBox(4).coeff(4) = 3.9248431
        EqsBox(4).ub = 0.45
        EqsBox(4).UBType = 0
        EqsBox(5).QBD15 = 2.5
        EqsBox(5).coeff(0) = 0.44214484
        EqsBox(5).coeff(1) = 0.12909551
        EqsBox(5).coeff(2) = -0.24853179
        EqsBox(5).coeff(3) = -0.26108239
        EqsBox(5).coeff(4) = 1.4192094
        EqsBox(5).ub = 0.51
        EqsBox(5).UBType = 0
        EqsBox(6).QBD15 = 3.0#
        EqsBox(6).coeff(0) = 0.50013671
        EqsBox(6).coeff(1) = -0.056049214
        EqsBox(6).coeff(2) = 1.4892344
        EqsBox(6).coeff(3) = -5.1435407
        EqsBox(6).coeff(4) = 5.3827751
        EqsBox(6).ub = 0.6
        EqsBox(6).UBType = 0
        EqsBox(7).QBD15 = 3.5
        EqsBox(7).coeff(0) = 0.55322764
        EqsBox(7).coeff(1) = 0.040333976
        EqsBox(7).coeff(2) = 0.61765154
        EqsBox(7).coeff(3) = -2.58034
        EqsBox(7).coeff(4) = 2.9155483
        EqsBox(7).ub = 0.64
        EqsBox(7).UBType = 0
        EqsBox(8).QBD15 = 4.0#
        EqsBox(8).coeff(0) = 0.60620641
        EqsBox(8).coeff(1) = 0.02448944
        EqsBox(8).coeff(2) = 0.64068033
        EqsBox(8).coeff(3) = -2.2513593
        EqsBox(8).coeff(4) = 2.2408562
        EqsBox(8).ub = 0.72
        EqsBox(8).UBType = 0
        EqsBox(9).QBD15 = 5.0#
        EqsBox(9).coeff(0) = 0.70282906
        EqsBox(9).coeff(1) = 0.15862683
        EqsBox(9).coeff(2) = -0.33953681
        EqsBox(9).coeff(3) = -0.038211253
        EqsBox(9).coeff(4) = 0.68226088
        EqsBox(9).ub = 0.91
        ' The box table switches to UBType 1 at row 9 (QBD15 = 5), one row later than the circular
        ' table.
        EqsBox(9).UBType = 1
        EqsBox(10).QBD15 = 6.0#
        EqsBox(10).coeff(0) = 0.79476967
        EqsBox(10).coeff(1) = 0.069302052
        EqsBox(10).coeff(2) = 0.51822805
        EqsBox(10).coeff(3) = -2.109521
        EqsBox(10).coeff(4) = 2.1305187
        EqsBox(10).ub = 0.82
        EqsBox(10).UBType = 1
        EqsBox(11).QBD15 = 7.0#
        EqsBox(11).coeff(0) = 0.88548524
        EqsBox(11).coeff(1) = -0.048551342
        EqsBox(11).coeff(2) = 1.4387602
        EqsBox(11).coeff(3) = -4.7734013
        EqsBox(11).coeff(4) = 4.5877147
        EqsBox(11).ub = 0.68
        EqsBox(11).UBType = 1
        EqsBox(12).QBD15 = 8.0#
        EqsBox(12).coeff(0) = 0.96803031
        EqsBox(12).coeff(1) = 0.16921424
        EqsBox(12).coeff(2) = -1.2695893
        EqsBox(12).coeff(3) = 3.110265
        EqsBox(12).coeff(4) = 0.0#
        EqsBox(12).ub = 0.33
        EqsBox(12).UBType = 1
    End Sub
    ''' <summary>
    ''' A RatioTWD of 1 or more always gives 1. At or above the row's ub, UBType picks 1 or
    ''' RatioTWD. Otherwise the cubic is evaluated and clamped to 0..1. Example: row 1 at RatioTWD
    ''' 0.2, below ub 0.3, gives 0.225 - 0.005 + 0.03 + ~0 = 0.25.
    ''' </summary>
    Public Function CalcRatioYoDCir(ByVal EqNum As Integer, ByVal RatioTWD As Double) As Double
        If (RatioTWD >= 1.0#) Then
            CalcRatioYoDCir = 1.0#
            Exit Function
        ElseIf RatioTWD >= Eqs(EqNum).ub Then
            If Eqs(EqNum).UBType = 1 Then
                CalcRatioYoDCir = 1.0#
                Exit Function
            ElseIf Eqs(EqNum).UBType = 0 Then
                CalcRatioYoDCir = RatioTWD
                Exit Function
            End If
        End If
        CalcRatioYoDCir = Eqs(EqNum).coeff(0) + Eqs(EqNum).coeff(1) * RatioTWD + Eqs(EqNum).coeff(2) * (RatioTWD ^ 2.0#) + Eqs(EqNum).coeff(3) * (RatioTWD ^ 3.0#)
        ' Clamping keeps the result in 0..1 whatever value the cubic produces.
        If CalcRatioYoDCir > 1.0# Then CalcRatioYoDCir = 1.0#
        If CalcRatioYoDCir < 0.0# Then CalcRatioYoDCir = 0.0#
    End Function
    ''' <summary>
    ''' Returns the interpolated ratio for a circular section of diameter Diam. QD25 = Q / Diam^2.5
    ''' selects the bracketing rows. Both rows' curves are evaluated at TW / Diam and blended by
    ''' where QD25 falls between their keys.
    ''' </summary>
    Public Function GetRatioYoDCir(ByVal Q As Double, ByVal TW As Double, ByVal Diam As Double) As Double
        Dim RatioTWD As Double
        RatioTWD = TW / Diam
        ' TW at or above Diam gives 1 without touching the tables.
        If RatioTWD >= 1.0# Then
            GetRatioYoDCir = 1.0#
            Exit Function
        End If
        Dim QD25 As Double
        QD25 = Q / (Diam ^ 2.5)
        ' Beyond the last row's key of 6 there is no upper row to interpolate against, so the
        ' result is fixed at 1.
        If QD25 > 6.0# Then
            GetRatioYoDCir = 1.0#
            Exit Function
        End If
        Dim EqNum, i As Integer
        EqNum = -1
        ' Finds the first i with Eqs(i).QD25 <= QD25 <= Eqs(i+1).QD25; for QD25 from 0 to 6 such a
        ' pair exists. An exact key matches the lower pair first. For QD25 = 1.0 that is i = 1
        ' with f = 1, giving row 2's value, the same as the upper pair with f = 0.
        For i = 0 To mNumEq - 1
            If QD25 >= Eqs(i).QD25 Then
                If QD25 <= Eqs(i + 1).QD25 Then
                    EqNum = i
                    Exit For
                End If
            End If
        Next i
        Dim RatioDY1, RatioDY2 As Double
        RatioDY1 = CalcRatioYoDCir(EqNum, RatioTWD)
        RatioDY2 = CalcRatioYoDCir(EqNum + 1, RatioTWD)
        Dim f As Double
        ' Fraction of the way from the lower key to the upper one. Q = 3 and Diam = 1 give QD25 =
        ' 3, EqNum = 5 (2.5 to 3.0) and f = 1, so the result is row 6's value. QD25 = 1.25 gives
        ' EqNum = 2 and f = 0.5, the average of rows 2 and 3.
        f = (QD25 - Eqs(EqNum).QD25) / (Eqs(EqNum + 1).QD25 - Eqs(EqNum).QD25)
        GetRatioYoDCir = RatioDY1 + f * (RatioDY2 - RatioDY1)
        If GetRatioYoDCir > 1.0# Then GetRatioYoDCir = 1.0#
        If GetRatioYoDCir < 0.0# Then GetRatioYoDCir = 0
    End Function
    '***********************************************************************************
    Public Function CalcRatioYoDBox(ByVal EqNum As Integer, ByVal RatioTWD As Double) As Double
        ' Same cutoff and clamping rules as CalcRatioYoDCir, applied to the box table with a
        ' quartic. Example: row 1 at RatioTWD 0.1, below ub 0.18, gives 0.15 + 0.0013158 +
        ' 0.0065789 ≈ 0.1579.
        If (RatioTWD >= 1.0#) Then
            CalcRatioYoDBox = 1.0#
            Exit Function
        ElseIf (RatioTWD >= EqsBox(EqNum).ub) Then
            If EqsBox(EqNum).UBType = 1 Then
                CalcRatioYoDBox = 1.0#
                Exit Function
            ElseIf EqsBox(EqNum).UBType = 0 Then
                CalcRatioYoDBox = RatioTWD
                Exit Function
            End If
        End If
        CalcRatioYoDBox = EqsBox(EqNum).coeff(0) + EqsBox(EqNum).coeff(1) * RatioTWD + EqsBox(EqNum).coeff(2) * (RatioTWD ^ 2.0#) + EqsBox(EqNum).coeff(3) * (RatioTWD ^ 3.0#) + EqsBox(EqNum).coeff(4) * (RatioTWD ^ 4.0#)
        If CalcRatioYoDBox > 1.0# Then CalcRatioYoDBox = 1.0#
        If CalcRatioYoDBox < 0.0# Then CalcRatioYoDBox = 0.0#
    End Function
    ''' <summary>
    ''' Box counterpart of GetRatioYoDCir. RatioTWD = TW / BHeight, and the key is QBD15 = Q /
    ''' (BWidth * BHeight^1.5), capped at the last row's key of 8.
    ''' </summary>
    Public Function GetRatioYoDBox(ByVal Q As Double, ByVal BWidth As Double, ByVal TW As Double, ByVal BHeight As Double) As Double
        Dim RatioTWD As Double
        RatioTWD = TW / BHeight
        If RatioTWD >= 1.0# Then
            GetRatioYoDBox = 1.0#
            Exit Function
        End If
        Dim QBD15 As Double
        QBD15 = Q / (BWidth * (BHeight ^ 1.5))
        If QBD15 > 8.0# Then
            GetRatioYoDBox = 1.0#
            Exit Function
        End If
        Dim EqNum, i As Integer
        EqNum = -1
        ' Above 4 the keys step by 1, so f spans a wider interval there. QBD15 = 4.5 gives EqNum =
        ' 8 and f = 0.5.
        For i = 0 To mNumEq - 1
            If (QBD15 >= EqsBox(i).QBD15 AndAlso QBD15 <= EqsBox(i + 1).QBD15) Then
                EqNum = i
                Exit For
            End If
        Next i
        Dim RatioDY1, RatioDY2 As Double
        RatioDY1 = CalcRatioYoDBox(EqNum, RatioTWD)
        RatioDY2 = CalcRatioYoDBox(EqNum + 1, RatioTWD)
        Dim f As Double
        f = (QBD15 - EqsBox(EqNum).QBD15) / (EqsBox(EqNum + 1).QBD15 - EqsBox(EqNum).QBD15)
        ' Linear blend of the two row results, clamped again to 0..1.
        GetRatioYoDBox = RatioDY1 + f * (RatioDY2 - RatioDY1)
        If GetRatioYoDBox > 1.0# Then GetRatioYoDBox = 1.0#
        If GetRatioYoDBox < 0.0# Then GetRatioYoDBox = 0
    End Function
End Module
