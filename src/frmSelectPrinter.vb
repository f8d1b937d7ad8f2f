Imports System.Drawing.Printing
Public Class frmSelectPrinter

    ''' <summary>
    ''' The caller sets this before the dialog runs. SendToPrinter switches on it to pick which
    ''' print module to call.
    ''' </summary>
    Public WhichToPrint As WhatToPrint

    ''' <summary>
    ''' Fills the combo with every installed printer name, then selects the default printer, or the
    ''' first entry if there is none.
    ''' </summary>
    Public Sub LoadThePrinters()
        Dim pd As New PrintDocument
        Dim strInstalledPrinter As String

        ' Clearing first lets this be called again on the same form instance without getting
        ' duplicate entries.
        cmboInstalledPrinters.Items.Clear()
        For Each strInstalledPrinter In PrinterSettings.InstalledPrinters()
            cmboInstalledPrinters.Items.Add(strInstalledPrinter)
        Next
        'search for the defualt printer and
        ' set the combo box to the defualt printer
        If pd.PrinterSettings.IsDefaultPrinter Then
            ' A new PrintDocument starts on the system default printer, so its name matches one of
            ' the combo entries just added.
            cmboInstalledPrinters.Text = pd.PrinterSettings.PrinterName
        Else
            ' With no printers installed the combo stays empty and nothing is selected.
            If cmboInstalledPrinters.Items.Count > 0 Then
                cmboInstalledPrinters.SelectedIndex = 0
            End If
        End If
        pd = Nothing
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Hide keeps the form instance for reuse. Under Mono, Hide does not end ShowDialog; a
        ' DialogResult hides the dialog and ends it there too.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        SendToPrinter()
    End Sub

    ''' <summary>
    ''' Checks the chosen printer, records its name and hands the preview flag to the module that
    ''' matches WhichToPrint.
    ''' </summary>
    Public Sub SendToPrinter()
        Dim pd As New PrintDocument

        ' Text is used rather than SelectedItem, so whatever the combo shows is what gets
        ' validated.
        pd.PrinterSettings.PrinterName = cmboInstalledPrinters.Text
        If pd.PrinterSettings.IsValid = False Then
            MessageBox.Show("Not a Valid Printer")
            ' When the printer is not valid, no result is set and the dialog stays open.
            Exit Sub
        End If
        ' The name is stored only after it passes validation.
        SelectedPrinter = cmboInstalledPrinters.Text
        Dim bPreview As Boolean = chkPreviewThePrint.Checked

        ' A value with no Case prints nothing, but it still closes the dialog with OK when preview
        ' is off.
        Select Case WhichToPrint
            Case WhatToPrint.SiteIdentification
                Call modPrintSiteIdentification.SendToPrinter(bPreview)

            Case WhatToPrint.ZallerelRunoffChart
                Call modPrtZallerelRunoffChart.SendToPrinter(bPreview)

            Case WhatToPrint.TailwaterCrossSectionTable
                Call modPrintTailwaterCrossSectionTable.SendToPrinter(bPreview)

            Case WhatToPrint.TailwaterCrossSectionPlot
                Call modPrintTheTailwaterCrossSectionPlot.SendToPrinter(bPreview)

            Case WhatToPrint.TailwaterRatingCurveTable
                Call modPrintTailwaterRatingCurveTable.SendToPrinter(bPreview)

            Case WhatToPrint.TailwaterRatingCurvePlot
                Call modPrintTailwaterRatingCurvePlot.SendToPrinter(bPreview)

            Case WhatToPrint.NORNETIACulvertDesign
                Call modPrintNORNETIAStandardDesign.SendToPrinter(bPreview)

            Case WhatToPrint.TaperedInletDesign
                Call modPrintTaperedInletDesign.SendToPrinter(bPreview)

            Case WhatToPrint.DropInletDesign
                Call modPrintDropInletDesign.SendToPrinter(bPreview)

            Case WhatToPrint.GeneralCulvertDesign
                Call modPrintGeneralCulvertDesign.SendToPrinter(bPreview)

            Case WhatToPrint.NEScourHoleDesign
                Call modPrintNEScourHoleDesign.SendToPrinter(bPreview)

            Case WhatToPrint.NEPlungeBasinDesign
                Call modPrintNEPlungeBasinDesign.SendToPrinter(bPreview)

            Case WhatToPrint.HEC14RiprapBasinDesign
                Call modPrintHEC14RiprapBasinDesign.SendToPrinter(bPreview)

            Case WhatToPrint.DesignQTable
                Call modPrintDesignQTable.SendToPrinter(bPreview)

            Case WhatToPrint.QDepthCalcTable
                Call modPrintQDepthCalcTable.SendToPrinter(bPreview)

        End Select

        ' With preview on, DialogResult stays unset, so ShowDialog keeps the form open after the
        ' preview.
        If bPreview = False Then Me.DialogResult = DialogResult.OK

    End Sub

End Class
