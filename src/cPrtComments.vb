' Wraps a free-text comment block into print lines and draws them under a "Method:" label,
' continuing across pages. ProcessAdditionalComments must run first, with ev, PrintFont and
' AdditionalComments already set. It fills the 1-based printlines array and fixes lineshift.
' PrintTheLines then draws from lastlineprinted + 1 down to the bottom margin, and sets PrintDone
' after the last line.
Option Compare Text
Imports System.Drawing.Printing


Public Class cPrtComments

    Public ev As PrintPageEventArgs
    Public AreAdditionalComments As Boolean
    Public AdditionalComments As String
    Public PrintDone As Boolean

    Public PrintFont As Font

    Public leftMargin, PrintWidth As Single
    Public txtbod() As String
    Public printlines() As String
    Public numprintlines, ub, ub2 As Integer
    Public txtlines() As String
    Public i, j As Integer
    Public printlinewidth, y2, pageend, lineshift As Single
    Public sf As New Drawing.StringFormat
    Public lastlineprinted As Integer

    Public Sub New()
        AreAdditionalComments = False
        PrintDone = False
        AdditionalComments = ""
    End Sub

    ''' <summary>
    ''' Whitespace-only text ends the job at once, before ev or PrintFont are read.
    ''' </summary>
    Public Sub ProcessAdditionalComments()
        lastlineprinted = 0
        AreAdditionalComments = True
        PrintDone = False
        If AdditionalComments.Trim = "" Then
            AreAdditionalComments = False
            PrintDone = True
            Return
        End If
        leftMargin = ev.MarginBounds.Left
        PrintWidth = ev.MarginBounds.Right - ev.MarginBounds.Left
        lineshift = 1.1 * PrintFont.GetHeight(ev.Graphics)
        ReDim txtbod(0)
        pageend = ev.MarginBounds.Bottom
        printlinewidth = PrintWidth
        TextToBodies((AdditionalComments), txtbod)
        ub = UBound(txtbod)
        numprintlines = 0
        ReDim printlines(0)
        Dim i, j As Integer

        ' Index 0 of txtbod and txtlines is skipped. Each body's wrapped lines are appended after
        ' the current count, so bodies giving 3 and 2 lines fill printlines(1..5) and
        ' numprintlines becomes 5.
        For i = 1 To ub
            BodiesToPrintLines2(printlinewidth, txtbod(i), txtlines, ev, PrintFont)
            ub2 = UBound(txtlines)
            ReDim Preserve printlines(numprintlines + ub2)
            For j = 1 To ub2
                printlines(numprintlines + j) = txtlines(j)
            Next j
            numprintlines = numprintlines + ub2
        Next i
        If numprintlines < 1 Then
            AreAdditionalComments = False
            PrintDone = True
        End If
    End Sub

    Public Sub PrintTheHeader(ByRef ypos As Single, FirstPage As Boolean)
        Dim xpos, y2m As Single
        xpos = 0.0
        y2m = 0.0
        y2m = ypos
        If FirstPage = True Then
            ' With lineshift 20 and ypos 100, the first page draws the label at about 136.4 and
            ' returns ypos 156.4.
            y2m = y2m + 1.8181818181818181 * lineshift
        End If
        xpos = leftMargin
        ev.Graphics.DrawString("Method:", PrintFont, Brushes.Black, xpos, y2m, sf)
        ypos = y2m + lineshift
    End Sub

    Public Sub PrintTheLines(ByRef ypos As Single)
        If lastlineprinted >= numprintlines Then
            PrintDone = True
            Return
        End If
        If ypos > pageend Then Return
        Dim i As Integer = 0
        Dim x1, y2c As Single
        x1 = 0.0
        y2c = 0.0
        y2c = ypos
        'handle multiple lines of text
        For i = lastlineprinted + 1 To numprintlines
            x1 = leftMargin
            ' Each line sits one lineshift below the previous one, so the first line of a call is
            ' at ypos + lineshift.
            y2c = y2c + lineshift
            ev.Graphics.DrawString(printlines(i), PrintFont, Brushes.Black, x1, y2c, sf)
            lastlineprinted = i
            ypos = y2c
            If lastlineprinted >= numprintlines Then
                PrintDone = True
                Return
            End If
            ' This is checked after drawing, so a call draws at least one line whenever ypos was
            ' within pageend. lastlineprinted lets the next page resume where this one stopped.
            If y2c + lineshift > pageend Then Return
        Next
        ypos = y2c
    End Sub

End Class
