' Keeps the design flow table, which pairs return periods in years with a flow, holds both as text
' and shows them in a grid. At startup the table is created, bound and seeded with eight standard
' return periods and empty flows; a file new or open clears it and seeds it again. Clipboard text
' and blank rows are inserted at a chosen position through PasteRowIntoDesignQDataTable.
Option Compare Text

Module modDesignQTable
    ''' <summary>
    ''' Both columns are strings, so any text, including non-numeric text, is kept exactly as
    ''' entered and is never parsed here.
    ''' </summary>
    Public DesignQTableDT As DataTable
    Sub RunAtStartUp()
        CreateDesignQTableDataTable()
        LinkDesignQTableToFormGrid()
        LoadDesignQTableWithStandardReturnPeriods()
    End Sub

    Public Sub CreateDesignQTableDataTable()
        DesignQTableDT = New DataTable("DesignQTable")
        Dim newcolumn As New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "ReturnPeriod"
            .Caption = "Return Period" & vbCrLf & "(Years)"
            .DataType = System.Type.GetType("System.String")
            .DefaultValue = ""
        End With
        DesignQTableDT.Columns.Add(newcolumn)
        newcolumn = New DataColumn
        With newcolumn
            .AllowDBNull = True
            .ColumnName = "Q"
            .Caption = "Design Q" & vbCrLf & "(ft^3/s)"
            .DataType = System.Type.GetType("System.String")
            .DefaultValue = ""
        End With
        DesignQTableDT.Columns.Add(newcolumn)
    End Sub

    Sub LinkDesignQTableToFormGrid()
        ' Mono's DataGridView throws in CalculateColumnCellWidth when it binds an AllCells grid
        ' that shows the new-row line (here, and again when its handle is made), so the table is
        ' bound and the handle made with autosize off.
        frmDesignQTable1.dgDesignQTable.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        frmDesignQTable1.dgDesignQTable.DataSource = DesignQTableDT
        Dim gridHandle As IntPtr = frmDesignQTable1.dgDesignQTable.Handle
        frmDesignQTable1.dgDesignQTable.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Headers take the table captions, which put a line break between the name and the units.
        ' Sorting is turned off so the row order stays the order of insertion.
        For mcol As Integer = 0 To DesignQTableDT.Columns.Count - 1
            frmDesignQTable1.dgDesignQTable.Columns(mcol).HeaderText = DesignQTableDT.Columns(mcol).Caption
            frmDesignQTable1.dgDesignQTable.Columns(mcol).SortMode = DataGridViewColumnSortMode.NotSortable
            frmDesignQTable1.dgDesignQTable.Columns(mcol).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            frmDesignQTable1.dgDesignQTable.Columns(mcol).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
        Next
    End Sub

    ''' <summary>
    ''' Clears the method text and all rows, including pasted ones, then restores the eight default
    ''' return periods with empty flows.
    ''' </summary>
    Sub ResetDesignQTableOnFileOpenOrFileNew()
        frmDesignQTable1.txtDesignQTableMethod.Text = ""
        DesignQTableDT.Rows.Clear()
        LoadDesignQTableWithStandardReturnPeriods()
    End Sub
    ''' <summary>
    ''' The Q column is left at its empty default in every seeded row.
    ''' </summary>
    Sub LoadDesignQTableWithStandardReturnPeriods()
        Dim newrow As DataRow
        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = "2"
        DesignQTableDT.Rows.Add(newrow)

        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = "5"
        DesignQTableDT.Rows.Add(newrow)
        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = "10"
        DesignQTableDT.Rows.Add(newrow)
        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = "25"
        DesignQTableDT.Rows.Add(newrow)
        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = "50"
        DesignQTableDT.Rows.Add(newrow)
        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = "100"
        DesignQTableDT.Rows.Add(newrow)
        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = "200"
        DesignQTableDT.Rows.Add(newrow)
        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = "500"
        DesignQTableDT.Rows.Add(newrow)

    End Sub

    ''' <summary>
    ''' rownum is a 0-based insertion position, and the rows already at or after it shift down by
    ''' one.
    ''' </summary>
    Sub PasteRowIntoDesignQDataTable(ByVal tmpt1 As String, ByVal tmpt2 As String, ByVal rownum As Integer)
        Dim newrow As DataRow
        newrow = DesignQTableDT.NewRow
        newrow("ReturnPeriod") = tmpt1
        newrow("Q") = tmpt2
        DesignQTableDT.Rows.InsertAt(newrow, rownum)
    End Sub

    ''' <summary>
    ''' Each clipboard line becomes one row, inserted in order from startRowNum. For example,
    ''' "10,250" and then "25,400" pasted at row 2 become rows 2 and 3 and push the old row 2 down
    ''' to row 4.
    ''' </summary>
    Sub PasteClipBoardIntoDesignQDataTable(ByVal startRowNum As Integer)
        Dim tmpt As String = ""
        Dim rowpart() As String
        Dim piece() As String
        Dim tmpt1, tmpt2 As String
        Dim ilastrow As Integer
        ilastrow = startRowNum
        If Clipboard.ContainsText(TextDataFormat.Text) = True Then
            tmpt = Clipboard.GetText(TextDataFormat.Text)
            If tmpt.Trim <> String.Empty Then
                tmpt = tmpt.Trim
                ReDim rowpart(0)
                rowpart(0) = tmpt

                ' Lines are split on carriage returns only. A following line feed stays at the
                ' start of the next piece and is removed by the Trim below. Text without any CR is
                ' taken as one line.
                If InStr(tmpt, vbCr) <> 0 Then rowpart = Split(tmpt, vbCr)
                Dim pieceslength As Integer
                Dim irow As Integer
                Dim tmpstring As String = ""
                tmpt1 = ""
                tmpt2 = ""
                ilastrow = startRowNum
                If rowpart.Length >= 1 Then
                    For irow = 0 To rowpart.Length - 1
                        rowpart(irow) = rowpart(irow).Trim
                        If rowpart(irow) <> "" Then
                            ' A comma anywhere in the line makes it the separator. Otherwise
                            ' Split() breaks on each whitespace character, so "10  250" with two
                            ' spaces yields an empty second piece and Q becomes empty.
                            If InStr(rowpart(irow), ",") <> 0 Then
                                piece = rowpart(irow).Split(","c)
                            Else
                                piece = rowpart(irow).Split()
                            End If
                            pieceslength = piece.Length
                            tmpstring = ""
                            If pieceslength > 0 Then
                                'pieces can only have two values.
                                If pieceslength > 2 Then pieceslength = 2
                                tmpt1 = piece(0).Trim
                                If tmpt1 Is Nothing Then tmpt1 = ""
                                tmpstring = ""
                                If pieceslength > 1 Then tmpstring = piece(1).Trim
                                If tmpstring Is Nothing Then tmpstring = ""
                                tmpt2 = tmpstring
                                ' ilastrow advances only for non-blank lines, so blank clipboard
                                ' lines leave no gap in the table.
                                Call PasteRowIntoDesignQDataTable(tmpt1, tmpt2, ilastrow)
                                ilastrow += 1
                            End If
                        End If
                    Next
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts NumRows rows with both fields empty at startRowNum and the positions after it. A
    ''' count of zero or less inserts nothing.
    ''' </summary>
    Sub InsertEmptyRowsIntoDesignQDataTable(ByVal startRowNum As Integer, ByVal NumRows As Integer)
        Dim tmpt As String = ""
        Dim ilastrow As Integer
        ilastrow = startRowNum
        For i As Integer = 0 To NumRows - 1
            Dim tmptt As String = ""
            tmpt = ""
            Call PasteRowIntoDesignQDataTable(tmptt, tmpt, ilastrow)
            ilastrow += 1
        Next
    End Sub
End Module
