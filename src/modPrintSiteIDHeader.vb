' Prints a bordered table with two rows and three columns, centered on the page and starting at
' ypos, showing the county, the file or project number, and the station from the site
' identification form. Column widths are measured first. The cells are then drawn row by row, each
' row followed by a horizontal rule. Finally, vertical rules span the whole table, and ypos is
' returned at the bottom rule so the caller keeps printing below it.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Module modPrintSiteIDHeader
    Public Sub PrintSiteIDHeader(ByRef ypos As Single, ByVal ev As PrintPageEventArgs)

        Dim MaxRow As Long
        Dim MaxCol As Long
        Dim Site(,) As String

        MaxRow = 1
        MaxCol = 2
        ' Row 0 holds the labels and row 1 the values, with one column per field.
        ReDim Site(MaxRow, MaxCol)

        Site(0, 0) = "County"
        Site(1, 0) = frmSiteIdentification1.txtCounty.Text.Trim
        Site(0, 1) = "File Number"
        Site(1, 1) = frmSiteIdentification1.txtFileNumber.Text.Trim
        ' A blank file number is replaced by the project number, and the label changes with it.
        If Site(1, 1) = "" Then
            Site(0, 1) = "Project Number"
            Site(1, 1) = frmSiteIdentification1.txtProjectNumber.Text.Trim
        End If
        Site(0, 2) = "Station"
        Site(1, 2) = frmSiteIdentification1.txtStructureLocation.Text.Trim

        Dim ThisFont As New Font("Times New Roman", 9)
        Dim Row As Integer = 0
        Dim Col As Integer = 0
        Dim Wcolpad As Single
        Wcolpad = ev.Graphics.MeasureString("FF", ThisFont).Width
        Dim Wtext As Single = 0
        Dim Wcol As Single = 0
        Dim Wtable As New Single
        Dim XCol(MaxCol + 1) As Single
        XCol(0) = ev.MarginBounds.Left



        For Col = 0 To 2 Step 1
            Wcol = 0
            For Row = 0 To 1 Step 1
                Wtext = ev.Graphics.MeasureString(Site(Row, Col), ThisFont).Width
                If Wtext > Wcol Then
                    Wcol = Wtext
                End If
            Next

            ' XCol holds each column's left edge plus the right edge of the last column. A column
            ' is as wide as its widest text plus the width of "FF".
            XCol(Col + 1) = XCol(Col) + Wcol + Wcolpad
        Next


        Dim Wstart As Single
        ' Wstart shifts every x so the table is centered on the page. With page width 850, left
        ' margin 100 and table width 300, Wstart = 425 - 150 - 100 = 175, so the table spans 275
        ' to 575.
        Wstart = (ev.PageBounds.Width / 2 - (XCol(3) - XCol(0)) / 2) - XCol(0)
        Dim Ybot As Single = 0
        Dim Ytop As Single = 0
        Dim Yinc As Single = 0
        Dim Ylines As Single = 0

        Ytop = ypos

        Ylines = 0
        Yinc = ev.Graphics.MeasureString("F", ThisFont).Height
        'have some padding
        Yinc = 0.2 * Yinc
        Dim YLineSpacing As Single = 0
        YLineSpacing = 1.1 * ev.Graphics.MeasureString("F", ThisFont).Height

        'draw the line above the header
        Dim MyPen As New Pen(Color.Black, 1)
        Dim Point1 As New Point
        Dim Point2 As New Point
        Point1.X = Wstart + XCol(0)
        Point1.Y = Ytop
        Point2.X = Wstart + XCol(3)
        Point2.Y = Ytop
        ev.Graphics.DrawLine(MyPen, Point1, Point2)

        Dim XColText As Single = 0
        Dim sf As New StringFormat

        For Row = 0 To 1 Step 1
            Ytop = Ytop + Yinc

            For Col = 0 To 2 Step 1
                Wtext = ev.Graphics.MeasureString(Site(Row, Col), ThisFont).Width
                ' Text is centered between the column's two shifted edges.
                XColText = (2 * Wstart + XCol(Col + 1) + XCol(Col)) / 2 - Wtext / 2
                ev.Graphics.DrawString(Site(Row, Col), ThisFont, Brushes.Black, XColText, Ytop, sf)

            Next

            Ytop = Ytop + YLineSpacing
            Ytop = Ytop + Yinc

            Point1.X = Wstart + XCol(0)
            Point1.Y = Ytop
            Point2.X = Wstart + XCol(3)
            Point2.Y = Ytop
            ev.Graphics.DrawLine(MyPen, Point1, Point2)

        Next

        Ybot = Ytop
        'draw vertical lines
        For Col = 0 To 3 Step 1
            Point1.X = Wstart + XCol(Col)
            Point1.Y = ypos
            Point2.X = Wstart + XCol(Col)
            Point2.Y = Ybot
            ev.Graphics.DrawLine(MyPen, Point1, Point2)
        Next

        MyPen.Dispose()
        ThisFont.Dispose()
        sf.Dispose()

        ypos = Ybot

    End Sub

End Module
