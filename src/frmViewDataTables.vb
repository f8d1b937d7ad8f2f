''' <summary>
''' Shows one chosen data table in DataGridView1 when Button1 is clicked, picking the table from
''' whichever of the thirteen radio buttons is checked and binding it as the grid's data source.
''' Each radio button is tested in its own If with no early exit, so a click with no button checked
''' leaves the grid showing its previous table.
''' </summary>
Public Class frmViewDataTables
    ''' <summary>
    ''' If more than one of these conditions were true, the later assignment in this sequence would
    ''' be the one left on the grid.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If RadioButton1.Checked Then
            DataGridView1.DataSource = StandardConcretePipeSizesDT
        End If
        If RadioButton2.Checked Then
            DataGridView1.DataSource = NORNETIAStandardDesignParametersDT
        End If
        If RadioButton3.Checked Then
            DataGridView1.DataSource = StandardCorrugatedMetalPipeSizesDT
        End If
        If RadioButton4.Checked Then
            DataGridView1.DataSource = StandardConcretePipeArchSizesDT
        End If
        If RadioButton5.Checked Then
            DataGridView1.DataSource = StandardSteelPipeArchSizesDT
        End If
        If RadioButton6.Checked Then
            DataGridView1.DataSource = StandardConcreteBoxSizesDT
        End If
        If RadioButton7.Checked Then
            DataGridView1.DataSource = TaperedInletParametersDT
        End If
        If RadioButton8.Checked Then
            DataGridView1.DataSource = TaperedInletZLDT
        End If
        If RadioButton9.Checked Then
            DataGridView1.DataSource = DropInletParametersDT
        End If
        If RadioButton10.Checked Then
            DataGridView1.DataSource = CulvertTypesDT
        End If
        If RadioButton11.Checked Then
            DataGridView1.DataSource = CulvertShapesDT
        End If
        If RadioButton12.Checked Then
            DataGridView1.DataSource = CulvertStandardSizeNumberDT
        End If
        If RadioButton13.Checked Then
            DataGridView1.DataSource = CulvertInletsDT
        End If
    End Sub
End Class
