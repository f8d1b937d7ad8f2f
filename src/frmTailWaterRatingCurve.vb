' Drives a tailwater rating-curve form: it checks the tailwater cross-section and rating-curve
' inputs, computes the curve into the shared TailWaterRatingCurve1, fills the results grid and
' draws the plot into a panel. HasPlotDone is cleared at the start of each computation and set
' only after the computation and the table fill both succeed. Redrawing on Paint and ResizeEnd and
' printing the plot all depend on that flag. ResizingForm suppresses repaints while the user drags
' the form's border. The grid has a Copy pop-up menu, and the table can be printed or exported.
Option Compare Text

Public Class frmTailWaterRatingCurve
    ''' <summary>
    ''' True from ResizeBegin until ResizeEnd, so Paint skips redrawing during the drag and
    ''' ResizeEnd draws once at the final size.
    ''' </summary>
    Public ResizingForm As Boolean
    Public HasPlotDone As Boolean
    Private GridPopUpContextMenuStrip As ContextMenuStrip
    Public Sub ShowTheForm()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Each call builds a new plot object bound to the panel and the shared curve, and draws
    ''' nothing until a computation has succeeded.
    ''' </summary>
    Public Sub PlotTheTailwaterRatingCurve()
        If HasPlotDone Then
            Dim aTailWaterRatingCurvePlot As New TailWaterRatingCurvePlot
            With aTailWaterRatingCurvePlot
                .PicBox = Me.panelTailWaterRatingCurvePlot
                .TWRatingCurve = TailWaterRatingCurve1
                ' ResizeEnd and the print path use the same margin scale of 12, so the screen and
                ' printed plots share margins.
                .MarginScale = 12
                .PlotTheTailWaterRatingCurve()
            End With
        End If
    End Sub
    Private Sub frmTailWaterRatingCurve_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A user close is cancelled and the form only hidden, so this one instance keeps its computed
        ' curve and HasPlotDone and can be shown again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
    Private Sub btnComputePlotRatingCurve_Click(sender As Object, e As EventArgs) Handles btnComputePlotRatingCurve.Click
        TryComputingTailWaterRatingCurve()
        PlotTheTailwaterRatingCurve()
    End Sub
    Public Sub TryComputingTailWaterRatingCurve()
        HasPlotDone = False
        'First make sure tailwater data is valid
        Dim HasDataError As Boolean = False
        Dim DataErrorMessage As String = ""
        CheckTailwaterDataisValid(HasDataError, DataErrorMessage)
        If HasDataError = True Then
            ' Cross-section errors bring up the cross-section form so the user can correct the
            ' data that the message describes.
            frmMain.ShowTheTailWaterXSectionForm()
            MessageBox.Show(DataErrorMessage)
            Exit Sub
        End If
        ' Segments are determined only after the cross-section data has passed its check.
        TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()
        'Second check that the dgv is filled out propoerly for its inputs
        HasDataError = False
        DataErrorMessage = ""
        CheckTailwaterRatingCurveisValid(HasDataError, DataErrorMessage)
        If HasDataError = True Then
            MessageBox.Show(DataErrorMessage)
            Exit Sub
        End If

        ' The curve must be given the cross-section object before it computes.
        TailWaterRatingCurve1.TWCrossSectionData = TailWaterCrossSectionData1
        TailWaterRatingCurve1.ComputeTheTailWaterRatingCurve()
        ' Old rows are removed first, so results from earlier runs do not pile up in the table.
        ClearAllRowsFromTWRatingCurveTable()
        ShowTailWaterRatingCurveComputationsInTheTable()
        HasPlotDone = True
    End Sub
    'Printing the table
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        frmSelectPrinter1.WhichToPrint = WhatToPrint.TailwaterRatingCurveTable
        frmSelectPrinter1.ShowDialog()
    End Sub
    Private Sub chkPrintPlotPreview_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    'Printing the plot
    Private Sub btnPrintThePlot_Click(sender As Object, e As EventArgs) Handles btnPrintThePlot.Click
        If HasPlotDone = False Then
            MessageBox.Show("You must Compute/Plot the rating curve before you can print it.")
            Exit Sub
        End If
        ' The print module takes its curve and margin through module-level fields, which must be
        ' set before the printer dialog opens.
        modPrintTailwaterRatingCurvePlot.TWRatingCurve = TailWaterRatingCurve1
        modPrintTailwaterRatingCurvePlot.MarginScale = 12
        frmSelectPrinter1.WhichToPrint = WhatToPrint.TailwaterRatingCurvePlot
        frmSelectPrinter1.ShowDialog()
    End Sub

    Private Sub frmTailWaterRatingCurve_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 10
        Me.Top = 10
        ' The form fills frmMain.Panel1 with a 10-pixel margin on each side: a panel 1000 wide
        ' gives a form 1000 - 2 * 10 = 980 wide.
        Me.Width = frmMain.Panel1.Width - 2 * Me.Left
        Me.Height = frmMain.Panel1.Height - 2 * Me.Top
    End Sub

    Private Sub frmTailWaterRatingCurve_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        If HasPlotDone Then
            If ResizingForm = False Then
                Call PlotTheTailwaterRatingCurve()
            End If
        End If
    End Sub

    Private Sub frmTailWaterRatingCurve_ResizeBegin(sender As Object, e As EventArgs) Handles MyBase.ResizeBegin
        ResizingForm = True
    End Sub

    Private Sub frmTailWaterRatingCurve_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd
        ResizingForm = False
        If HasPlotDone Then
            Dim aTailWaterRatingCurvePlot As New TailWaterRatingCurvePlot
            With aTailWaterRatingCurvePlot
                .PicBox = Me.panelTailWaterRatingCurvePlot
                .TWRatingCurve = TailWaterRatingCurve1
                .MarginScale = 12
                .PlotTheTailWaterRatingCurve()
            End With
        End If
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GridPopUpContextMenuStrip = New ContextMenuStrip()
        ' The click handler matches this item by its text, so the two strings must agree.
        GridPopUpContextMenuStrip.Items.Add("Copy")
        AddHandler GridPopUpContextMenuStrip.ItemClicked, AddressOf GridPopUpContextMenuStrip_ItemClicked
        dgvTailwaterRatingCurve.ContextMenuStrip = GridPopUpContextMenuStrip


    End Sub
    Private Sub GridPopUpContextMenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs)
        ' Option Compare Text makes this comparison case-insensitive.
        If e.ClickedItem.Text = "Copy" Then
            modGridPopUp.CopyTailwaterGridSelectionToClipBoard(dgvTailwaterRatingCurve)
        End If
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Dim filename As String = ""
        Dim bFilenameIsValid As Boolean = False
        Call GetFileNameForExport(filename, bFilenameIsValid)
        ' Export runs only when the file-name prompt reports a valid name, so a cancelled prompt
        ' writes nothing.
        If bFilenameIsValid = False Then Exit Sub
        Call ExportTheRatingCurveTable(filename)

    End Sub
End Class
