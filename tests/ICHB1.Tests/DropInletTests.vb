''' <summary>
''' Drives Culvert > Drop Inlet Design as a user would: Q 100 cfs, weir at 108 ft with the
''' allowable headwater at 110 ft (2 ft of head), barrel from 100 ft down to 99 ft over 100 ft.
''' </summary>
Public Class DropInletTests

    ''' <summary>
    ''' Returns the Value1 column of the first DropInletParametersDT row whose Parameter is WeirC,
    ''' so the expected numbers below follow whatever coefficient that table holds; if no row
    ''' matches, the (0) index throws.
    ''' </summary>
    Private Shared ReadOnly Property WeirC As Double
        Get
            Return CDbl(DropInletParametersDT.Select("Parameter ='WeirC'")(0)("Value1"))
        End Get
    End Property

    ''' <summary>Q / (C H^1.5) for Q 100 and H 2.</summary>
    Private Shared ReadOnly Property MinimumTotalWeirLength As Double
        Get
            ' With H = 2, 2^1.5 is about 2.828, so Lmin is about 35.36 / WeirC ft of crest, the
            ' least total weir length that passes 100 cfs at 2 ft of head.
            Return 100.0 / (WeirC * 2.0 ^ 1.5)
        End Get
    End Property

    ''' <summary>
    ''' Opens the window from the main menu and types the same Q, weir, barrel and tailwater values
    ''' for every test; only the allowable headwater is a parameter, so a test can set it below the
    ''' 108 ft weir.
    ''' </summary>
    Private Shared Sub TypeTheDesign(AllowableHeadwaterElevation As String)
        EnsureStarted()
        Global.ICHB1.My.MyProject.Forms.frmMain.DropInletDesignToolStripMenuItem.PerformClick()
        With frmDropInletDesign1
            Type(.txtDesignQ, "100")
            Type(.txtAllowableHeadwaterElevation, AllowableHeadwaterElevation)
            Type(.txtWeirElevation, "108")
            Type(.txtBarrelInletElevation, "100")
            Type(.txtBarrelOutletElevation, "99")
            Type(.txtBarrelLength, "100")
            Type(.txtTailwaterDepth, "2")
        End With
    End Sub

    ''' <summary>Each row is one weir case: width and length as typed in the grid.</summary>
    Private Shared Sub TypeWeirRows(ParamArray WidthLengthPairs() As String)
        ' Clearing first means each call replaces the grid's cases instead of adding to rows left
        ' by an earlier click or test.
        WeirCalculationsDT.Rows.Clear()
        For i As Integer = 0 To WidthLengthPairs.Length - 1 Step 2
            ' Arguments are read as width, length pairs; column 0 is the unticked selection flag
            ' and column 3 is left empty for the computed headwater.
            WeirCalculationsDT.Rows.Add(False, WidthLengthPairs(i), WidthLengthPairs(i + 1), "")
        Next
    End Sub

    <Fact>
    Public Sub ComputeBarrelsListsTheBarrelsThatKeepTheWeirFree()
        TypeTheDesign("110")
        ' With the box unticked, only single-barrel designs are expected, which the "Single" check
        ' on each row relies on.
        frmDropInletDesign1.chkIncludeMultipleBarrels.Checked = False
        frmDropInletDesign1.btnComputeBarrels.PerformClick()

        Dim Lmin As Double = MinimumTotalWeirLength
        Assert.Equal(Lmin.ToString("N2"), frmDropInletDesign1.lblBarrelWeirLength.Text)

        Assert.NotEmpty(DropInletRCBoxBarrelDesignDT.Rows)
        For Each row As DataRow In DropInletRCBoxBarrelDesignDT.Rows
            Assert.Equal("Single", CStr(row(1)))
            Assert.True(CDbl(row(4)) <= 108.0)
            Assert.Equal(CDbl(row(2)).ToString("N2"), CStr(row(6)))
            ' Column 7 is the other side of a rectangular crest of perimeter Lmin, Lmin/2 minus
            ' the width in column 2, floored at 0; for example, if Lmin/2 were 10, a 4 ft box
            ' gives 6.00 and a 12 ft box gives 0.00.
            Assert.Equal(Math.Max(0.0, Lmin / 2 - CDbl(row(2))).ToString("N2"), CStr(row(7)))
        Next

        ' Small pipes back the water up over the weir and are left out.
        Assert.NotEmpty(DropInletRCPipeBarrelDesignDT.Rows)
        ' At least one single-barrel standard pipe size must have been dropped, since fewer rows
        ' remain than there are sizes.
        Assert.True(DropInletRCPipeBarrelDesignDT.Rows.Count < StandardConcretePipeSizesDT.Select("NumberOfBarrels = 1").Length)
        For Each row As DataRow In DropInletRCPipeBarrelDesignDT.Rows
            Assert.True(CDbl(row(2)) <= 108.0)
            ' Column 1 holds the diameter in inches and column 4 the same value in feet, so 48
            ' gives 4.00.
            Assert.Equal((CDbl(row(1)) / 12).ToString("N2"), CStr(row(4)))
        Next

        frmDropInletDesign1.chkIncludeMultipleBarrels.Checked = True
        frmDropInletDesign1.btnComputeBarrels.PerformClick()
        Assert.Contains(DropInletRCBoxBarrelDesignDT.Rows.Cast(Of DataRow), Function(r) CStr(r(1)) <> "Single")
    End Sub

    <Fact>
    Public Sub EachWeirModeGivesItsValue()
        TypeTheDesign("110")
        Dim Lmin As Double = MinimumTotalWeirLength

        ' Width 3 and length 4: a crest of 2(3 + 4) = 14 ft.
        frmDropInletDesign1.radbtnComputeHeadwaterElevation.Checked = True
        TypeWeirRows("3", "4")
        frmDropInletDesign1.btnDoWeirCalculations.PerformClick()
        Assert.Equal(Lmin.ToString("N2"), frmDropInletDesign1.lblMinimumAllowableWeirLength.Text)
        ' The crest is 2(3 + 4) = 14 ft, so the head is (100 / (14 WeirC))^(2/3), and the expected
        ' headwater is that head added to 108.
        Assert.Equal((108.0 + (100.0 / (WeirC * 14.0)) ^ (2.0 / 3.0)).ToString("N2"), CStr(WeirCalculationsDT.Rows(0)(3)))

        ' A minimum side makes the crest exactly Lmin, so the headwater is the allowable one.
        frmDropInletDesign1.radbtnComputeMinimumWeirLengths.Checked = True
        TypeWeirRows("2", "")
        frmDropInletDesign1.btnDoWeirCalculations.PerformClick()
        ' Setting 2(W + L) = Lmin gives L = Lmin/2 - W, so a width of 2 gives Lmin/2 - 2.
        Assert.Equal((Lmin / 2 - 2).ToString("N2"), CStr(WeirCalculationsDT.Rows(0)(2)))
        ' A crest of exactly Lmin makes the head (100 / (WeirC Lmin))^(2/3) = 2 ft, so the
        ' headwater is 108 + 2.
        Assert.Equal("110.00", CStr(WeirCalculationsDT.Rows(0)(3)))

        frmDropInletDesign1.radbtnComputeMinimumWeirWidths.Checked = True
        TypeWeirRows("", "3")
        frmDropInletDesign1.btnDoWeirCalculations.PerformClick()
        Assert.Equal((Lmin / 2 - 3).ToString("N2"), CStr(WeirCalculationsDT.Rows(0)(1)))
        Assert.Equal("110.00", CStr(WeirCalculationsDT.Rows(0)(3)))
    End Sub

    <Fact>
    Public Sub BadEntriesAreRejectedWithTheirMessage()
        Dim IsError As Boolean
        Dim Message As String = ""

        ' 107 ft lies below the 108 ft weir, which is the case this message is for.
        TypeTheDesign("107")
        CheckThatDropInletDesignDataIsValid(IsError, Message)
        Assert.True(IsError)
        Assert.Equal("The Allowable Headwater Elevation must be above the Weir Elevation.", Message)

        TypeTheDesign("110")
        frmDropInletDesign1.radbtnComputeHeadwaterElevation.Checked = True
        TypeWeirRows("3", "4", "", "4")
        ' The row with no width passes the form-level check, so only the per-row entry check
        ' catches it, and it names the row counting from 1.
        CheckThatWeirCalculationDataIsValid(IsError, Message)
        Assert.False(IsError)
        CheckTheWeirCalculationsUserEntriesAreValid(IsError, Message)
        Assert.True(IsError)
        Assert.Equal("Row 2: Error in Weir Width: You must enter a value for Weir Width.", Message)
    End Sub

    <Fact>
    Public Sub SaveThenOpenBringsTheTablesBack()
        TypeTheDesign("110")
        frmDropInletDesign1.btnComputeBarrels.PerformClick()
        frmDropInletDesign1.radbtnComputeHeadwaterElevation.Checked = True
        TypeWeirRows("3", "4", "5", "6")
        frmDropInletDesign1.btnDoWeirCalculations.PerformClick()
        ' Ticking rows puts non-default values in column 0, so the round trip also covers the
        ' selection flags.
        DropInletRCBoxBarrelDesignDT.Rows(0)(0) = True
        DropInletRCPipeBarrelDesignDT.Rows(0)(0) = True
        WeirCalculationsDT.Rows(1)(0) = True
        Dim Before As List(Of String) = TheThreeTables()

        Dim FileName As String = IO.Path.GetTempFileName()
        Global.ICHB1.My.MyProject.Forms.frmMain.SaveTheDataToAFile(FileName)
        ' The weir table must be empty after the reset, so the later equality cannot come from
        ' rows that were never cleared.
        ResetDropInletFormAtFileNewOrFileOpen()
        Assert.Equal(0, WeirCalculationsDT.Rows.Count)

        ' Visual Basic file numbers belong to the assembly that opens them, so file 1 is opened
        ' for the program's assembly, as its File > Open does after its dialog.
        GetType(FileSystem).GetMethod("vbIOOpenFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing,
            New Object() {GetType(DropInletDesign).Assembly, 1, FileName, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1})
        OpenAICHDAtaFile2(FileName)
        IO.File.Delete(FileName)

        Assert.Equal(Before, TheThreeTables())
    End Sub

    Private Shared Function TheThreeTables() As List(Of String)
        Dim Lines As New List(Of String)
        ' Each table's rows are listed in order, so the final comparison also checks row order and
        ' which table each row came from.
        For Each dt As DataTable In {DropInletRCBoxBarrelDesignDT, DropInletRCPipeBarrelDesignDT, WeirCalculationsDT}
            For Each row As DataRow In dt.Rows
                ' The table name prefix keeps identical rows in different tables apart, and
                ' joining ItemArray with | compares every column's text.
                Lines.Add(dt.TableName & ": " & String.Join("|", row.ItemArray))
            Next
        Next
        Return Lines
    End Function

End Class
