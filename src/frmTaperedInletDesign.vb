' Runs the tapered inlet design form. The compute button checks the input, computes the results,
' fills the results grid and then shades its rows so that groups sharing an inlet width and height
' alternate between white and light yellow. A user close only hides the form, so the same instance
' and its results can be shown again through ShowTheForm. Only the first grid column is editable,
' and a right-click Copy menu sends the grid selection to the clipboard. Option Compare Text makes
' the string checks here case-insensitive.
Option Compare Text

Imports System.Drawing.Printing

Public Class frmTaperedInletDesign

    Private GridPopUpContextMenuStrip As ContextMenuStrip

    Private Sub frmTaperedInletDesign_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            ' Only user closes are cancelled, so other close reasons such as application shutdown
            ' still close the form.
            e.Cancel = True 'cancel the close
            Me.Hide() 'and just hide the form
        End If
    End Sub

    Public Sub ShowTheForm()
        Me.Show()
    End Sub

    Private Sub cmdComputeAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComputeAuto.Click
        'Compute the table resulting from the tapered inlet design process
        Dim bInputError As Boolean = False
        Dim sErrMsg As String = ""
        CheckThatTaperedInletDesignDataIsValid(bInputError, sErrMsg)
        ' The check reports back through its ByRef flag and message, and on an error nothing is
        ' computed and the grid is left as it was.
        If bInputError Then
            MessageBox.Show(sErrMsg)
            Exit Sub
        End If
        ComputeTheTaperedInletDesignResults()
        'put the results into the data grid
        PutTaperedInletResultsIntoTheResultsDataTable()
        ' Shading must follow the fill because it reads the width and height values from the
        ' filled rows.
        CheckForBackColorShading()
    End Sub

    Public Sub CheckForBackColorShading()
        'check if we need to present back color shading
        If dgvTaperedInletDesign.Rows.Count >= 1 Then
            Dim dgvRow0 As New DataGridViewRow
            dgvRow0 = dgvTaperedInletDesign.Rows(0)
            Dim dBase1 As Double = 0
            Dim dHeight1 As Double = 0
            Dim dBase2 As Double = 0
            Dim dHeight2 As Double = 0
            ' Row 0 is the first reference group, and its width and height are read as text and
            ' then parsed.
            dBase1 = Convert.ToDouble(CStr(dgvRow0.Cells("InletWidthFt").Value))
            dHeight1 = Convert.ToDouble(CStr(dgvRow0.Cells("InletHeightFt").Value))
            Dim alternatingColors As New List(Of Color)
            alternatingColors.Add(Color.White)
            alternatingColors.Add(Color.LightYellow)
            Dim nBackColor As Integer = 0
            'set the first row color
            dgvRow0.DefaultCellStyle.BackColor = alternatingColors(nBackColor)
            For i As Integer = 1 To dgvTaperedInletDesign.Rows.Count - 1 Step 1
                Dim dgvRowi As DataGridViewRow = dgvTaperedInletDesign.Rows(i)
                dBase2 = Convert.ToDouble(CStr(dgvRowi.Cells("InletWidthFt").Value))
                dHeight2 = Convert.ToDouble(CStr(dgvRowi.Cells("InletHeightFt").Value))
                'set color
                If Math.Abs(dBase2 - dBase1) + Math.Abs(dHeight2 - dHeight1) > 0.001 Then
                    dBase1 = dBase2
                    dHeight1 = dHeight2
                    If nBackColor = 0 Then
                        nBackColor = 1
                    Else
                        nBackColor = 0
                    End If
                End If
                dgvRowi.DefaultCellStyle.BackColor = alternatingColors(nBackColor)
            Next
        End If
    End Sub

    Private Sub cmdSendToPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendToPrinter.Click
        frmSelectPrinter1.WhichToPrint = WhatToPrint.TaperedInletDesign
        ' WhichToPrint is set before the dialog opens, so the dialog knows to print this design.
        frmSelectPrinter1.ShowDialog()
    End Sub

    Private Sub dgvTaperedInletDesign_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgvTaperedInletDesign.CellBeginEdit
        ' Only column 0 can be edited, because the other columns hold computed results.
        If e.ColumnIndex <> 0 Then
            e.Cancel = True
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'allow copy of grid contents to clip board

        GridPopUpContextMenuStrip = New ContextMenuStrip
        ' The click handler matches on this text, so the item text and the handler's check must
        ' agree.
        GridPopUpContextMenuStrip.Items.Add("Copy")
        AddHandler GridPopUpContextMenuStrip.ItemClicked, AddressOf GridPopUpContextMenuStrip_ItemClicked
        Me.dgvTaperedInletDesign.ContextMenuStrip = GridPopUpContextMenuStrip

    End Sub

    Private Sub GridPopUpContextMenuStrip_ItemClicked(ByVal sender As Object, _
                                                      ByVal e As ToolStripItemClickedEventArgs)

        Dim clickedItem As String = e.ClickedItem.Text
        Dim sGridName As String = ""
        ' SourceControl is the control the menu was opened on, so the copy only runs when the menu
        ' came from this grid.
        sGridName = GridPopUpContextMenuStrip.SourceControl.Name.ToString

        If clickedItem = "Copy" AndAlso sGridName = "dgvTaperedInletDesign" Then
            'copy grid contents to clip board
            CopyTailwaterGridSelectionToClipBoard(dgvTaperedInletDesign)
        End If
    End Sub

    Private Sub frmTaperedInletDesign_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Left = 10
        Me.Top = 10
        ' The form fills the main panel with equal 10-pixel margins, so an 800-pixel-wide panel
        ' gives a 780-pixel form.
        Me.Width = frmMain.Panel1.Width - 2 * Me.Left
        Me.Height = frmMain.Panel1.Height - 2 * Me.Top

    End Sub
End Class
