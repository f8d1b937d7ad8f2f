' Provides the editing, checking, plotting and printing window for a tailwater cross-section. The
' data is kept in the grid dgTWXSection, which has a context menu for copying, pasting, inserting
' rows and clearing cells. TryPlotting checks the data, works out the cross-section segments and
' stores the data in PlotCopyTailWaterCrossSectionData1. It sets HasPlotDone only when this
' succeeds, and drawing and printing the plot both wait for that flag. Option Compare Text makes
' the string tests in this class case-insensitive, including the test on the menu item text.
Option Compare Text

Public Class frmTailwaterXSection
    ''' <summary>
    ''' Holds the insertion row picked in TryInsertBlankRows, so that InsertBlankRows can use it
    ''' after the frmInsertRows dialog has been shown.
    ''' </summary>
    Public InsertRowsStartRow As Integer

    ''' <summary>
    ''' ResizingForm is True only between ResizeBegin and ResizeEnd. HasPlotDone becomes True only
    ''' at the end of a TryPlotting run that passes the check.
    ''' </summary>
    Public ResizingForm, HasPlotDone As Boolean
    ''' <summary>
    ''' The data that is drawn on the screen and printed. It is set only by TryPlotting.
    ''' </summary>
    Private PlotCopyTailWaterCrossSectionData1 As TailWaterCrossSectionData
    Public Sub ShowTheForm()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Makes a new plotter on each call and draws on Panel1 from the stored plot data, so
    ''' TryPlotting must have succeeded first. Every caller in this form checks HasPlotDone before
    ''' calling.
    ''' </summary>
    Public Sub PlotTheCrossSection()

        Dim PlotTheTailWaterCrossSection1 As New PlotTailWaterCrossSection
        PlotTheTailWaterCrossSection1.PicBox = Me.Panel1

        PlotTheTailWaterCrossSection1.TWData = PlotCopyTailWaterCrossSectionData1

        ' btnPrintThePlot_Click gives the print module this same value of 12.
        PlotTheTailWaterCrossSection1.MarginScale = 12
        PlotTheTailWaterCrossSection1.PlotTWCrossSectionOnPictureBox()

    End Sub
    Private Sub frmTailwaterXSection_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close only hides the form, so the same instance, with its grid data and last plot, is
        ' reused when it is shown again.
        If e.CloseReason = CloseReason.UserClosing Then
            ' Other close reasons, such as the application shutting down, are not cancelled and
            ' the form really closes.
            e.Cancel = True
            Me.Hide()
        End If

    End Sub

    ' Set the size so that it occupies all of the main panel.
    Private Sub frmTailwaterXSection_Load(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        ' Insets the form 10 pixels inside the main panel on every side. For example, a panel 800
        ' wide gives a form 800 - 2*10 = 780 wide.
        Me.Left = 10
        Me.Top = 10
        Me.Width = frmMain.Panel1.Width - 2 * Me.Left

        Me.Height = frmMain.Panel1.Height - 2 * Me.Top
    End Sub


    ''' <summary>
    ''' Only reports the problems from the cross-section data check. Nothing is computed or plotted.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim HasProblem As Boolean = False
        Dim ProblemList As String = ""

        CheckTailwaterCrossSectionDataIsValid(HasProblem, ProblemList)
        If HasProblem Then
            MessageBox.Show(ProblemList)
        End If


    End Sub

    ''' <summary>
    ''' Uses the tailwater data check, a different check from Button3's. If it passes, the segments
    ''' are worked out but nothing is plotted and HasPlotDone is not changed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim HasProblem As Boolean = False
        Dim ProblemList As String = ""
        CheckTailwaterDataisValid(HasProblem, ProblemList)
        If HasProblem Then
            MessageBox.Show(ProblemList)
            Exit Sub
        End If

        TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        DeleteEmptyRowsFromTWTable()
    End Sub

    ''' <summary>
    ''' Draws the plot only if TryPlotting passed the check and set HasPlotDone.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        TryPlotting()

        If HasPlotDone Then
            PlotTheCrossSection()
        End If

    End Sub

    ''' <summary>
    ''' Only repaints Panel1. HasPlotDone keeps its value, so the Paint and ResizeEnd handlers can
    ''' still redraw the plot.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel1.Refresh()
    End Sub

    Private Sub PictureBoxTWXSec_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Clears HasPlotDone first, so failed validation leaves the plot and print actions blocked
    ''' until a later run succeeds.
    ''' </summary>
    Public Sub TryPlotting()

        Dim HasProblem As Boolean = False
        Dim ProblemList As String = ""

        HasPlotDone = False

        ' The panel is refreshed before validation, so this happens whether or not the data passes
        ' the check.
        Panel1.Refresh()
        CheckTailwaterDataisValid(HasProblem, ProblemList)
        If HasProblem Then
            MessageBox.Show(ProblemList)
            Exit Sub
        End If

        TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()

        PlotCopyTailWaterCrossSectionData1 = New TailWaterCrossSectionData

        PlotCopyTailWaterCrossSectionData1 = TailWaterCrossSectionData1

        HasPlotDone = True
    End Sub

    ''' <summary>
    ''' The menu item texts added here must be the same strings that
    ''' TWXSectionContextMenuStrip_ItemClicked compares against.
    ''' </summary>
    Public Sub New()

        'This call is required by the designer.
        InitializeComponent()

        'Create the Context Menu
        TWXSectionContextMenuStrip = New ContextMenuStrip
        TWXSectionContextMenuStrip.Items.Add("Copy")
        TWXSectionContextMenuStrip.Items.Add("Paste")
        TWXSectionContextMenuStrip.Items.Add("Insert Rows")
        TWXSectionContextMenuStrip.Items.Add("Clear Values in Selected Cells")

        'Define the ItemClicked method. 
        AddHandler TWXSectionContextMenuStrip.ItemClicked, AddressOf TWXSectionContextMenuStrip_ItemClicked


        'Attach the context menu to the DataGridView.
        dgTWXSection.ContextMenuStrip = TWXSectionContextMenuStrip

    End Sub


    ' Declare the context menu. 
    Private TWXSectionContextMenuStrip As ContextMenuStrip

    ''' <summary>
    ''' Text that matches none of the four items does nothing.
    ''' </summary>
    Private Sub TWXSectionContextMenuStrip_ItemClicked( _
    ByVal sender As Object, _
    ByVal e As ToolStripItemClickedEventArgs)
        ' Determine which ToolStripItem fired the event and run the matching action.
        Dim ii As String = ""
        ii = e.ClickedItem.Text

        If ii = "Paste" Then
            PasteFromClipBoard()
            Exit Sub
        End If

        If ii = "Copy" Then
            CopyTailwaterGridSelectionToClipBoard()
            Exit Sub
        End If

        If ii = "Insert Rows" Then
            TryInsertBlankRows()
            Exit Sub
        End If

        If ii = "Clear Values in Selected Cells" Then
            DeleteValuesInSelectedCells()
            Exit Sub
        End If


    End Sub
    ''' <summary>
    ''' Shows the printer dialog modally, set to print the table rather than the plot.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        frmSelectPrinter1.WhichToPrint = WhatToPrint.TailwaterCrossSectionTable
        frmSelectPrinter1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Printing uses the same plot data and margin scale as the screen plot, so the plot must have
    ''' been drawn first.
    ''' </summary>
    Private Sub btnPrintThePlot_Click(sender As Object, e As EventArgs) Handles btnPrintThePlot.Click

        If Not HasPlotDone Then
            MessageBox.Show("You must Plot the cross-section before you can print it.")
            Exit Sub
        End If
        TWData = PlotCopyTailWaterCrossSectionData1

        modPrintTheTailwaterCrossSectionPlot.MarginScale = 12

        frmSelectPrinter1.WhichToPrint = WhatToPrint.TailwaterCrossSectionPlot

        frmSelectPrinter1.ShowDialog()


    End Sub
    Private Sub chkPrintPlotPreview_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Redrawing is skipped during a resize drag so the plot is not drawn again on every paint.
    ''' ResizeEnd draws it once the drag ends.
    ''' </summary>
    Private Sub frmTailwaterXSection_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        If HasPlotDone Then
            If ResizingForm = False Then
                PlotTheCrossSection()
            End If
        End If


    End Sub

    Private Sub frmTailwaterXSection_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        ResizingForm = True
    End Sub

    Private Sub frmTailwaterXSection_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        ResizingForm = False
        If HasPlotDone Then
            PlotTheCrossSection()
        End If


    End Sub
    Public Sub CopyTailwaterGridSelectionToClipBoard()

        modGridPopUp.CopyTailwaterGridSelectionToClipBoard(dgTWXSection)


    End Sub


    ''' <summary>
    ''' Pasting starts at the topmost row that has a selected cell.
    ''' </summary>
    Public Sub PasteFromClipBoard()

        Dim InsertRowIndex As Integer = GetFirstSelectedRowInTWGrid()

        If InsertRowIndex < 0 Then
            MessageBox.Show("Click on a row in the tailwater grid to select an insertion point.")
            Exit Sub
        End If

        PasteClipBoardIntoDataTable(InsertRowIndex)
    End Sub
    ''' <summary>
    ''' The dialog is opened with CalledFrom = 1. A form shown with ShowDialog is not disposed when
    ''' it closes, so it is disposed here.
    ''' </summary>
    Public Sub TryInsertBlankRows()

        Dim InsertRowIndex As Integer = GetFirstSelectedRowInTWGrid()

        If InsertRowIndex < 0 Then
            MessageBox.Show("Click on a row in the tailwater grid to select an insertion point.")
            Exit Sub
        End If

        InsertRowsStartRow = InsertRowIndex

        Dim dlgInsertRows As New frmInsertRows
        dlgInsertRows.CalledFrom = 1
        dlgInsertRows.ShowDialog()
        dlgInsertRows.Dispose()
    End Sub


    ''' <summary>
    ''' Inserts NumRows empty rows at the row saved by the last TryInsertBlankRows call.
    ''' </summary>
    Public Sub InsertBlankRows(NumRows As Integer)
        InsertEmptyRowsIntoDataTable(InsertRowsStartRow, NumRows)
    End Sub


    Private Sub btnPaste_Click(sender As Object, e As EventArgs) Handles btnPaste.Click
        PasteFromClipBoard()

    End Sub
    ''' <summary>
    ''' Returns -1 when no cell is selected. Otherwise it returns the lowest row index among the
    ''' selected cells, because SelectedCells need not be in row order. For example, selected cells
    ''' in rows 5, 2 and 7 give 2.
    ''' </summary>
    Public Function GetFirstSelectedRowInTWGrid() As Integer

        Dim NumSelectedCells As Integer
        Dim FirstSelectedRow As Integer
        GetFirstSelectedRowInTWGrid = -1

        NumSelectedCells = dgTWXSection.GetCellCount(DataGridViewElementStates.Selected)
        If NumSelectedCells < 1 Then
            Exit Function
        End If
        FirstSelectedRow = dgTWXSection.SelectedCells(0).RowIndex
        For jj As Integer = 1 To NumSelectedCells - 1
            If dgTWXSection.SelectedCells(jj).RowIndex < FirstSelectedRow Then
                FirstSelectedRow = dgTWXSection.SelectedCells(jj).RowIndex
            End If
        Next jj

        GetFirstSelectedRowInTWGrid = FirstSelectedRow


    End Function

    ''' <summary>
    ''' Does nothing when no cell is selected. Rows are never removed here, unlike in
    ''' DeleteEmptyRowsFromTWTable.
    ''' </summary>
    Public Sub DeleteValuesInSelectedCells()

        Dim NumSelectedCells As Integer
        Dim FirstSelectedRow As Integer

        NumSelectedCells = dgTWXSection.GetCellCount(DataGridViewElementStates.Selected)
        If NumSelectedCells < 1 Then
            Exit Sub
        End If
        FirstSelectedRow = dgTWXSection.SelectedCells(0).RowIndex
        For jj As Integer = 0 To NumSelectedCells - 1
            ' Each selected cell gets an empty string, whatever row or column it is in.
            dgTWXSection.SelectedCells(jj).Value = ""

        Next jj

    End Sub


End Class
