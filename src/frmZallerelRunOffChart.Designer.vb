<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZallerelRunOffChart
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDrainageAreaAcres = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtUserLF = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblLFFactor = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmboIRCSlope = New System.Windows.Forms.ComboBox()
        Me.cmboIRCLandUse = New System.Windows.Forms.ComboBox()
        Me.radbtnSpecify = New System.Windows.Forms.RadioButton()
        Me.radbtnSelect = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnComputeQs = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dgvZallerelRunoffChart = New System.Windows.Forms.DataGridView()
        Me.lblChartQ = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvZallerelRunoffChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Drainage Area (Acres, 1 to 1280)"
        '
        'txtDrainageAreaAcres
        '
        Me.txtDrainageAreaAcres.Location = New System.Drawing.Point(244, 11)
        Me.txtDrainageAreaAcres.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDrainageAreaAcres.Name = "txtDrainageAreaAcres"
        Me.txtDrainageAreaAcres.Size = New System.Drawing.Size(97, 22)
        Me.txtDrainageAreaAcres.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtUserLF)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtDescription)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblLFFactor)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cmboIRCSlope)
        Me.Panel1.Controls.Add(Me.cmboIRCLandUse)
        Me.Panel1.Controls.Add(Me.radbtnSpecify)
        Me.Panel1.Controls.Add(Me.radbtnSelect)
        Me.Panel1.Location = New System.Drawing.Point(20, 70)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(422, 247)
        Me.Panel1.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 204)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 17)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "LF (0 to 1)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUserLF
        '
        Me.txtUserLF.Location = New System.Drawing.Point(103, 199)
        Me.txtUserLF.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserLF.Name = "txtUserLF"
        Me.txtUserLF.Size = New System.Drawing.Size(80, 22)
        Me.txtUserLF.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 167)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 17)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Description"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(103, 162)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(296, 22)
        Me.txtDescription.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 81)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Slope"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 48)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Land Use"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLFFactor
        '
        Me.lblLFFactor.BackColor = System.Drawing.Color.White
        Me.lblLFFactor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLFFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLFFactor.Location = New System.Drawing.Point(271, 66)
        Me.lblLFFactor.Margin = New System.Windows.Forms.Padding(4)
        Me.lblLFFactor.Name = "lblLFFactor"
        Me.lblLFFactor.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblLFFactor.Size = New System.Drawing.Size(97, 35)
        Me.lblLFFactor.TabIndex = 7
        Me.lblLFFactor.Text = "Label4"
        Me.lblLFFactor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(304, 43)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "LF"
        '
        'cmboIRCSlope
        '
        Me.cmboIRCSlope.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboIRCSlope.FormattingEnabled = True
        Me.cmboIRCSlope.Location = New System.Drawing.Point(93, 76)
        Me.cmboIRCSlope.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboIRCSlope.Name = "cmboIRCSlope"
        Me.cmboIRCSlope.Size = New System.Drawing.Size(153, 24)
        Me.cmboIRCSlope.TabIndex = 5
        '
        'cmboIRCLandUse
        '
        Me.cmboIRCLandUse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboIRCLandUse.FormattingEnabled = True
        Me.cmboIRCLandUse.Location = New System.Drawing.Point(93, 43)
        Me.cmboIRCLandUse.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboIRCLandUse.Name = "cmboIRCLandUse"
        Me.cmboIRCLandUse.Size = New System.Drawing.Size(155, 24)
        Me.cmboIRCLandUse.TabIndex = 4
        '
        'radbtnSpecify
        '
        Me.radbtnSpecify.AutoSize = True
        Me.radbtnSpecify.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radbtnSpecify.Location = New System.Drawing.Point(7, 127)
        Me.radbtnSpecify.Margin = New System.Windows.Forms.Padding(4)
        Me.radbtnSpecify.Name = "radbtnSpecify"
        Me.radbtnSpecify.Size = New System.Drawing.Size(77, 22)
        Me.radbtnSpecify.TabIndex = 2
        Me.radbtnSpecify.TabStop = True
        Me.radbtnSpecify.Text = "Specify"
        Me.radbtnSpecify.UseVisualStyleBackColor = True
        '
        'radbtnSelect
        '
        Me.radbtnSelect.AutoSize = True
        Me.radbtnSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radbtnSelect.Location = New System.Drawing.Point(7, 4)
        Me.radbtnSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.radbtnSelect.Name = "radbtnSelect"
        Me.radbtnSelect.Size = New System.Drawing.Size(70, 22)
        Me.radbtnSelect.TabIndex = 1
        Me.radbtnSelect.TabStop = True
        Me.radbtnSelect.Text = "Select"
        Me.radbtnSelect.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 54)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Land Use and Slope"
        '
        'btnComputeQs
        '
        Me.btnComputeQs.Location = New System.Drawing.Point(450, 14)
        Me.btnComputeQs.Margin = New System.Windows.Forms.Padding(4)
        Me.btnComputeQs.Name = "btnComputeQs"
        Me.btnComputeQs.Size = New System.Drawing.Size(133, 31)
        Me.btnComputeQs.TabIndex = 3
        Me.btnComputeQs.Text = "Compute Q's"
        Me.btnComputeQs.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(459, 70)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(105, 17)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Chart Q (ft^3/s)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvZallerelRunoffChart
        '
        Me.dgvZallerelRunoffChart.AllowUserToAddRows = False
        Me.dgvZallerelRunoffChart.AllowUserToDeleteRows = False
        Me.dgvZallerelRunoffChart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvZallerelRunoffChart.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvZallerelRunoffChart.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvZallerelRunoffChart.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvZallerelRunoffChart.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvZallerelRunoffChart.Location = New System.Drawing.Point(450, 97)
        Me.dgvZallerelRunoffChart.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvZallerelRunoffChart.Name = "dgvZallerelRunoffChart"
        Me.dgvZallerelRunoffChart.ReadOnly = True
        Me.dgvZallerelRunoffChart.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvZallerelRunoffChart.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvZallerelRunoffChart.Size = New System.Drawing.Size(342, 220)
        Me.dgvZallerelRunoffChart.TabIndex = 6
        '
        'lblChartQ
        '
        Me.lblChartQ.AutoSize = True
        Me.lblChartQ.BackColor = System.Drawing.Color.White
        Me.lblChartQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblChartQ.Location = New System.Drawing.Point(572, 66)
        Me.lblChartQ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChartQ.Name = "lblChartQ"
        Me.lblChartQ.Padding = New System.Windows.Forms.Padding(4)
        Me.lblChartQ.Size = New System.Drawing.Size(63, 27)
        Me.lblChartQ.TabIndex = 7
        Me.lblChartQ.Text = "ChartQ"
        Me.lblChartQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(629, 15)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(125, 30)
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'frmZallerelRunOffChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(808, 336)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblChartQ)
        Me.Controls.Add(Me.dgvZallerelRunoffChart)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnComputeQs)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDrainageAreaAcres)
        Me.Controls.Add(Me.Label1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmZallerelRunOffChart"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zallerel Runoff Chart"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvZallerelRunoffChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents txtDrainageAreaAcres As TextBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents cmboIRCSlope As ComboBox
    Friend WithEvents cmboIRCLandUse As ComboBox
    Friend WithEvents radbtnSpecify As RadioButton
    Friend WithEvents radbtnSelect As RadioButton
    Friend WithEvents lblLFFactor As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtUserLF As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtDescription As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents btnComputeQs As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents dgvZallerelRunoffChart As DataGridView
    Friend WithEvents lblChartQ As Label
    Friend WithEvents btnPrint As Button
End Class
