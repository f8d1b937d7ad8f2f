''' <summary>
''' Prints the site identification sheet: a one-line heading above a two-column table of field
''' captions and values taken from frmSiteIdentification1. pd_PrintPage passes one y position
''' through PrintMainTitle and then PrintTable, and each advances it by what it drew. HasMorePages
''' is never set, so the job is a single page.
''' </summary>
Module modPrintSiteIdentification

    Public Sub SendToPrinter(ByVal DoPreview As Boolean)

        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            pd.PrinterSettings.PrinterName = SelectedPrinter

            AddHandler pd.PrintPage, AddressOf pd_PrintPage

            If DoPreview = True Then
                Dim objppdlg As New PrintPreviewDialog()
                objppdlg.Document = pd
                objppdlg.ShowDialog()
                objppdlg.Dispose()
            Else
                pd.Print()
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim ypos As Single = ev.MarginBounds.Top

        Call PrintMainTitle(ypos, ev)

        Call PrintTable(ypos, ev)


    End Sub

    Private Sub PrintMainTitle(ByRef ypos As Single, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim xpos As Single = ev.MarginBounds.Left
        Dim drawFont As New Drawing.Font("Times New Roman", 11)
        Dim lineheight As Single = 0.0
        Dim sf As New StringFormat

        ' The line height is 1.1 times the font height on this page's graphics, and the title then
        ' advances ypos by 1.2 of those line heights.
        lineheight = 1.1 * drawFont.GetHeight(ev.Graphics)

        Dim P1 As String
        P1 = "NORTHFIELD HIGHWAY AGENCY"
        ev.Graphics.DrawString(P1, drawFont, Brushes.Black, xpos, ypos, sf)
        drawFont.Dispose()
        ypos += (1.2 * lineheight)
        sf.Dispose()

    End Sub

    ''' <summary>
    ''' Builds an eight-row grid of caption and value, sizes its two columns to their widest text
    ''' and draws the grid with rules, leaving ypos on the bottom rule.
    ''' </summary>
    Private Sub PrintTable(ByRef ypos As Single, ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim TotalColumns As Integer
        Dim TotalRows As Integer
        Dim Column1 As Integer = 0
        Dim RowNumber1 As Integer = 0

        ' The first index of TableText runs over the eight rows (0 to 7) and the second over the
        ' two columns, caption and value.
        TotalColumns = 7
        TotalRows = 1
        Dim TableText(TotalColumns, TotalRows) As String

        TableText(0, 0) = frmSiteIdentification1.Label1.Text + ":"
        TableText(0, 1) = frmSiteIdentification1.txtFileNumber.Text.Trim
        TableText(1, 0) = frmSiteIdentification1.Label2.Text + ":"
        TableText(1, 1) = frmSiteIdentification1.txtDesignNumber.Text.Trim
        TableText(2, 0) = frmSiteIdentification1.Label3.Text + ":"
        TableText(2, 1) = frmSiteIdentification1.txtCounty.Text.Trim
        TableText(3, 0) = frmSiteIdentification1.Label4.Text + ":"
        TableText(3, 1) = frmSiteIdentification1.txtProject.Text.Trim
        TableText(4, 0) = frmSiteIdentification1.Label5.Text + ":"
        TableText(4, 1) = frmSiteIdentification1.txtProjectNumber.Text.Trim
        TableText(5, 0) = frmSiteIdentification1.Label6.Text + ":"
        TableText(5, 1) = frmSiteIdentification1.txtStructureLocation.Text.Trim
        TableText(6, 0) = frmSiteIdentification1.Label7.Text + ":"
        TableText(6, 1) = frmSiteIdentification1.txtStream.Text.Trim
        TableText(7, 0) = frmSiteIdentification1.Label8.Text + ":"
        TableText(7, 1) = frmSiteIdentification1.txtDesigner.Text.Trim


        Dim MaxWidth As Single = 0
        Dim TempWidth As Single = 0
        ' Three x positions: the left edge, the divider between caption and value, and the right
        ' edge.
        Dim TextXPos(TotalRows + 1) As Single
        TextXPos(0) = ev.MarginBounds.Left
        Dim BufferSpace As Single = 0
        Dim BufferSpaceExtra As Single = 0

        Dim drawFont As New Drawing.Font("Times New Roman", 9)
        Dim sf As New StringFormat

        BufferSpace = ev.Graphics.MeasureString("FF", drawFont).Width
        BufferSpaceExtra = ev.Graphics.MeasureString("FFFFFFF", drawFont).Width

        ' This loop runs over the two columns, measuring every row in each.
        For RowNumber1 = 0 To TotalRows
            MaxWidth = 0
            For Column1 = 0 To TotalColumns
                TempWidth = ev.Graphics.MeasureString(TableText(Column1, RowNumber1), drawFont).Width
                If TempWidth > MaxWidth Then
                    MaxWidth = TempWidth
                End If
            Next Column1

            ' Each column is at least as wide as seven F characters, so a short column does not
            ' collapse.
            If MaxWidth < BufferSpaceExtra Then
                MaxWidth = BufferSpaceExtra
            End If

            ' For example, a left edge of 100, a widest caption of 120 and padding of 14 put the
            ' divider at 234; a widest value of 80 then puts the right edge at 328.
            TextXPos(RowNumber1 + 1) = TextXPos(RowNumber1) + MaxWidth + BufferSpace
        Next RowNumber1

        Dim Starty As Single = 0
        Dim Endy As Single = 0
        Dim LeftTableEndy As Single = 0
        Dim ColumnPosition As Single = 0

        Dim Pen1 As New Pen(Drawing.Color.Black, 1)
        Dim p1 As Drawing.Point
        Dim p2 As Drawing.Point

        Dim tmpwidth As Single = 0
        Dim Lineheight As Single = 0

        Lineheight = 1.1 * drawFont.GetHeight(ev.Graphics)

        Starty = ypos
        p1.X = TextXPos(0)
        p1.Y = Starty
        p2.X = TextXPos(TotalRows + 1)
        p2.Y = Starty
        LeftTableEndy = Starty
        ev.Graphics.DrawLine(Pen1, p1, p2)

        ' Each row gets a fifth of a text height of padding above and below its text.
        Dim tablespacing As Single = 0
        tablespacing = ev.Graphics.MeasureString("F", drawFont).Height
        tablespacing = 0.2 * tablespacing

        ' Captions end flush against the divider, and values start half the padding to its right.
        For RowNumber1 = 0 To TotalColumns
            Starty = Starty + tablespacing
            For Column1 = 0 To TotalRows
                Select Case Column1
                    Case 0
                        'right Aligned
                        tmpwidth = ev.Graphics.MeasureString(TableText(RowNumber1, Column1), drawFont).Width
                        ColumnPosition = TextXPos(Column1 + 1) - tmpwidth
                    Case 1
                        'Left Aligned
                        ColumnPosition = TextXPos(Column1) + BufferSpace / 2
                End Select
                ev.Graphics.DrawString(TableText(RowNumber1, Column1), drawFont, Brushes.Black, ColumnPosition, Starty, sf)
            Next Column1
            Starty = Starty + Lineheight
            Starty = Starty + tablespacing

            p1.X = TextXPos(0)
            p1.Y = Starty
            p2.X = TextXPos(TotalRows + 1)
            p2.Y = Starty
            ev.Graphics.DrawLine(Pen1, p1, p2)
        Next RowNumber1

        Endy = Starty

        ' Vertical rules at all three x positions run from the top rule down to the last row's
        ' rule.
        For Column1 = 0 To TotalRows + 1
            p1.X = TextXPos(Column1)
            p1.Y = LeftTableEndy
            p2.X = TextXPos(Column1)
            p2.Y = Endy
            ev.Graphics.DrawLine(Pen1, p1, p2)
        Next

        ' Leaves ypos on the table's bottom rule for whatever is drawn next.
        ypos = Endy

        drawFont.Dispose()
        Pen1.Dispose()
        sf.Dispose()

    End Sub


End Module
