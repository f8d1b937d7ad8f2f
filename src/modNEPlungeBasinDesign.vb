' Selects plunge basin dimensions and riprap from fixed tables, and moves plunge basin form data
' into the shared culvert design object. Initialize must run first to fill the tables. A caller
' then sets InputPipeSize and InputVelocity, calls GetDimensions, checks ChkError, and reads the
' dimension and riprap accessors, which all index the tables through the pipe and velocity-range
' indices that GetDimensions stored. The remaining routines read frmNEPlungeBasinDesign1 directly:
' they validate entries and rebuild myGeneralCulvertDesign, clear the form, and validate a design
' Q that is then passed to TailWaterCrossSectionData1 for a tailwater depth. Option Compare Text
' makes the string comparisons here case-insensitive.
Option Compare Text

Module modNEPlungeBasinDesign
    Private mdInputPipeSize As Double
    Private mdInputVelocity As Double
    Private mdUsedPipeSize As Double
    ''' <summary>
    ''' 1-based row of mPipes picked by GetDimensions; reset to 0 at the start of each GetDimensions
    ''' call.
    ''' </summary>
    Private mlUsedPipeIndex As Integer
    ''' <summary>
    ''' 1-based velocity range picked by GetDimensions; it indexes both a pipe's Vels array and
    ''' mRipRap.
    ''' </summary>
    Private mlUsedVelIndex As Integer
    ''' <summary>
    ''' Set True at the start of GetDimensions and cleared only when every check passes, so any
    ''' early exit reports failure.
    ''' </summary>
    Private mbError As Boolean
    Private msErrorMsg As String

    ''' <summary>
    ''' The five basin dimensions stored for one pipe size within one velocity range.
    ''' </summary>
    Private Structure DimType
        Public A As Double
        Public C As Double
        Public E As Double
        Public T As Double
        Public F As Double
    End Structure

    ''' <summary>
    ''' One table row: a pipe size and its dimensions, with Vels indexed 1 to lNumVelRanges.
    ''' </summary>
    Private Structure PipeVelType
        Public Size As Double
        Public Vels() As DimType
    End Structure

    Private Structure RipRapType
        Public RiprapSize As Double
        Public RiprapThickness As Double
    End Structure

    ''' <summary>
    ''' Bounds are inclusive at both ends; GetDimensions tests them with &gt;= and &lt;=.
    ''' </summary>
    Private Structure VelRangeType
        Public VelLower As Double
        Public VelUpper As Double
    End Structure

    ''' <summary>
    ''' All three arrays are used from index 1; element 0 is allocated by ReDim but never filled.
    ''' </summary>
    Private mPipes() As PipeVelType
    Private mRipRap() As RipRapType
    Private mVelRanges() As VelRangeType

    'number of pipe sizes
    Private lNumPipesSizes As Integer
    'number of velocity ranges
    Private lNumVelRanges As Integer

    ''' <summary>
    ''' Rebuilds every lookup table from constants; this must run before GetDimensions or any
    ''' accessor, because until then the arrays do not exist and both counts are 0.
    ''' </summary>
    Public Sub Initialize()

        lNumVelRanges = 3

        ' ReDim with 3 gives indices 0 to 3, so ranges 1 to 3 fit with index 0 left at zero.
        ReDim mVelRanges(lNumVelRanges)

        ' Adjacent ranges share the boundaries 18 and 24; GetDimensions scans downward, so a
        ' velocity exactly on a boundary takes the higher range.
        mVelRanges(1).VelLower = 0
        mVelRanges(1).VelUpper = 18

        mVelRanges(2).VelLower = 18
        mVelRanges(2).VelUpper = 24

        mVelRanges(3).VelLower = 24
        mVelRanges(3).VelUpper = 30

        ' Riprap depends only on the velocity range and not on pipe size, so this array is sized
        ' by lNumVelRanges.
        ReDim mRipRap(lNumVelRanges)
        mRipRap(1).RiprapSize = 16
        mRipRap(1).RiprapThickness = 16

        mRipRap(2).RiprapSize = 24
        mRipRap(2).RiprapThickness = 24

        mRipRap(3).RiprapSize = 24
        mRipRap(3).RiprapThickness = 30

        lNumPipesSizes = 11

        ReDim mPipes(lNumPipesSizes)

        For i As Integer = 1 To lNumPipesSizes
            ' Each row needs its own Vels array before its dimensions are assigned below;
            ' mPipes(0).Vels is never created.
            ReDim mPipes(i).Vels(lNumVelRanges)
        Next

        ' Sizes must stay in ascending order, because GetDimensions takes the first row large
        ' enough. Across the table, C is always half of A, E is 3, 5 and 7 for ranges 1 to 3, and
        ' T and F do not change between a pipe's ranges.
        mPipes(1).Size = 24

        mPipes(1).Vels(1).A = 3
        mPipes(1).Vels(1).C = 1.5
        mPipes(1).Vels(1).E = 3
        mPipes(1).Vels(1).T = 1.5
        mPipes(1).Vels(1).F = 4

        mPipes(1).Vels(2).A = 3
        mPipes(1).Vels(2).C = 1.5
        mPipes(1).Vels(2).E = 5
        mPipes(1).Vels(2).T = 1.5
        mPipes(1).Vels(2).F = 4

        mPipes(1).Vels(3).A = 4
        mPipes(1).Vels(3).C = 2
        mPipes(1).Vels(3).E = 7
        mPipes(1).Vels(3).T = 1.5
        mPipes(1).Vels(3).F = 4

        mPipes(2).Size = 30

        mPipes(2).Vels(1).A = 3
        mPipes(2).Vels(1).C = 1.5
        mPipes(2).Vels(1).E = 3
        mPipes(2).Vels(1).T = 2
        mPipes(2).Vels(1).F = 4

        mPipes(2).Vels(2).A = 3
        mPipes(2).Vels(2).C = 1.5
        mPipes(2).Vels(2).E = 5
        mPipes(2).Vels(2).T = 2
        mPipes(2).Vels(2).F = 4

        mPipes(2).Vels(3).A = 4
        mPipes(2).Vels(3).C = 2
        mPipes(2).Vels(3).E = 7
        mPipes(2).Vels(3).T = 2
        mPipes(2).Vels(3).F = 4

        mPipes(3).Size = 36

        mPipes(3).Vels(1).A = 3
        mPipes(3).Vels(1).C = 1.5
        mPipes(3).Vels(1).E = 3
        mPipes(3).Vels(1).T = 2.5
        mPipes(3).Vels(1).F = 5

        mPipes(3).Vels(2).A = 3
        mPipes(3).Vels(2).C = 1.5
        mPipes(3).Vels(2).E = 5
        mPipes(3).Vels(2).T = 2.5
        mPipes(3).Vels(2).F = 5

        mPipes(3).Vels(3).A = 4
        mPipes(3).Vels(3).C = 2
        mPipes(3).Vels(3).E = 7
        mPipes(3).Vels(3).T = 2.5
        mPipes(3).Vels(3).F = 5

        mPipes(4).Size = 42

        mPipes(4).Vels(1).A = 3
        mPipes(4).Vels(1).C = 1.5
        mPipes(4).Vels(1).E = 3
        mPipes(4).Vels(1).T = 3
        mPipes(4).Vels(1).F = 5

        mPipes(4).Vels(2).A = 3
        mPipes(4).Vels(2).C = 1.5
        mPipes(4).Vels(2).E = 5
        mPipes(4).Vels(2).T = 3
        mPipes(4).Vels(2).F = 5

        mPipes(4).Vels(3).A = 4
        mPipes(4).Vels(3).C = 2
        mPipes(4).Vels(3).E = 7
        mPipes(4).Vels(3).T = 3
        mPipes(4).Vels(3).F = 5

        mPipes(5).Size = 48

        mPipes(5).Vels(1).A = 3
        mPipes(5).Vels(1).C = 1.5
        mPipes(5).Vels(1).E = 3
        mPipes(5).Vels(1).T = 3
        mPipes(5).Vels(1).F = 6

        mPipes(5).Vels(2).A = 4
        mPipes(5).Vels(2).C = 2
        mPipes(5).Vels(2).E = 5
        mPipes(5).Vels(2).T = 3
        mPipes(5).Vels(2).F = 6

        mPipes(5).Vels(3).A = 5
        mPipes(5).Vels(3).C = 2.5
        mPipes(5).Vels(3).E = 7
        mPipes(5).Vels(3).T = 3
        mPipes(5).Vels(3).F = 6

        mPipes(6).Size = 54

        mPipes(6).Vels(1).A = 3
        mPipes(6).Vels(1).C = 1.5
        mPipes(6).Vels(1).E = 3
        mPipes(6).Vels(1).T = 4
        mPipes(6).Vels(1).F = 7

        mPipes(6).Vels(2).A = 4
        mPipes(6).Vels(2).C = 2
        mPipes(6).Vels(2).E = 5
        mPipes(6).Vels(2).T = 4
        mPipes(6).Vels(2).F = 7

        mPipes(6).Vels(3).A = 5
        mPipes(6).Vels(3).C = 2.5
        mPipes(6).Vels(3).E = 7
        mPipes(6).Vels(3).T = 4
        mPipes(6).Vels(3).F = 7

        mPipes(7).Size = 60

        mPipes(7).Vels(1).A = 4
        mPipes(7).Vels(1).C = 2
        mPipes(7).Vels(1).E = 3
        mPipes(7).Vels(1).T = 4
        mPipes(7).Vels(1).F = 8

        mPipes(7).Vels(2).A = 4
        mPipes(7).Vels(2).C = 2
        mPipes(7).Vels(2).E = 5
        mPipes(7).Vels(2).T = 4
        mPipes(7).Vels(2).F = 8

        mPipes(7).Vels(3).A = 6
        mPipes(7).Vels(3).C = 3
        mPipes(7).Vels(3).E = 7
        mPipes(7).Vels(3).T = 4
        mPipes(7).Vels(3).F = 8

        mPipes(8).Size = 66

        mPipes(8).Vels(1).A = 4
        mPipes(8).Vels(1).C = 2
        mPipes(8).Vels(1).E = 3
        mPipes(8).Vels(1).T = 5
        mPipes(8).Vels(1).F = 8

        mPipes(8).Vels(2).A = 5
        mPipes(8).Vels(2).C = 2.5
        mPipes(8).Vels(2).E = 5
        mPipes(8).Vels(2).T = 5
        mPipes(8).Vels(2).F = 8

        mPipes(8).Vels(3).A = 6
        mPipes(8).Vels(3).C = 3
        mPipes(8).Vels(3).E = 7
        mPipes(8).Vels(3).T = 5
        mPipes(8).Vels(3).F = 8

        mPipes(9).Size = 72

        mPipes(9).Vels(1).A = 4
        mPipes(9).Vels(1).C = 2
        mPipes(9).Vels(1).E = 3
        mPipes(9).Vels(1).T = 5
        mPipes(9).Vels(1).F = 9

        mPipes(9).Vels(2).A = 5
        mPipes(9).Vels(2).C = 2.5
        mPipes(9).Vels(2).E = 5
        mPipes(9).Vels(2).T = 5
        mPipes(9).Vels(2).F = 9

        mPipes(9).Vels(3).A = 6
        mPipes(9).Vels(3).C = 3
        mPipes(9).Vels(3).E = 7
        mPipes(9).Vels(3).T = 5
        mPipes(9).Vels(3).F = 9

        mPipes(10).Size = 84

        mPipes(10).Vels(1).A = 5
        mPipes(10).Vels(1).C = 2.5
        mPipes(10).Vels(1).E = 3
        mPipes(10).Vels(1).T = 5.5
        mPipes(10).Vels(1).F = 11

        mPipes(10).Vels(2).A = 6
        mPipes(10).Vels(2).C = 3
        mPipes(10).Vels(2).E = 5
        mPipes(10).Vels(2).T = 5.5
        mPipes(10).Vels(2).F = 11

        mPipes(10).Vels(3).A = 7
        mPipes(10).Vels(3).C = 3.5
        mPipes(10).Vels(3).E = 7
        mPipes(10).Vels(3).T = 5.5
        mPipes(10).Vels(3).F = 11

        mPipes(11).Size = 96

        mPipes(11).Vels(1).A = 6
        mPipes(11).Vels(1).C = 3
        mPipes(11).Vels(1).E = 3
        mPipes(11).Vels(1).T = 6
        mPipes(11).Vels(1).F = 12

        mPipes(11).Vels(2).A = 7
        mPipes(11).Vels(2).C = 3.5
        mPipes(11).Vels(2).E = 5
        mPipes(11).Vels(2).T = 6
        mPipes(11).Vels(2).F = 12

        mPipes(11).Vels(3).A = 8
        mPipes(11).Vels(3).C = 4
        mPipes(11).Vels(3).E = 7
        mPipes(11).Vels(3).T = 6
        mPipes(11).Vels(3).F = 12

    End Sub

    ''' <summary>
    ''' Stored unchecked; GetDimensions validates it against the range 0 &lt; size &lt;= 96.1.
    ''' </summary>
    Public Property InputPipeSize() As Double
        Get
            Return mdInputPipeSize
        End Get
        Set(ByVal Value As Double)
            mdInputPipeSize = Value
        End Set
    End Property

    ''' <summary>
    ''' Stored unchecked; GetDimensions validates it against the range 0 &lt; velocity &lt;= 30.
    ''' </summary>
    Public Property InputVelocity() As Double
        Get
            Return mdInputVelocity
        End Get
        Set(ByVal Value As Double)
            mdInputVelocity = Value
        End Set
    End Property

    ''' <summary>
    ''' The table size that was chosen, not the value the caller entered; it is 0 after a failed
    ''' GetDimensions.
    ''' </summary>
    Public Function UsedPipeSize() As Double
        Return mdUsedPipeSize
    End Function

    ''' <summary>
    ''' Valid only after GetDimensions leaves ChkError False; with both indices at 0, mPipes(0) has
    ''' no Vels array. CDim, EDim, TDim and FDim below follow the same rule.
    ''' </summary>
    Public Function ADim() As Double
        Return mPipes(mlUsedPipeIndex).Vels(mlUsedVelIndex).A
    End Function

    Public Function CDim() As Double
        Return mPipes(mlUsedPipeIndex).Vels(mlUsedVelIndex).C
    End Function

    Public Function EDim() As Double
        Return mPipes(mlUsedPipeIndex).Vels(mlUsedVelIndex).E
    End Function

    Public Function TDim() As Double
        Return mPipes(mlUsedPipeIndex).Vels(mlUsedVelIndex).T
    End Function

    Public Function FDim() As Double
        Return mPipes(mlUsedPipeIndex).Vels(mlUsedVelIndex).F
    End Function

    ''' <summary>
    ''' Indexed only by velocity range; after a failed GetDimensions the index is 0 and this reads
    ''' the unfilled element 0.
    ''' </summary>
    Public Function RiprapSize() As Double
        Return mRipRap(mlUsedVelIndex).RiprapSize
    End Function

    Public Function RiprapThickness() As Double
        Return mRipRap(mlUsedVelIndex).RiprapThickness
    End Function

    Public Function ChkError() As Boolean
        Return mbError
    End Function

    Public Function GetErrorMessage() As String
        Return msErrorMsg
    End Function

    ''' <summary>
    ''' Maps the inputs onto table indices. It clears all previous results first, then checks
    ''' velocity before pipe size, and reports only the first failure in msErrorMsg.
    ''' </summary>
    Public Sub GetDimensions()

        mbError = True
        msErrorMsg = ""
        mdUsedPipeSize = 0
        mlUsedPipeIndex = 0
        mlUsedVelIndex = 0

        If mdInputVelocity <= 0 Then
            msErrorMsg = "Velocity must be greater than 0."
            Exit Sub
        End If

        If mdInputVelocity > 30 Then
            msErrorMsg = "Velocity must be <= 30."
            Exit Sub
        End If

        If mdInputPipeSize <= 0 Then
            msErrorMsg = "Pipe size must be greater than 0."
            Exit Sub
        End If

        ' 96.1 is the largest table size, 96, plus the same 0.1 tolerance that the size search
        ' below uses.
        If mdInputPipeSize > 96.1 Then
            msErrorMsg = "Pipe size must be <= 96.1"
            Exit Sub
        End If

        ' Picks the smallest table size that is at least the input minus 0.1. For input 40, the
        ' rows 24.1, 30.1 and 36.1 are too small and 42.1 fits, giving size 42 at index 4. An
        ' input of 36.05 rounds down to the 36 row.
        For i As Integer = 1 To lNumPipesSizes
            If mdInputPipeSize <= mPipes(i).Size + 0.1 Then
                mlUsedPipeIndex = i
                mdUsedPipeSize = mPipes(i).Size
                Exit For
            End If
        Next

        ' Scans from the top range down so boundary values go up: 18 gives range 2, 24 gives range
        ' 3, and 10 gives range 1. Because the inputs passed the checks above, the velocity lies
        ' in (0, 30], which the three ranges cover.
        For i As Integer = lNumVelRanges To 1 Step -1
            If mdInputVelocity >= mVelRanges(i).VelLower AndAlso mdInputVelocity <= mVelRanges(i).VelUpper Then
                mlUsedVelIndex = i
                Exit For
            End If
        Next

        mbError = False

    End Sub

    ''' <summary>
    ''' Validates the form's entries in order, stopping at the first bad one with a message prefixed
    ''' by the field name, and fills a new myGeneralCulvertDesign. That object replaces any earlier
    ''' one at the start of every call, so a failed call leaves it only partly filled.
    ''' </summary>
    Public Sub CheckThatNEPlungeBasinDesignDataIsValid(ByRef IsError As Boolean, ByRef ErrorMessage As String)

        IsError = False
        ErrorMessage = ""

        'create the global myGeneralCulvertDesign object
        myGeneralCulvertDesign = New GeneralCulvertDesign()

        Dim sNumStr As String = ""
        Dim sNumStrErrorMsg As String = ""
        Dim sParameter As String = ""
        Dim dVal As Double = 0.0


        'see if Design Q is valid
        sNumStr = frmNEPlungeBasinDesign1.txtDesignQ.Text.Trim
        sNumStrErrorMsg = ""
        sParameter = ""
        ' Each IsValidDouble call checks the text against the given bounds; the lines after a
        ' success read the parsed number from dVal.
        If IsValidDouble("Design Q", sNumStr, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
            ErrorMessage = "Error in Design Q: " & sNumStrErrorMsg
            IsError = True
            Exit Sub
        End If


        sNumStr = frmNEPlungeBasinDesign1.txtTailwaterDepth.Text.Trim
        ' Tailwater is optional. A blank box is written back as "0.00" so that the conversion
        ' below has a number to parse.
        If sNumStr <> "" Then
            sNumStrErrorMsg = ""
            sParameter = ""
            If IsValidDouble("TW Depth", sNumStr, LBBoundsType.GreaterThanOrEqual, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
                ErrorMessage = "Error in TW Depth: " & sNumStrErrorMsg
                IsError = True
                Exit Sub
            End If
        Else
            frmNEPlungeBasinDesign1.txtTailwaterDepth.Text = "0.00"
        End If

        ' Q and tailwater are converted again from the text because dVal now holds the tailwater
        ' result. Both strings have already passed validation or been defaulted.
        Dim tw As New DesignQTailwater
        tw.DesignQ = Convert.ToDouble(frmNEPlungeBasinDesign1.txtDesignQ.Text.Trim)
        tw.Tailwater = Convert.ToDouble(frmNEPlungeBasinDesign1.txtTailwaterDepth.Text.Trim)
        tw.ReturnPeriod = ""
        tw.Use = True
        myGeneralCulvertDesign.DesignQTailWaters.Add(tw)


        'see if Manning n is valid
        sNumStr = frmNEPlungeBasinDesign1.txtManningN.Text.Trim
        sNumStrErrorMsg = ""
        sParameter = ""
        If IsValidDouble("Manning n", sNumStr, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
            ErrorMessage = "Error in Manning n: " & sNumStrErrorMsg
            IsError = True
            Exit Sub
        End If
        myGeneralCulvertDesign.ManningN = dVal


        'see if Ke is valid
        sNumStr = frmNEPlungeBasinDesign1.txtKe.Text.Trim
        sNumStrErrorMsg = ""
        sParameter = ""
        If IsValidDouble("Ke", sNumStr, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
            ErrorMessage = "Error in Ke: " & sNumStrErrorMsg
            IsError = True
            Exit Sub
        End If
        myGeneralCulvertDesign.Ke = dVal

        sNumStr = frmNEPlungeBasinDesign1.txtInletInvertElevation.Text.Trim
        sNumStrErrorMsg = ""
        ' Invert elevations take NoLBound, so zero and negative elevations are accepted.
        sParameter = ""
        If IsValidDouble("Inlet Invert Elevation", sNumStr, LBBoundsType.NoLBound, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
            ErrorMessage = "Error in Inlet Invert Elevation: " & sNumStrErrorMsg
            IsError = True
            Exit Sub
        End If
        myGeneralCulvertDesign.InletInvertElevation = dVal


        sNumStr = frmNEPlungeBasinDesign1.txtOutletInvertElevation.Text.Trim
        sNumStrErrorMsg = ""
        sParameter = ""
        If IsValidDouble("Outlet Invert Elevation", sNumStr, LBBoundsType.NoLBound, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
            ErrorMessage = "Error in Outlet Invert Elevation: " & sNumStrErrorMsg
            IsError = True
            Exit Sub
        End If
        myGeneralCulvertDesign.OutletInvertElevation = dVal


        sNumStr = frmNEPlungeBasinDesign1.txtCulvertBarrelLength.Text.Trim
        sNumStrErrorMsg = ""
        sParameter = ""
        If IsValidDouble("Culvert Barrel Length", sNumStr, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
            ErrorMessage = "Error in Culvert Barrel Length: " & sNumStrErrorMsg
            IsError = True
            Exit Sub
        End If
        myGeneralCulvertDesign.CulvertBarrelLength = dVal

        myGeneralCulvertDesign.AllowableHeadWaterElevation = -1

        ' Combo indices are 0-based but the stored codes are 1-based, so the first item becomes 1;
        ' with no selection, SelectedIndex is -1 and the code becomes 0. The next three lines
        ' follow the same pattern.
        myGeneralCulvertDesign.CulvertType = frmNEPlungeBasinDesign1.cmboCulvertType.SelectedIndex + 1

        myGeneralCulvertDesign.InletType = frmNEPlungeBasinDesign1.cmboInletType.SelectedIndex + 1

        myGeneralCulvertDesign.NumManualBarrels = frmNEPlungeBasinDesign1.cmboNumberOfBarrels.SelectedIndex + 1

        myGeneralCulvertDesign.NORNETIAStandardSize = frmNEPlungeBasinDesign1.cmboEVTAZOStandardSizes.SelectedIndex + 1

        Dim m As ManualSize

        ' All five size entries are always added in text-box order, whether used or not;
        ' NumManualSizes later decides how many of them are read.
        m = New ManualSize
        m.ManualSizeStr = frmNEPlungeBasinDesign1.txtSize1.Text.Trim
        m.ManualSizeLabel = frmNEPlungeBasinDesign1.lblSize1.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(m)

        m = New ManualSize
        m.ManualSizeStr = frmNEPlungeBasinDesign1.txtSize2.Text.Trim
        m.ManualSizeLabel = frmNEPlungeBasinDesign1.lblSize2.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(m)

        m = New ManualSize
        m.ManualSizeStr = frmNEPlungeBasinDesign1.txtSize3.Text.Trim
        m.ManualSizeLabel = frmNEPlungeBasinDesign1.lblSize3.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(m)

        m = New ManualSize
        m.ManualSizeStr = frmNEPlungeBasinDesign1.txtSize4.Text.Trim
        m.ManualSizeLabel = frmNEPlungeBasinDesign1.lblSize4.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(m)

        m = New ManualSize
        m.ManualSizeStr = frmNEPlungeBasinDesign1.txtSize5.Text.Trim
        m.ManualSizeLabel = frmNEPlungeBasinDesign1.lblSize5.Text.Trim
        myGeneralCulvertDesign.ManualSizes.Add(m)

        If frmNEPlungeBasinDesign1.radbtnStandardSize.Checked = True Then
            myGeneralCulvertDesign.UseNORNETIAStandardSize = True
        Else
            myGeneralCulvertDesign.UseNORNETIAStandardSize = False
        End If


        Dim row As DataRow

        ' The culvert type's data row supplies NumSizeParameters, the count of ManualSizes entries
        ' used below; it must not exceed the five added above.
        row = GetCulvertTypesDataRow(myGeneralCulvertDesign.CulvertType)

        myGeneralCulvertDesign.NumManualSizes = CInt(row("NumSizeParameters"))

        Dim UnitsConversion As Double = 1

        ' For a culvert type whose display units code is 1, entered sizes are divided by 12, so 36
        ' becomes 3.
        If GetCulvertDisplayUnitsNum(myGeneralCulvertDesign.CulvertType) = 1 Then
            UnitsConversion = 12
        End If

        Dim i As Integer = 0

        ' In standard-size mode the size text boxes are ignored and not validated; each used
        ' entry's a comes from GetStandardSizeFeet.
        If myGeneralCulvertDesign.UseNORNETIAStandardSize = True Then

            For i = 0 To myGeneralCulvertDesign.NumManualSizes - 1
                myGeneralCulvertDesign.ManualSizes(i).a = GetStandardSizeFeet(myGeneralCulvertDesign.CulvertType, myGeneralCulvertDesign.NORNETIAStandardSize, i)
            Next

        Else

            For i = 0 To myGeneralCulvertDesign.NumManualSizes - 1

                With myGeneralCulvertDesign.ManualSizes(i)

                    sNumStrErrorMsg = ""
                    sParameter = ""
                    sNumStr = .ManualSizeStr

                    ' The size's label text is passed as the parameter name, so the message names
                    ' the field shown on the form.
                    If IsValidDouble(.ManualSizeLabel, sNumStr, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
                        ErrorMessage = "Error in manual size: " & sNumStrErrorMsg
                        IsError = True
                        Exit Sub
                    End If

                    ' Stored after unit conversion; the standard-size branch needs no conversion.
                    .a = dVal / UnitsConversion

                End With

            Next

        End If

    End Sub

    ''' <summary>
    ''' Clears every input box and result label so a new or opened file starts from a blank form,
    ''' and returns the selectors to their first choice and to standard-size mode.
    ''' </summary>
    Public Sub ResetNEPlungBasinDesignFormOnFileOpenOrFileNew()

        frmNEPlungeBasinDesign1.txtInletInvertElevation.Text = ""
        frmNEPlungeBasinDesign1.txtInletInvertElevation.Text = ""
        frmNEPlungeBasinDesign1.txtOutletInvertElevation.Text = ""
        frmNEPlungeBasinDesign1.txtCulvertBarrelLength.Text = ""
        frmNEPlungeBasinDesign1.txtManningN.Text = ""
        frmNEPlungeBasinDesign1.txtKe.Text = ""

        frmNEPlungeBasinDesign1.txtSize1.Text = ""
        frmNEPlungeBasinDesign1.txtSize2.Text = ""
        frmNEPlungeBasinDesign1.txtSize3.Text = ""
        frmNEPlungeBasinDesign1.txtSize4.Text = ""
        frmNEPlungeBasinDesign1.txtSize5.Text = ""
        frmNEPlungeBasinDesign1.cmboNumberOfBarrels.SelectedIndex = 0

        frmNEPlungeBasinDesign1.txtDesignQ.Text = ""
        frmNEPlungeBasinDesign1.txtTailwaterDepth.Text = ""

        frmNEPlungeBasinDesign1.lblEquivalentPipeDiameter.Text = ""
        frmNEPlungeBasinDesign1.lblDesignPipeDiameter.Text = ""

        frmNEPlungeBasinDesign1.lblRiprapSize.Text = ""
        frmNEPlungeBasinDesign1.lblRiprapThickness.Text = ""
        frmNEPlungeBasinDesign1.lblRiprapClass.Text = "CLASS:"

        frmNEPlungeBasinDesign1.lblExitVelocity.Text = ""

        frmNEPlungeBasinDesign1.lblADim.Text = ""
        frmNEPlungeBasinDesign1.lblCDim.Text = ""
        frmNEPlungeBasinDesign1.lblEDim.Text = ""
        frmNEPlungeBasinDesign1.lblTDim.Text = ""
        frmNEPlungeBasinDesign1.lblFDim.Text = ""
        frmNEPlungeBasinDesign1.lblWDim.Text = ""

        frmNEPlungeBasinDesign1.lblTotalLength.Text = ""

        ' If the culvert type is already 0, it is moved to 1 first, so setting it to 0 is always a
        ' change and raises the combo's SelectedIndexChanged event.
        If frmNEPlungeBasinDesign1.cmboCulvertType.SelectedIndex = 0 Then
            frmNEPlungeBasinDesign1.cmboCulvertType.SelectedIndex = 1
        End If

        frmNEPlungeBasinDesign1.cmboCulvertType.SelectedIndex = 0

        frmNEPlungeBasinDesign1.radbtnStandardSize.Checked = True

    End Sub

    ''' <summary>
    ''' Validates only the Design Q box before a tailwater computation. A Nothing text is treated as
    ''' blank so Trim cannot fail, and on error TWDesignQ is left unchanged.
    ''' </summary>
    Public Sub CheckGivenQValueIsValidForComputingTailwater(ByRef IsError As Boolean, ByRef ErrorMessage As String, ByRef TWDesignQ As Double)

        IsError = False
        ErrorMessage = ""

        Dim sNumStr As String = ""
        Dim sNumStrErrorMsg As String = ""
        Dim sParameter As String = ""
        Dim dVal As Double = 0.0

        'see if Design Q is valid
        sNumStr = frmNEPlungeBasinDesign1.txtDesignQ.Text
        If sNumStr Is Nothing Then sNumStr = ""
        sNumStr = sNumStr.Trim
        sNumStrErrorMsg = ""
        sParameter = ""
        If IsValidDouble("Design Q", sNumStr, LBBoundsType.GreaterThan, 0, UBBoundsType.NoUBound, 0, sNumStrErrorMsg, sParameter, dVal) = False Then
            ErrorMessage = "Error in Design Q: " & sNumStrErrorMsg
            IsError = True
            Exit Sub
        End If

        TWDesignQ = dVal

        IsError = False

    End Sub

    ''' <summary>
    ''' Passes the Q to the tailwater cross-section object and returns only the depth through
    ''' TWDepth; the elevation and index outputs are discarded. Callers validate the Q with
    ''' CheckGivenQValueIsValidForComputingTailwater first.
    ''' </summary>
    Public Sub ComputeTailWaterForGivenDesignQ(ByRef TWDesignQ As Double, ByRef TWDepth As Double)

        Dim indexLo As Integer
        Dim ElevLo As Double

        TailWaterCrossSectionData1.ComputeElevationGivenQ(TWDesignQ, ElevLo, TWDepth, indexLo)

    End Sub

End Module
