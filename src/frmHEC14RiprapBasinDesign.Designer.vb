<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHEC14RiprapBasinDesign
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
        Me.btnComputeTWDepth = New System.Windows.Forms.Button()
        Me.txtTailwaterDepth = New System.Windows.Forms.TextBox()
        Me.lblTWDepth = New System.Windows.Forms.Label()
        Me.txtDesignQ = New System.Windows.Forms.TextBox()
        Me.lblQ = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.TableLayoutPanelOtherParmeters = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCulvertBarrelLength = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtOutletInvertElevation = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtInletInvertElevation = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmboCulvertType = New System.Windows.Forms.ComboBox()
        Me.cmboInletType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtManningN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtKe = New System.Windows.Forms.TextBox()
        Me.radbtnStandardSize = New System.Windows.Forms.RadioButton()
        Me.cmboEVTAZOStandardSizes = New System.Windows.Forms.ComboBox()
        Me.radbtnEnterBarrelSize = New System.Windows.Forms.RadioButton()
        Me.PanelEnterBarrelSize = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelManualSizes = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSize1 = New System.Windows.Forms.Label()
        Me.txtSize1 = New System.Windows.Forms.TextBox()
        Me.lblSize2 = New System.Windows.Forms.Label()
        Me.txtSize2 = New System.Windows.Forms.TextBox()
        Me.lblSize3 = New System.Windows.Forms.Label()
        Me.txtSize3 = New System.Windows.Forms.TextBox()
        Me.lblSize4 = New System.Windows.Forms.Label()
        Me.txtSize4 = New System.Windows.Forms.TextBox()
        Me.lblSize5 = New System.Windows.Forms.Label()
        Me.txtSize5 = New System.Windows.Forms.TextBox()
        Me.cmboNumberOfBarrels = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnCompute = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanelResults = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMinimumWidthAtInlet = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCalculatedRiprapSize = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblRecommendedRiprapSizeClass = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblApproachCalculatedRiprapThickness = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblApproachRecommendedRiprapThickness = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblBasinCalculatedRiprapThickness = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblBasinRecommendedRiprapThickness = New System.Windows.Forms.Label()
        Me.dgvResults = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanelOtherParmeters.SuspendLayout()
        Me.PanelEnterBarrelSize.SuspendLayout()
        Me.TableLayoutPanelManualSizes.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanelResults.SuspendLayout()
        CType(Me.dgvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnComputeTWDepth)
        Me.Panel1.Controls.Add(Me.txtTailwaterDepth)
        Me.Panel1.Controls.Add(Me.lblTWDepth)
        Me.Panel1.Controls.Add(Me.txtDesignQ)
        Me.Panel1.Controls.Add(Me.lblQ)
        Me.Panel1.Location = New System.Drawing.Point(9, 9)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(760, 50)
        Me.Panel1.TabIndex = 0
        '
        'btnComputeTWDepth
        '
        Me.btnComputeTWDepth.Location = New System.Drawing.Point(486, 8)
        Me.btnComputeTWDepth.Margin = New System.Windows.Forms.Padding(4)
        Me.btnComputeTWDepth.Name = "btnComputeTWDepth"
        Me.btnComputeTWDepth.Size = New System.Drawing.Size(148, 32)
        Me.btnComputeTWDepth.TabIndex = 4
        Me.btnComputeTWDepth.Text = "Compute TW Depth"
        Me.btnComputeTWDepth.UseVisualStyleBackColor = True
        '
        'txtTailwaterDepth
        '
        Me.txtTailwaterDepth.Location = New System.Drawing.Point(370, 12)
        Me.txtTailwaterDepth.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTailwaterDepth.Name = "txtTailwaterDepth"
        Me.txtTailwaterDepth.Size = New System.Drawing.Size(100, 22)
        Me.txtTailwaterDepth.TabIndex = 3
        '
        'lblTWDepth
        '
        Me.lblTWDepth.AutoSize = True
        Me.lblTWDepth.Location = New System.Drawing.Point(234, 15)
        Me.lblTWDepth.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTWDepth.Name = "lblTWDepth"
        Me.lblTWDepth.Size = New System.Drawing.Size(129, 17)
        Me.lblTWDepth.TabIndex = 2
        Me.lblTWDepth.Text = "Tailwater Depth (ft)"
        '
        'txtDesignQ
        '
        Me.txtDesignQ.Location = New System.Drawing.Point(115, 12)
        Me.txtDesignQ.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesignQ.Name = "txtDesignQ"
        Me.txtDesignQ.Size = New System.Drawing.Size(100, 22)
        Me.txtDesignQ.TabIndex = 1
        '
        'lblQ
        '
        Me.lblQ.AutoSize = True
        Me.lblQ.Location = New System.Drawing.Point(9, 15)
        Me.lblQ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(99, 17)
        Me.lblQ.TabIndex = 0
        Me.lblQ.Text = "Design Q (cfs)"
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(790, 17)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(33, 4, 4, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(99, 31)
        Me.btnPrint.TabIndex = 21
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelOtherParmeters
        '
        Me.TableLayoutPanelOtherParmeters.AutoSize = True
        Me.TableLayoutPanelOtherParmeters.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelOtherParmeters.ColumnCount = 2
        Me.TableLayoutPanelOtherParmeters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOtherParmeters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.txtCulvertBarrelLength, 1, 2)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.txtOutletInvertElevation, 1, 1)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.Label6, 0, 1)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.txtInletInvertElevation, 1, 0)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanelOtherParmeters.Location = New System.Drawing.Point(9, 66)
        Me.TableLayoutPanelOtherParmeters.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanelOtherParmeters.Name = "TableLayoutPanelOtherParmeters"
        Me.TableLayoutPanelOtherParmeters.RowCount = 3
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.Size = New System.Drawing.Size(318, 90)
        Me.TableLayoutPanelOtherParmeters.TabIndex = 5
        '
        'txtCulvertBarrelLength
        '
        Me.txtCulvertBarrelLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCulvertBarrelLength.Location = New System.Drawing.Point(181, 64)
        Me.txtCulvertBarrelLength.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCulvertBarrelLength.Name = "txtCulvertBarrelLength"
        Me.txtCulvertBarrelLength.Size = New System.Drawing.Size(133, 22)
        Me.txtCulvertBarrelLength.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 66)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 17)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Culvert Barrel Length (ft)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOutletInvertElevation
        '
        Me.txtOutletInvertElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtOutletInvertElevation.Location = New System.Drawing.Point(181, 34)
        Me.txtOutletInvertElevation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOutletInvertElevation.Name = "txtOutletInvertElevation"
        Me.txtOutletInvertElevation.Size = New System.Drawing.Size(133, 22)
        Me.txtOutletInvertElevation.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(4, 36)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(169, 17)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Outlet Invert Elevation (ft)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInletInvertElevation
        '
        Me.txtInletInvertElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtInletInvertElevation.Location = New System.Drawing.Point(181, 4)
        Me.txtInletInvertElevation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInletInvertElevation.Name = "txtInletInvertElevation"
        Me.txtInletInvertElevation.Size = New System.Drawing.Size(133, 22)
        Me.txtInletInvertElevation.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 6)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Inlet Invert Elevation (ft)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmboCulvertType
        '
        Me.cmboCulvertType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboCulvertType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmboCulvertType.FormattingEnabled = True
        Me.cmboCulvertType.Location = New System.Drawing.Point(9, 166)
        Me.cmboCulvertType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboCulvertType.Name = "cmboCulvertType"
        Me.cmboCulvertType.Size = New System.Drawing.Size(383, 25)
        Me.cmboCulvertType.TabIndex = 9
        '
        'cmboInletType
        '
        Me.cmboInletType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboInletType.FormattingEnabled = True
        Me.cmboInletType.Location = New System.Drawing.Point(9, 199)
        Me.cmboInletType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboInletType.Name = "cmboInletType"
        Me.cmboInletType.Size = New System.Drawing.Size(383, 24)
        Me.cmboInletType.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 235)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Manning n"
        '
        'txtManningN
        '
        Me.txtManningN.Location = New System.Drawing.Point(93, 231)
        Me.txtManningN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtManningN.Name = "txtManningN"
        Me.txtManningN.Size = New System.Drawing.Size(77, 22)
        Me.txtManningN.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 235)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Ke"
        '
        'txtKe
        '
        Me.txtKe.Location = New System.Drawing.Point(214, 231)
        Me.txtKe.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKe.Name = "txtKe"
        Me.txtKe.Size = New System.Drawing.Size(68, 22)
        Me.txtKe.TabIndex = 14
        '
        'radbtnStandardSize
        '
        Me.radbtnStandardSize.AutoSize = True
        Me.radbtnStandardSize.Checked = True
        Me.radbtnStandardSize.Location = New System.Drawing.Point(410, 66)
        Me.radbtnStandardSize.Margin = New System.Windows.Forms.Padding(4)
        Me.radbtnStandardSize.Name = "radbtnStandardSize"
        Me.radbtnStandardSize.Size = New System.Drawing.Size(166, 21)
        Me.radbtnStandardSize.TabIndex = 15
        Me.radbtnStandardSize.TabStop = True
        Me.radbtnStandardSize.Text = "EVTAZO Standard Sizes:"
        Me.radbtnStandardSize.UseVisualStyleBackColor = True
        '
        'cmboEVTAZOStandardSizes
        '
        Me.cmboEVTAZOStandardSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboEVTAZOStandardSizes.FormattingEnabled = True
        Me.cmboEVTAZOStandardSizes.Location = New System.Drawing.Point(410, 95)
        Me.cmboEVTAZOStandardSizes.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboEVTAZOStandardSizes.Name = "cmboEVTAZOStandardSizes"
        Me.cmboEVTAZOStandardSizes.Size = New System.Drawing.Size(345, 24)
        Me.cmboEVTAZOStandardSizes.TabIndex = 16
        '
        'radbtnEnterBarrelSize
        '
        Me.radbtnEnterBarrelSize.AutoSize = True
        Me.radbtnEnterBarrelSize.Location = New System.Drawing.Point(410, 127)
        Me.radbtnEnterBarrelSize.Margin = New System.Windows.Forms.Padding(4)
        Me.radbtnEnterBarrelSize.Name = "radbtnEnterBarrelSize"
        Me.radbtnEnterBarrelSize.Size = New System.Drawing.Size(136, 21)
        Me.radbtnEnterBarrelSize.TabIndex = 17
        Me.radbtnEnterBarrelSize.Text = "Enter Barrel Size"
        Me.radbtnEnterBarrelSize.UseVisualStyleBackColor = True
        '
        'PanelEnterBarrelSize
        '
        Me.PanelEnterBarrelSize.Controls.Add(Me.TableLayoutPanelManualSizes)
        Me.PanelEnterBarrelSize.Controls.Add(Me.cmboNumberOfBarrels)
        Me.PanelEnterBarrelSize.Controls.Add(Me.Label3)
        Me.PanelEnterBarrelSize.Location = New System.Drawing.Point(410, 154)
        Me.PanelEnterBarrelSize.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEnterBarrelSize.Name = "PanelEnterBarrelSize"
        Me.PanelEnterBarrelSize.Size = New System.Drawing.Size(600, 95)
        Me.PanelEnterBarrelSize.TabIndex = 18
        Me.PanelEnterBarrelSize.Visible = False
        '
        'TableLayoutPanelManualSizes
        '
        Me.TableLayoutPanelManualSizes.AutoSize = True
        Me.TableLayoutPanelManualSizes.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelManualSizes.ColumnCount = 6
        Me.TableLayoutPanelManualSizes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelManualSizes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelManualSizes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelManualSizes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelManualSizes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelManualSizes.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize1, 0, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize1, 1, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize2, 2, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize2, 3, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize3, 0, 1)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize3, 1, 1)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize4, 2, 1)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize4, 3, 1)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize5, 4, 1)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize5, 5, 1)
        Me.TableLayoutPanelManualSizes.Location = New System.Drawing.Point(4, 38)
        Me.TableLayoutPanelManualSizes.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanelManualSizes.Name = "TableLayoutPanelManualSizes"
        Me.TableLayoutPanelManualSizes.RowCount = 2
        Me.TableLayoutPanelManualSizes.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelManualSizes.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelManualSizes.Size = New System.Drawing.Size(408, 48)
        Me.TableLayoutPanelManualSizes.TabIndex = 2
        '
        'lblSize1
        '
        Me.lblSize1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize1.AutoSize = True
        Me.lblSize1.Location = New System.Drawing.Point(1, 3)
        Me.lblSize1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize1.Name = "lblSize1"
        Me.lblSize1.Size = New System.Drawing.Size(47, 17)
        Me.lblSize1.TabIndex = 10
        Me.lblSize1.Text = "Size 1"
        Me.lblSize1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSize1
        '
        Me.txtSize1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize1.Location = New System.Drawing.Point(50, 1)
        Me.txtSize1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize1.Name = "txtSize1"
        Me.txtSize1.Size = New System.Drawing.Size(85, 22)
        Me.txtSize1.TabIndex = 11
        '
        'lblSize2
        '
        Me.lblSize2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize2.AutoSize = True
        Me.lblSize2.Location = New System.Drawing.Point(137, 3)
        Me.lblSize2.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize2.Name = "lblSize2"
        Me.lblSize2.Size = New System.Drawing.Size(47, 17)
        Me.lblSize2.TabIndex = 12
        Me.lblSize2.Text = "Size 2"
        Me.lblSize2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSize2
        '
        Me.txtSize2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize2.Location = New System.Drawing.Point(186, 1)
        Me.txtSize2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize2.Name = "txtSize2"
        Me.txtSize2.Size = New System.Drawing.Size(85, 22)
        Me.txtSize2.TabIndex = 13
        '
        'lblSize3
        '
        Me.lblSize3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize3.AutoSize = True
        Me.lblSize3.Location = New System.Drawing.Point(1, 27)
        Me.lblSize3.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize3.Name = "lblSize3"
        Me.lblSize3.Size = New System.Drawing.Size(47, 17)
        Me.lblSize3.TabIndex = 14
        Me.lblSize3.Text = "Size 3"
        Me.lblSize3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSize3
        '
        Me.txtSize3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize3.Location = New System.Drawing.Point(50, 25)
        Me.txtSize3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize3.Name = "txtSize3"
        Me.txtSize3.Size = New System.Drawing.Size(85, 22)
        Me.txtSize3.TabIndex = 15
        '
        'lblSize4
        '
        Me.lblSize4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize4.AutoSize = True
        Me.lblSize4.Location = New System.Drawing.Point(137, 27)
        Me.lblSize4.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize4.Name = "lblSize4"
        Me.lblSize4.Size = New System.Drawing.Size(47, 17)
        Me.lblSize4.TabIndex = 16
        Me.lblSize4.Text = "Size 4"
        Me.lblSize4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSize4
        '
        Me.txtSize4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize4.Location = New System.Drawing.Point(186, 25)
        Me.txtSize4.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize4.Name = "txtSize4"
        Me.txtSize4.Size = New System.Drawing.Size(85, 22)
        Me.txtSize4.TabIndex = 17
        '
        'lblSize5
        '
        Me.lblSize5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize5.AutoSize = True
        Me.lblSize5.Location = New System.Drawing.Point(273, 27)
        Me.lblSize5.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize5.Name = "lblSize5"
        Me.lblSize5.Size = New System.Drawing.Size(47, 17)
        Me.lblSize5.TabIndex = 18
        Me.lblSize5.Text = "Size 5"
        Me.lblSize5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSize5
        '
        Me.txtSize5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize5.Location = New System.Drawing.Point(322, 25)
        Me.txtSize5.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize5.Name = "txtSize5"
        Me.txtSize5.Size = New System.Drawing.Size(85, 22)
        Me.txtSize5.TabIndex = 19
        '
        'cmboNumberOfBarrels
        '
        Me.cmboNumberOfBarrels.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboNumberOfBarrels.FormattingEnabled = True
        Me.cmboNumberOfBarrels.Location = New System.Drawing.Point(137, 6)
        Me.cmboNumberOfBarrels.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboNumberOfBarrels.Name = "cmboNumberOfBarrels"
        Me.cmboNumberOfBarrels.Size = New System.Drawing.Size(121, 24)
        Me.cmboNumberOfBarrels.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Number of Barrels"
        '
        'btnCompute
        '
        Me.btnCompute.Location = New System.Drawing.Point(9, 270)
        Me.btnCompute.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCompute.Name = "btnCompute"
        Me.btnCompute.Size = New System.Drawing.Size(173, 41)
        Me.btnCompute.TabIndex = 19
        Me.btnCompute.Text = "Compute"
        Me.btnCompute.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TableLayoutPanelResults)
        Me.Panel2.Location = New System.Drawing.Point(9, 325)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(464, 282)
        Me.Panel2.TabIndex = 20
        '
        'TableLayoutPanelResults
        '
        Me.TableLayoutPanelResults.AutoSize = True
        Me.TableLayoutPanelResults.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelResults.ColumnCount = 2
        Me.TableLayoutPanelResults.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelResults.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelResults.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanelResults.Controls.Add(Me.lblMinimumWidthAtInlet, 1, 0)
        Me.TableLayoutPanelResults.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanelResults.Controls.Add(Me.lblCalculatedRiprapSize, 1, 1)
        Me.TableLayoutPanelResults.Controls.Add(Me.Label9, 0, 2)
        Me.TableLayoutPanelResults.Controls.Add(Me.lblRecommendedRiprapSizeClass, 1, 2)
        Me.TableLayoutPanelResults.Controls.Add(Me.Label10, 0, 3)
        Me.TableLayoutPanelResults.Controls.Add(Me.Label11, 0, 4)
        Me.TableLayoutPanelResults.Controls.Add(Me.lblApproachCalculatedRiprapThickness, 1, 4)
        Me.TableLayoutPanelResults.Controls.Add(Me.Label12, 0, 5)
        Me.TableLayoutPanelResults.Controls.Add(Me.lblApproachRecommendedRiprapThickness, 1, 5)
        Me.TableLayoutPanelResults.Controls.Add(Me.Label13, 0, 6)
        Me.TableLayoutPanelResults.Controls.Add(Me.Label14, 0, 7)
        Me.TableLayoutPanelResults.Controls.Add(Me.lblBasinCalculatedRiprapThickness, 1, 7)
        Me.TableLayoutPanelResults.Controls.Add(Me.Label15, 0, 8)
        Me.TableLayoutPanelResults.Controls.Add(Me.lblBasinRecommendedRiprapThickness, 1, 8)
        Me.TableLayoutPanelResults.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanelResults.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanelResults.Name = "TableLayoutPanelResults"
        Me.TableLayoutPanelResults.Padding = New System.Windows.Forms.Padding(0, 4, 7, 4)
        Me.TableLayoutPanelResults.RowCount = 9
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanelResults.SetColumnSpan(Me.Label10, 2)
        Me.TableLayoutPanelResults.SetColumnSpan(Me.Label13, 2)
        Me.TableLayoutPanelResults.Size = New System.Drawing.Size(454, 278)
        Me.TableLayoutPanelResults.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(54, 9)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(212, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Minimum Width at Inlet (ft)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMinimumWidthAtInlet
        '
        Me.lblMinimumWidthAtInlet.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblMinimumWidthAtInlet.BackColor = System.Drawing.Color.White
        Me.lblMinimumWidthAtInlet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMinimumWidthAtInlet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinimumWidthAtInlet.Location = New System.Drawing.Point(274, 8)
        Me.lblMinimumWidthAtInlet.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMinimumWidthAtInlet.Name = "lblMinimumWidthAtInlet"
        Me.lblMinimumWidthAtInlet.Size = New System.Drawing.Size(80, 22)
        Me.lblMinimumWidthAtInlet.TabIndex = 1
        Me.lblMinimumWidthAtInlet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(22, 39)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(244, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Calculated Riprap Size D50 (ft)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalculatedRiprapSize
        '
        Me.lblCalculatedRiprapSize.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCalculatedRiprapSize.BackColor = System.Drawing.Color.White
        Me.lblCalculatedRiprapSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCalculatedRiprapSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalculatedRiprapSize.Location = New System.Drawing.Point(274, 38)
        Me.lblCalculatedRiprapSize.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCalculatedRiprapSize.Name = "lblCalculatedRiprapSize"
        Me.lblCalculatedRiprapSize.Size = New System.Drawing.Size(80, 22)
        Me.lblCalculatedRiprapSize.TabIndex = 3
        Me.lblCalculatedRiprapSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(38, 69)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(228, 20)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Recommended Riprap Size Class"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRecommendedRiprapSizeClass
        '
        Me.lblRecommendedRiprapSizeClass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblRecommendedRiprapSizeClass.BackColor = System.Drawing.Color.White
        Me.lblRecommendedRiprapSizeClass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRecommendedRiprapSizeClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecommendedRiprapSizeClass.Location = New System.Drawing.Point(274, 68)
        Me.lblRecommendedRiprapSizeClass.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRecommendedRiprapSizeClass.Name = "lblRecommendedRiprapSizeClass"
        Me.lblRecommendedRiprapSizeClass.Size = New System.Drawing.Size(163, 22)
        Me.lblRecommendedRiprapSizeClass.TabIndex = 5
        Me.lblRecommendedRiprapSizeClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 99)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(200, 20)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Approach Riprap Thickness"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(70, 129)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(196, 20)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Calculated Thickness (ft)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApproachCalculatedRiprapThickness
        '
        Me.lblApproachCalculatedRiprapThickness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblApproachCalculatedRiprapThickness.BackColor = System.Drawing.Color.White
        Me.lblApproachCalculatedRiprapThickness.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblApproachCalculatedRiprapThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApproachCalculatedRiprapThickness.Location = New System.Drawing.Point(274, 128)
        Me.lblApproachCalculatedRiprapThickness.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblApproachCalculatedRiprapThickness.Name = "lblApproachCalculatedRiprapThickness"
        Me.lblApproachCalculatedRiprapThickness.Size = New System.Drawing.Size(80, 22)
        Me.lblApproachCalculatedRiprapThickness.TabIndex = 9
        Me.lblApproachCalculatedRiprapThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(62, 159)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(204, 20)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Recommended Thickness (ft)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblApproachRecommendedRiprapThickness
        '
        Me.lblApproachRecommendedRiprapThickness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblApproachRecommendedRiprapThickness.BackColor = System.Drawing.Color.White
        Me.lblApproachRecommendedRiprapThickness.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblApproachRecommendedRiprapThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApproachRecommendedRiprapThickness.Location = New System.Drawing.Point(274, 158)
        Me.lblApproachRecommendedRiprapThickness.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblApproachRecommendedRiprapThickness.Name = "lblApproachRecommendedRiprapThickness"
        Me.lblApproachRecommendedRiprapThickness.Size = New System.Drawing.Size(80, 22)
        Me.lblApproachRecommendedRiprapThickness.TabIndex = 11
        Me.lblApproachRecommendedRiprapThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 189)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(224, 20)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Basin/Apron Riprap Thickness"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(70, 219)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(196, 20)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Calculated Thickness (ft)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBasinCalculatedRiprapThickness
        '
        Me.lblBasinCalculatedRiprapThickness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBasinCalculatedRiprapThickness.BackColor = System.Drawing.Color.White
        Me.lblBasinCalculatedRiprapThickness.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBasinCalculatedRiprapThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasinCalculatedRiprapThickness.Location = New System.Drawing.Point(274, 218)
        Me.lblBasinCalculatedRiprapThickness.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBasinCalculatedRiprapThickness.Name = "lblBasinCalculatedRiprapThickness"
        Me.lblBasinCalculatedRiprapThickness.Size = New System.Drawing.Size(80, 22)
        Me.lblBasinCalculatedRiprapThickness.TabIndex = 15
        Me.lblBasinCalculatedRiprapThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(62, 249)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(204, 20)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Recommended Thickness (ft)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBasinRecommendedRiprapThickness
        '
        Me.lblBasinRecommendedRiprapThickness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblBasinRecommendedRiprapThickness.BackColor = System.Drawing.Color.White
        Me.lblBasinRecommendedRiprapThickness.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBasinRecommendedRiprapThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBasinRecommendedRiprapThickness.Location = New System.Drawing.Point(274, 248)
        Me.lblBasinRecommendedRiprapThickness.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBasinRecommendedRiprapThickness.Name = "lblBasinRecommendedRiprapThickness"
        Me.lblBasinRecommendedRiprapThickness.Size = New System.Drawing.Size(80, 22)
        Me.lblBasinRecommendedRiprapThickness.TabIndex = 17
        Me.lblBasinRecommendedRiprapThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvResults
        '
        Me.dgvResults.AllowUserToAddRows = False
        Me.dgvResults.AllowUserToDeleteRows = False
        Me.dgvResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvResults.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvResults.Location = New System.Drawing.Point(490, 325)
        Me.dgvResults.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvResults.Name = "dgvResults"
        Me.dgvResults.ReadOnly = True
        Me.dgvResults.Size = New System.Drawing.Size(420, 470)
        Me.dgvResults.TabIndex = 22
        '
        'frmHEC14RiprapBasinDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(5, 5)
        Me.ClientSize = New System.Drawing.Size(1040, 810)
        Me.Controls.Add(Me.dgvResults)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnCompute)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.PanelEnterBarrelSize)
        Me.Controls.Add(Me.radbtnEnterBarrelSize)
        Me.Controls.Add(Me.cmboEVTAZOStandardSizes)
        Me.Controls.Add(Me.radbtnStandardSize)
        Me.Controls.Add(Me.txtKe)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtManningN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmboInletType)
        Me.Controls.Add(Me.cmboCulvertType)
        Me.Controls.Add(Me.TableLayoutPanelOtherParmeters)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmHEC14RiprapBasinDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "HEC - 14 Riprap Basin Design"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanelOtherParmeters.ResumeLayout(False)
        Me.TableLayoutPanelOtherParmeters.PerformLayout()
        Me.PanelEnterBarrelSize.ResumeLayout(False)
        Me.PanelEnterBarrelSize.PerformLayout()
        Me.TableLayoutPanelManualSizes.ResumeLayout(False)
        Me.TableLayoutPanelManualSizes.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanelResults.ResumeLayout(False)
        Me.TableLayoutPanelResults.PerformLayout()
        CType(Me.dgvResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnComputeTWDepth As System.Windows.Forms.Button
    Friend WithEvents txtTailwaterDepth As System.Windows.Forms.TextBox
    Friend WithEvents lblTWDepth As System.Windows.Forms.Label
    Friend WithEvents txtDesignQ As System.Windows.Forms.TextBox
    Friend WithEvents lblQ As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanelOtherParmeters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCulvertBarrelLength As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOutletInvertElevation As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtInletInvertElevation As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmboCulvertType As System.Windows.Forms.ComboBox
    Friend WithEvents cmboInletType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtManningN As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKe As System.Windows.Forms.TextBox
    Friend WithEvents radbtnStandardSize As System.Windows.Forms.RadioButton
    Friend WithEvents cmboEVTAZOStandardSizes As System.Windows.Forms.ComboBox
    Friend WithEvents radbtnEnterBarrelSize As System.Windows.Forms.RadioButton
    Friend WithEvents PanelEnterBarrelSize As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanelManualSizes As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSize1 As System.Windows.Forms.Label
    Friend WithEvents txtSize1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSize2 As System.Windows.Forms.Label
    Friend WithEvents txtSize2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSize3 As System.Windows.Forms.Label
    Friend WithEvents txtSize3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSize4 As System.Windows.Forms.Label
    Friend WithEvents txtSize4 As System.Windows.Forms.TextBox
    Friend WithEvents lblSize5 As System.Windows.Forms.Label
    Friend WithEvents txtSize5 As System.Windows.Forms.TextBox
    Friend WithEvents cmboNumberOfBarrels As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnCompute As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanelResults As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMinimumWidthAtInlet As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCalculatedRiprapSize As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblRecommendedRiprapSizeClass As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblApproachCalculatedRiprapThickness As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblApproachRecommendedRiprapThickness As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblBasinCalculatedRiprapThickness As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblBasinRecommendedRiprapThickness As System.Windows.Forms.Label
    Friend WithEvents dgvResults As System.Windows.Forms.DataGridView

End Class
