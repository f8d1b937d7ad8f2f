' Saves and restores a whole culvert design project as comma-delimited records through VB file
' number 1. The caller must open that file before calling SaveTheDataToAFile or OpenAICHDAtaFile2,
' and both routines close it. Each Wrt or Write routine reads one form or data table and writes
' records made of a tag string, a numeric sub-code and that sub-code's values. Each Rd or Read
' routine runs when the open loop meets its tag, and it must read exactly the fields its writer
' put after the tag. Opening resets every form, dispatches record by record, then tidies the
' grids. Option Compare Text makes every string comparison here case-insensitive, including tag
' matching.
Option Compare Text

Module modFileHandling

    ''' <summary>
    ''' Record sub-codes of the project file, as the save routines write them.
    ''' </summary>
    Public Enum InputFileStrings
        ''' <summary>
        ''' Sub-codes belong to a record tag. TWQDepthGivenIs and TWQDepthData are the 1 and 2
        ''' written after the Q-Depth tag. TailWaterRatingCurveStepSize and TWRCRowData are the 2
        ''' and 3 written after the rating-curve tag. So the repeated value 2 is legal and never
        ''' collides.
        ''' </summary>
        TWQDepthGivenIs = 1
        TWQDepthData = 2
        TailWaterRatingCurveStepSize = 2
        TWRCRowData = 3
    End Enum

    ''' <summary>
    ''' OpenAICHDAtaFile2 and SaveTheDataToAFile both set this to True, and nothing in this module
    ''' sets it back to False.
    ''' </summary>
    Public HaveOpenFile As Boolean

    ''' <summary>
    ''' Holds the path passed to the last open or save. The path is only stored here, because all
    ''' reads and writes go through file number 1, not through this name.
    ''' </summary>
    Public FullFileName As String
    Public FileTitle As String

    ''' <summary>
    ''' Both version flags are reset to False on every open. They are set only when the second field
    ''' of the file parses as a number below 3 or below 4. OlderThanVersion4 changes how
    ''' RdGeneralDesignInfo decodes the culvert size record.
    ''' </summary>
    Public OlderThanVersion3 As Boolean
    Public OlderThanVersion4 As Boolean

    ''' <summary>
    ''' Stays False until the first Design Q Table record of the current open arrives.
    ''' RdDesignQTable uses it to clear the table once and then append, so the file's rows replace
    ''' the table instead of adding to it.
    ''' </summary>
    Public GotDesignQTableData As Boolean

    ''' <summary>
    ''' Reads a project from file number 1, which must already be open for input. After resetting
    ''' all forms, it reads one field at a time. When a field equals a known tag, control passes to
    ''' that section's reader, which reads the rest of the record; every other field is skipped. If
    ''' a reader reads too few or too many fields, the stream shifts, and the loop only realigns
    ''' when a later field happens to equal a tag.
    ''' </summary>
    Public Sub OpenAICHDAtaFile2(ByVal TheFileName As String)
        'This subroutine reads the data from the selected file
        GotDesignQTableData = False
        Dim In1Data As String = "", Temp2 As String = "", LineData As String = ""

        'Need to perform some initialization
        'Don't want to add to values from other file openings
        ResetProjectOnFileOpenOrFileNew()

        HaveOpenFile = True 'used to indicate whether we already have a file 
        'open or not for "File Open" subroutine 
        FullFileName = TheFileName

        ' The first two comma-delimited fields are read up front. Only the second is examined, and
        ' only as a number.
        Input(1, In1Data)
        Input(1, Temp2)
        OlderThanVersion3 = False
        OlderThanVersion4 = False
        Dim SingleTemp As Single
        ' Worked cases: a second field of 2.5 sets both flags; 3.5 sets only OlderThanVersion4; 4
        ' or higher sets neither. Text that does not parse as Single leaves both False, and the
        ' file is then read in the newest layout.
        If Single.TryParse(Temp2, SingleTemp) Then
            If SingleTemp < 3 Then OlderThanVersion3 = True
            If SingleTemp < 4 Then OlderThanVersion4 = True
        End If
        ' Reaching end of file inside a record raises an error out of this routine. The exceptions
        ' are readers with their own On Error handler, such as RdDesignQTableMethod and
        ' ReadSiteIdentificationDataFromFile2.
        Do Until EOF(1)
            Input(1, LineData)
            ' Fields are trimmed before matching. Header fields and values no reader took match no
            ' Case and are ignored.
            Temp2 = Trim(LineData)
            Select Case Temp2
                ' Each tag string is a fixed marker. It must match the string the corresponding
                ' writer emits, apart from case and outer spaces, or the whole section is skipped.
                Case "SITEIDINFO7438579"
                    ReadSiteIdentificationDataFromFile2()
                Case "IOWARUNOFFCHARTINFO328457"
                    ReadZallerelRunoffChartInfoFromFile()
                Case "TAILWATERCROSSSECTIONINFO432078"
                    AddTWDataFromFile2()
                Case "TAILWATERRATINGCURVEINFO43582"
                    AddTWRatingCurveDataFromFile2()
                Case "TWQDEPTHINFO34853" 'Tailwater Q-Depth form
                    AddTWQDepthDataFile2()
                Case "IDOTSTANDARDDESIGNINFO2379"
                    RdEVTAZOStandardDesignInfo()
                Case "TAPEREDINLETDESIGNINFO98384" 'Tapered Inlet form
                    RdTaperInletInfo()
                Case "NESCOURHOLEINFO620" 'NE Scour Hole form
                    RdNEScourHoleInfo()
                Case "DROPINLETDESIGNINFO837321" 'Drop Inlet form
                    RdDropInletInfo()
                Case "GENERALDESIGNINFO271829" 'General Design form
                    RdGeneralDesignInfo()
                Case "NEPLUNGEBASIN847363" 'NE Plunge Basin form
                    RdNEPlungeBasin()
                Case "HEC14RIPRAP857982" 'HEC 14 Riprap form
                    RdHec14RipRap()
                Case "DESIGNQTABLE11262013" 'Design Q Table
                    RdDesignQTable()
                Case "DESIGNQTABLEMETHOD11262013" 'Design Q Table
                    RdDesignQTableMethod()
            End Select
        Loop
        ' The file is closed before the cleanup calls, so those calls only work on the loaded
        ' forms and tables.
        FileClose(1)
        ' These passes run after every record is in. Grid data arrives one cell per record, so a
        ' row's final content is only known once the whole file is read.
        GetRidOfEmptyRowsInTaperedInletGridAfterFileOpen()
        modFormVariable.frmTaperedInletDesign1.CheckForBackColorShading()
        DeleteEmptyRowsFromWeirCalculationTable()
        DeleteDesignQRowsNotNeeded()
    End Sub

    ''' <summary>
    ''' Reads the single text field after the method tag. On Error sends any read failure to L0,
    ''' leaving the text box as the reset left it. WrtDesignQTableMethod omits this record when the
    ''' text is blank, so a missing record is normal.
    ''' </summary>
    Public Sub RdDesignQTableMethod()
        On Error GoTo L0
        Dim ReadStr As String = ""
        Input(1, ReadStr)
        frmDesignQTable1.txtDesignQTableMethod.Text = ReadStr.Trim
L0:
    End Sub
    ''' <summary>
    ''' Each Design Q Table record carries a return period string and a Q string. The first such
    ''' record in an open clears DesignQTableDT, and every record appends a row. A file with no such
    ''' record leaves the table as the reset made it.
    ''' </summary>
    Public Sub RdDesignQTable()
        Dim ReadStr1 As String = "", ReadStr2 As String = ""

        Input(1, ReadStr1)
        Input(1, ReadStr2)
        If GotDesignQTableData = False Then
            DesignQTableDT.Rows.Clear()
            GotDesignQTableData = True
        End If
        ' Mirrors WrtDesignQTable, which writes only rows with at least one non-blank value. A
        ' record with both values blank is still read, but adds no row.
        If ReadStr1 <> "" Or ReadStr2 <> "" Then
            Dim NewRow As DataRow = DesignQTableDT.NewRow
            NewRow("ReturnPeriod") = ReadStr1.Trim
            NewRow("Q") = ReadStr2.Trim
            DesignQTableDT.Rows.Add(NewRow)
        End If
    End Sub
    ''' <summary>
    ''' Reads one HEC14 record. The sub-code picks which control gets the value. Each case must read
    ''' exactly the fields WrtHec14RipRap writes after that sub-code, so the open loop's next field
    ''' is the next record's tag.
    ''' </summary>
    Public Sub RdHec14RipRap()

        Dim ReadData As String = ""
        Dim ReadInt As Integer, ReadInt2 As Integer, ReadInt3 As Integer, ReadInt4 As Integer
        Dim MaxIndex As Integer = 0
        Dim Temp1 As String = "", Temp2 As String = "", Temp3 As String = ""

        Input(1, ReadInt4)
        Select Case ReadInt4
            Case 14 'Hec14DesignResultsDataTable 
                ' Sub-code 14 carries a zero-based row index and the text of column 1 of that
                ' results row, in the order the writer's loop emits them.
                Input(1, ReadInt)

                Input(1, ReadData)
                modHEC14RiprapBasinDesign.AddToResultsGridOnFileOpen(ReadInt, ReadData)
            Case 3 'txtInletInvertElevation.Text
                Input(1, ReadData)
                frmHEC14RiprapBasinDesign1.txtInletInvertElevation.Text = ReadData
            Case 4
                Input(1, ReadData)
                frmHEC14RiprapBasinDesign1.txtOutletInvertElevation.Text = ReadData
            Case 5 'txtCulvertBarrelLength.Text 
                Input(1, ReadData)
                frmHEC14RiprapBasinDesign1.txtCulvertBarrelLength.Text = ReadData
            ' No control receives sub-code 6, but its field is still read so the stream stays
            ' aligned for any file that contains it.
            Case 6 'no longer used, value is read and skipped
                Input(1, ReadData)
            ' The three integers are the cmboCulvertType, cmboInletType and
            ' cmboEVTAZOStandardSizes selections as the writer saved them. Each is SelectedIndex
            ' plus 1, so 0 means that combo had nothing selected.
            Case 7 'SetCulvertInletSize(ReadInt, ReadInt2, ReadInt3)
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadInt3)
                frmHEC14RiprapBasinDesign1.SetCulvertInletSize(ReadInt, ReadInt2, ReadInt3)
            Case 8 'txtManningN.Text 
                Input(1, ReadData)
                frmHEC14RiprapBasinDesign1.txtManningN.Text = " " & ReadData
            Case 9 'txtKe.Text 
                Input(1, ReadData)
                frmHEC14RiprapBasinDesign1.txtKe.Text = " " & ReadData
            Case 10
                Input(1, ReadInt2)
                Input(1, ReadData)
                ' Index 0 to 4 maps to txtSize1 to txtSize5. Any other index matches no case, and
                ' its text is dropped after being read.
                Select Case ReadInt2
                    Case 0
                        frmHEC14RiprapBasinDesign1.txtSize1.Text = ReadData.Trim
                    Case 1
                        frmHEC14RiprapBasinDesign1.txtSize2.Text = ReadData.Trim
                    Case 2
                        frmHEC14RiprapBasinDesign1.txtSize3.Text = ReadData.Trim
                    Case 3
                        frmHEC14RiprapBasinDesign1.txtSize4.Text = ReadData.Trim
                    Case 4
                        frmHEC14RiprapBasinDesign1.txtSize5.Text = ReadData.Trim
                End Select
            Case 11 'cmboNumberOfBarrels.SelectedIndex = X
                Input(1, ReadInt)
                ' Worked example: with three barrel choices MaxIndex is 2, so a saved index from 0
                ' to 2 is applied. A saved 3, or the -1 written when nothing was selected, is
                ' ignored. The index has already been read, so Exit Sub leaves the stream aligned.
                MaxIndex = frmHEC14RiprapBasinDesign1.cmboNumberOfBarrels.Items.Count - 1
                If MaxIndex < 0 OrElse ReadInt < 0 OrElse ReadInt > MaxIndex Then Exit Sub

                frmHEC14RiprapBasinDesign1.cmboNumberOfBarrels.SelectedIndex = ReadInt
            Case 12 'radbtnEnterBarrelSize.Checked = True
                Input(1, ReadInt)
                ' Only the value 1 checks the radio button. A 0 leaves the choice the form reset
                ' gave, because nothing here unchecks it.
                If ReadInt <> 1 Then Exit Sub

                frmHEC14RiprapBasinDesign1.radbtnEnterBarrelSize.Checked = True
            Case 13
                ' On this form sub-code 13 carries three values: design Q, tailwater depth and the
                ' calculated riprap size label. The plunge basin's sub-code 13 carries two. The
                ' count here must stay in step with the writer.
                Input(1, Temp1)
                Input(1, Temp2)
                Input(1, Temp3)
                frmHEC14RiprapBasinDesign1.txtDesignQ.Text = Temp1.Trim
                frmHEC14RiprapBasinDesign1.txtTailwaterDepth.Text = Temp2.Trim
                frmHEC14RiprapBasinDesign1.lblCalculatedRiprapSize.Text = Temp3.Trim
            Case 15
                Input(1, Temp1)
                frmHEC14RiprapBasinDesign1.lblRecommendedRiprapSizeClass.Text = Temp1.Trim
            Case 16
                Input(1, Temp1)
                frmHEC14RiprapBasinDesign1.lblApproachCalculatedRiprapThickness.Text = Temp1
            Case 17
                Input(1, Temp1)
                frmHEC14RiprapBasinDesign1.lblApproachRecommendedRiprapThickness.Text = Temp1
            Case 21
                Input(1, Temp1)
                frmHEC14RiprapBasinDesign1.lblBasinCalculatedRiprapThickness.Text = Temp1
            Case 22
                Input(1, Temp1)
                frmHEC14RiprapBasinDesign1.lblBasinRecommendedRiprapThickness.Text = Temp1
            Case 23
                Input(1, Temp1)
                frmHEC14RiprapBasinDesign1.lblMinimumWidthAtInlet.Text = Temp1.Trim

        End Select
L0:


    End Sub

    ''' <summary>
    ''' Uses the same record scheme as RdHec14RipRap for the plunge basin form, with its own
    ''' sub-codes. Sub-code 13 holds two values, and 15 to 25, 30 and 31 fill result labels. Every
    ''' value is trimmed before display. A sub-code with no case leaves its value field unread, so
    ''' the open loop then skips it, which is why writer and reader must list the same codes.
    ''' </summary>
    Public Sub RdNEPlungeBasin()
        Dim ReadData As String = ""
        Dim ReadInt As Integer, ReadInt2 As Integer, ReadInt3 As Integer, ReadInt4 As Integer
        Dim MaxIndex As Integer
        Dim Temp1 As String = "", Temp2 As String = ""

        Input(1, ReadInt4)
        Select Case ReadInt4
            Case 3 'txtInletInvertElevation.Text
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.txtInletInvertElevation.Text = ReadData.Trim
            Case 4
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.txtOutletInvertElevation.Text = ReadData.Trim
            Case 5 'txtCulvertBarrelLength.Text 
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.txtCulvertBarrelLength.Text = ReadData.Trim
            Case 7 'SetCulvertInletSize(ReadInt, ReadInt2, ReadInt3)

                ' Same three combo selections as the HEC14 record, each written as SelectedIndex
                ' plus 1.
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadInt3)
                frmNEPlungeBasinDesign1.SetCulvertInletSize(ReadInt, ReadInt2, ReadInt3)
            Case 8 'txtManningN.Text 
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.txtManningN.Text = ReadData.Trim
            Case 9 'txtKe.Text 
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.txtKe.Text = ReadData.Trim
            Case 10
                Input(1, ReadInt2)
                Input(1, ReadData)
                Select Case ReadInt2
                    Case 0
                        frmNEPlungeBasinDesign1.txtSize1.Text = ReadData.Trim
                    Case 1
                        frmNEPlungeBasinDesign1.txtSize2.Text = ReadData.Trim
                    Case 2
                        frmNEPlungeBasinDesign1.txtSize3.Text = ReadData.Trim
                    Case 3
                        frmNEPlungeBasinDesign1.txtSize4.Text = ReadData.Trim
                    Case 4
                        frmNEPlungeBasinDesign1.txtSize5.Text = ReadData.Trim
                End Select
            Case 11 'cmboNumberOfBarrels.SelectedIndex = X
                Input(1, ReadInt)
                MaxIndex = frmNEPlungeBasinDesign1.cmboNumberOfBarrels.Items.Count - 1
                ' Out-of-range indexes, including the -1 of an empty selection, are ignored after
                ' being read, as in the HEC14 reader.
                If MaxIndex < 0 OrElse ReadInt < 0 OrElse ReadInt > MaxIndex Then Exit Sub

                frmNEPlungeBasinDesign1.cmboNumberOfBarrels.SelectedIndex = ReadInt
            Case 12 'radbtnEnterBarrelSize.Checked = True
                Input(1, ReadInt)
                If ReadInt <> 1 Then Exit Sub

                frmNEPlungeBasinDesign1.radbtnEnterBarrelSize.Checked = True
            Case 13
                ' Design Q comes first, then tailwater depth, in the order WrtNEPlungeBasin writes
                ' them.
                Input(1, Temp1)
                Input(1, Temp2)
                frmNEPlungeBasinDesign1.txtDesignQ.Text = Temp1.Trim
                frmNEPlungeBasinDesign1.txtTailwaterDepth.Text = Temp2.Trim
            Case 15
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblEquivalentPipeDiameter.Text = ReadData.Trim
            Case 16
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblDesignPipeDiameter.Text = ReadData.Trim
            Case 17
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblRiprapSize.Text = ReadData.Trim
            Case 18
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblRiprapThickness.Text = ReadData.Trim
            Case 19
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblExitVelocity.Text = ReadData.Trim
            Case 20
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblRiprapClass.Text = ReadData.Trim
            Case 21
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblADim.Text = ReadData.Trim
            Case 22
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblCDim.Text = ReadData.Trim
            Case 23
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblEDim.Text = ReadData.Trim

            Case 24
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblTDim.Text = ReadData.Trim
            Case 25
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblFDim.Text = ReadData.Trim
            Case 30
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblTotalLength.Text = ReadData.Trim
            Case 31
                Input(1, ReadData)
                frmNEPlungeBasinDesign1.lblWDim.Text = ReadData.Trim
        End Select

L0:


    End Sub
    ''' <summary>
    ''' Reads one General Design record. Sub-codes 1 and 2 rebuild the design Q tailwater table and
    ''' the results grid one cell at a time. Sub-codes 3 to 6, 8 and 9 fill text boxes, and 10 to 12
    ''' restore the size boxes and selections. Sub-code 7 restores culvert type, inlet type and
    ''' size, and decodes the size differently when OlderThanVersion4 is set.
    ''' </summary>
    Public Sub RdGeneralDesignInfo()
        ' The results grid's HeadwaterElevation column index is looked up by name on every call.
        ' It is passed along with each sub-code 2 cell, matching the writer, which sets the colour
        ' flag only in that column.
        Dim ReadHeadwaterElev As Integer = frmGeneralDesign1.dgvGeneralCulvertResults.Columns("HeadwaterElevation").Index
        Dim InputData As String = ""
        Dim ReadInt As Integer, ReadInt2 As Integer, ReadInt3 As Integer, ReadInt4 As Integer

        Dim MaxIndex As Integer
        Dim BoxCulvertDataRow As EVTAZOStandardBoxCulvertDataRow
        Dim NewBoxID As Integer


        Input(1, ReadInt4)
        Select Case ReadInt4
            Case 1 'DesignQTailwaterDataTable
                ' The fields are the 1-based row number, the column index and the text. Column 0
                ' holds CHECKED or NOTCHECKED for the Use column instead of a value.
                Input(1, ReadInt)
                Input(1, ReadInt2)

                Input(1, InputData)
                AddItemToDesignQTableFromFileOpen(ReadInt, ReadInt2, InputData)

            Case 2 'results grid

                ' Row number, column index, cell text, then a flag. The flag is 1 only for a
                ' HeadwaterElevation cell that was shown in red when saved.
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, InputData)
                Input(1, ReadInt3)

                AddItemToResultTableFromFileOpen(ReadInt, ReadInt2, InputData, ReadInt3, ReadHeadwaterElev)

            Case 3 'txtInletInvertElevation
                Input(1, InputData)
                frmGeneralDesign1.txtInletInvertElevation.Text = InputData.Trim
            Case 4 'txtOutletInvertElevation.Text 
                Input(1, InputData)
                frmGeneralDesign1.txtOutletInvertElevation.Text = InputData.Trim
            Case 5 'txtCulvertBarrelLength.Text
                Input(1, InputData)
                frmGeneralDesign1.txtCulvertBarrelLength.Text = InputData.Trim
            Case 6 'txtAllowableHeadwaterElevation.Text 
                Input(1, InputData)
                frmGeneralDesign1.txtAllowableHeadwaterElevation.Text = InputData.Trim
            Case 7 'SetCulvertInletSize(ReadInt, ReadInt2, ReadInt3)
                Input(1, ReadInt)
                Input(1, ReadInt2)
                ' In older files the third value is always an ID. For culvert type 1 it is an ID
                ' in BoxCulvertDataV3, so it is translated to the BoxCulvertDataV4 ID with the
                ' same width, height and barrel count.
                If OlderThanVersion4 Then
                    Input(1, ReadInt3) 'modReinforcedConcreteBox.BoxCulvertDataV3 index
                    ' Worked case: a type 1 record whose V3 row has width W, height H and B
                    ' barrels becomes the V4 ID that matches W, H and B. If either lookup returns
                    ' -1, the V3 number is passed on unchanged.
                    If ReadInt = 1 Then
                        BoxCulvertDataRow = New EVTAZOStandardBoxCulvertDataRow
                        BoxCulvertDataV3.GetDataRowForIDNum(ReadInt3, BoxCulvertDataRow)
                        If BoxCulvertDataRow.IDNum > -1 Then
                            NewBoxID = BoxCulvertDataV4.FindIDNumForWidthHeightBarrels(BoxCulvertDataRow.WidthFt, BoxCulvertDataRow.HeightFt, BoxCulvertDataRow.Barrels)
                            If NewBoxID > -1 Then
                                ReadInt3 = NewBoxID
                            End If
                        End If
                    End If
                Else
                    ' Newer files store a box culvert by width, height and barrel count instead of
                    ' an ID. So sub-code 7 has five fields for type 1 and three for any other
                    ' type, and both layouts must agree with WrtGeneralDesignInfo.
                    If ReadInt = 1 Then
                        Dim BoxHeightDouble As Double, BoxWidthDouble As Double, BoxBarrelsInt As Integer
                        Input(1, BoxWidthDouble)
                        Input(1, BoxHeightDouble)
                        Input(1, BoxBarrelsInt)
                        NewBoxID = BoxCulvertDataV4.FindIDNumForWidthHeightBarrels(BoxWidthDouble, BoxHeightDouble, BoxBarrelsInt)
                        If NewBoxID > -1 Then
                            ReadInt3 = NewBoxID
                        Else
                            ReadInt3 = 1 'Not going to find it... Compromise
                        End If
                    Else
                        Input(1, ReadInt3)
                    End If
                End If

                ' ReadInt and ReadInt2 are the SelectedIndex-plus-1 values the writer stored, and
                ' they reach SetCulvertInletSize unchanged.
                frmGeneralDesign1.SetCulvertInletSize(ReadInt, ReadInt2, ReadInt3)
            Case 8 'txtManningN.Text 
                Input(1, InputData)
                frmGeneralDesign1.txtManningN.Text = InputData.Trim
            Case 9 'txtKe.Text
                Input(1, InputData)
                frmGeneralDesign1.txtKe.Text = InputData.Trim
            Case 10
                Input(1, ReadInt)
                Input(1, InputData)
                Select Case ReadInt
                    Case 0
                        frmGeneralDesign1.txtSize1.Text = InputData.Trim
                    Case 1
                        frmGeneralDesign1.txtSize2.Text = InputData.Trim
                    Case 2
                        frmGeneralDesign1.txtSize3.Text = InputData.Trim
                    Case 3
                        frmGeneralDesign1.txtSize4.Text = InputData.Trim
                    Case 4
                        frmGeneralDesign1.txtSize5.Text = InputData.Trim
                End Select
            Case 11 'cmboNumberOfBarrels.SelectedIndex = X
                Input(1, ReadInt)
                MaxIndex = frmGeneralDesign1.cmboNumberOfBarrels.Items.Count - 1
                ' Same bounds rule as the other readers: an index outside the combo's items,
                ' including -1, is read and ignored.
                If MaxIndex >= 0 AndAlso ReadInt >= 0 AndAlso ReadInt <= MaxIndex Then
                    frmGeneralDesign1.cmboNumberOfBarrels.SelectedIndex = ReadInt
                End If
            Case 12 'radbtnEnterBarrelSize.Checked = True
                Input(1, ReadInt)
                ' Only 1 checks the button; 0 leaves the reset state in place.
                If ReadInt = 1 Then frmGeneralDesign1.radbtnEnterBarrelSize.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Reads one Drop Inlet record. Codes 20 and above are the seven input text boxes, at position
    ''' code minus 20. Codes 1 to 9 are grid cells, labels, selections and options.
    ''' </summary>
    Public Sub RdDropInletInfo()
        Dim ReadInt As Integer, X As Integer, Index As Integer
        Dim InputData As String = ""

        Input(1, ReadInt)
        ' Worked example: code 23 gives Index 3 and fills txtBarrelLength. The second Select below
        ' has no case of 20 or above, so a text-box record is handled only by this block.
        If ReadInt >= 20 Then
            Index = ReadInt - 20
            Input(1, InputData)
            Select Case Index
                Case 0 'txtDesignQ.Text
                    frmDropInletDesign1.txtDesignQ.Text = InputData.Trim

                Case 1 'txtAllowableHeadwaterElevation.Text 
                    frmDropInletDesign1.txtAllowableHeadwaterElevation.Text = InputData.Trim
                Case 2 'txtWeirElevation.Text
                    frmDropInletDesign1.txtWeirElevation.Text = InputData.Trim
                Case 3 'txtBarrelLength.Text
                    frmDropInletDesign1.txtBarrelLength.Text = InputData.Trim
                Case 4 'txtBarrelOutletElevation.Text
                    frmDropInletDesign1.txtBarrelOutletElevation.Text = InputData.Trim
                Case 5 'txtTailwaterDepth.Text
                    frmDropInletDesign1.txtTailwaterDepth.Text = InputData.Trim
                Case 6 'txtBarrelInletElevation.Text
                    frmDropInletDesign1.txtBarrelInletElevation.Text = InputData.Trim
            End Select
        End If

        ' In cases 1 to 3, ReadInt is reused for the row number, so the sub-code is gone after the
        ' first Input in those cases.
        Select Case ReadInt
            ' Cases 1 to 3 each read a row, a column and text, then hand them to the loader for
            ' the barrel or weir grid that the code names.
            Case 1 'box barrels
                Input(1, ReadInt)
                Input(1, X)
                Input(1, InputData)
                AddItemToRCBoxBarrelsFromFileOpen(ReadInt, X, InputData)
            Case 2 'pipe barrels
                Input(1, ReadInt)
                Input(1, X)
                Input(1, InputData)
                AddItemToRCPipeBarrelsFromFileOpen(ReadInt, X, InputData)
            Case 3 'weir calculations
                Input(1, ReadInt)
                Input(1, X)
                Input(1, InputData)
                AddItemToWeirCalcsFromFileOpen(ReadInt, X, InputData)

            Case 4 'lblMinimumAllowableWeirLength.Text
                Input(1, InputData)
                frmDropInletDesign1.lblMinimumAllowableWeirLength.Text = InputData.Trim

            Case 5 'computation option radio buttons
                Input(1, ReadInt) 'radio button index
                ' Values 0, 1 and 2 are the ones WrtDropInletInfo derives from the three radio
                ' buttons. Any other value leaves the form's choice alone.
                Select Case ReadInt
                    Case 0
                        frmDropInletDesign1.radbtnComputeMinimumWeirLengths.Checked = True
                    Case 1
                        frmDropInletDesign1.radbtnComputeMinimumWeirWidths.Checked = True
                    Case 2
                        frmDropInletDesign1.radbtnComputeHeadwaterElevation.Checked = True
                End Select
            Case 6 'selected designs
                ' The two integers are passed on as read; SetSelectedDesignsFromFileOpen decides
                ' what they select.
                Input(1, ReadInt)
                Input(1, X)
                modDropInletDesign.SetSelectedDesignsFromFileOpen(ReadInt, X)
            Case 7 'selected weir
                Input(1, ReadInt)
                SetSelectedWeirFromFileOpen(ReadInt)

            Case 8 'chkIncludeMultipleBarrels.Checked
                Input(1, ReadInt)
                ' Both 1 and 0 are applied here, so the saved state always replaces the reset
                ' state.
                If ReadInt = 1 Then
                    frmDropInletDesign1.chkIncludeMultipleBarrels.Checked = True
                Else
                    frmDropInletDesign1.chkIncludeMultipleBarrels.Checked = False
                End If
            Case 9 'lblBarrelWeirLength.Text
                Input(1, InputData)
                frmDropInletDesign1.lblBarrelWeirLength.Text = InputData.Trim
        End Select

L9:
    End Sub

    ''' <summary>
    ''' Reads one Tapered Inlet record. Codes 1 to 3 fill the automatic Q and head boxes with text
    ''' the writer already trimmed. Code 4 loads one results cell, code 5 restores the selected row,
    ''' and code 6 sets the multiple-barrels check box.
    ''' </summary>
    Public Sub RdTaperInletInfo()
        Dim ReadData As String = ""
        Dim ReadInt As Integer, ReadInt2 As Integer, ReadInt3 As Integer

        Input(1, ReadInt3)
        Select Case ReadInt3
            Case 1 'txtQAuto.Text 
                Input(1, ReadData)
                frmTaperedInletDesign1.txtQAuto.Text = ReadData
            Case 2 'txtHMaxAuto.Text 
                Input(1, ReadData)
                frmTaperedInletDesign1.txtHMaxAuto.Text = ReadData
            Case 3 'txtHMinAuto.Text 
                Input(1, ReadData)
                frmTaperedInletDesign1.txtHMinAuto.Text = ReadData
            Case 4 'design results row item
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                ' A blank cell is still read, keeping the stream aligned, but it is not passed to
                ' the loader.
                If ReadData.Trim <> "" Then
                    AddItemToTaperInletDesignFromFileOpen(ReadInt, ReadInt2, ReadData)
                End If
            Case 5 'selected row
                Input(1, ReadInt)
                'selects the row and calls the selection changed handling
                modTaperedInletDesign.SetSelectedDesignRowOnFileOpen(ReadInt)
            Case 6 'chkIncludeMultipleBarrels.Checked
                Input(1, ReadInt)
                If ReadInt = 1 Then
                    frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked = True
                Else
                    frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked = False
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Every scour hole record carries two integers before its text. The first picks the label set:
    ''' 0 for the plain controls, 1 for the controls with a 1 suffix. The second is read only to
    ''' keep alignment, since WrtNEScourHoleInfo always writes 1 there. All three fields are read
    ''' before any Exit Sub, so a rejected record never shifts the stream.
    ''' </summary>
    Public Sub RdNEScourHoleInfo()

        Dim ReadData As String = ""
        Dim ReadInt As Integer, ReadInt2 As Integer, ReadInt3 As Integer
        Dim Index As Integer

        Input(1, ReadInt3)
        Select Case ReadInt3
            Case 4
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                ' Codes 4, 5 and 10 exist only for set 0. A record with any other first index is
                ' read and dropped.
                If ReadInt <> 0 Then Exit Sub
                frmNEScourHoleDesign1.txtDesignQ.Text = ReadData.Trim
            Case 5
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt <> 0 Then Exit Sub
                frmNEScourHoleDesign1.txtTailWaterDepth.Text = ReadData.Trim
            Case 10
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt <> 0 Then Exit Sub
                frmNEScourHoleDesign1.txtNEScourHoleCulvertDiam.Text = ReadData.Trim
            Case 11 'ADim
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                ' Worked example: sub-code 11 with first index 0 goes to lblADim, with 1 goes to
                ' lblADim1, and with 2 is dropped. Sub-codes 13 to 19 follow the same rule for
                ' their label pairs.
                If ReadInt < 0 OrElse ReadInt > 1 Then
                    Exit Sub
                End If
                Index = ReadInt
                Select Case Index
                    Case 0 'ADim
                        frmNEScourHoleDesign1.lblADim.Text = ReadData.Trim

                    Case 1 'ADim1
                        frmNEScourHoleDesign1.lblADim1.Text = ReadData.Trim

                End Select

            Case 13 'CDim
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt < 0 OrElse ReadInt > 1 Then
                    Exit Sub
                End If
                Index = ReadInt
                Select Case Index
                    Case 0 'CDim
                        frmNEScourHoleDesign1.lblCDim.Text = ReadData.Trim
                    Case 1 'CDim1
                        frmNEScourHoleDesign1.lblCDim1.Text = ReadData.Trim
                End Select
            Case 14 'EDim
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt < 0 OrElse ReadInt > 1 Then
                    Exit Sub
                End If
                Index = ReadInt
                Select Case Index
                    Case 0 'EDim
                        frmNEScourHoleDesign1.lblEDim.Text = ReadData.Trim
                    Case 1 'EDim1
                        frmNEScourHoleDesign1.lblEDim1.Text = ReadData.Trim
                End Select
            Case 15 'FDim
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt < 0 OrElse ReadInt > 1 Then
                    Exit Sub
                End If
                Index = ReadInt
                Select Case Index
                    Case 0 'FDim
                        frmNEScourHoleDesign1.lblFDim.Text = ReadData.Trim
                    Case 1 'FDim1
                        frmNEScourHoleDesign1.lblFDim1.Text = ReadData.Trim
                End Select
            Case 16 'lblD50Calc.Text
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt < 0 OrElse ReadInt > 1 Then
                    Exit Sub
                End If
                Index = ReadInt
                Select Case Index
                    Case 0 'lblD50Calc.Text
                        frmNEScourHoleDesign1.lblD50Calc.Text = ReadData.Trim
                    Case 1 'lblD50Calc1.Text
                        frmNEScourHoleDesign1.lblD50Calc1.Text = ReadData.Trim
                End Select
            Case 17 'lblThicknessCalc.Text
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt < 0 OrElse ReadInt > 1 Then
                    Exit Sub
                End If
                Index = ReadInt
                Select Case Index
                    Case 0 'lblThicknessCalc.Text
                        frmNEScourHoleDesign1.lblThicknessCalc.Text = ReadData.Trim
                    Case 1 'lblThicknessCalc1.Text
                        frmNEScourHoleDesign1.lblThicknessCalc1.Text = ReadData.Trim
                End Select
            Case 18 'lblD50Recommend.Text
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt < 0 OrElse ReadInt > 1 Then
                    Exit Sub
                End If
                Index = ReadInt
                Select Case Index
                    Case 0 'lblD50Recommend.Text
                        frmNEScourHoleDesign1.lblD50Recommend.Text = ReadData.Trim
                    Case 1 'lblD50Recommend1.Text
                        frmNEScourHoleDesign1.lblD50Recommend1.Text = ReadData.Trim
                End Select
            Case 19 'Recommended thickness
                Input(1, ReadInt)
                Input(1, ReadInt2)
                Input(1, ReadData)
                If ReadInt < 0 OrElse ReadInt > 1 Then
                    Exit Sub
                End If
                Index = ReadInt
                Select Case Index
                    Case 0
                        frmNEScourHoleDesign1.lblThicknessRecommend.Text = ReadData.Trim
                    Case 1
                        frmNEScourHoleDesign1.lblThicknessRecommend1.Text = ReadData.Trim
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Reads one standard design record. Codes 1 to 3 and 27 fill text boxes. Codes 4 to 7, 11 and
    ''' 12 each load one cell of their own design grid from a row, a column and text. Code 8 can
    ''' only turn the multiple-barrels box on. Code 10 passes two integers to
    ''' SetSelectedDesignsFromFileOpen.
    ''' </summary>
    Public Sub RdEVTAZOStandardDesignInfo()
        Dim ReadInput As String = ""
        Dim ReadInt1 As Integer, ReadInt2 As Integer, ReadInt3 As Integer

        'See SaveTheData Sub for definitive list of variables stored for this form

        Input(1, ReadInt3)
        Select Case ReadInt3
            Case 1 'txtTotalQ.Text 
                Input(1, ReadInput)
                frmNORNETIAStandardDesigns1.txtTotalQ.Text = ReadInput.Trim
            Case 2 'txtHMax.Text 
                Input(1, ReadInput)
                frmNORNETIAStandardDesigns1.txtHMax.Text = ReadInput.Trim
            Case 3 'txtHMin.Text 
                Input(1, ReadInput)
                ' Unlike the other boxes, this value is shown without trimming; the writer already
                ' trimmed it.
                frmNORNETIAStandardDesigns1.txtHMin.Text = ReadInput
            Case 4 'concrete pipe
                ' Each design grid has its own code and loader, so the code alone decides which
                ' grid receives the cell.
                Input(1, ReadInt1)
                Input(1, ReadInt2)
                Input(1, ReadInput)
                AddItemToNORNETIAStandardConcretePipeDesignFromFileOpen(ReadInt1, ReadInt2, ReadInput)
            Case 5 'corrugated metal pipe
                Input(1, ReadInt1)
                Input(1, ReadInt2)
                Input(1, ReadInput)
                AddItemToNORNETIAStandardCorrugatedMetalPipeDesignFromFileOpen(ReadInt1, ReadInt2, ReadInput)
            Case 6 ' do boxes
                Input(1, ReadInt1)
                Input(1, ReadInt2)
                Input(1, ReadInput)
                AddItemToNORNETIAStandardConcreteBoxDesignFromFileOpen(ReadInt1, ReadInt2, ReadInput)
            Case 7 'concrete pipe arch
                Input(1, ReadInt1)
                Input(1, ReadInt2)
                Input(1, ReadInput)
                AddItemToNORNETIAStandardConcretePipeArchDesignFromFileOpen(ReadInt1, ReadInt2, ReadInput)
            Case 11 'add steel pipe arch
                Input(1, ReadInt1)
                Input(1, ReadInt2)
                Input(1, ReadInput)
                AddItemToNORNETIAStandardSteelPipeArchDesignFromFileOpen(ReadInt1, ReadInt2, ReadInput)
            Case 12 'add steel pipe arch 2
                Input(1, ReadInt1)
                Input(1, ReadInt2)
                Input(1, ReadInput)
                AddItemToNORNETIAStandardSteelPipeArch2DesignFromFileOpen(ReadInt1, ReadInt2, ReadInput)
            Case 8 'chkIncludeMultipleBarrels.Checked
                Input(1, ReadInt1)
                ' A 0 leaves the box as the reset left it, because only 1 is acted on.
                If ReadInt1 = 1 Then frmNORNETIAStandardDesigns1.chkIncludeMultipleBarrels.Checked = True
            Case 10
                Input(1, ReadInt1)
                Input(1, ReadInt2)
                modNORNETIAStandardDesign.SetSelectedDesignsFromFileOpen(ReadInt1, ReadInt2)
            Case 27
                Input(1, ReadInput)
                frmNORNETIAStandardDesigns1.txtInletInvertElev.Text = ReadInput.Trim

        End Select

    End Sub


    ''' <summary>
    ''' Writes the whole project to file number 1 and closes it; the caller must have opened the
    ''' file for output. Header lines come first, then each form's records under its own tag. The
    ''' reader dispatches on tags, so section order does not decide which handler runs. Within a
    ''' section, though, the number of fields written per sub-code is what the reader expects.
    ''' </summary>
    Public Sub SaveTheDataToAFile(ByVal TheFileName As String)
        Dim OutputData As String = ""
        HaveOpenFile = True 'used to indicate whether we already have a file 
        'open or not for "File Open" subroutine 
        FullFileName = TheFileName

        'Sample Output Header
        'IOWACULVERTHYDRAULICSSOFTWAREIDOTCHS
        'ENGLISHUNITS
        'VERSION
        '4.0

        OutputData = "IOWACULVERTHYDRAULICSSOFTWAREIDOTCHS"

        ' WriteLine writes its arguments as comma-separated fields, puts strings in double quotes
        ' and ends the line. The reader's Input calls split on those commas and line ends.
        WriteLine(1, OutputData)
        OutputData = "ENGLISHUNITS"
        WriteLine(1, OutputData)
        OutputData = "VERSION"
        ' VERSION and 4.0 are written as two fields on one line.
        WriteLine(1, OutputData, "4.0")

        ' Each call appends one section. All of them use file number 1 and rely on it staying open
        ' until the FileClose below.
        WriteSiteIdentification()
        WriteZallerelRunoffChartInfo()
        WriteTailWaterCrossSectionInfo()
        WriteTailwaterRatingCurveInfo()
        WriteTailwaterQDepthInfo()
        WrtEVTAZOStandardDesignInfo()
        WrtTaperInletInfo()
        WrtDropInletInfo()
        WrtGeneralDesignInfo()
        WrtNEScourHoleInfo()
        WrtNEPlungeBasin()
        WrtHec14RipRap()
        WrtDesignQTable()
        WrtDesignQTableMethod()
        FileClose(1)
    End Sub

    ''' <summary>
    ''' The record is left out when the text is blank, so RdDesignQTableMethod is never called for
    ''' an empty method.
    ''' </summary>
    Public Sub WrtDesignQTableMethod()
        Dim OutputData As String = ""
        OutputData = frmDesignQTable1.txtDesignQTableMethod.Text.Trim
        If OutputData <> "" Then
            Dim TempString As String = ""
            ' WriteLine puts strings in double quotes, so each text value in this module goes
            ' through ReplaceQuotes before it is written.
            TempString = ReplaceQuotes(OutputData)
            WriteLine(1, "DESIGNQTABLEMETHOD11262013", TempString)
        End If
    End Sub
    ''' <summary>
    ''' Writes one record per row, with its return period and Q, and leaves out fully blank rows. If
    ''' no row has any value, nothing is written, and reopening leaves the design Q table as the
    ''' reset made it.
    ''' </summary>
    Public Sub WrtDesignQTable()
        'DesignQTableDT
        If DesignQTableDT.Rows.Count >= 1 Then
            Dim Temp1 As String = "", Temp2 As String = ""
            For Each row As DataRow In DesignQTableDT.Rows
                Temp1 = row.Item("ReturnPeriod").ToString.Trim
                Temp2 = row.Item("Q").ToString.Trim
                If Temp1 <> "" Or Temp2 <> "" Then
                    WriteLine(1, "DESIGNQTABLE11262013", Temp1, Temp2)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Writes the HEC14 form as records under the HEC14RIPRAP857982 tag. Each record holds a
    ''' sub-code and the fields RdHec14RipRap reads for it. Results rows come first, one record
    ''' each, then selections, text boxes and result labels.
    ''' </summary>
    Public Sub WrtHec14RipRap()
        Dim OutputData As String = ""
        Dim ArrayData As String()
        Dim ForceMainSize As Integer, InletOpt As Integer, StandSize As Integer
        Dim ShapeIndex As Integer
        Dim x As Integer

        Dim Max1stIndex As Integer = Hec14DesignResultsDataTable.Rows.Count - 1
        For x = 0 To Max1stIndex
            ' Only column 1 of each results row is saved, with its zero-based row index. Appending
            ' an empty string turns the cell object into text.
            OutputData = Hec14DesignResultsDataTable.Rows(x).Item(1) & ""

            WriteLine(1, "HEC14RIPRAP857982", 14, x, OutputData)
        Next x
        ' Each value is SelectedIndex plus 1, so no selection is saved as 0 and the first item as
        ' 1.
        ForceMainSize = frmHEC14RiprapBasinDesign1.cmboCulvertType.SelectedIndex + 1
        InletOpt = frmHEC14RiprapBasinDesign1.cmboInletType.SelectedIndex + 1
        StandSize = frmHEC14RiprapBasinDesign1.cmboEVTAZOStandardSizes.SelectedIndex + 1
        WriteLine(1, "HEC14RIPRAP857982", 7, ForceMainSize, InletOpt, StandSize)

        OutputData = Trim(frmHEC14RiprapBasinDesign1.txtManningN.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 8, OutputData)

        OutputData = Trim(frmHEC14RiprapBasinDesign1.txtKe.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 9, OutputData)

        ' Only non-blank size boxes are written, each with its zero-based position, so a file may
        ' hold fewer than five sub-code 10 records.
        Max1stIndex = 4 'txtSize1 To txtSize5
        For x = 0 To Max1stIndex
            Select Case x
                Case 0
                    OutputData = frmHEC14RiprapBasinDesign1.txtSize1.Text
                Case 1
                    OutputData = frmHEC14RiprapBasinDesign1.txtSize2.Text
                Case 2
                    OutputData = frmHEC14RiprapBasinDesign1.txtSize3.Text
                Case 3
                    OutputData = frmHEC14RiprapBasinDesign1.txtSize4.Text
                Case 4
                    OutputData = frmHEC14RiprapBasinDesign1.txtSize5.Text
            End Select
            If OutputData <> "" Then
                OutputData = ReplaceQuotes(OutputData)
                WriteLine(1, "HEC14RIPRAP857982", 10, x, OutputData)
            End If
        Next x

        ' The raw SelectedIndex is saved, so -1 can appear; the reader ignores any out-of-range
        ' value.
        ShapeIndex = frmHEC14RiprapBasinDesign1.cmboNumberOfBarrels.SelectedIndex
        WriteLine(1, "HEC14RIPRAP857982", 11, ShapeIndex)

        ShapeIndex = 0
        ' Written as 1 or 0; the reader acts only on 1.
        If frmHEC14RiprapBasinDesign1.radbtnEnterBarrelSize.Checked Then ShapeIndex = 1
        WriteLine(1, "HEC14RIPRAP857982", 12, ShapeIndex)
        OutputData = Trim(frmHEC14RiprapBasinDesign1.txtInletInvertElevation.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 3, OutputData)
        OutputData = Trim(frmHEC14RiprapBasinDesign1.txtOutletInvertElevation.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 4, OutputData)
        OutputData = Trim(frmHEC14RiprapBasinDesign1.txtCulvertBarrelLength.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 5, OutputData)

        ' Three slots, one for each value sub-code 13 carries on this form.
        ReDim ArrayData(2)


        'Control file
        ArrayData(0) = Trim(frmHEC14RiprapBasinDesign1.txtDesignQ.Text)
        ArrayData(0) = ReplaceQuotes(ArrayData(0))
        ArrayData(1) = Trim(frmHEC14RiprapBasinDesign1.txtTailwaterDepth.Text)
        ArrayData(1) = ReplaceQuotes(ArrayData(1))
        ArrayData(2) = Trim(frmHEC14RiprapBasinDesign1.lblCalculatedRiprapSize.Text)
        ArrayData(2) = ReplaceQuotes(ArrayData(2))
        WriteLine(1, "HEC14RIPRAP857982", 13, ArrayData(0), ArrayData(1), ArrayData(2))
        OutputData = Trim(frmHEC14RiprapBasinDesign1.lblRecommendedRiprapSizeClass.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 15, OutputData)
        OutputData = Trim(frmHEC14RiprapBasinDesign1.lblApproachCalculatedRiprapThickness.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 16, OutputData)
        OutputData = Trim(frmHEC14RiprapBasinDesign1.lblApproachRecommendedRiprapThickness.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 17, OutputData)

        OutputData = Trim(frmHEC14RiprapBasinDesign1.lblBasinCalculatedRiprapThickness.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 21, OutputData)
        OutputData = Trim(frmHEC14RiprapBasinDesign1.lblBasinRecommendedRiprapThickness.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 22, OutputData)

        OutputData = Trim(frmHEC14RiprapBasinDesign1.lblMinimumWidthAtInlet.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "HEC14RIPRAP857982", 23, OutputData)

    End Sub
    ''' <summary>
    ''' Writes the plunge basin form in the same layout as WrtHec14RipRap, but with no results
    ''' table. It writes all five size boxes even when blank, and its sub-code 13 has two values.
    ''' </summary>
    Public Sub WrtNEPlungeBasin()
        Dim OutputData As String = ""
        Dim ArrayData As String()
        Dim ForceMainSize As Integer, InletOpt As Integer, StandSize As Integer
        Dim ShapeIndex As Integer

        ForceMainSize = frmNEPlungeBasinDesign1.cmboCulvertType.SelectedIndex + 1
        InletOpt = frmNEPlungeBasinDesign1.cmboInletType.SelectedIndex + 1
        StandSize = frmNEPlungeBasinDesign1.cmboEVTAZOStandardSizes.SelectedIndex + 1
        WriteLine(1, "NEPLUNGEBASIN847363", 7, ForceMainSize, InletOpt, StandSize)

        OutputData = Trim(frmNEPlungeBasinDesign1.txtManningN.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 8, OutputData)

        OutputData = Trim(frmNEPlungeBasinDesign1.txtKe.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 9, OutputData)
        OutputData = frmNEPlungeBasinDesign1.txtSize1.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 10, 0, OutputData)
        OutputData = frmNEPlungeBasinDesign1.txtSize2.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 10, 1, OutputData)
        OutputData = frmNEPlungeBasinDesign1.txtSize3.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 10, 2, OutputData)
        OutputData = frmNEPlungeBasinDesign1.txtSize4.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 10, 3, OutputData)
        OutputData = frmNEPlungeBasinDesign1.txtSize5.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 10, 4, OutputData)

        ShapeIndex = frmNEPlungeBasinDesign1.cmboNumberOfBarrels.SelectedIndex
        WriteLine(1, "NEPLUNGEBASIN847363", 11, ShapeIndex)
        ShapeIndex = 0
        If frmNEPlungeBasinDesign1.radbtnEnterBarrelSize.Checked Then ShapeIndex = 1
        WriteLine(1, "NEPLUNGEBASIN847363", 12, ShapeIndex)
        OutputData = Trim(frmNEPlungeBasinDesign1.txtInletInvertElevation.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 3, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.txtOutletInvertElevation.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 4, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.txtCulvertBarrelLength.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 5, OutputData)

        ' Only two of the three slots are used, matching RdNEPlungeBasin's two reads for sub-code
        ' 13.
        ReDim ArrayData(2)


        'Control file
        ArrayData(0) = Trim(frmNEPlungeBasinDesign1.txtDesignQ.Text)
        ArrayData(0) = ReplaceQuotes(ArrayData(0))
        ArrayData(1) = Trim(frmNEPlungeBasinDesign1.txtTailwaterDepth.Text)
        ArrayData(1) = ReplaceQuotes(ArrayData(1))
        WriteLine(1, "NEPLUNGEBASIN847363", 13, ArrayData(0), ArrayData(1))
        OutputData = Trim(frmNEPlungeBasinDesign1.lblEquivalentPipeDiameter.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 15, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblDesignPipeDiameter.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 16, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblRiprapSize.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 17, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblRiprapThickness.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 18, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblExitVelocity.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 19, OutputData)
        ' The riprap class label is trimmed but written without ReplaceQuotes.
        OutputData = frmNEPlungeBasinDesign1.lblRiprapClass.Text.Trim
        WriteLine(1, "NEPLUNGEBASIN847363", 20, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblADim.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 21, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblCDim.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 22, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblEDim.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 23, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblTDim.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 24, OutputData)
        OutputData = Trim(frmNEPlungeBasinDesign1.lblFDim.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 25, OutputData)

        OutputData = Trim(frmNEPlungeBasinDesign1.lblTotalLength.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 30, OutputData)

        OutputData = Trim(frmNEPlungeBasinDesign1.lblWDim.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "NEPLUNGEBASIN847363", 31, OutputData)
    End Sub
    ''' <summary>
    ''' Writes the General Design form in this order. First every cell of DesignQTailwaterDT, then
    ''' every cell of the results grid with a red-headwater flag. Text boxes and selections follow,
    ''' and box culvert sizes are written by dimensions.
    ''' </summary>
    Public Sub WrtGeneralDesignInfo()
        frmGeneralDesign1.txtAllowableHeadwaterElevation.Focus()


        Dim OutputData As String = ""
        Dim OutputData2 As Integer
        Dim Max1stIndex As Integer, Max2ndIndex As Integer, X1 As Integer, Y1 As Integer, ImportantCol As Integer
        ' Rows are numbered from 1 in the file, while columns keep their zero-based index.
        Max1stIndex = DesignQTailwaterDT.Rows.Count - 1
        Max2ndIndex = DesignQTailwaterDT.Columns.Count - 1
        'Counter, Key Index 1st Item Value, Zero based data grid column, data

        For X1 = 0 To Max1stIndex
            With DesignQTailwaterDT.Rows(X1)
                ' Column 0 is the Use column. It is written as CHECKED or NOTCHECKED instead of
                ' its value, and the inner loop starts at column 1.
                If .Item("Use") Then
                    WriteLine(1, "GENERALDESIGNINFO271829", 1, X1 + 1, 0, "CHECKED")
                Else
                    WriteLine(1, "GENERALDESIGNINFO271829", 1, X1 + 1, 0, "NOTCHECKED")
                End If
                For Y1 = 1 To Max2ndIndex
                    OutputData = .Item(Y1).ToString
                    OutputData = ReplaceQuotes(OutputData)
                    WriteLine(1, "GENERALDESIGNINFO271829", 1, X1 + 1, Y1, OutputData)
                Next
            End With
        Next X1

        ' Worked example: a two-row grid with five columns writes ten sub-code 2 records. Row 1's
        ' HeadwaterElevation cell carries flag 1 if its forecolor is red; every other record
        ' carries 0.
        If frmGeneralDesign1.dgvGeneralCulvertResults.Rows.Count > 0 Then
            Max1stIndex = frmGeneralDesign1.dgvGeneralCulvertResults.Rows.Count - 1

            Max2ndIndex = frmGeneralDesign1.dgvGeneralCulvertResults.Columns.Count - 1
            ' The column is found by name, so the flag follows HeadwaterElevation wherever that
            ' column sits in the grid.
            ImportantCol = frmGeneralDesign1.dgvGeneralCulvertResults.Columns("HeadwaterElevation").Index
            For X1 = 0 To Max1stIndex
                With frmGeneralDesign1.dgvGeneralCulvertResults.Rows(X1)
                    For Y1 = 0 To Max2ndIndex
                        OutputData = .Cells(Y1).Value.ToString.Trim
                        OutputData2 = 0
                        ' Only the HeadwaterElevation column's red colour is kept in the file;
                        ' colours in other columns are not saved.
                        If Y1 = ImportantCol AndAlso .Cells(Y1).Style.ForeColor = Color.Red Then OutputData2 = 1
                        OutputData = ReplaceQuotes(OutputData)
                        WriteLine(1, "GENERALDESIGNINFO271829", 2, X1 + 1, Y1, OutputData, OutputData2)
                    Next
                End With
            Next X1
        End If

        OutputData = Trim(frmGeneralDesign1.txtInletInvertElevation.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 3, OutputData)
        OutputData = Trim(frmGeneralDesign1.txtOutletInvertElevation.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 4, OutputData)
        OutputData = Trim(frmGeneralDesign1.txtCulvertBarrelLength.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 5, OutputData)
        OutputData = Trim(frmGeneralDesign1.txtAllowableHeadwaterElevation.Text)
        OutputData = ReplaceQuotes(OutputData) 'txtAllowableHeadwaterElevation.Text 
        WriteLine(1, "GENERALDESIGNINFO271829", 6, OutputData)
        Dim CulvertTypeIndex As Integer, InletTypeIndex As Integer, StandardSizesIndex As Integer
        CulvertTypeIndex = frmGeneralDesign1.cmboCulvertType.SelectedIndex + 1
        InletTypeIndex = frmGeneralDesign1.cmboInletType.SelectedIndex + 1
        StandardSizesIndex = frmGeneralDesign1.cmboEVTAZOStandardSizes.SelectedIndex + 1
        ' Box culverts (type 1, which is combo index 0) are saved by width, height and barrel
        ' count, so reopening finds the BoxCulvertDataV4 row by dimensions. Every other type saves
        ' the standard-size selection plus 1.
        If CulvertTypeIndex = 1 Then
            Dim BoxCulvertRow As New EVTAZOStandardBoxCulvertDataRow
            BoxCulvertDataV4.GetDataRowForIDNum(StandardSizesIndex, BoxCulvertRow)
            If BoxCulvertRow.IDNum > -1 Then
                Dim WidthFt As Double, HeightFt As Double, Barrels As Integer
                WidthFt = BoxCulvertRow.WidthFt
                HeightFt = BoxCulvertRow.HeightFt
                Barrels = BoxCulvertRow.Barrels

                WriteLine(1, "GENERALDESIGNINFO271829", 7, CulvertTypeIndex, InletTypeIndex, WidthFt, HeightFt, Barrels)
            Else
                WriteLine(1, "GENERALDESIGNINFO271829", 7, CulvertTypeIndex, InletTypeIndex, BoxCulvertRow.WidthFt, BoxCulvertRow.HeightFt, BoxCulvertRow.Barrels)
            End If
        End If
        ' The type is tested twice so that exactly one sub-code 7 record is written: either from
        ' the box branch above or from this line.
        If CulvertTypeIndex <> 1 Then WriteLine(1, "GENERALDESIGNINFO271829", 7, CulvertTypeIndex, InletTypeIndex, StandardSizesIndex)

        OutputData = Trim(frmGeneralDesign1.txtManningN.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 8, OutputData)
        OutputData = Trim(frmGeneralDesign1.txtKe.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 9, OutputData)
        OutputData = frmGeneralDesign1.txtSize1.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 10, 0, OutputData)
        OutputData = frmGeneralDesign1.txtSize2.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 10, 1, OutputData)
        OutputData = frmGeneralDesign1.txtSize3.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 10, 2, OutputData)
        OutputData = frmGeneralDesign1.txtSize4.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 10, 3, OutputData)
        OutputData = frmGeneralDesign1.txtSize5.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "GENERALDESIGNINFO271829", 10, 4, OutputData)
        ' Max1stIndex is reused here just to hold the barrel selection, then the radio flag.
        Max1stIndex = frmGeneralDesign1.cmboNumberOfBarrels.SelectedIndex
        WriteLine(1, "GENERALDESIGNINFO271829", 11, Max1stIndex)

        Max1stIndex = 0
        If frmGeneralDesign1.radbtnEnterBarrelSize.Checked Then Max1stIndex = 1
        WriteLine(1, "GENERALDESIGNINFO271829", 12, Max1stIndex)

    End Sub

    ''' <summary>
    ''' Writes the Drop Inlet form. The seven input boxes go under codes 20 to 26. Two labels
    ''' follow, then the multiple-barrels flag, then the barrel and weir sections through their own
    ''' routines. The computation option comes last.
    ''' </summary>
    Public Sub WrtDropInletInfo()
        Dim OutputData As String = ""
        Dim OutputData2 As Integer
        Dim Index As Integer, Index1 As Integer

        OutputData = frmDropInletDesign1.txtDesignQ.Text.Trim
        Index1 = 0
        ' Each code is 20 plus the box's position, which RdDropInletInfo reverses by subtracting
        ' 20. Design Q, at position 0, is saved as 20.
        Index = 20 + Index1
        WriteLine(1, "DROPINLETDESIGNINFO837321", Index, OutputData)

        OutputData = frmDropInletDesign1.txtAllowableHeadwaterElevation.Text.Trim
        Index1 = 1
        Index = 20 + Index1
        WriteLine(1, "DROPINLETDESIGNINFO837321", Index, OutputData)

        OutputData = frmDropInletDesign1.txtWeirElevation.Text.Trim
        Index1 = 2
        Index = 20 + Index1
        WriteLine(1, "DROPINLETDESIGNINFO837321", Index, OutputData)

        OutputData = frmDropInletDesign1.txtBarrelLength.Text.Trim
        Index1 = 3
        Index = 20 + Index1
        WriteLine(1, "DROPINLETDESIGNINFO837321", Index, OutputData)

        OutputData = frmDropInletDesign1.txtBarrelOutletElevation.Text.Trim
        Index1 = 4
        Index = 20 + Index1
        WriteLine(1, "DROPINLETDESIGNINFO837321", Index, OutputData)

        OutputData = frmDropInletDesign1.txtTailwaterDepth.Text.Trim
        Index1 = 5
        Index = 20 + Index1
        WriteLine(1, "DROPINLETDESIGNINFO837321", Index, OutputData)

        OutputData = frmDropInletDesign1.txtBarrelInletElevation.Text.Trim
        Index1 = 6
        Index = 20 + Index1
        WriteLine(1, "DROPINLETDESIGNINFO837321", Index, OutputData)

        OutputData = frmDropInletDesign1.lblMinimumAllowableWeirLength.Text.Trim
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "DROPINLETDESIGNINFO837321", 4, OutputData)

        OutputData = frmDropInletDesign1.lblBarrelWeirLength.Text.Trim
        WriteLine(1, "DROPINLETDESIGNINFO837321", 9, OutputData)

        OutputData2 = 0
        If frmDropInletDesign1.chkIncludeMultipleBarrels.Checked Then OutputData2 = 1
        ' Written as 1 or 0; RdDropInletInfo applies both values.
        WriteLine(1, "DROPINLETDESIGNINFO837321", 8, OutputData2)

        SaveBarrelDesignsToAFile()

        SaveWeirCalculationsToAFile()

        ' The option starts at 0, then 2 and 1 overwrite it as the checks run. So only the minimum
        ' weir lengths button, or no checked button at all, gives 0.
        OutputData2 = 0
        If frmDropInletDesign1.radbtnComputeHeadwaterElevation.Checked Then OutputData2 = 2


        If frmDropInletDesign1.radbtnComputeMinimumWeirWidths.Checked Then OutputData2 = 1

        WriteLine(1, "DROPINLETDESIGNINFO837321", 5, OutputData2)

    End Sub

    ''' <summary>
    ''' Writes the three automatic input boxes as codes 1 to 3. The results follow through
    ''' SaveTaperedInletDesignResultsToAFile, then the multiple-barrels flag as code 6.
    ''' </summary>
    Public Sub WrtTaperInletInfo()
        Dim OutputData As String = ""
        Dim OutputData2 As Integer = 0

        OutputData = Trim(frmTaperedInletDesign1.txtQAuto.Text.Trim)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "TAPEREDINLETDESIGNINFO98384", 1, OutputData)

        OutputData = Trim(frmTaperedInletDesign1.txtHMaxAuto.Text.Trim)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "TAPEREDINLETDESIGNINFO98384", 2, OutputData)

        OutputData = Trim(frmTaperedInletDesign1.txtHMinAuto.Text.Trim)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "TAPEREDINLETDESIGNINFO98384", 3, OutputData)

        SaveTaperedInletDesignResultsToAFile()

        OutputData2 = 0
        If frmTaperedInletDesign1.chkIncludeMultipleBarrels.Checked Then OutputData2 = 1
        ' Written as 1 or 0; RdTaperInletInfo applies both values.
        WriteLine(1, "TAPEREDINLETDESIGNINFO98384", 6, OutputData2)

    End Sub

    ''' <summary>
    ''' Each record is written as code, set index, the constant 1, and text. Set 0 holds the three
    ''' inputs and the plain labels; set 1 holds the labels with a 1 suffix. Codes 4, 5 and 10 are
    ''' written only for set 0, the only set RdNEScourHoleInfo accepts for them.
    ''' </summary>
    Public Sub WrtNEScourHoleInfo()
        Dim TempData As String = ""

        Dim Index1 As Integer
        Dim Index2 As Integer

        'Input data
        Index1 = 1
        Index2 = 0
        TempData = frmNEScourHoleDesign1.txtDesignQ.Text.Trim
        If TempData Is Nothing Then TempData = ""
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 4, Index2, Index1, TempData)

        TempData = frmNEScourHoleDesign1.txtTailWaterDepth.Text.Trim
        If TempData Is Nothing Then TempData = ""
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 5, Index2, Index1, TempData)

        TempData = frmNEScourHoleDesign1.txtNEScourHoleCulvertDiam.Text.Trim
        If TempData Is Nothing Then TempData = ""
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 10, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblADim.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 11, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblCDim.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 13, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblEDim.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 14, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblFDim.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 15, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblD50Calc.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 16, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblThicknessCalc.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 17, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblD50Recommend.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 18, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblThicknessRecommend.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 19, Index2, Index1, TempData)

        ' With Index2 set to 1, the labels below go to the 1-suffixed controls on reopen.
        Index2 = 1
        TempData = frmNEScourHoleDesign1.lblADim1.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 11, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblCDim1.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 13, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblEDim1.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 14, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblFDim1.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 15, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblD50Calc1.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 16, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblThicknessCalc1.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 17, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblD50Recommend1.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 18, Index2, Index1, TempData)
        TempData = frmNEScourHoleDesign1.lblThicknessRecommend1.Text.Trim
        TempData = ReplaceQuotes(TempData)
        WriteLine(1, "NESCOURHOLEINFO620", 19, Index2, Index1, TempData)
    End Sub

    ''' <summary>
    ''' Writes the standard design inputs as codes 1, 2, 3 and 27, and the multiple-barrels flag as
    ''' 8. The flag is written as 1 or 0, though the reader acts only on 1. Each design grid is then
    ''' handed to its own save routine.
    ''' </summary>
    Public Sub WrtEVTAZOStandardDesignInfo()
        Dim OutputData As String = ""
        OutputData = Trim(frmNORNETIAStandardDesigns1.txtTotalQ.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 1, OutputData.Trim)

        OutputData = Trim(frmNORNETIAStandardDesigns1.txtHMax.Text)
        OutputData = ReplaceQuotes(OutputData.Trim)
        WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 2, OutputData.Trim)

        OutputData = Trim(frmNORNETIAStandardDesigns1.txtHMin.Text)
        OutputData = ReplaceQuotes(OutputData.Trim)
        WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 3, OutputData.Trim)

        OutputData = Trim(frmNORNETIAStandardDesigns1.txtInletInvertElev.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 27, OutputData.Trim)


        Dim Index As Integer
        Index = 0
        If frmNORNETIAStandardDesigns1.chkIncludeMultipleBarrels.Checked Then Index = 1
        WriteLine(1, "IDOTSTANDARDDESIGNINFO2379", 8, Index)

        SaveTheNORNETIAStandardConcretePipeDesignsToAFile()
        SaveTheNORNETIAStandardCorrugatedMetalPipeDesignsToAFile()
        SaveTheNORNETIAStandardConcretePipeArchDesignsToAFile()
        SaveTheNORNETIAStandardSteelPipeArchDesignsToAFile()
        SaveTheNORNETIAStandardConcreteBoxDesignsToAFile()
        SaveTheNORNETIAStandardSteelPipeArch2DesignsToAFile()
    End Sub

#Region "Writing to control file from sub forms"
    ''' <summary>
    ''' Writes the step size under code 2. Then it writes one code 3 record per TWRatingCurveDT row:
    ''' the 1-based row number followed by six values from the Temp array.
    ''' </summary>
    Public Sub WriteTailwaterRatingCurveInfo()
        Dim OutputData As String = ""
        OutputData = Trim(frmTailWaterRatingCurve1.txtTWRatingCurveStepSize.Text.Trim)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "TAILWATERRATINGCURVEINFO43582", 2, OutputData)

        Dim X2 As Integer, Y As Integer
        ' Temp has six slots, indexes 0 to 5, matching the six values written per row.
        Dim Temp(5) As String, Max1stIndex As Integer, Max2ndIndex As Integer
        Max1stIndex = TWRatingCurveDT.Rows.Count - 1
        Max2ndIndex = TWRatingCurveDT.Columns.Count - 1
        For X2 = 0 To Max1stIndex
            For Y = 0 To Max2ndIndex
                Temp(Y) = TWRatingCurveDT.Rows(X2).Item(Y).ToString.Trim
                Temp(Y) = ReplaceQuotes(Temp(Y))
            Next
            WriteLine(1, "TAILWATERRATINGCURVEINFO43582", 3, X2 + 1, Temp(0), Temp(1), Temp(2), Temp(3), Temp(4), Temp(5))
        Next X2

    End Sub

    ''' <summary>
    ''' Code 1 holds the chosen input mode: 0, 1 or 2 by radio button, and 0 when none is checked; a
    ''' later checked button overrides an earlier one. Code 2 records hold one non-blank cell each,
    ''' as 1-based row, zero-based column and text, so blank cells are simply absent from the file.
    ''' </summary>
    Public Sub WriteTailwaterQDepthInfo()

        Dim idx As Integer

        If frmTailwaterQDepth1.RaBtnGivenQ.Checked Then idx = 0
        If frmTailwaterQDepth1.radbtnGivenDepth.Checked Then idx = 1
        If frmTailwaterQDepth1.radbtnGivenElevation.Checked Then idx = 2
        WriteLine(1, "TWQDEPTHINFO34853", 1, idx)

        Dim X As Integer, Y As Integer, TempStr As String
        Dim Max1stIndex As Integer, Max2ndIndex As Integer

        Max1stIndex = TWQDepthDT.Rows.Count - 1
        Max2ndIndex = TWQDepthDT.Columns.Count - 1
        For X = 0 To Max1stIndex
            For Y = 0 To Max2ndIndex
                TempStr = TWQDepthDT.Rows(X).Item(Y).ToString.Trim
                If TempStr <> "" Then
                    TempStr = ReplaceQuotes(TempStr)
                    WriteLine(1, "TWQDEPTHINFO34853", 2, X + 1, Y, TempStr)
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Code 1 records hold station, elevation and Manning n for each row that has at least one of
    ''' them. Codes 2 to 4 hold the left and right overbank stations and the channel slope.
    ''' </summary>
    Public Sub WriteTailWaterCrossSectionInfo()

        Dim X As Integer, Y As Integer, Station As String, Elevation As String, ManningN As String
        Dim Max1stIndex As Integer

        Max1stIndex = TWDataTable.Rows.Count - 1
        For X = 0 To Max1stIndex
            Station = TWDataTable.Rows(X).Item("Station").ToString.Trim
            Elevation = TWDataTable.Rows(X).Item("Elevation").ToString.Trim
            ManningN = TWDataTable.Rows(X).Item("ManningN").ToString.Trim
            If Station <> "" Or Elevation <> "" Or ManningN <> "" Then
                Station = ReplaceQuotes(Station)
                Elevation = ReplaceQuotes(Elevation)
                ManningN = ReplaceQuotes(ManningN)
                ' The row number comes from the table position, so skipped rows leave gaps: rows
                ' 1, 2 and 4 are written when row 3 is blank.
                WriteLine(1, "TAILWATERCROSSSECTIONINFO432078", 1, X + 1, Station, Elevation, ManningN)
            End If
        Next

        Station = Trim(frmTailwaterXSection1.txtLeftOverBankStation.Text.Trim)
        Station = ReplaceQuotes(Station)
        WriteLine(1, "TAILWATERCROSSSECTIONINFO432078", 2, Station)

        Station = Trim(frmTailwaterXSection1.txtRightOverBankStation.Text.Trim)
        Station = ReplaceQuotes(Station)
        WriteLine(1, "TAILWATERCROSSSECTIONINFO432078", 3, Station)

        Station = Trim(frmTailwaterXSection1.txtChannelSlope.Text.Trim)
        Station = ReplaceQuotes(Station)
        WriteLine(1, "TAILWATERCROSSSECTIONINFO432078", 4, Station)
    End Sub
    ''' <summary>
    ''' Codes 1 to 7 hold the drainage area, the specify flag, the land use and slope indexes, the
    ''' description, the user value and the chart Q label. Code 8 repeats once per
    ''' ZallerelRunoffChartDT row, with its 1-based number and Q value.
    ''' </summary>
    Public Sub WriteZallerelRunoffChartInfo()
        Dim TempStr1 As String = "", idx As Integer
        Dim Max1stIndex As Integer

        TempStr1 = Trim(frmZallerelRunoffChart1.txtDrainageAreaAcres.Text.Trim)
        TempStr1 = ReplaceQuotes(TempStr1)
        WriteLine(1, "IOWARUNOFFCHARTINFO328457", 1, TempStr1)
        idx = 0
        If frmZallerelRunoffChart1.radbtnSpecify.Checked Then idx = 1
        WriteLine(1, "IOWARUNOFFCHARTINFO328457", 2, idx)
        ' These combo indexes are saved raw, not plus 1, so -1 means no selection.
        idx = frmZallerelRunoffChart1.cmboIRCLandUse.SelectedIndex
        WriteLine(1, "IOWARUNOFFCHARTINFO328457", 3, idx)
        idx = frmZallerelRunoffChart1.cmboIRCSlope.SelectedIndex
        WriteLine(1, "IOWARUNOFFCHARTINFO328457", 4, idx)
        TempStr1 = Trim(frmZallerelRunoffChart1.txtDescription.Text.Trim)
        TempStr1 = ReplaceQuotes(TempStr1)
        WriteLine(1, "IOWARUNOFFCHARTINFO328457", 5, TempStr1)
        TempStr1 = Trim(frmZallerelRunoffChart1.txtUserLF.Text.Trim)
        TempStr1 = ReplaceQuotes(TempStr1)
        WriteLine(1, "IOWARUNOFFCHARTINFO328457", 6, TempStr1)

        TempStr1 = Trim(frmZallerelRunoffChart1.lblChartQ.Text.Trim)
        TempStr1 = ReplaceQuotes(TempStr1)
        WriteLine(1, "IOWARUNOFFCHARTINFO328457", 7, TempStr1)

        Max1stIndex = ZallerelRunoffChartDT.Rows.Count - 1
        Dim X As Integer
        For X = 0 To Max1stIndex
            ' The Q value is written untrimmed, exactly as it sits in the table.
            TempStr1 = ZallerelRunoffChartDT.Rows(X).Item("Q").ToString
            TempStr1 = ReplaceQuotes(TempStr1)
            WriteLine(1, "IOWARUNOFFCHARTINFO328457", 8, X + 1, TempStr1)
        Next

    End Sub

    ''' <summary>
    ''' Writes the eight site identification boxes as codes 1 to 8, the numbers
    ''' ReadSiteIdentificationDataFromFile2 maps back.
    ''' </summary>
    Public Sub WriteSiteIdentification()
        Dim OutputData As String = ""
        OutputData = Trim(frmSiteIdentification1.txtFileNumber.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "SITEIDINFO7438579", 1, OutputData)

        OutputData = Trim(frmSiteIdentification1.txtDesignNumber.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "SITEIDINFO7438579", 2, OutputData)

        OutputData = Trim(frmSiteIdentification1.txtCounty.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "SITEIDINFO7438579", 3, OutputData)

        OutputData = Trim(frmSiteIdentification1.txtProject.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "SITEIDINFO7438579", 4, OutputData)

        OutputData = Trim(frmSiteIdentification1.txtProjectNumber.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "SITEIDINFO7438579", 5, OutputData)

        OutputData = Trim(frmSiteIdentification1.txtStructureLocation.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "SITEIDINFO7438579", 6, OutputData)

        OutputData = Trim(frmSiteIdentification1.txtStream.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "SITEIDINFO7438579", 7, OutputData)

        OutputData = Trim(frmSiteIdentification1.txtDesigner.Text)
        OutputData = ReplaceQuotes(OutputData)
        WriteLine(1, "SITEIDINFO7438579", 8, OutputData)
    End Sub

#End Region
    ''' <summary>
    ''' Returns every form and shared table to its starting state. It runs at the start of each
    ''' open, so cell-by-cell loading, and check boxes the readers can only turn on, start from a
    ''' known state.
    ''' </summary>
    Public Sub ResetProjectOnFileOpenOrFileNew()
        ResetTailwaterXSectionForm()

        frmTailwaterXSection1.HasPlotDone = False

        frmTailWaterRatingCurve1.HasPlotDone = False

        ClearTailWaterRatingCurveForm()

        ResetTailWaterQDepthForm()
        modZallerelRunOffChart.ResetFormOnFileOpen()

        ResetDesignQTableOnFileOpenOrFileNew()

        ResetTheSiteIdentificationForm()
        ResetNORNETIAStandardDesignFormOnFileOpenOrFileNew()
        ResetNEScourHoleDesignFormOnFileOpenOrFileNew()
        ResetTaperInletFormAtFileNewOrFileOpen()
        ResetDropInletFormAtFileNewOrFileOpen()
        ResetGeneralDesignFormAtFileNewOrFileOpen()
        ResetNEPlungBasinDesignFormOnFileOpenOrFileNew()
        ResetHEC14RiprapBasinDesignFormOnFileOpenOrFileNew()
    End Sub
    ''' <summary>
    ''' Reads a code and one text value. Codes 1 to 8 fill the site identification boxes; any other
    ''' code is read and ignored. On Error jumps to L0 on any read failure, so a short record leaves
    ''' the remaining boxes untouched and the open carries on.
    ''' </summary>
    Public Sub ReadSiteIdentificationDataFromFile2()
        'This subroutine reads one site identification item from the file
        Dim Input1 As String, Input4 As Integer
        On Error GoTo L0
        Input4 = 0
        Input1 = ""
        Input(1, Input4)
        Input(1, Input1)
        Select Case Input4
            Case 1
                ' Values are placed as read, without trimming; the writer already trimmed them.
                frmSiteIdentification1.txtFileNumber.Text = Input1
            Case 2
                frmSiteIdentification1.txtDesignNumber.Text = Input1
            Case 3

                frmSiteIdentification1.txtCounty.Text = Input1
            Case 4

                frmSiteIdentification1.txtProject.Text = Input1
            Case 5

                frmSiteIdentification1.txtProjectNumber.Text = Input1
            Case 6

                frmSiteIdentification1.txtStructureLocation.Text = Input1
            Case 7

                frmSiteIdentification1.txtStream.Text = Input1
            Case 8

                frmSiteIdentification1.txtDesigner.Text = Input1
        End Select
L0:
    End Sub
End Module
