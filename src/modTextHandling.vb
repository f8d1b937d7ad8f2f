' Converts raw text into line arrays for printing: TextToBodies splits text on carriage returns,
' and BodiesToPrintLines2 wraps one line to a measured print width. Both return arrays whose
' element 0 is a placeholder, with real lines from index 1.
Option Compare Text

Module modTextHandling
    ''' <summary>
    ''' Drops every LF, turns each tab into ten spaces, splits on CR and removes trailing blank
    ''' lines. For example, "a" &amp; vbCrLf &amp; "b" &amp; vbCrLf &amp; vbCrLf becomes {"", "a",
    ''' "b"}, and blank input leaves only {""}.
    ''' </summary>
    Public Sub TextToBodies(ByRef TextIn As String, ByRef TextOut() As String)
        ' Process a text input into an array of text Bodies - one body per cr
        ReDim TextOut(0)
        TextOut(0) = ""
        If Trim(TextIn) = "" Then
        Else
            Dim pos, tpos As Integer
            Dim bodyOut, leftStr, rightStr As String

            bodyOut = TextIn
            pos = InStr(1, bodyOut, vbLf, vbTextCompare)
            Do While (pos > 0)
                leftStr = Left$(bodyOut, pos - 1)
                rightStr = Mid(bodyOut, pos + 1)
                bodyOut = leftStr & rightStr
                If bodyOut = "" Then Exit Do
                pos = InStr(1, bodyOut, vbLf, vbTextCompare)
            Loop

            pos = 0
            pos = InStr(1, bodyOut, vbTab, vbTextCompare)
            Do While (pos > 0)
                leftStr = Left$(bodyOut, pos - 1)
                rightStr = Mid$(bodyOut, pos + 1)
                bodyOut = leftStr & "          " & rightStr
                If bodyOut = "" Then Exit Do
                pos = InStr(1, bodyOut, vbTab, vbTextCompare)
            Loop

            tpos = 0
            pos = InStr(1, bodyOut, vbCr, vbTextCompare)
            Do While (pos > 0)
                leftStr = Left$(bodyOut, pos - 1)
                tpos += 1
                ReDim Preserve TextOut(tpos)
                TextOut(tpos) = leftStr
                rightStr = Mid(bodyOut, pos + 1)
                bodyOut = rightStr
                If bodyOut = "" Then Exit Do
                pos = InStr(1, bodyOut, vbCr, vbTextCompare)
            Loop

            ' Text after the last CR, or all of it when there is none, becomes the final line.
            If bodyOut <> "" Then
                tpos += 1
                ReDim Preserve TextOut(tpos)
                TextOut(tpos) = bodyOut
            End If
            ' If every line is blank, the array shrinks back to just element 0.
            For i As Integer = tpos To 1 Step -1
                If (Trim(TextOut(i)) <> "") Then
                    Exit For
                Else
                    tpos -= 1
                    ReDim Preserve TextOut(tpos)
                End If
            Next i


        End If
        Return
    End Sub


    ''' <summary>
    ''' Wraps TextIn to LineWidth as measured in the given font; blank input gives {" ", " "}.
    ''' </summary>
    Public Sub BodiesToPrintLines2(ByRef LineWidth As Single, ByRef TextIn As String, ByRef TextOut() As String, ev As System.Drawing.Printing.PrintPageEventArgs, printFont As System.Drawing.Font)
        Dim LineCount As Integer
        Dim TestBody, body2 As String
        Dim i As Integer
        LineCount = 0
        ReDim TextOut(0)
        TextOut(0) = " "
        body2 = RTrim(TextIn)
        If Trim(body2) = "" Then
            ReDim TextOut(1)
            TextOut(1) = " "
            Return
        End If
        Dim NumCharacters As Integer
        Dim CharLineWidth As Single
        NumCharacters = Len(body2)
        i = 1
        ' Prefixes grow one character at a time until one is too wide. The break then falls after
        ' the last space or comma at or before that character, which stays on the line, or just
        ' before it if there is none, always taking at least one character. For example, if "aa bb
        ' c" is too wide, the line is "aa bb " and wrapping restarts on "cc".
        Do While (i <= NumCharacters)
            TestBody = Left$(body2, i)
            CharLineWidth = ev.Graphics.MeasureString(TestBody, printFont).Width
            If (CharLineWidth <= LineWidth) Then
                i += 1
            Else
                Dim breakAt As Integer = i
                Do While (i > 0) AndAlso (Mid$(body2, i, 1) <> " ") AndAlso (Mid$(body2, i, 1) <> ",")
                    i -= 1

                Loop
                If i = 0 Then i = Math.Max(breakAt - 1, 1)
                LineCount += 1
                ReDim Preserve TextOut(LineCount)
                TextOut(LineCount) = Left$(body2, i)
                If Len(body2) = i Then
                    body2 = ""
                    Exit Do
                Else
                    body2 = Mid$(body2, i + 1)
                    i = 1
                    NumCharacters = Len(body2)
                End If
            End If
        Loop
        If body2 <> "" Then
            LineCount += 1
            ReDim Preserve TextOut(LineCount)
            TextOut(LineCount) = body2
        End If
    End Sub


End Module
