<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDropInletDesign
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
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.chkIncludeMultipleBarrels = New System.Windows.Forms.CheckBox()
        Me.txtTailwaterDepth = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBarrelLength = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBarrelOutletElevation = New System.Windows.Forms.TextBox()
        Me.txtWeirElevation = New System.Windows.Forms.TextBox()
        Me.txtBarrelInletElevation = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAllowableHeadwaterElevation = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDesignQ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnComputeBarrels = New System.Windows.Forms.Button()
        Me.dgvConcreteBox = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblBarrelWeirLength = New System.Windows.Forms.Label()
        Me.dgvConcretePipe = New System.Windows.Forms.DataGridView()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.radbtnComputeHeadwaterElevation = New System.Windows.Forms.RadioButton()
        Me.radbtnComputeMinimumWeirLengths = New System.Windows.Forms.RadioButton()
        Me.radbtnComputeMinimumWeirWidths = New System.Windows.Forms.RadioButton()
        Me.dgvWeirCalculations = New System.Windows.Forms.DataGridView()
        Me.btnDoWeirCalculations = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblMinimumAllowableWeirLength = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvConcreteBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvConcretePipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvWeirCalculations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.btnPrint, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkIncludeMultipleBarrels, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTailwaterDepth, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBarrelLength, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBarrelOutletElevation, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtWeirElevation, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtBarrelInletElevation, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAllowableHeadwaterElevation, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDesignQ, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(833, 91)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(608, 63)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(25, 3, 3, 3)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(74, 25)
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'chkIncludeMultipleBarrels
        '
        Me.chkIncludeMultipleBarrels.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkIncludeMultipleBarrels.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.chkIncludeMultipleBarrels, 2)
        Me.chkIncludeMultipleBarrels.Location = New System.Drawing.Point(603, 34)
        Me.chkIncludeMultipleBarrels.Margin = New System.Windows.Forms.Padding(20, 3, 3, 3)
        Me.chkIncludeMultipleBarrels.Name = "chkIncludeMultipleBarrels"
        Me.chkIncludeMultipleBarrels.Size = New System.Drawing.Size(227, 22)
        Me.chkIncludeMultipleBarrels.TabIndex = 7
        Me.chkIncludeMultipleBarrels.Text = "Include Multiple Barrels (RCB)"
        Me.chkIncludeMultipleBarrels.UseVisualStyleBackColor = True
        '
        'txtTailwaterDepth
        '
        Me.txtTailwaterDepth.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtTailwaterDepth.Location = New System.Drawing.Point(724, 3)
        Me.txtTailwaterDepth.Name = "txtTailwaterDepth"
        Me.txtTailwaterDepth.Size = New System.Drawing.Size(76, 24)
        Me.txtTailwaterDepth.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(586, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 18)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Tailwater Depth (ft)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBarrelLength
        '
        Me.txtBarrelLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBarrelLength.Location = New System.Drawing.Point(504, 63)
        Me.txtBarrelLength.Name = "txtBarrelLength"
        Me.txtBarrelLength.Size = New System.Drawing.Size(76, 24)
        Me.txtBarrelLength.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(381, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(117, 18)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Barrel Length (ft)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBarrelOutletElevation
        '
        Me.txtBarrelOutletElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBarrelOutletElevation.Location = New System.Drawing.Point(504, 33)
        Me.txtBarrelOutletElevation.Name = "txtBarrelOutletElevation"
        Me.txtBarrelOutletElevation.Size = New System.Drawing.Size(76, 24)
        Me.txtBarrelOutletElevation.TabIndex = 4
        '
        'txtWeirElevation
        '
        Me.txtWeirElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtWeirElevation.Location = New System.Drawing.Point(240, 63)
        Me.txtWeirElevation.Name = "txtWeirElevation"
        Me.txtWeirElevation.Size = New System.Drawing.Size(76, 24)
        Me.txtWeirElevation.TabIndex = 2
        '
        'txtBarrelInletElevation
        '
        Me.txtBarrelInletElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtBarrelInletElevation.Location = New System.Drawing.Point(504, 3)
        Me.txtBarrelInletElevation.Name = "txtBarrelInletElevation"
        Me.txtBarrelInletElevation.Size = New System.Drawing.Size(76, 24)
        Me.txtBarrelInletElevation.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(322, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 18)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Barrel Outlet Elevation (ft)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(109, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 18)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Weir Elevation (ft)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(335, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(163, 18)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Barrel Inlet Elevation (ft)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAllowableHeadwaterElevation
        '
        Me.txtAllowableHeadwaterElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtAllowableHeadwaterElevation.Location = New System.Drawing.Point(240, 33)
        Me.txtAllowableHeadwaterElevation.Name = "txtAllowableHeadwaterElevation"
        Me.txtAllowableHeadwaterElevation.Size = New System.Drawing.Size(76, 24)
        Me.txtAllowableHeadwaterElevation.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(130, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Design Q (cfs)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDesignQ
        '
        Me.txtDesignQ.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtDesignQ.Location = New System.Drawing.Point(240, 3)
        Me.txtDesignQ.Name = "txtDesignQ"
        Me.txtDesignQ.Size = New System.Drawing.Size(76, 24)
        Me.txtDesignQ.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(231, 18)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Allowable Headwater Elevation (ft)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnComputeBarrels
        '
        Me.btnComputeBarrels.AutoSize = True
        Me.btnComputeBarrels.Location = New System.Drawing.Point(12, 105)
        Me.btnComputeBarrels.Name = "btnComputeBarrels"
        Me.btnComputeBarrels.Size = New System.Drawing.Size(130, 28)
        Me.btnComputeBarrels.TabIndex = 1
        Me.btnComputeBarrels.Text = "Compute Barrels"
        Me.btnComputeBarrels.UseVisualStyleBackColor = True
        '
        'dgvConcreteBox
        '
        Me.dgvConcreteBox.AllowUserToAddRows = False
        Me.dgvConcreteBox.AllowUserToDeleteRows = False
        Me.dgvConcreteBox.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvConcreteBox.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvConcreteBox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConcreteBox.Location = New System.Drawing.Point(12, 157)
        Me.dgvConcreteBox.Name = "dgvConcreteBox"
        Me.dgvConcreteBox.Size = New System.Drawing.Size(570, 204)
        Me.dgvConcreteBox.TabIndex = 2
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(169, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 18)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Total Weir Length (ft):"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBarrelWeirLength
        '
        Me.lblBarrelWeirLength.AutoSize = True
        Me.lblBarrelWeirLength.BackColor = System.Drawing.Color.White
        Me.lblBarrelWeirLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBarrelWeirLength.Location = New System.Drawing.Point(325, 107)
        Me.lblBarrelWeirLength.Name = "lblBarrelWeirLength"
        Me.lblBarrelWeirLength.Padding = New System.Windows.Forms.Padding(3)
        Me.lblBarrelWeirLength.Size = New System.Drawing.Size(138, 26)
        Me.lblBarrelWeirLength.TabIndex = 4
        Me.lblBarrelWeirLength.Text = "Barrel Weir Length"
        Me.lblBarrelWeirLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvConcretePipe
        '
        Me.dgvConcretePipe.AllowUserToAddRows = False
        Me.dgvConcretePipe.AllowUserToDeleteRows = False
        Me.dgvConcretePipe.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvConcretePipe.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvConcretePipe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConcretePipe.Location = New System.Drawing.Point(12, 395)
        Me.dgvConcretePipe.Name = "dgvConcretePipe"
        Me.dgvConcretePipe.Size = New System.Drawing.Size(488, 169)
        Me.dgvConcretePipe.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(175, 18)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Reinforced Concrete Box"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 377)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(233, 18)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Concrete Pipe (Single Barrel Only)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(629, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(207, 18)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Rectangular Weir Calculations"
        '
        'radbtnComputeHeadwaterElevation
        '
        Me.radbtnComputeHeadwaterElevation.AutoSize = True
        Me.radbtnComputeHeadwaterElevation.Checked = True
        Me.radbtnComputeHeadwaterElevation.Location = New System.Drawing.Point(620, 135)
        Me.radbtnComputeHeadwaterElevation.Name = "radbtnComputeHeadwaterElevation"
        Me.radbtnComputeHeadwaterElevation.Size = New System.Drawing.Size(386, 22)
        Me.radbtnComputeHeadwaterElevation.TabIndex = 9
        Me.radbtnComputeHeadwaterElevation.TabStop = True
        Me.radbtnComputeHeadwaterElevation.Text = "Input Width and Length, Compute Headwater Elevation"
        Me.radbtnComputeHeadwaterElevation.UseVisualStyleBackColor = True
        '
        'radbtnComputeMinimumWeirLengths
        '
        Me.radbtnComputeMinimumWeirLengths.AutoSize = True
        Me.radbtnComputeMinimumWeirLengths.Location = New System.Drawing.Point(620, 157)
        Me.radbtnComputeMinimumWeirLengths.Name = "radbtnComputeMinimumWeirLengths"
        Me.radbtnComputeMinimumWeirLengths.Size = New System.Drawing.Size(355, 22)
        Me.radbtnComputeMinimumWeirLengths.TabIndex = 10
        Me.radbtnComputeMinimumWeirLengths.Text = "Input Width(s), Compute Minimum Weir Length(s)"
        Me.radbtnComputeMinimumWeirLengths.UseVisualStyleBackColor = True
        '
        'radbtnComputeMinimumWeirWidths
        '
        Me.radbtnComputeMinimumWeirWidths.AutoSize = True
        Me.radbtnComputeMinimumWeirWidths.Location = New System.Drawing.Point(620, 182)
        Me.radbtnComputeMinimumWeirWidths.Name = "radbtnComputeMinimumWeirWidths"
        Me.radbtnComputeMinimumWeirWidths.Size = New System.Drawing.Size(355, 22)
        Me.radbtnComputeMinimumWeirWidths.TabIndex = 11
        Me.radbtnComputeMinimumWeirWidths.Text = "Input Length(s), Compute Minimum Weir Width(s)"
        Me.radbtnComputeMinimumWeirWidths.UseVisualStyleBackColor = True
        '
        'dgvWeirCalculations
        '
        Me.dgvWeirCalculations.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvWeirCalculations.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvWeirCalculations.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWeirCalculations.Location = New System.Drawing.Point(620, 271)
        Me.dgvWeirCalculations.Name = "dgvWeirCalculations"
        Me.dgvWeirCalculations.Size = New System.Drawing.Size(362, 232)
        Me.dgvWeirCalculations.TabIndex = 12
        '
        'btnDoWeirCalculations
        '
        Me.btnDoWeirCalculations.Location = New System.Drawing.Point(620, 207)
        Me.btnDoWeirCalculations.Name = "btnDoWeirCalculations"
        Me.btnDoWeirCalculations.Size = New System.Drawing.Size(193, 24)
        Me.btnDoWeirCalculations.TabIndex = 13
        Me.btnDoWeirCalculations.Text = "Do Weir Computations"
        Me.btnDoWeirCalculations.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(625, 242)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(211, 18)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Minimum Total Weir Length (ft)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMinimumAllowableWeirLength
        '
        Me.lblMinimumAllowableWeirLength.AutoSize = True
        Me.lblMinimumAllowableWeirLength.BackColor = System.Drawing.Color.White
        Me.lblMinimumAllowableWeirLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMinimumAllowableWeirLength.Location = New System.Drawing.Point(842, 239)
        Me.lblMinimumAllowableWeirLength.Name = "lblMinimumAllowableWeirLength"
        Me.lblMinimumAllowableWeirLength.Padding = New System.Windows.Forms.Padding(3)
        Me.lblMinimumAllowableWeirLength.Size = New System.Drawing.Size(160, 26)
        Me.lblMinimumAllowableWeirLength.TabIndex = 15
        Me.lblMinimumAllowableWeirLength.Text = "Minimum Weir Length"
        Me.lblMinimumAllowableWeirLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmDropInletDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(10, 10)
        Me.ClientSize = New System.Drawing.Size(1031, 583)
        Me.Controls.Add(Me.lblMinimumAllowableWeirLength)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnDoWeirCalculations)
        Me.Controls.Add(Me.dgvWeirCalculations)
        Me.Controls.Add(Me.radbtnComputeMinimumWeirWidths)
        Me.Controls.Add(Me.radbtnComputeMinimumWeirLengths)
        Me.Controls.Add(Me.radbtnComputeHeadwaterElevation)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.dgvConcretePipe)
        Me.Controls.Add(Me.lblBarrelWeirLength)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dgvConcreteBox)
        Me.Controls.Add(Me.btnComputeBarrels)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmDropInletDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Drop Inlet Design"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvConcreteBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvConcretePipe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvWeirCalculations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnPrint As Button
    Friend WithEvents chkIncludeMultipleBarrels As CheckBox
    Friend WithEvents txtTailwaterDepth As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtBarrelLength As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtBarrelOutletElevation As TextBox
    Friend WithEvents txtWeirElevation As TextBox
    Friend WithEvents txtBarrelInletElevation As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtAllowableHeadwaterElevation As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtDesignQ As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents btnComputeBarrels As Button
    Friend WithEvents dgvConcreteBox As DataGridView
    Friend WithEvents Label8 As Label
    Friend WithEvents lblBarrelWeirLength As Label
    Friend WithEvents dgvConcretePipe As DataGridView
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents radbtnComputeHeadwaterElevation As RadioButton
    Friend WithEvents radbtnComputeMinimumWeirLengths As RadioButton
    Friend WithEvents radbtnComputeMinimumWeirWidths As RadioButton
    Friend WithEvents dgvWeirCalculations As DataGridView
    Friend WithEvents btnDoWeirCalculations As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents lblMinimumAllowableWeirLength As Label
End Class
