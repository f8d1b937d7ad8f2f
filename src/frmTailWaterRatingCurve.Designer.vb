<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTailWaterRatingCurve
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTWRatingCurveStepSize = New System.Windows.Forms.TextBox()
        Me.dgvTailwaterRatingCurve = New System.Windows.Forms.DataGridView()
        Me.btnComputePlotRatingCurve = New System.Windows.Forms.Button()
        Me.panelTailWaterRatingCurvePlot = New System.Windows.Forms.Panel()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnPrintThePlot = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvTailwaterRatingCurve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTWRatingCurveStepSize, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 8)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(173, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Step Size (ft)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTWRatingCurveStepSize
        '
        Me.txtTWRatingCurveStepSize.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTWRatingCurveStepSize.Location = New System.Drawing.Point(99, 3)
        Me.txtTWRatingCurveStepSize.Name = "txtTWRatingCurveStepSize"
        Me.txtTWRatingCurveStepSize.Size = New System.Drawing.Size(71, 23)
        Me.txtTWRatingCurveStepSize.TabIndex = 1
        '
        'dgvTailwaterRatingCurve
        '
        Me.dgvTailwaterRatingCurve.AllowUserToAddRows = False
        Me.dgvTailwaterRatingCurve.AllowUserToDeleteRows = False
        Me.dgvTailwaterRatingCurve.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvTailwaterRatingCurve.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTailwaterRatingCurve.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvTailwaterRatingCurve.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTailwaterRatingCurve.Location = New System.Drawing.Point(2, 47)
        Me.dgvTailwaterRatingCurve.Name = "dgvTailwaterRatingCurve"
        Me.dgvTailwaterRatingCurve.ReadOnly = True
        Me.dgvTailwaterRatingCurve.Size = New System.Drawing.Size(452, 436)
        Me.dgvTailwaterRatingCurve.TabIndex = 1
        '
        'btnComputePlotRatingCurve
        '
        Me.btnComputePlotRatingCurve.Location = New System.Drawing.Point(201, 6)
        Me.btnComputePlotRatingCurve.Name = "btnComputePlotRatingCurve"
        Me.btnComputePlotRatingCurve.Size = New System.Drawing.Size(211, 33)
        Me.btnComputePlotRatingCurve.TabIndex = 2
        Me.btnComputePlotRatingCurve.Text = "Compute/Plot Rating Curve"
        Me.btnComputePlotRatingCurve.UseVisualStyleBackColor = True
        '
        'panelTailWaterRatingCurvePlot
        '
        Me.panelTailWaterRatingCurvePlot.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelTailWaterRatingCurvePlot.BackColor = System.Drawing.Color.White
        Me.panelTailWaterRatingCurvePlot.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelTailWaterRatingCurvePlot.Location = New System.Drawing.Point(460, 47)
        Me.panelTailWaterRatingCurvePlot.Name = "panelTailWaterRatingCurvePlot"
        Me.panelTailWaterRatingCurvePlot.Size = New System.Drawing.Size(487, 436)
        Me.panelTailWaterRatingCurvePlot.TabIndex = 3
        '
        'btnPrint
        '
        Me.btnPrint.AutoSize = True
        Me.btnPrint.Location = New System.Drawing.Point(433, 8)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(118, 27)
        Me.btnPrint.TabIndex = 23
        Me.btnPrint.Text = "Print the Table"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnPrintThePlot
        '
        Me.btnPrintThePlot.AutoSize = True
        Me.btnPrintThePlot.Location = New System.Drawing.Point(681, 8)
        Me.btnPrintThePlot.Name = "btnPrintThePlot"
        Me.btnPrintThePlot.Size = New System.Drawing.Size(129, 27)
        Me.btnPrintThePlot.TabIndex = 25
        Me.btnPrintThePlot.Text = "Print the Plot"
        Me.btnPrintThePlot.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.AutoSize = True
        Me.btnExport.Location = New System.Drawing.Point(570, 9)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(94, 27)
        Me.btnExport.TabIndex = 26
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'frmTailWaterRatingCurve
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(956, 493)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnPrintThePlot)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.panelTailWaterRatingCurvePlot)
        Me.Controls.Add(Me.btnComputePlotRatingCurve)
        Me.Controls.Add(Me.dgvTailwaterRatingCurve)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmTailWaterRatingCurve"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tailwater Rating Curve"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvTailwaterRatingCurve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents txtTWRatingCurveStepSize As TextBox
    Friend WithEvents dgvTailwaterRatingCurve As DataGridView
    Friend WithEvents btnComputePlotRatingCurve As Button
    Friend WithEvents panelTailWaterRatingCurvePlot As Panel
    Friend WithEvents btnPrint As Button
    Friend WithEvents btnPrintThePlot As Button
    Friend WithEvents btnExport As Button
End Class
