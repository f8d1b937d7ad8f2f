' Brings forms forward, names barrel counts, validates numeric text against optional bounds with a
' message for the user, and replaces double quotes in text.
Option Compare Text

Module modTools

    ''' <summary>
    ''' Restores a minimized window before raising it, so the form is visible as well as frontmost.
    ''' </summary>
    Public Sub ShowAForm(frm1 As Form)
        If Not frm1.Visible Then frm1.Show()
        If frm1.WindowState = FormWindowState.Minimized Then
            frm1.WindowState = FormWindowState.Normal
        End If
        frm1.BringToFront()
    End Sub
    ''' <summary>
    ''' Counts other than 1, 2 or 3 return an empty string.
    ''' </summary>
    Public Function ConvertNumberOfBarrelsToText(ByVal NumBarrels As Integer) As String
        Dim NumBarrelsText As String = ""
        Select Case NumBarrels
            Case 1
                NumBarrelsText = "Single"
            Case 2
                NumBarrelsText = "Twin"
            Case 3
                NumBarrelsText = "Triple"
        End Select
        Return NumBarrelsText
    End Function

    ''' <summary>
    ''' Checks run in order: blank, not numeric, lower bound, upper bound. The first failure sets
    ''' ErrMsg and returns False without touching ReturnStr or ReturnDbl. NoLBound or NoUBound skip
    ''' that check and ignore its limit. For example, GreaterThan with LB 0 rejects "0" but accepts
    ''' " 0.5 ", giving ReturnDbl 0.5.
    ''' </summary>
    Public Function IsValidDouble(ByVal DataName As String, ByVal DataValueTxt As String, LBType As LBBoundsType, LB As Double, UBType As UBBoundsType, ub As Double, ByRef ErrMsg As String, ByRef ReturnStr As String, ByRef ReturnDbl As Double) As Boolean
        ' Example return=IsValidDouble("Weir Crest Width",WeirCrestWidthtxt.Text,LBBoundsType.GreaterThan,0,UBBoundsType.NoUBound,0,Errmsg,Str,Dbl)

        IsValidDouble = False
        If (Trim(DataValueTxt) = "") Then ErrMsg = "You must enter a value for " & DataName & "." : Return False

        If (IsNumeric(Trim(DataValueTxt)) = False) Then ErrMsg = "The value entered for " & DataName & " can not be evaluated as a number. Please re-enter." : Return False

        Dim tbl As Double = CDbl(Trim(DataValueTxt))
        If (LBType = LBBoundsType.GreaterThan) Then
            If (tbl <= LB) Then ErrMsg = "The value entered for " & DataName & " must be > " & LB & ", Please re-enter." : Return False
        ElseIf (LBType = LBBoundsType.GreaterThanOrEqual) Then
            If (tbl < LB) Then ErrMsg = "The value entered for " & DataName & " must be >= " & LB & ", Please re-enter." : Return False
        End If

        If (UBType = UBBoundsType.LessThan) Then
            If (tbl >= ub) Then ErrMsg = "The value entered for " & DataName & " must be < " & ub & ", Please re-enter." : Return False
        ElseIf (UBType = UBBoundsType.LessThanOrEqual) Then
            If (tbl > ub) Then ErrMsg = "The value entered for " & DataName & " must be <= " & ub & ", Please re-enter." : Return False
        End If


        IsValidDouble = True
        ReturnStr = CStr(tbl)
        ReturnDbl = tbl

    End Function

    Public Enum LBBoundsType
        NoLBound = 0
        GreaterThan = 1
        GreaterThanOrEqual = 2
    End Enum
    Public Enum UBBoundsType
        NoUBound = 0
        LessThan = 1
        LessThanOrEqual = 2
    End Enum

    ''' <summary>
    ''' Null, empty or all-space input returns "". Each double quote becomes two single quotes, so
    ''' a"b gives a''b. The search restarts from the start each pass and ends because the inserted
    ''' characters are not quotes.
    ''' </summary>
    Public Function ReplaceQuotes(ByVal txtin As String) As String
        If String.IsNullOrEmpty(txtin) Then
            ReplaceQuotes = ""
        ElseIf Trim(txtin) = "" Then
            ReplaceQuotes = ""
        Else
            Dim p As Integer
            p = InStr(1, txtin, Chr(34), vbTextCompare)
            Do While (p > 0)
                Dim rightstr, leftstr As String
                leftstr = Left(txtin, p - 1)
                rightstr = Right(txtin, Len(txtin) - p)
                txtin = leftstr & "''" & rightstr
                p = InStr(1, txtin, Chr(34), vbTextCompare)
            Loop
            ReplaceQuotes = txtin
        End If
    End Function


End Module
