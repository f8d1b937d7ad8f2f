Option Compare Text
''' <summary>
''' Form to ask the number of rows to insert.  Used by this editor when inserting rows in tables.
''' </summary>
Public Class frmInsertRows

    Public CalledFrom As Integer
    Public NewRows As Integer

    Private Sub btnCancal_Click(sender As Object, e As EventArgs) Handles btnCancal.Click
        Me.Close()
    End Sub

    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click

        If Me.IsValidData = True Then
            ' Any value other than 1 or 2 inserts nothing, but the form still closes.
            Select Case CalledFrom
                Case 1
                    frmTailwaterXSection1.InsertBlankRows(Me.NewRows)
                Case 2
                    frmDesignQTable1.InsertBlankRows(Me.NewRows)
            End Select
            Me.Close()
        End If

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmInsertRows_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' NewRows stays 0 unless validation succeeds, so a cancelled dialog reports no rows.
        Me.NewRows = 0
    End Sub


    Function IsValidData() As Boolean
        Dim ns As String = ""
        Dim n As Integer = 0

        ns = Me.txtNumberOfRows.Text.Trim
        If ns = "" Then
            MsgBox("You need to enter the number of rows to insert.")
            Return False
        End If

        If IsNumeric(ns) = False Then
            MsgBox("The value entered for the rows can not be evaluated as a number.")
            Return False
        End If

        ' IsNumeric accepts decimals, so CInt rounds them: "2.6" becomes 3 and "0.4" becomes 0,
        ' which the next check rejects.
        Try
            n = CInt(ns)
        Catch ex As OverflowException
            MsgBox("The value entered for the rows is out of range.")
            Return False
        End Try
        If n <= 0 Then
            MsgBox("The number of rows must be > 0.")
            Return False
        Else
            Me.NewRows = n
            Return True
        End If
    End Function

End Class

''' <summary>
''' The values of frmInsertRows.CalledFrom: which table gets the rows.
''' </summary>
Public Enum eInsertRowsCalledFrom
    TailwaterXSection = 1
    DesignQTable = 2
End Enum
