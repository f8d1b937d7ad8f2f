Option Compare Text

Public Class frmDropInletDesign
    Private GridPopUpContextMenuStrip As ContextMenuStrip

    ''' <summary>
    ''' Closing only hides the form, so this instance keeps its entries and grids for the next
    ''' ShowTheForm call.
    ''' </summary>
    Private Sub frmDropInletDesign_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Public Sub ShowTheForm()
        Me.Show()
    End Sub
    Private Sub btnComputeBarrels_Click(sender As Object, e As EventArgs) Handles btnComputeBarrels.Click
        Dim bValueIsInError As Boolean = False
        Dim sMessage As String = ""

        Call CheckThatDropInletDesignDataIsValid(bValueIsInError, sMessage)
        If bValueIsInError = True Then
            MessageBox.Show(sMessage)
            Exit Sub
        End If

        Call ComputeBarrelDesignsForDropInletDesign()
        Call DisplayMinimumEffectiveWeirLength()
        Call LoadBoxBarrelsDesignDataTable()
        Call LoadPipeBarrelsDesignDataTable()
    End Sub
    Private Sub btnDoWeirCalculations_Click(sender As Object, e As EventArgs) Handles btnDoWeirCalculations.Click

        Dim bValueIsInError As Boolean = False
        Dim sMessage As String = ""

        Call CheckThatWeirCalculationDataIsValid(bValueIsInError, sMessage)
        If bValueIsInError = True Then
            MessageBox.Show(sMessage)
            Exit Sub
        End If

        ' The minimum length is shown before the user entries are checked, so it still appears
        ' when those entries are rejected.
        lblMinimumAllowableWeirLength.Text = WeirCalculations1.MinimumAllowableWeirLength.ToString("N2")

        ' Reset so the second check starts from a clean flag and message.
        bValueIsInError = False
        sMessage = ""

        Call CheckTheWeirCalculationsUserEntriesAreValid(bValueIsInError, sMessage)
        If bValueIsInError = True Then
            MessageBox.Show(sMessage)
            Exit Sub
        End If

        Call DoWeirCalculations()
        Call DisplayWeirCalculationResults()
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Set before ShowDialog so the dialog knows which results to print.
        frmSelectPrinter1.WhichToPrint = WhatToPrint.DropInletDesign
        frmSelectPrinter1.ShowDialog()
    End Sub
    Private Sub chkDoPrintPreview_CheckedChanged(sender As Object, e As EventArgs)
    End Sub
    Private Sub dgvConcreteBox_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvConcreteBox.CellBeginEdit
        ' Only the first column can be edited; any other cell cancels the edit.
        If e.ColumnIndex <> 0 Then e.Cancel = True
    End Sub

    Private Sub dgvConcretePipe_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvConcretePipe.CellBeginEdit
        If e.ColumnIndex <> 0 Then e.Cancel = True
    End Sub

    Private Sub frmDropInletDesign_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Position is set here because StartPosition is Manual.
        Me.Left = 10
        Me.Top = 10
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'Next instantiate the shared popup menu
        GridPopUpContextMenuStrip = New ContextMenuStrip

        '...add a Copy item and an event handler for a click
        GridPopUpContextMenuStrip.Items.Add("Copy")
        AddHandler GridPopUpContextMenuStrip.ItemClicked, New ToolStripItemClickedEventHandler(AddressOf GridPopUpContextMenuStrip_ItemClicked)

        '...and assign the ContextMenuStrip property to each of the grids we want to use it
        dgvConcreteBox.ContextMenuStrip = GridPopUpContextMenuStrip
        dgvConcretePipe.ContextMenuStrip = GridPopUpContextMenuStrip
        dgvWeirCalculations.ContextMenuStrip = GridPopUpContextMenuStrip
    End Sub

    Private Sub GridPopUpContextMenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
        Dim sClickedItem As String = ""
        Dim sClickedGrid As String = ""

        '...since there is only one item ("Copy"), this is not necessary at the moment
        sClickedItem = e.ClickedItem.Text

        '..figure out the name of the grid for which the context menu item was clicked
        sClickedGrid = GridPopUpContextMenuStrip.SourceControl.Name.ToString

        '..based upon which item was clicked and which grid the context menu was associated with, take action
        Select Case sClickedItem
            Case "Copy"
                ' These cases match the grids' Name strings, so renaming a grid silently stops
                ' Copy for it. Option Compare Text makes the match case-insensitive.
                Select Case sClickedGrid
                    Case "dgvConcreteBox"
                        Call CopyTailwaterGridSelectionToClipBoard(dgvConcreteBox)
                    Case "dgvConcretePipe"
                        Call CopyTailwaterGridSelectionToClipBoard(dgvConcretePipe)
                    Case "dgvWeirCalculations"
                        Call CopyTailwaterGridSelectionToClipBoard(dgvWeirCalculations)
                End Select
        End Select
    End Sub

End Class
