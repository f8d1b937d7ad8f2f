' Hosts the design Q grid with a right-click menu for copy, paste and row insertion. The menu
' handler dispatches on the item text to methods that find the topmost selected row and pass it to
' modDesignQTable. Row insertion takes two steps: TryInsertBlankRows stores the start row and
' shows frmInsertRows, and InsertBlankRows later uses that stored row, so it depends on an earlier
' TryInsertBlankRows call. Option Compare Text makes the menu-text and control-name tests
' case-insensitive.
Option Compare Text
Public Class frmDesignQTable
    ''' <summary>
    ''' Built in New and attached to the grid; its SourceControl tells the handler which control was
    ''' right-clicked.
    ''' </summary>
    Private GridPopUpContextMenuStrip As ContextMenuStrip
    ''' <summary>
    ''' Set only by TryInsertBlankRows and kept between calls; it is 0 before any insert is
    ''' attempted.
    ''' </summary>
    Private InsertRowsStartRow As Integer

    Private Sub frmDesignQTable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close only hides the form, so the same instance and its grid are kept for the next
        ' showing.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The printer dialog is shared, so the print target must be set before it is shown.
        frmSelectPrinter1.WhichToPrint = WhatToPrint.DesignQTable
        frmSelectPrinter1.ShowDialog()

    End Sub

    Private Sub frmDesignQTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = 10
        Me.Top = 10
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GridPopUpContextMenuStrip = New ContextMenuStrip
        GridPopUpContextMenuStrip.Items.Add("Copy")
        GridPopUpContextMenuStrip.Items.Add("Paste")
        GridPopUpContextMenuStrip.Items.Add("Insert Rows")
        AddHandler GridPopUpContextMenuStrip.ItemClicked, AddressOf GridPopUpContextMenuStrip_ItemClicked
        Me.dgDesignQTable.ContextMenuStrip = GridPopUpContextMenuStrip

    End Sub

    Private Sub GridPopUpContextMenuStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Dim MenuItemClicked As String
        Dim ControlClickedOnName As String

        MenuItemClicked = ""
        MenuItemClicked = e.ClickedItem.Text

        ControlClickedOnName = ""
        ' SourceControl is the control that opened the menu; an error occurs here if no control is
        ' recorded.
        ControlClickedOnName = GridPopUpContextMenuStrip.SourceControl.Name.ToString

        If MenuItemClicked = "Paste" Then
            Me.PasteFromClipBoard()
        ElseIf MenuItemClicked = "Insert Rows" Then
            Me.TryInsertBlankRows()
        ElseIf MenuItemClicked = "Copy" Then
            ' Copy acts only when the grid itself opened the menu, whereas Paste and Insert Rows
            ' run regardless of the source.
            If ControlClickedOnName = "dgDesignQTable" Then
                Call modGridPopUp.CopyTailwaterGridSelectionToClipBoard(dgDesignQTable)
            End If
        End If


    End Sub

    Public Function GetFirstSelectedRowInDesignQGrid() As Integer
        ' Get the first selected row in the design Q Grid,
        ' because it might not be a single selected row
        ' If nothing is selected then return -1

        Dim NumCellsSelected As Integer
        Dim FirstRowSelected As Integer
        Dim ii As Integer
        GetFirstSelectedRowInDesignQGrid = -1
        ' A count below 1 means nothing is selected, and the -1 already set is returned.
        NumCellsSelected = Me.dgDesignQTable.GetCellCount(DataGridViewElementStates.Selected)

        If NumCellsSelected < 1 Then
            Exit Function
        End If

        ' SelectedCells is not ordered by row, so every cell is scanned for the smallest RowIndex;
        ' cells in rows 5, 2 and 7 give 2.
        FirstRowSelected = dgDesignQTable.SelectedCells(0).RowIndex
        For ii = 1 To NumCellsSelected - 1
            If dgDesignQTable.SelectedCells(ii).RowIndex < FirstRowSelected Then
                FirstRowSelected = dgDesignQTable.SelectedCells(ii).RowIndex
            End If
        Next
        GetFirstSelectedRowInDesignQGrid = FirstRowSelected


    End Function


    Public Sub TryInsertBlankRows()
        Dim tempRow As Integer
        Dim tempDialog As frmInsertRows

        tempRow = GetFirstSelectedRowInDesignQGrid()
        If tempRow < 0 Then
            MessageBox.Show("Click on a row in the Design Q grid to select an insertion point.")
            Exit Sub
        End If
        ' Saved here because the dialog does not return the row; InsertBlankRows reads it when the
        ' row count is known.
        InsertRowsStartRow = tempRow
        tempDialog = New frmInsertRows
        tempDialog.CalledFrom = eInsertRowsCalledFrom.DesignQTable
        tempDialog.ShowDialog()
        ' A form shown with ShowDialog is not disposed when closed, so it is released here.
        tempDialog.Dispose()
    End Sub

    Public Sub InsertBlankRows(ByVal NumRows As Integer)
        modDesignQTable.InsertEmptyRowsIntoDesignQDataTable(InsertRowsStartRow, NumRows)
    End Sub


    Public Sub PasteFromClipBoard()
        Dim StartRow As Integer

        StartRow = GetFirstSelectedRowInDesignQGrid()
        If StartRow < 0 Then
            MessageBox.Show("Click on a row in the Design Q grid to select an insertion point.")
            Exit Sub
        End If

        ' Pasting starts at the topmost selected row, whichever cell was clicked last.
        modDesignQTable.PasteClipBoardIntoDesignQDataTable(StartRow)
    End Sub


End Class
