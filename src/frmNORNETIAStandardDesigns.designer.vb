<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNORNETIAStandardDesigns
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnCompute = New System.Windows.Forms.Button()
        Me.chkIncludeMultipleBarrels = New System.Windows.Forms.CheckBox()
        Me.txtInletInvertElev = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHMin = New System.Windows.Forms.TextBox()
        Me.txtHMax = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotalQ = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvStandardConcretePipe = New System.Windows.Forms.DataGridView()
        Me.dgvCorrugatedMetalPipe = New System.Windows.Forms.DataGridView()
        Me.lblConcretePipe = New System.Windows.Forms.Label()
        Me.lblCorrugatedMetalPipe = New System.Windows.Forms.Label()
        Me.lblConcretePipeArch = New System.Windows.Forms.Label()
        Me.dgvConcretePipeArch = New System.Windows.Forms.DataGridView()
        Me.dgvSteelPipeArch = New System.Windows.Forms.DataGridView()
        Me.lblSteelPipeArch = New System.Windows.Forms.Label()
        Me.dgvConcreteBox = New System.Windows.Forms.DataGridView()
        Me.lblConcreteBox = New System.Windows.Forms.Label()
        Me.lblSteelPipeArch2 = New System.Windows.Forms.Label()
        Me.dgvSteelPipeArch2 = New System.Windows.Forms.DataGridView()
        Me.btnExportResults = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvStandardConcretePipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCorrugatedMetalPipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvConcretePipeArch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSteelPipeArch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvConcreteBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSteelPipeArch2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnExportResults)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnCompute)
        Me.Panel1.Controls.Add(Me.chkIncludeMultipleBarrels)
        Me.Panel1.Controls.Add(Me.txtInletInvertElev)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtHMin)
        Me.Panel1.Controls.Add(Me.txtHMax)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtTotalQ)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(16, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(568, 126)
        Me.Panel1.TabIndex = 0
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(342, 73)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(83, 34)
        Me.btnPrint.TabIndex = 23
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnCompute
        '
        Me.btnCompute.Location = New System.Drawing.Point(196, 70)
        Me.btnCompute.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCompute.Name = "btnCompute"
        Me.btnCompute.Size = New System.Drawing.Size(127, 37)
        Me.btnCompute.TabIndex = 9
        Me.btnCompute.Text = "Compute"
        Me.btnCompute.UseVisualStyleBackColor = True
        '
        'chkIncludeMultipleBarrels
        '
        Me.chkIncludeMultipleBarrels.AutoSize = True
        Me.chkIncludeMultipleBarrels.Location = New System.Drawing.Point(195, 41)
        Me.chkIncludeMultipleBarrels.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIncludeMultipleBarrels.Name = "chkIncludeMultipleBarrels"
        Me.chkIncludeMultipleBarrels.Size = New System.Drawing.Size(176, 21)
        Me.chkIncludeMultipleBarrels.TabIndex = 8
        Me.chkIncludeMultipleBarrels.Text = "Include Multiple Barrels"
        Me.chkIncludeMultipleBarrels.UseVisualStyleBackColor = True
        '
        'txtInletInvertElev
        '
        Me.txtInletInvertElev.Location = New System.Drawing.Point(331, 6)
        Me.txtInletInvertElev.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInletInvertElev.Name = "txtInletInvertElev"
        Me.txtInletInvertElev.Size = New System.Drawing.Size(105, 22)
        Me.txtInletInvertElev.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(191, 12)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Inlet Invert Elev. (ft)"
        '
        'txtHMin
        '
        Me.txtHMin.Location = New System.Drawing.Point(92, 70)
        Me.txtHMin.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHMin.Name = "txtHMin"
        Me.txtHMin.Size = New System.Drawing.Size(89, 22)
        Me.txtHMin.TabIndex = 5
        '
        'txtHMax
        '
        Me.txtHMax.Location = New System.Drawing.Point(92, 38)
        Me.txtHMax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHMax.Name = "txtHMax"
        Me.txtHMax.Size = New System.Drawing.Size(89, 22)
        Me.txtHMax.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 74)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "H-Min. (ft)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 42)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "H-Max. (ft)"
        '
        'txtTotalQ
        '
        Me.txtTotalQ.Location = New System.Drawing.Point(92, 4)
        Me.txtTotalQ.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalQ.Name = "txtTotalQ"
        Me.txtTotalQ.Size = New System.Drawing.Size(89, 22)
        Me.txtTotalQ.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Q (ft^3/s)"
        '
        'dgvStandardConcretePipe
        '
        Me.dgvStandardConcretePipe.AllowUserToAddRows = False
        Me.dgvStandardConcretePipe.AllowUserToDeleteRows = False
        Me.dgvStandardConcretePipe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvStandardConcretePipe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStandardConcretePipe.Location = New System.Drawing.Point(16, 154)
        Me.dgvStandardConcretePipe.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvStandardConcretePipe.Name = "dgvStandardConcretePipe"
        Me.dgvStandardConcretePipe.Size = New System.Drawing.Size(573, 212)
        Me.dgvStandardConcretePipe.TabIndex = 1
        '
        'dgvCorrugatedMetalPipe
        '
        Me.dgvCorrugatedMetalPipe.AllowUserToAddRows = False
        Me.dgvCorrugatedMetalPipe.AllowUserToDeleteRows = False
        Me.dgvCorrugatedMetalPipe.AllowUserToOrderColumns = True
        Me.dgvCorrugatedMetalPipe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCorrugatedMetalPipe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCorrugatedMetalPipe.Location = New System.Drawing.Point(16, 391)
        Me.dgvCorrugatedMetalPipe.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCorrugatedMetalPipe.Name = "dgvCorrugatedMetalPipe"
        Me.dgvCorrugatedMetalPipe.Size = New System.Drawing.Size(573, 211)
        Me.dgvCorrugatedMetalPipe.TabIndex = 2
        '
        'lblConcretePipe
        '
        Me.lblConcretePipe.AutoSize = True
        Me.lblConcretePipe.Location = New System.Drawing.Point(16, 134)
        Me.lblConcretePipe.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConcretePipe.Name = "lblConcretePipe"
        Me.lblConcretePipe.Size = New System.Drawing.Size(97, 17)
        Me.lblConcretePipe.TabIndex = 3
        Me.lblConcretePipe.Text = "Concrete Pipe"
        '
        'lblCorrugatedMetalPipe
        '
        Me.lblCorrugatedMetalPipe.AutoSize = True
        Me.lblCorrugatedMetalPipe.Location = New System.Drawing.Point(16, 370)
        Me.lblCorrugatedMetalPipe.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCorrugatedMetalPipe.Name = "lblCorrugatedMetalPipe"
        Me.lblCorrugatedMetalPipe.Size = New System.Drawing.Size(149, 17)
        Me.lblCorrugatedMetalPipe.TabIndex = 4
        Me.lblCorrugatedMetalPipe.Text = "Corrugated Metal Pipe"
        '
        'lblConcretePipeArch
        '
        Me.lblConcretePipeArch.AutoSize = True
        Me.lblConcretePipeArch.Location = New System.Drawing.Point(593, 7)
        Me.lblConcretePipeArch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConcretePipeArch.Name = "lblConcretePipeArch"
        Me.lblConcretePipeArch.Size = New System.Drawing.Size(130, 17)
        Me.lblConcretePipeArch.TabIndex = 5
        Me.lblConcretePipeArch.Text = "Concrete Pipe Arch"
        '
        'dgvConcretePipeArch
        '
        Me.dgvConcretePipeArch.AllowUserToAddRows = False
        Me.dgvConcretePipeArch.AllowUserToDeleteRows = False
        Me.dgvConcretePipeArch.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvConcretePipeArch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvConcretePipeArch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConcretePipeArch.Location = New System.Drawing.Point(597, 27)
        Me.dgvConcretePipeArch.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvConcretePipeArch.Name = "dgvConcretePipeArch"
        Me.dgvConcretePipeArch.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvConcretePipeArch.Size = New System.Drawing.Size(677, 223)
        Me.dgvConcretePipeArch.TabIndex = 6
        '
        'dgvSteelPipeArch
        '
        Me.dgvSteelPipeArch.AllowUserToAddRows = False
        Me.dgvSteelPipeArch.AllowUserToDeleteRows = False
        Me.dgvSteelPipeArch.AllowUserToOrderColumns = True
        Me.dgvSteelPipeArch.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSteelPipeArch.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvSteelPipeArch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSteelPipeArch.Location = New System.Drawing.Point(597, 276)
        Me.dgvSteelPipeArch.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvSteelPipeArch.Name = "dgvSteelPipeArch"
        Me.dgvSteelPipeArch.Size = New System.Drawing.Size(677, 194)
        Me.dgvSteelPipeArch.TabIndex = 7
        '
        'lblSteelPipeArch
        '
        Me.lblSteelPipeArch.AutoSize = True
        Me.lblSteelPipeArch.Location = New System.Drawing.Point(593, 256)
        Me.lblSteelPipeArch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSteelPipeArch.Name = "lblSteelPipeArch"
        Me.lblSteelPipeArch.Size = New System.Drawing.Size(288, 17)
        Me.lblSteelPipeArch.TabIndex = 8
        Me.lblSteelPipeArch.Text = "Steel Pipe Arch (2-2/3"" by 1/2"" corrugations)"
        '
        'dgvConcreteBox
        '
        Me.dgvConcreteBox.AllowUserToAddRows = False
        Me.dgvConcreteBox.AllowUserToDeleteRows = False
        Me.dgvConcreteBox.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvConcreteBox.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvConcreteBox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConcreteBox.Location = New System.Drawing.Point(19, 627)
        Me.dgvConcreteBox.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvConcreteBox.Name = "dgvConcreteBox"
        Me.dgvConcreteBox.Size = New System.Drawing.Size(570, 170)
        Me.dgvConcreteBox.TabIndex = 9
        '
        'lblConcreteBox
        '
        Me.lblConcreteBox.AutoSize = True
        Me.lblConcreteBox.Location = New System.Drawing.Point(16, 606)
        Me.lblConcreteBox.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblConcreteBox.Name = "lblConcreteBox"
        Me.lblConcreteBox.Size = New System.Drawing.Size(165, 17)
        Me.lblConcreteBox.TabIndex = 10
        Me.lblConcreteBox.Text = "Reinforced Concrete Box"
        '
        'lblSteelPipeArch2
        '
        Me.lblSteelPipeArch2.AutoSize = True
        Me.lblSteelPipeArch2.Location = New System.Drawing.Point(593, 475)
        Me.lblSteelPipeArch2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSteelPipeArch2.Name = "lblSteelPipeArch2"
        Me.lblSteelPipeArch2.Size = New System.Drawing.Size(312, 17)
        Me.lblSteelPipeArch2.TabIndex = 12
        Me.lblSteelPipeArch2.Text = "Steel Pipe Arch (3"" by 1"" or 5"" x 1"" corrugations)"
        '
        'dgvSteelPipeArch2
        '
        Me.dgvSteelPipeArch2.AllowUserToAddRows = False
        Me.dgvSteelPipeArch2.AllowUserToDeleteRows = False
        Me.dgvSteelPipeArch2.AllowUserToOrderColumns = True
        Me.dgvSteelPipeArch2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSteelPipeArch2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvSteelPipeArch2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSteelPipeArch2.Location = New System.Drawing.Point(597, 495)
        Me.dgvSteelPipeArch2.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvSteelPipeArch2.Name = "dgvSteelPipeArch2"
        Me.dgvSteelPipeArch2.Size = New System.Drawing.Size(677, 194)
        Me.dgvSteelPipeArch2.TabIndex = 11
        '
        'btnExportResults
        '
        Me.btnExportResults.Location = New System.Drawing.Point(445, 73)
        Me.btnExportResults.Name = "btnExportResults"
        Me.btnExportResults.Size = New System.Drawing.Size(89, 34)
        Me.btnExportResults.TabIndex = 24
        Me.btnExportResults.Text = "Export"
        Me.btnExportResults.UseVisualStyleBackColor = True
        '
        'frmNORNETIAStandardDesigns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1343, 857)
        Me.Controls.Add(Me.lblSteelPipeArch2)
        Me.Controls.Add(Me.dgvSteelPipeArch2)
        Me.Controls.Add(Me.lblConcreteBox)
        Me.Controls.Add(Me.dgvConcreteBox)
        Me.Controls.Add(Me.lblSteelPipeArch)
        Me.Controls.Add(Me.dgvSteelPipeArch)
        Me.Controls.Add(Me.dgvConcretePipeArch)
        Me.Controls.Add(Me.lblConcretePipeArch)
        Me.Controls.Add(Me.lblCorrugatedMetalPipe)
        Me.Controls.Add(Me.lblConcretePipe)
        Me.Controls.Add(Me.dgvCorrugatedMetalPipe)
        Me.Controls.Add(Me.dgvStandardConcretePipe)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmNORNETIAStandardDesigns"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "IA DOT Standard Designs"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvStandardConcretePipe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCorrugatedMetalPipe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvConcretePipeArch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSteelPipeArch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvConcreteBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSteelPipeArch2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCompute As System.Windows.Forms.Button
    Friend WithEvents chkIncludeMultipleBarrels As System.Windows.Forms.CheckBox
    Friend WithEvents txtInletInvertElev As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtHMin As System.Windows.Forms.TextBox
    Friend WithEvents txtHMax As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotalQ As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvStandardConcretePipe As System.Windows.Forms.DataGridView
    Friend WithEvents dgvCorrugatedMetalPipe As System.Windows.Forms.DataGridView
    Friend WithEvents lblConcretePipe As System.Windows.Forms.Label
    Friend WithEvents lblCorrugatedMetalPipe As System.Windows.Forms.Label
    Friend WithEvents lblConcretePipeArch As System.Windows.Forms.Label
    Friend WithEvents dgvConcretePipeArch As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSteelPipeArch As System.Windows.Forms.DataGridView
    Friend WithEvents lblSteelPipeArch As System.Windows.Forms.Label
    Friend WithEvents dgvConcreteBox As System.Windows.Forms.DataGridView
    Friend WithEvents lblConcreteBox As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblSteelPipeArch2 As System.Windows.Forms.Label
    Friend WithEvents dgvSteelPipeArch2 As System.Windows.Forms.DataGridView
    Friend WithEvents btnExportResults As System.Windows.Forms.Button
    Dim GridPopUpContextMenuStrip As ContextMenuStrip
End Class
