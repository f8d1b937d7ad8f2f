''' <summary>
''' Copies a grid's selected cells to the clipboard, leaving the clipboard untouched when nothing is
''' selected.
''' </summary>
Module modGridPopUp
    Public Sub CopyTailwaterGridSelectionToClipBoard(TheGrid As DataGridView)
        If TheGrid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Add the selection to the clipboard.
                Clipboard.SetDataObject(TheGrid.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ' A clipboard that cannot be accessed is reported to the user instead of the error
                ' being thrown.
                MessageBox.Show("The Clipboard could not be accessed. Please try again.")
            End Try
        End If
    End Sub

End Module
