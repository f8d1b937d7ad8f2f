''' <summary>
''' Drives the NE Plunge Basin Design window of the running program as a user would: the
''' culvert is chosen and typed in, and the buttons are clicked.
''' </summary>
Public Class NEPlungeBasinTests

    ''' <summary>
    ''' Selects the first culvert type with the given shape number (2 is a box), coming from the
    ''' last type in the list so that the selection really changes.
    ''' </summary>
    Private Shared Function SelectCulvertShape(shape As Integer) As DataRow
        Dim f = frmNEPlungeBasinDesign1
        f.cmboCulvertType.SelectedIndex = f.cmboCulvertType.Items.Count - 1
        For i As Integer = 0 To CulvertTypesDT.Rows.Count - 1
            Dim row As DataRow = GetCulvertTypesDataRow(i + 1)
            If CInt(row("ShapeNum")) = shape Then
                f.cmboCulvertType.SelectedIndex = i
                Return row
            End If
        Next
        Throw New Exception("no culvert type of shape " & shape)
    End Function

    <Fact>
    Public Sub ComputeShowsBasinForATypedBox()
        EnsureStarted()
        Dim f = frmNEPlungeBasinDesign1
        f.ShowTheForm()

        Dim box As DataRow = SelectCulvertShape(2)
        Dim ct As Integer = f.cmboCulvertType.SelectedIndex + 1
        ' Choosing the type loads its default n, the first inlet's Ke and the size captions.
        Assert.Equal(DefaultManningNForACulvertType(ct), f.txtManningN.Text)
        Assert.Equal(KeValueForInlet(ct, 1), f.txtKe.Text)
        Assert.Equal(box("Size1Text").ToString, f.lblSize1.Text)

        f.radbtnEnterBarrelSize.Checked = True
        Assert.True(f.PanelEnterBarrelSize.Visible)
        f.cmboNumberOfBarrels.SelectedIndex = 0
        ' A 4 ft by 4 ft box, typed in the units the type shows.
        Dim size As String = If(GetCulvertDisplayUnitsNum(ct) = 1, "48", "4")
        Type(f.txtSize1, size)
        Type(f.txtSize2, size)
        ' A level barrel has no normal depth, and a tailwater above the crown fills the outlet, so
        ' the exit velocity is Q over the full area: 320 / 16 = 20 ft/s.
        Type(f.txtInletInvertElevation, "100")
        Type(f.txtOutletInvertElevation, "100")
        Type(f.txtCulvertBarrelLength, "60")
        Type(f.txtDesignQ, "320")
        Type(f.txtTailwaterDepth, "5")

        f.cmdCompute.PerformClick()

        Assert.Equal("20.00", f.lblExitVelocity.Text)
        ' The pipe of the same 16 ft^2 area is sqrt(64 / pi) ft = 54.16 in, so the 60 in row is used.
        Dim eqd As Double = Math.Sqrt(4 * 16 / Math.PI) * 12
        Assert.Equal(eqd.ToString("N2"), f.lblEquivalentPipeDiameter.Text)
        Assert.Equal("60", f.lblDesignPipeDiameter.Text)
        ' 60 in pipe, 18 to 24 ft/s: A 4, C 2, E 5, T 4, F 8; 24 in riprap, 24 in thick.
        Assert.Equal("4.00", f.lblADim.Text)
        Assert.Equal("2.00", f.lblCDim.Text)
        Assert.Equal("5.00", f.lblEDim.Text)
        Assert.Equal("4.00", f.lblTDim.Text)
        Assert.Equal("8.00", f.lblFDim.Text)
        Assert.Equal("2.00", f.lblRiprapSize.Text)
        Assert.Equal("2.00", f.lblRiprapThickness.Text)
        Assert.Equal("CLASS: B", f.lblRiprapClass.Text)
        ' W = F + 2A and the length is E + 2A.
        Assert.Equal("16.00", f.lblWDim.Text)
        Assert.Equal("13.00", f.lblTotalLength.Text)

        f.radbtnStandardSize.Checked = True
        Assert.False(f.PanelEnterBarrelSize.Visible)
    End Sub

    <Fact>
    Public Sub TailwaterButtonFillsDepthFromCrossSection()
        EnsureStarted()
        Dim f = frmNEPlungeBasinDesign1

        ' A trapezoidal channel, 10 ft bottom and 1:1 sides, n 0.03 and slope 0.01.
        TWDataTable.Rows.Clear()
        Dim points(,) As String = {{"0", "110"}, {"10", "100"}, {"20", "100"}, {"30", "110"}}
        For i As Integer = 0 To 3
            PasteRowIntoTailwaterDataTable(points(i, 0), points(i, 1), "0.03", i)
        Next
        Type(frmTailwaterXSection1.txtChannelSlope, "0.01")
        Type(frmTailwaterXSection1.txtLeftOverBankStation, "")
        Type(frmTailwaterXSection1.txtRightOverBankStation, "")

        Type(f.txtDesignQ, "100")
        Type(f.txtTailwaterDepth, "")
        f.cmdComputeTWDepths.PerformClick()

        ' Manning's equation for the section, solved here by bisection.
        Dim lo As Double = 0, hi As Double = 10
        For k As Integer = 1 To 60
            Dim y As Double = (lo + hi) / 2
            Dim a As Double = (10 + y) * y
            Dim p As Double = 10 + 2 * y * Math.Sqrt(2)
            Dim q As Double = 1.486 / 0.03 * a * (a / p) ^ (2 / 3) * Math.Sqrt(0.01)
            If q > 100 Then hi = y Else lo = y
        Next
        Assert.InRange(CDbl(f.txtTailwaterDepth.Text), lo - 0.006, lo + 0.006)
    End Sub

    <Fact>
    Public Sub BadEntryIsRejectedWithItsMessage()
        EnsureStarted()
        Dim f = frmNEPlungeBasinDesign1
        Dim isError As Boolean
        Dim message As String = ""

        Type(f.txtDesignQ, "abc")
        CheckThatNEPlungeBasinDesignDataIsValid(isError, message)
        Assert.True(isError)
        Assert.StartsWith("Error in Design Q: ", message)

        Type(f.txtDesignQ, "100")
        Type(f.txtTailwaterDepth, "2")
        Type(f.txtManningN, "0")
        CheckThatNEPlungeBasinDesignDataIsValid(isError, message)
        Assert.True(isError)
        Assert.StartsWith("Error in Manning n: ", message)
    End Sub

End Class
