Public Class frmTailwaterQDepth
    Public Sub ShowTheForm()
        Me.Show()
    End Sub

    Private Sub frmTailwaterQDepth_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Hiding instead of closing keeps this instance and its computed table, so ShowTheForm can
        ' show them again.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True 'do not close the form when the user hits the X button
            Me.Hide() 'instead just hide it
        End If
    End Sub

    Private Sub btnCompute_Click(sender As Object, e As EventArgs) Handles btnCompute.Click
        TryComputingQDepthTable()
    End Sub

    Public Sub TryComputingQDepthTable()
        'checks that data is valid and available before computing the Q-Depth Table
        'this is called from here and also from the main form when the program starts

        Dim noErrors As Boolean = False
        Dim strError As String = ""

        'check that the TW Xsection is valid
        CheckTailwaterDataisValid(noErrors, strError)

        ' The check sets noErrors to True when the cross-section has a problem; the user is sent
        ' to that form and nothing is computed.
        If noErrors = True Then
            frmMain.ShowTheTailWaterXSectionForm()
            MessageBox.Show(strError)
            Exit Sub
        End If

        'extend the cross section to include the elevation of the highest and lowest Q computed,
        'so that all Q values will have a corresponding depth and elevation
        TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()

        ' Cleared here so a message from the cross-section check is not shown again.
        noErrors = False
        strError = ""
        If RaBtnGivenQ.Checked = True Then
            'check that at least one Q value is provided
            CheckGivenQDataIsValid(noErrors, strError)
            If noErrors = True Then
                MessageBox.Show(strError)
                Exit Sub
            End If

            If QDepthElev.Count < 1 Then
                MessageBox.Show("No Q Values have been entered.")
                Exit Sub
            End If

            ComputeTheDepthAndElevationGivenQ()

        End If

        ' The three radio buttons share Panel1, so only one of these branches runs per call.
        If radbtnGivenDepth.Checked Then
            'check that depth value is provided
            CheckGivenDepthDataIsValid(noErrors, strError)
            If noErrors = True Then
                MessageBox.Show(strError)
                Exit Sub
            End If

            If QDepthElev.Count < 1 Then
                MessageBox.Show("No Depth Values have been entered.")
                Exit Sub
            End If

            ComputeTheQAndElevationGivenDepth()

        End If


        If radbtnGivenElevation.Checked Then
            'check that tw elevation value is provided
            CheckGivenElevationDataIsValid(noErrors, strError)
            If noErrors = True Then
                MessageBox.Show(strError)
                Exit Sub
            End If

            If QDepthElev.Count < 1 Then
                MessageBox.Show("No Elevation Values have been entered.")
                Exit Sub
            End If

            ComputeTheQAndDepthGivenElevation()

        End If

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' Must be set before ShowDialog so the modal dialog knows which table to print.
        frmSelectPrinter1.WhichToPrint = WhatToPrint.QDepthCalcTable
        frmSelectPrinter1.ShowDialog()
    End Sub


    Private Sub frmTailwaterQDepth_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Left = 10
        Me.Top = 10
        ' Leaves the same 10-pixel margin above and below, e.g. a 700-high panel gives a 680-high
        ' form.
        Me.Height = frmMain.Panel1.Height - (2 * Me.Top)
    End Sub
End Class
