Option Compare Text
Option Explicit On
Option Strict On
Public Class frmZallerelRunOffChart
    Public Sub ShowTheForm()
        Me.Show()
    End Sub

    Public GridHeightSizedToRows As Boolean = False

    Private Sub frmZallerelRunOffChart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A user close only hides the form, so the same instance keeps its inputs and grid and
        ' ShowTheForm can show it again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub cmboIRCLandUse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboIRCLandUse.SelectedIndexChanged
        Call UpdateLFFactor()
    End Sub
    Sub UpdateLFFactor()
        ' The LF label changes only once both a land use and a slope are picked.
        If cmboIRCLandUse.SelectedIndex >= 0 Then
            If cmboIRCSlope.SelectedIndex >= 0 Then
                lblLFFactor.Text = GetLFFactorfromComboIndexs(cmboIRCLandUse.SelectedIndex, cmboIRCSlope.SelectedIndex).ToString()
            End If
        End If
    End Sub

    Private Sub cmboIRCSlope_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboIRCSlope.SelectedIndexChanged
        Call UpdateLFFactor()
    End Sub

    Private Sub radbtnSelect_CheckedChanged(sender As Object, e As EventArgs) Handles radbtnSelect.CheckedChanged
        Call SelectOrSpecifyChanged()
    End Sub
    ''' <summary>
    ''' Toggling the radio buttons raises CheckedChanged on both, so this runs twice; it depends
    ''' only on radbtnSelect.Checked, so repeating it is harmless.
    ''' </summary>
    Sub SelectOrSpecifyChanged()
        If radbtnSelect.Checked Then
            cmboIRCLandUse.Visible = True
            cmboIRCSlope.Visible = True
            lblLFFactor.Visible = True

            txtDescription.Visible = False
            txtUserLF.Visible = False
        Else
            txtDescription.Visible = True
            txtUserLF.Visible = True

            cmboIRCLandUse.Visible = False
            cmboIRCSlope.Visible = False
            lblLFFactor.Visible = False
        End If
    End Sub

    Private Sub radbtnSpecify_CheckedChanged(sender As Object, e As EventArgs) Handles radbtnSpecify.CheckedChanged
        Call SelectOrSpecifyChanged()
    End Sub

    Private Sub btnComputeQs_Click(sender As Object, e As EventArgs) Handles btnComputeQs.Click
        Dim bIsError As Boolean = False
        Dim ErrorMessage As String = ""
        Call CheckRunoffChartDataIsValid(bIsError, ErrorMessage)
        If bIsError Then
            MessageBox.Show(ErrorMessage)
        Else
            ZallerelRunOffChartQs.QValues = ZallerelRunOffChartFrequencyFactors
            ZallerelRunOffChartQs.ComputeZallerelRunoffChartQs()

            Call DisplayTheResultsInTheForm()
        End If
    End Sub


    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        frmSelectPrinter1.WhichToPrint = WhatToPrint.ZallerelRunoffChart
        frmSelectPrinter1.ShowDialog()
    End Sub

    Private Sub chkPrintPreview_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub frmZallerelRunOffChart_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Left = 10
        Me.Top = 10
    End Sub
    Public Sub SizeGridHeightToMatchRows()
        If Me.GridHeightSizedToRows = False Then
            ' Height is the sum of all row heights plus the header height plus 2; for example, 5
            ' rows of 22 plus a 25 header gives 137. The flag makes this resize happen only once.
            ' Mono's GetRowsHeight returns 0 for None, so the rows, all visible, are summed as Visible.
            Me.dgvZallerelRunoffChart.Height = Me.dgvZallerelRunoffChart.Rows.GetRowsHeight(DataGridViewElementStates.Visible) + dgvZallerelRunoffChart.ColumnHeadersHeight + 2
            Me.GridHeightSizedToRows = True
        End If
    End Sub
    ''' Add implementation of the context menu and try out copying the contents for Zallerel Runoff Chart dgv.
    Private GridPopUpContextMenuStrip As ContextMenuStrip
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Construct the ContextMenuStrip control and its ToolStripMenuItem control for the context menu. 
        GridPopUpContextMenuStrip = New ContextMenuStrip()
        ' The click handler matches on this text, so renaming the item means changing the check
        ' there too.
        GridPopUpContextMenuStrip.Items.Add("Copy")
        AddHandler GridPopUpContextMenuStrip.ItemClicked, AddressOf GridPopUpContextMenuStrip_ItemClicked
        ' This must follow InitializeComponent, which creates the grid.
        Me.dgvZallerelRunoffChart.ContextMenuStrip = GridPopUpContextMenuStrip
    End Sub
    Private Sub GridPopUpContextMenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
        If e.ClickedItem.Text = "Copy" Then

            Call CopyTailwaterGridSelectionToClipBoard(dgvZallerelRunoffChart)
        End If

    End Sub

End Class
