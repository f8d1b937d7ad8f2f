<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTaperedInletDesign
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
        Me.cmdSendToPrinter = New System.Windows.Forms.Button()
        Me.cmdComputeAuto = New System.Windows.Forms.Button()
        Me.chkIncludeMultipleBarrels = New System.Windows.Forms.CheckBox()
        Me.txtHMinAuto = New System.Windows.Forms.TextBox()
        Me.lblCriteria = New System.Windows.Forms.Label()
        Me.lblHMin = New System.Windows.Forms.Label()
        Me.lblHMax = New System.Windows.Forms.Label()
        Me.txtQAuto = New System.Windows.Forms.TextBox()
        Me.lblQ = New System.Windows.Forms.Label()
        Me.lblComments = New System.Windows.Forms.Label()
        Me.txtHMaxAuto = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvTaperedInletDesign = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvTaperedInletDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.cmdSendToPrinter, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmdComputeAuto, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkIncludeMultipleBarrels, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtHMinAuto, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCriteria, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHMin, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblHMax, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtQAuto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblQ, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblComments, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtHMaxAuto, 3, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(955, 86)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cmdSendToPrinter
        '
        Me.cmdSendToPrinter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdSendToPrinter.Location = New System.Drawing.Point(551, 23)
        Me.cmdSendToPrinter.Name = "cmdSendToPrinter"
        Me.cmdSendToPrinter.Size = New System.Drawing.Size(74, 26)
        Me.cmdSendToPrinter.TabIndex = 5
        Me.cmdSendToPrinter.Text = "Print"
        Me.cmdSendToPrinter.UseVisualStyleBackColor = True
        '
        'cmdComputeAuto
        '
        Me.cmdComputeAuto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.cmdComputeAuto.Location = New System.Drawing.Point(338, 55)
        Me.cmdComputeAuto.Name = "cmdComputeAuto"
        Me.cmdComputeAuto.Size = New System.Drawing.Size(113, 28)
        Me.cmdComputeAuto.TabIndex = 4
        Me.cmdComputeAuto.Text = "Compute"
        Me.cmdComputeAuto.UseVisualStyleBackColor = True
        '
        'chkIncludeMultipleBarrels
        '
        Me.chkIncludeMultipleBarrels.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkIncludeMultipleBarrels.AutoSize = True
        Me.chkIncludeMultipleBarrels.Location = New System.Drawing.Point(338, 24)
        Me.chkIncludeMultipleBarrels.Name = "chkIncludeMultipleBarrels"
        Me.chkIncludeMultipleBarrels.Size = New System.Drawing.Size(207, 24)
        Me.chkIncludeMultipleBarrels.TabIndex = 3
        Me.chkIncludeMultipleBarrels.Text = "Include Multiple Barrels"
        Me.chkIncludeMultipleBarrels.UseVisualStyleBackColor = True
        '
        'txtHMinAuto
        '
        Me.txtHMinAuto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHMinAuto.Location = New System.Drawing.Point(250, 56)
        Me.txtHMinAuto.Name = "txtHMinAuto"
        Me.txtHMinAuto.Size = New System.Drawing.Size(72, 26)
        Me.txtHMinAuto.TabIndex = 2
        '
        'lblCriteria
        '
        Me.lblCriteria.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCriteria.AutoSize = True
        Me.lblCriteria.Location = New System.Drawing.Point(250, 0)
        Me.lblCriteria.Name = "lblCriteria"
        Me.lblCriteria.Size = New System.Drawing.Size(82, 20)
        Me.lblCriteria.TabIndex = 1
        Me.lblCriteria.Text = "H Criteria"
        Me.lblCriteria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHMin
        '
        Me.lblHMin.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblHMin.AutoSize = True
        Me.lblHMin.Location = New System.Drawing.Point(158, 59)
        Me.lblHMin.Name = "lblHMin"
        Me.lblHMin.Size = New System.Drawing.Size(86, 20)
        Me.lblHMin.TabIndex = 1
        Me.lblHMin.Text = "H-Min. (ft)"
        Me.lblHMin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHMax
        '
        Me.lblHMax.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblHMax.AutoSize = True
        Me.lblHMax.Location = New System.Drawing.Point(154, 26)
        Me.lblHMax.Name = "lblHMax"
        Me.lblHMax.Size = New System.Drawing.Size(90, 20)
        Me.lblHMax.TabIndex = 1
        Me.lblHMax.Text = "H-Max. (ft)"
        Me.lblHMax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtQAuto
        '
        Me.txtQAuto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtQAuto.Location = New System.Drawing.Point(73, 23)
        Me.txtQAuto.Name = "txtQAuto"
        Me.txtQAuto.Size = New System.Drawing.Size(75, 26)
        Me.txtQAuto.TabIndex = 0
        '
        'lblQ
        '
        Me.lblQ.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblQ.AutoSize = True
        Me.lblQ.Location = New System.Drawing.Point(4, 26)
        Me.lblQ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(62, 20)
        Me.lblQ.TabIndex = 1
        Me.lblQ.Text = "Q (cfs)"
        Me.lblQ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblComments
        '
        Me.lblComments.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblComments.AutoSize = True
        Me.lblComments.BackColor = System.Drawing.Color.White
        Me.lblComments.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblComments.Location = New System.Drawing.Point(631, 2)
        Me.lblComments.Name = "lblComments"
        Me.TableLayoutPanel1.SetRowSpan(Me.lblComments, 3)
        Me.lblComments.Size = New System.Drawing.Size(321, 82)
        Me.lblComments.TabIndex = 3
        Me.lblComments.Text = "Z and L are the minimum drop and length." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "The minimum barrel slope will " & _
    "result in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "super-critical flow. Steeper barrel slopes " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "may be used."
        '
        'txtHMaxAuto
        '
        Me.txtHMaxAuto.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtHMaxAuto.Location = New System.Drawing.Point(250, 23)
        Me.txtHMaxAuto.Name = "txtHMaxAuto"
        Me.txtHMaxAuto.Size = New System.Drawing.Size(72, 26)
        Me.txtHMaxAuto.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Location = New System.Drawing.Point(2, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(965, 96)
        Me.Panel1.TabIndex = 1
        '
        'dgvTaperedInletDesign
        '
        Me.dgvTaperedInletDesign.AllowUserToAddRows = False
        Me.dgvTaperedInletDesign.AllowUserToDeleteRows = False
        Me.dgvTaperedInletDesign.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTaperedInletDesign.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvTaperedInletDesign.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvTaperedInletDesign.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTaperedInletDesign.Location = New System.Drawing.Point(7, 103)
        Me.dgvTaperedInletDesign.Name = "dgvTaperedInletDesign"
        Me.dgvTaperedInletDesign.Size = New System.Drawing.Size(952, 271)
        Me.dgvTaperedInletDesign.TabIndex = 2
        '
        'frmTaperedInletDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(978, 432)
        Me.Controls.Add(Me.dgvTaperedInletDesign)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmTaperedInletDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tapered Inlet Design"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvTaperedInletDesign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdSendToPrinter As System.Windows.Forms.Button
    Friend WithEvents cmdComputeAuto As System.Windows.Forms.Button
    Friend WithEvents chkIncludeMultipleBarrels As System.Windows.Forms.CheckBox
    Friend WithEvents txtHMinAuto As System.Windows.Forms.TextBox
    Friend WithEvents txtHMaxAuto As System.Windows.Forms.TextBox
    Friend WithEvents lblCriteria As System.Windows.Forms.Label
    Friend WithEvents lblHMin As System.Windows.Forms.Label
    Friend WithEvents lblHMax As System.Windows.Forms.Label
    Friend WithEvents txtQAuto As System.Windows.Forms.TextBox
    Friend WithEvents lblQ As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblComments As System.Windows.Forms.Label
    Friend WithEvents dgvTaperedInletDesign As System.Windows.Forms.DataGridView

End Class
