<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTailwaterQDepth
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
        Me.radbtnGivenElevation = New System.Windows.Forms.RadioButton()
        Me.radbtnGivenDepth = New System.Windows.Forms.RadioButton()
        Me.RaBtnGivenQ = New System.Windows.Forms.RadioButton()
        Me.btnCompute = New System.Windows.Forms.Button()
        Me.dgvTailwaterQDepth = New System.Windows.Forms.DataGridView()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvTailwaterQDepth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radbtnGivenElevation)
        Me.Panel1.Controls.Add(Me.radbtnGivenDepth)
        Me.Panel1.Controls.Add(Me.RaBtnGivenQ)
        Me.Panel1.Location = New System.Drawing.Point(4, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(312, 101)
        Me.Panel1.TabIndex = 0
        '
        'radbtnGivenElevation
        '
        Me.radbtnGivenElevation.AutoSize = True
        Me.radbtnGivenElevation.Location = New System.Drawing.Point(12, 69)
        Me.radbtnGivenElevation.Margin = New System.Windows.Forms.Padding(4)
        Me.radbtnGivenElevation.Name = "radbtnGivenElevation"
        Me.radbtnGivenElevation.Size = New System.Drawing.Size(248, 21)
        Me.radbtnGivenElevation.TabIndex = 2
        Me.radbtnGivenElevation.Text = "Given Elevation, Find Q and Depth"
        Me.radbtnGivenElevation.UseVisualStyleBackColor = True
        '
        'radbtnGivenDepth
        '
        Me.radbtnGivenDepth.AutoSize = True
        Me.radbtnGivenDepth.Location = New System.Drawing.Point(12, 41)
        Me.radbtnGivenDepth.Margin = New System.Windows.Forms.Padding(4)
        Me.radbtnGivenDepth.Name = "radbtnGivenDepth"
        Me.radbtnGivenDepth.Size = New System.Drawing.Size(248, 21)
        Me.radbtnGivenDepth.TabIndex = 1
        Me.radbtnGivenDepth.Text = "Given Depth, Find Q and Elevation"
        Me.radbtnGivenDepth.UseVisualStyleBackColor = True
        '
        'RaBtnGivenQ
        '
        Me.RaBtnGivenQ.AutoSize = True
        Me.RaBtnGivenQ.Checked = True
        Me.RaBtnGivenQ.Location = New System.Drawing.Point(12, 12)
        Me.RaBtnGivenQ.Margin = New System.Windows.Forms.Padding(4)
        Me.RaBtnGivenQ.Name = "RaBtnGivenQ"
        Me.RaBtnGivenQ.Size = New System.Drawing.Size(248, 21)
        Me.RaBtnGivenQ.TabIndex = 0
        Me.RaBtnGivenQ.TabStop = True
        Me.RaBtnGivenQ.Text = "Given Q, Find Depth and Elevation"
        Me.RaBtnGivenQ.UseVisualStyleBackColor = True
        '
        'btnCompute
        '
        Me.btnCompute.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompute.Location = New System.Drawing.Point(16, 111)
        Me.btnCompute.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCompute.Name = "btnCompute"
        Me.btnCompute.Size = New System.Drawing.Size(119, 42)
        Me.btnCompute.TabIndex = 2
        Me.btnCompute.Text = "Compute"
        Me.btnCompute.UseVisualStyleBackColor = True
        '
        'dgvTailwaterQDepth
        '
        Me.dgvTailwaterQDepth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvTailwaterQDepth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTailwaterQDepth.Location = New System.Drawing.Point(13, 161)
        Me.dgvTailwaterQDepth.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvTailwaterQDepth.Name = "dgvTailwaterQDepth"
        Me.dgvTailwaterQDepth.Size = New System.Drawing.Size(443, 358)
        Me.dgvTailwaterQDepth.TabIndex = 4
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(204, 118)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(83, 31)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'frmTailwaterQDepth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(472, 525)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.dgvTailwaterQDepth)
        Me.Controls.Add(Me.btnCompute)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTailwaterQDepth"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tailwater: Q - Depth"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvTailwaterQDepth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Panel
    Friend WithEvents radbtnGivenElevation As RadioButton
    Friend WithEvents radbtnGivenDepth As RadioButton
    Friend WithEvents RaBtnGivenQ As RadioButton
    Friend WithEvents btnCompute As Button
    Friend WithEvents dgvTailwaterQDepth As DataGridView
    Friend WithEvents btnPrint As Button
End Class
