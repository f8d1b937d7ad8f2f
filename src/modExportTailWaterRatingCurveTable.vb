' Writes the tailwater rating curve to a comma-separated text file. A caller first gets a path
' from GetFileNameForExport and then passes it to ExportTheRatingCurveTable. That routine writes a
' site identification header, a title, the step size and the column headings. It then fills the
' module-level list from the rating curve data table and writes one line for each row that has
' content.
Option Compare Text

Module modExportTailWaterRatingCurveTable

    Private objWriter As System.IO.StreamWriter

    ''' <summary>
    ''' GetTableLines replaces this list on every export; it holds one XSectionValues for each row
    ''' that has at least one non-empty cell.
    ''' </summary>
    Private AllLines As New List(Of XSectionValues)

    ''' <summary>
    ''' ValidName becomes True only when the user confirms the dialog; on cancel FullFileName keeps
    ''' its incoming value.
    ''' </summary>
    Public Sub GetFileNameForExport(ByRef FullFileName As String, ByRef ValidName As Boolean)

        ValidName = False
        Dim objSave As New Windows.Forms.SaveFileDialog
        objSave.Filter = "Text file (*.txt)|*.txt|All Files (*.*)|*.*"
        objSave.FilterIndex = 1
        If objSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            FullFileName = objSave.FileName
            ValidName = True
        End If


    End Sub

    Public Sub ExportTheRatingCurveTable(ByVal FullFileName As String)

        ' Passing False for append overwrites any existing file at this path.
        objWriter = New System.IO.StreamWriter(FullFileName, False)

        SiteIDHeader(objWriter)

        Dim ALine As String
        ALine = ""

        objWriter.WriteLine("")
        ALine = "TAILWATER RATING CURVE TABLE"
        objWriter.WriteLine(ALine)

        ALine = ""
        objWriter.WriteLine(ALine)

        ALine = "Step Size (ft):, " + frmTailWaterRatingCurve1.txtTWRatingCurveStepSize.Text.Trim
        objWriter.WriteLine(ALine)

        ALine = ""
        objWriter.WriteLine(ALine)

        ALine = "Elevation, Depth, Flowrate, Velocity, Area, Conveyance"
        objWriter.WriteLine(ALine)

        ALine = "(feet), (feet), (ft^3/s), (ft/s), (ft^2), (ft^3/s)"
        objWriter.WriteLine(ALine)

        GetTableLines(AllLines)

        For Each XSLine In AllLines

            Dim CountOfItems As Integer

            ' CountOfItems is the last index, so with six cells indices 0 to 4 each get ", "
            ' appended and index 5 ends the line with no trailing separator.
            CountOfItems = XSLine.ALine.Count - 1

            ALine = ""
            For i = 0 To CountOfItems - 1
                ALine = ALine + XSLine.ALine(i) + ", "
            Next i
            ALine = ALine + XSLine.ALine(CountOfItems)
            objWriter.WriteLine(ALine)
        Next

        objWriter.Close()

    End Sub

    Public Sub SiteIDHeader(ByVal tmpWriter As System.IO.StreamWriter)

        Dim ALine As String
        ALine = "County, File Number, Project Number, Station"

        Dim numRows As Long
        Dim numCols As Long

        numRows = 1
        numCols = 2
        ' VB array bounds are upper bounds, so this is 2 rows by 3 columns: row 0 holds labels and
        ' row 1 holds values.
        Dim SiteIDvalues(numRows, numCols) As String

        SiteIDvalues(0, 0) = "County"
        SiteIDvalues(1, 0) = frmSiteIdentification1.txtCounty.Text.Trim
        SiteIDvalues(0, 1) = "File Number"
        SiteIDvalues(1, 1) = frmSiteIdentification1.txtFileNumber.Text.Trim

        ' A blank file number swaps both the label and the value of the second column to the
        ' project number.
        If SiteIDvalues(1, 1) = "" Then
            SiteIDvalues(0, 1) = "Project Number"
            SiteIDvalues(1, 1) = frmSiteIdentification1.txtProjectNumber.Text.Trim
        End If
        SiteIDvalues(0, 2) = "Station"
        SiteIDvalues(1, 2) = frmSiteIdentification1.txtStructureLocation.Text.Trim

        For RowCount As Long = 0 To numRows

            ALine = ""

            For ColCount As Long = 0 To numCols - 1
                ALine = ALine + SiteIDvalues(RowCount, ColCount) + ", "
            Next ColCount

            ALine = ALine + SiteIDvalues(RowCount, numCols)

            tmpWriter.WriteLine(ALine)

        Next RowCount


    End Sub

    Public Sub GetTableLines(ByRef AllLines As List(Of XSectionValues))

        ' AllLines is ByRef, so the caller's list, here the module field, is rebound to this new
        ' list.
        AllLines = New List(Of XSectionValues)

        Dim ALine As String
        ALine = ""

        Dim AllValues As New XSectionValues
        Dim AValue As String, BLine As Boolean
        BLine = False

        For Each DR As System.Data.DataRow In TWRatingCurveDT.Rows()

            BLine = False

            AllValues = New XSectionValues

            For Each AValue In DR.ItemArray

                ALine = If(AValue.Trim, "")

                ' Removing commas keeps a value such as "1,250" as "1250" so it stays in one
                ' column.
                ALine = Replace(ALine, ",", "")
                AllValues.ALine.Add(ALine)
                ' All-blank rows never set BLine, so they are left out of the export.
                If ALine <> "" Then BLine = True

            Next

            If BLine Then
                AllLines.Add(AllValues)
            End If

        Next

    End Sub


End Module
