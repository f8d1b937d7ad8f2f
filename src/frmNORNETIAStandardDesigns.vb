' Gathers design criteria, computes six families of standard culvert designs and shows each
' family's results in its own grid, with print, export and copy actions on those results. The
' compute button first validates the criteria, then runs each family's compute step followed by
' its step that adds results to a table. One context menu is shared by all six grids and finds the
' clicked grid through its SourceControl name. Option Compare Text makes every string comparison
' here case-insensitive, including the "Copy" check and the grid-name Select Case.
Option Compare Text
Public Class frmNORNETIAStandardDesigns
    Public Sub ShowTheForm()
        Me.Show()
    End Sub

    Private Sub frmNORNETIAStandardDesigns_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A user close only hides the form, so this one instance and its grid results stay alive and
        ' ShowTheForm can show them again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' When the validity check sets HasInputs to True, the criteria are treated as failing. The
    ''' message is shown and no family is computed, so grids keep their earlier results.
    ''' </summary>
    Private Sub btnCompute_Click(sender As Object, e As EventArgs) Handles btnCompute.Click
        Dim HasInputs As Boolean = False
        Dim ErrorMessage As String = ""
        CheckStandardDesignCriteriaIsValid(HasInputs, ErrorMessage)
        If HasInputs Then
            MessageBox.Show(ErrorMessage)
            Exit Sub
        End If
        ' Each Add call comes right after its matching Compute call, so each family's results are
        ' computed before they are added to its table.
        ComputeIDStandardDesignResultsForConcretePipes()
        AddResultsToNORNETIAStandardDesignsForConcretePipeDT()

        ComputeIDStandardDesignResultsForCorrugatedMetalPipes()
        AddResultsToNORNETIAStandardDesignsForCorrugatedMetalPipeDT()

        ComputeIDStandardDesignResultsForConcretePipeArches()
        AddResultsToNORNETIAStandardDesignsForConcretePipeArchDT()

        ComputeIDStandardDesignResultsForSteelPipeArches()
        AddResultsToNORNETIAStandardDesignsForSteelPipeArchDT()

        ComputeIDStandardDesignResultsForConcreteBoxes()
        AddResultsToNORNETIAStandardDesignsForConcreteBoxDT()

        ComputeIDStandardDesignResultsForSteelPipeArches2()
        AddResultsToNORNETIAStandardDesignsForSteelPipeArch2DT()

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' WhichToPrint is set before ShowDialog because the modal dialog runs with whatever value
        ' is set at that moment.
        frmSelectPrinter1.WhichToPrint = WhatToPrint.NORNETIACulvertDesign
        frmSelectPrinter1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Only the first column accepts edits; starting an edit in any other column is cancelled, so
    ''' computed cells stay read-only. The other grid handlers follow the same rule.
    ''' </summary>
    Private Sub dgvStandardConcretePipe_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) _
              Handles dgvStandardConcretePipe.CellBeginEdit
        If e.ColumnIndex <> 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub dgvCorrugatedMetalPipe_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) _
                  Handles dgvCorrugatedMetalPipe.CellBeginEdit
        If e.ColumnIndex <> 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub dgvConcreteBox_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) _
                          Handles dgvConcreteBox.CellBeginEdit
        If e.ColumnIndex <> 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub dgvConcretePipeArch_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) _
                  Handles dgvConcretePipeArch.CellBeginEdit
        If e.ColumnIndex <> 0 Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' A single handler serves both steel pipe arch grids.
    ''' </summary>
    Private Sub dgvSteelPipeArch_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) _
                          Handles dgvSteelPipeArch.CellBeginEdit, dgvSteelPipeArch2.CellBeginEdit
        If e.ColumnIndex <> 0 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmNORNETIAStandardDesigns_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 10
        Me.Top = 10
        ' The form fills frmMain.Panel1 with a 10-pixel margin on each side. For example, a
        ' 1000-wide panel gives a width of 980, so the right edge sits at 990.
        Me.Width = My.Forms.frmMain.Panel1.Width - 2 * Me.Left
        Me.Height = My.Forms.frmMain.Panel1.Height - 2 * Me.Top
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' One menu instance is shared by all six grids, so the click handler must use
        ' SourceControl to tell which grid was right-clicked.
        GridPopUpContextMenuStrip = New Windows.Forms.ContextMenuStrip
        GridPopUpContextMenuStrip.Items.Add("Copy")
        AddHandler GridPopUpContextMenuStrip.ItemClicked, AddressOf GridPopUpContextMenuStrip_ItemClicked

        Me.dgvStandardConcretePipe.ContextMenuStrip = GridPopUpContextMenuStrip
        Me.dgvCorrugatedMetalPipe.ContextMenuStrip = GridPopUpContextMenuStrip
        Me.dgvConcreteBox.ContextMenuStrip = GridPopUpContextMenuStrip
        Me.dgvConcretePipeArch.ContextMenuStrip = GridPopUpContextMenuStrip
        Me.dgvSteelPipeArch.ContextMenuStrip = GridPopUpContextMenuStrip
        Me.dgvSteelPipeArch2.ContextMenuStrip = GridPopUpContextMenuStrip

    End Sub

    Private Sub GridPopUpContextMenuStrip_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Dim ItemString As String = e.ClickedItem.Text
        Dim WhichGrid As String = ""
        ' SourceControl is the grid the menu was opened on. Its Name picks the grid whose
        ' selection is copied, and a name matching no case copies nothing.
        WhichGrid = GridPopUpContextMenuStrip.SourceControl.Name.ToString
        If ItemString = "Copy" Then
            Select Case WhichGrid
                Case "dgvStandardConcretePipe"
                    Call CopyTailwaterGridSelectionToClipBoard(Me.dgvStandardConcretePipe)
                Case "dgvCorrugatedMetalPipe"
                    Call CopyTailwaterGridSelectionToClipBoard(Me.dgvCorrugatedMetalPipe)
                Case "dgvConcreteBox"
                    Call CopyTailwaterGridSelectionToClipBoard(Me.dgvConcreteBox)
                Case "dgvConcretePipeArch"
                    Call CopyTailwaterGridSelectionToClipBoard(Me.dgvConcretePipeArch)
                Case "dgvSteelPipeArch"
                    Call CopyTailwaterGridSelectionToClipBoard(Me.dgvSteelPipeArch)
                Case "dgvSteelPipeArch2"
                    Call CopyTailwaterGridSelectionToClipBoard(Me.dgvSteelPipeArch2)
            End Select
        End If
    End Sub


    Private Sub btnExportResults_Click(sender As Object, e As EventArgs) Handles btnExportResults.Click
        Dim FileName As String = ""
        Dim OKPressed As Boolean = False
        ' GetFileNameForExport fills FileName and OKPressed through its arguments. Export runs
        ' only when OK was pressed, so a cancelled dialog writes nothing.
        GetFileNameForExport(FileName, OKPressed)
        If OKPressed Then
            ExportEVTAZOStadardDesignResults(FileName)
        End If

    End Sub

End Class
