<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNEPlungeBasinDesign
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtTailwaterDepth = New System.Windows.Forms.TextBox()
        Me.lblTWDepth = New System.Windows.Forms.Label()
        Me.cmdComputeTWDepths = New System.Windows.Forms.Button()
        Me.txtDesignQ = New System.Windows.Forms.TextBox()
        Me.lblQ = New System.Windows.Forms.Label()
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
        Me.lblSize3 = New System.Windows.Forms.Label()
        Me.txtSize1 = New System.Windows.Forms.TextBox()
        Me.txtSize3 = New System.Windows.Forms.TextBox()
        Me.lblSize2 = New System.Windows.Forms.Label()
        Me.lblSize4 = New System.Windows.Forms.Label()
        Me.txtSize2 = New System.Windows.Forms.TextBox()
        Me.txtSize4 = New System.Windows.Forms.TextBox()
        Me.lblSize5 = New System.Windows.Forms.Label()
        Me.txtSize5 = New System.Windows.Forms.TextBox()
        Me.cmboNumberOfBarrels = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdCompute = New System.Windows.Forms.Button()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblRiprapClass = New System.Windows.Forms.Label()
        Me.lblVelocityCaption = New System.Windows.Forms.Label()
        Me.lblEquivalentCaption = New System.Windows.Forms.Label()
        Me.lblDesignPipeCaption = New System.Windows.Forms.Label()
        Me.lblRiprapSizeCaption = New System.Windows.Forms.Label()
        Me.lblRiprapThicknessCaption = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblE = New System.Windows.Forms.Label()
        Me.lblT = New System.Windows.Forms.Label()
        Me.lblF = New System.Windows.Forms.Label()
        Me.lblW = New System.Windows.Forms.Label()
        Me.lblTotalLengthCaption = New System.Windows.Forms.Label()
        Me.lblExitVelocity = New System.Windows.Forms.Label()
        Me.lblEquivalentPipeDiameter = New System.Windows.Forms.Label()
        Me.lblDesignPipeDiameter = New System.Windows.Forms.Label()
        Me.lblRiprapSize = New System.Windows.Forms.Label()
        Me.lblRiprapThickness = New System.Windows.Forms.Label()
        Me.lblADim = New System.Windows.Forms.Label()
        Me.lblCDim = New System.Windows.Forms.Label()
        Me.lblEDim = New System.Windows.Forms.Label()
        Me.lblTDim = New System.Windows.Forms.Label()
        Me.lblFDim = New System.Windows.Forms.Label()
        Me.lblWDim = New System.Windows.Forms.Label()
        Me.lblTotalLength = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanelOtherParmeters.SuspendLayout()
        Me.PanelEnterBarrelSize.SuspendLayout()
        Me.TableLayoutPanelManualSizes.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtTailwaterDepth)
        Me.Panel1.Controls.Add(Me.lblTWDepth)
        Me.Panel1.Controls.Add(Me.cmdComputeTWDepths)
        Me.Panel1.Controls.Add(Me.txtDesignQ)
        Me.Panel1.Controls.Add(Me.lblQ)
        Me.Panel1.Location = New System.Drawing.Point(9, 55)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(383, 120)
        Me.Panel1.TabIndex = 0
        '
        'txtTailwaterDepth
        '
        Me.txtTailwaterDepth.Location = New System.Drawing.Point(150, 45)
        Me.txtTailwaterDepth.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTailwaterDepth.Name = "txtTailwaterDepth"
        Me.txtTailwaterDepth.Size = New System.Drawing.Size(104, 22)
        Me.txtTailwaterDepth.TabIndex = 2
        '
        'lblTWDepth
        '
        Me.lblTWDepth.AutoSize = True
        Me.lblTWDepth.Location = New System.Drawing.Point(14, 48)
        Me.lblTWDepth.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTWDepth.Name = "lblTWDepth"
        Me.lblTWDepth.Size = New System.Drawing.Size(129, 17)
        Me.lblTWDepth.TabIndex = 3
        Me.lblTWDepth.Text = "Tailwater Depth (ft)"
        Me.lblTWDepth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdComputeTWDepths
        '
        Me.cmdComputeTWDepths.Location = New System.Drawing.Point(150, 78)
        Me.cmdComputeTWDepths.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdComputeTWDepths.Name = "cmdComputeTWDepths"
        Me.cmdComputeTWDepths.Size = New System.Drawing.Size(148, 32)
        Me.cmdComputeTWDepths.TabIndex = 4
        Me.cmdComputeTWDepths.Text = "Compute TW Depth"
        Me.cmdComputeTWDepths.UseVisualStyleBackColor = True
        '
        'txtDesignQ
        '
        Me.txtDesignQ.Location = New System.Drawing.Point(150, 11)
        Me.txtDesignQ.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesignQ.Name = "txtDesignQ"
        Me.txtDesignQ.Size = New System.Drawing.Size(104, 22)
        Me.txtDesignQ.TabIndex = 1
        '
        'lblQ
        '
        Me.lblQ.AutoSize = True
        Me.lblQ.Location = New System.Drawing.Point(44, 14)
        Me.lblQ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(99, 17)
        Me.lblQ.TabIndex = 0
        Me.lblQ.Text = "Design Q (cfs)"
        Me.lblQ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.TableLayoutPanelOtherParmeters.Location = New System.Drawing.Point(399, 55)
        Me.TableLayoutPanelOtherParmeters.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanelOtherParmeters.Name = "TableLayoutPanelOtherParmeters"
        Me.TableLayoutPanelOtherParmeters.RowCount = 3
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.Size = New System.Drawing.Size(355, 90)
        Me.TableLayoutPanelOtherParmeters.TabIndex = 5
        '
        'txtCulvertBarrelLength
        '
        Me.txtCulvertBarrelLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCulvertBarrelLength.Location = New System.Drawing.Point(218, 64)
        Me.txtCulvertBarrelLength.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCulvertBarrelLength.Name = "txtCulvertBarrelLength"
        Me.txtCulvertBarrelLength.Size = New System.Drawing.Size(133, 22)
        Me.txtCulvertBarrelLength.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(46, 66)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 17)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Culvert Barrel Length (ft)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOutletInvertElevation
        '
        Me.txtOutletInvertElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtOutletInvertElevation.Location = New System.Drawing.Point(218, 34)
        Me.txtOutletInvertElevation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOutletInvertElevation.Name = "txtOutletInvertElevation"
        Me.txtOutletInvertElevation.Size = New System.Drawing.Size(133, 22)
        Me.txtOutletInvertElevation.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(41, 36)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(169, 17)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Outlet Invert Elevation (ft)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInletInvertElevation
        '
        Me.txtInletInvertElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtInletInvertElevation.Location = New System.Drawing.Point(218, 4)
        Me.txtInletInvertElevation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInletInvertElevation.Name = "txtInletInvertElevation"
        Me.txtInletInvertElevation.Size = New System.Drawing.Size(133, 22)
        Me.txtInletInvertElevation.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(53, 6)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 17)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Inlet Invert Elevation (ft)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmboCulvertType
        '
        Me.cmboCulvertType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboCulvertType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmboCulvertType.FormattingEnabled = True
        Me.cmboCulvertType.Location = New System.Drawing.Point(9, 206)
        Me.cmboCulvertType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboCulvertType.Name = "cmboCulvertType"
        Me.cmboCulvertType.Size = New System.Drawing.Size(383, 25)
        Me.cmboCulvertType.TabIndex = 9
        '
        'cmboInletType
        '
        Me.cmboInletType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboInletType.FormattingEnabled = True
        Me.cmboInletType.Location = New System.Drawing.Point(9, 239)
        Me.cmboInletType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboInletType.Name = "cmboInletType"
        Me.cmboInletType.Size = New System.Drawing.Size(383, 24)
        Me.cmboInletType.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 275)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Manning n"
        '
        'txtManningN
        '
        Me.txtManningN.Location = New System.Drawing.Point(93, 271)
        Me.txtManningN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtManningN.Name = "txtManningN"
        Me.txtManningN.Size = New System.Drawing.Size(77, 22)
        Me.txtManningN.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 275)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Ke"
        '
        'txtKe
        '
        Me.txtKe.Location = New System.Drawing.Point(214, 271)
        Me.txtKe.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKe.Name = "txtKe"
        Me.txtKe.Size = New System.Drawing.Size(68, 22)
        Me.txtKe.TabIndex = 14
        '
        'radbtnStandardSize
        '
        Me.radbtnStandardSize.AutoSize = True
        Me.radbtnStandardSize.Checked = True
        Me.radbtnStandardSize.Location = New System.Drawing.Point(410, 183)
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
        Me.cmboEVTAZOStandardSizes.Location = New System.Drawing.Point(410, 212)
        Me.cmboEVTAZOStandardSizes.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboEVTAZOStandardSizes.Name = "cmboEVTAZOStandardSizes"
        Me.cmboEVTAZOStandardSizes.Size = New System.Drawing.Size(345, 24)
        Me.cmboEVTAZOStandardSizes.TabIndex = 16
        '
        'radbtnEnterBarrelSize
        '
        Me.radbtnEnterBarrelSize.AutoSize = True
        Me.radbtnEnterBarrelSize.Location = New System.Drawing.Point(410, 244)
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
        Me.PanelEnterBarrelSize.Location = New System.Drawing.Point(351, 273)
        Me.PanelEnterBarrelSize.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEnterBarrelSize.Name = "PanelEnterBarrelSize"
        Me.PanelEnterBarrelSize.Size = New System.Drawing.Size(667, 101)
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
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize3, 0, 1)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize1, 1, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize3, 1, 1)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize2, 2, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize4, 2, 1)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize2, 3, 0)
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
        Me.lblSize1.TabIndex = 0
        Me.lblSize1.Text = "Size 1"
        Me.lblSize1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSize3
        '
        Me.lblSize3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize3.AutoSize = True
        Me.lblSize3.Location = New System.Drawing.Point(1, 27)
        Me.lblSize3.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize3.Name = "lblSize3"
        Me.lblSize3.Size = New System.Drawing.Size(47, 17)
        Me.lblSize3.TabIndex = 2
        Me.lblSize3.Text = "Size 3"
        Me.lblSize3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSize1
        '
        Me.txtSize1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize1.Location = New System.Drawing.Point(50, 1)
        Me.txtSize1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize1.Name = "txtSize1"
        Me.txtSize1.Size = New System.Drawing.Size(85, 22)
        Me.txtSize1.TabIndex = 5
        '
        'txtSize3
        '
        Me.txtSize3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize3.Location = New System.Drawing.Point(50, 25)
        Me.txtSize3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize3.Name = "txtSize3"
        Me.txtSize3.Size = New System.Drawing.Size(85, 22)
        Me.txtSize3.TabIndex = 7
        '
        'lblSize2
        '
        Me.lblSize2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize2.AutoSize = True
        Me.lblSize2.Location = New System.Drawing.Point(137, 3)
        Me.lblSize2.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize2.Name = "lblSize2"
        Me.lblSize2.Size = New System.Drawing.Size(47, 17)
        Me.lblSize2.TabIndex = 1
        Me.lblSize2.Text = "Size 2"
        Me.lblSize2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSize4
        '
        Me.lblSize4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize4.AutoSize = True
        Me.lblSize4.Location = New System.Drawing.Point(137, 27)
        Me.lblSize4.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize4.Name = "lblSize4"
        Me.lblSize4.Size = New System.Drawing.Size(47, 17)
        Me.lblSize4.TabIndex = 3
        Me.lblSize4.Text = "Size 4"
        Me.lblSize4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSize2
        '
        Me.txtSize2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize2.Location = New System.Drawing.Point(186, 1)
        Me.txtSize2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize2.Name = "txtSize2"
        Me.txtSize2.Size = New System.Drawing.Size(85, 22)
        Me.txtSize2.TabIndex = 6
        '
        'txtSize4
        '
        Me.txtSize4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtSize4.Location = New System.Drawing.Point(186, 25)
        Me.txtSize4.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSize4.Name = "txtSize4"
        Me.txtSize4.Size = New System.Drawing.Size(85, 22)
        Me.txtSize4.TabIndex = 8
        '
        'lblSize5
        '
        Me.lblSize5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize5.AutoSize = True
        Me.lblSize5.Location = New System.Drawing.Point(273, 27)
        Me.lblSize5.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize5.Name = "lblSize5"
        Me.lblSize5.Size = New System.Drawing.Size(47, 17)
        Me.lblSize5.TabIndex = 4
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
        Me.txtSize5.TabIndex = 9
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
        'cmdCompute
        '
        Me.cmdCompute.Location = New System.Drawing.Point(13, 328)
        Me.cmdCompute.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCompute.Name = "cmdCompute"
        Me.cmdCompute.Size = New System.Drawing.Size(173, 41)
        Me.cmdCompute.TabIndex = 19
        Me.cmdCompute.Text = "Compute"
        Me.cmdCompute.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(656, 13)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(33, 4, 4, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(99, 31)
        Me.btnPrint.TabIndex = 20
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Location = New System.Drawing.Point(9, 384)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(740, 250)
        Me.Panel2.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(4, 6, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(180, 26)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Plunge Basin Design"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.lblVelocityCaption, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblEquivalentCaption, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDesignPipeCaption, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRiprapSizeCaption, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRiprapThicknessCaption, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblA, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblC, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblE, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblT, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblF, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblW, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotalLengthCaption, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblExitVelocity, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblEquivalentPipeDiameter, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDesignPipeDiameter, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRiprapSize, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRiprapThickness, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblADim, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCDim, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblEDim, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTDim, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFDim, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblWDim, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotalLength, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lblRiprapClass, 2, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(11, 28)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 4, 7, 4)
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(720, 218)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblRiprapClass
        '
        Me.lblRiprapClass.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblRiprapClass.AutoSize = True
        Me.lblRiprapClass.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRiprapClass.Margin = New System.Windows.Forms.Padding(4, 0, 13, 0)
        Me.lblRiprapClass.MinimumSize = New System.Drawing.Size(170, 0)
        Me.lblRiprapClass.Name = "lblRiprapClass"
        Me.lblRiprapClass.Size = New System.Drawing.Size(170, 20)
        Me.lblRiprapClass.TabIndex = 24
        Me.lblRiprapClass.Text = "CLASS:"
        Me.lblRiprapClass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVelocityCaption
        '
        Me.lblVelocityCaption.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblVelocityCaption.AutoSize = True
        Me.lblVelocityCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelocityCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVelocityCaption.Name = "lblVelocityCaption"
        Me.lblVelocityCaption.Size = New System.Drawing.Size(140, 20)
        Me.lblVelocityCaption.TabIndex = 0
        Me.lblVelocityCaption.Text = "Exit Velocity (ft/s)"
        Me.lblVelocityCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEquivalentCaption
        '
        Me.lblEquivalentCaption.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblEquivalentCaption.AutoSize = True
        Me.lblEquivalentCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquivalentCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEquivalentCaption.Name = "lblEquivalentCaption"
        Me.lblEquivalentCaption.Size = New System.Drawing.Size(217, 20)
        Me.lblEquivalentCaption.TabIndex = 1
        Me.lblEquivalentCaption.Text = "Equivalent Pipe Diameter (in)"
        Me.lblEquivalentCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDesignPipeCaption
        '
        Me.lblDesignPipeCaption.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblDesignPipeCaption.AutoSize = True
        Me.lblDesignPipeCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesignPipeCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDesignPipeCaption.Name = "lblDesignPipeCaption"
        Me.lblDesignPipeCaption.Size = New System.Drawing.Size(190, 20)
        Me.lblDesignPipeCaption.TabIndex = 2
        Me.lblDesignPipeCaption.Text = "Design Pipe Diameter (in)"
        Me.lblDesignPipeCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRiprapSizeCaption
        '
        Me.lblRiprapSizeCaption.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblRiprapSizeCaption.AutoSize = True
        Me.lblRiprapSizeCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRiprapSizeCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRiprapSizeCaption.Name = "lblRiprapSizeCaption"
        Me.lblRiprapSizeCaption.Size = New System.Drawing.Size(163, 20)
        Me.lblRiprapSizeCaption.TabIndex = 3
        Me.lblRiprapSizeCaption.Text = "Riprap Size, D-50 (ft)"
        Me.lblRiprapSizeCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRiprapThicknessCaption
        '
        Me.lblRiprapThicknessCaption.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblRiprapThicknessCaption.AutoSize = True
        Me.lblRiprapThicknessCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRiprapThicknessCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRiprapThicknessCaption.Name = "lblRiprapThicknessCaption"
        Me.lblRiprapThicknessCaption.Size = New System.Drawing.Size(160, 20)
        Me.lblRiprapThicknessCaption.TabIndex = 4
        Me.lblRiprapThicknessCaption.Text = "Riprap Thickness (ft)"
        Me.lblRiprapThicknessCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA
        '
        Me.lblA.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblA.AutoSize = True
        Me.lblA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(47, 20)
        Me.lblA.TabIndex = 5
        Me.lblA.Text = "A (ft)"
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC
        '
        Me.lblC.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblC.AutoSize = True
        Me.lblC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(48, 20)
        Me.lblC.TabIndex = 6
        Me.lblC.Text = "C (ft)"
        Me.lblC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblE
        '
        Me.lblE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblE.AutoSize = True
        Me.lblE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblE.Name = "lblE"
        Me.lblE.Size = New System.Drawing.Size(47, 20)
        Me.lblE.TabIndex = 7
        Me.lblE.Text = "E (ft)"
        Me.lblE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblT
        '
        Me.lblT.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblT.AutoSize = True
        Me.lblT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblT.Name = "lblT"
        Me.lblT.Size = New System.Drawing.Size(46, 20)
        Me.lblT.TabIndex = 8
        Me.lblT.Text = "T (ft)"
        Me.lblT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF
        '
        Me.lblF.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblF.AutoSize = True
        Me.lblF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblF.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF.Name = "lblF"
        Me.lblF.Size = New System.Drawing.Size(46, 20)
        Me.lblF.TabIndex = 9
        Me.lblF.Text = "F (ft)"
        Me.lblF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblW
        '
        Me.lblW.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblW.AutoSize = True
        Me.lblW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblW.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblW.Name = "lblW"
        Me.lblW.Size = New System.Drawing.Size(50, 20)
        Me.lblW.TabIndex = 10
        Me.lblW.Text = "W (ft)"
        Me.lblW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotalLengthCaption
        '
        Me.lblTotalLengthCaption.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblTotalLengthCaption.AutoSize = True
        Me.lblTotalLengthCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLengthCaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotalLengthCaption.Name = "lblTotalLengthCaption"
        Me.lblTotalLengthCaption.Size = New System.Drawing.Size(125, 20)
        Me.lblTotalLengthCaption.TabIndex = 11
        Me.lblTotalLengthCaption.Text = "Total Length (ft)"
        Me.lblTotalLengthCaption.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblExitVelocity
        '
        Me.lblExitVelocity.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblExitVelocity.BackColor = System.Drawing.Color.White
        Me.lblExitVelocity.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExitVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExitVelocity.Margin = New System.Windows.Forms.Padding(4)
        Me.lblExitVelocity.Name = "lblExitVelocity"
        Me.lblExitVelocity.Size = New System.Drawing.Size(80, 22)
        Me.lblExitVelocity.TabIndex = 12
        Me.lblExitVelocity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEquivalentPipeDiameter
        '
        Me.lblEquivalentPipeDiameter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEquivalentPipeDiameter.BackColor = System.Drawing.Color.White
        Me.lblEquivalentPipeDiameter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEquivalentPipeDiameter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEquivalentPipeDiameter.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEquivalentPipeDiameter.Name = "lblEquivalentPipeDiameter"
        Me.lblEquivalentPipeDiameter.Size = New System.Drawing.Size(80, 22)
        Me.lblEquivalentPipeDiameter.TabIndex = 13
        Me.lblEquivalentPipeDiameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDesignPipeDiameter
        '
        Me.lblDesignPipeDiameter.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblDesignPipeDiameter.BackColor = System.Drawing.Color.White
        Me.lblDesignPipeDiameter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDesignPipeDiameter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesignPipeDiameter.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDesignPipeDiameter.Name = "lblDesignPipeDiameter"
        Me.lblDesignPipeDiameter.Size = New System.Drawing.Size(80, 22)
        Me.lblDesignPipeDiameter.TabIndex = 14
        Me.lblDesignPipeDiameter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRiprapSize
        '
        Me.lblRiprapSize.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblRiprapSize.BackColor = System.Drawing.Color.White
        Me.lblRiprapSize.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRiprapSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRiprapSize.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRiprapSize.Name = "lblRiprapSize"
        Me.lblRiprapSize.Size = New System.Drawing.Size(80, 22)
        Me.lblRiprapSize.TabIndex = 15
        Me.lblRiprapSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblRiprapThickness
        '
        Me.lblRiprapThickness.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblRiprapThickness.BackColor = System.Drawing.Color.White
        Me.lblRiprapThickness.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRiprapThickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRiprapThickness.Margin = New System.Windows.Forms.Padding(4)
        Me.lblRiprapThickness.Name = "lblRiprapThickness"
        Me.lblRiprapThickness.Size = New System.Drawing.Size(80, 22)
        Me.lblRiprapThickness.TabIndex = 16
        Me.lblRiprapThickness.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblADim
        '
        Me.lblADim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblADim.BackColor = System.Drawing.Color.White
        Me.lblADim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblADim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblADim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblADim.Name = "lblADim"
        Me.lblADim.Size = New System.Drawing.Size(80, 22)
        Me.lblADim.TabIndex = 17
        Me.lblADim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCDim
        '
        Me.lblCDim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCDim.BackColor = System.Drawing.Color.White
        Me.lblCDim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCDim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCDim.Name = "lblCDim"
        Me.lblCDim.Size = New System.Drawing.Size(80, 22)
        Me.lblCDim.TabIndex = 18
        Me.lblCDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEDim
        '
        Me.lblEDim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEDim.BackColor = System.Drawing.Color.White
        Me.lblEDim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEDim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEDim.Name = "lblEDim"
        Me.lblEDim.Size = New System.Drawing.Size(80, 22)
        Me.lblEDim.TabIndex = 19
        Me.lblEDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTDim
        '
        Me.lblTDim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTDim.BackColor = System.Drawing.Color.White
        Me.lblTDim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTDim.Name = "lblTDim"
        Me.lblTDim.Size = New System.Drawing.Size(80, 22)
        Me.lblTDim.TabIndex = 20
        Me.lblTDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFDim
        '
        Me.lblFDim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFDim.BackColor = System.Drawing.Color.White
        Me.lblFDim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFDim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFDim.Name = "lblFDim"
        Me.lblFDim.Size = New System.Drawing.Size(80, 22)
        Me.lblFDim.TabIndex = 21
        Me.lblFDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWDim
        '
        Me.lblWDim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblWDim.BackColor = System.Drawing.Color.White
        Me.lblWDim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblWDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWDim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblWDim.Name = "lblWDim"
        Me.lblWDim.Size = New System.Drawing.Size(80, 22)
        Me.lblWDim.TabIndex = 22
        Me.lblWDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotalLength
        '
        Me.lblTotalLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblTotalLength.BackColor = System.Drawing.Color.White
        Me.lblTotalLength.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTotalLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalLength.Margin = New System.Windows.Forms.Padding(4)
        Me.lblTotalLength.Name = "lblTotalLength"
        Me.lblTotalLength.Size = New System.Drawing.Size(80, 22)
        Me.lblTotalLength.TabIndex = 23
        Me.lblTotalLength.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNEPlungeBasinDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(5, 5)
        Me.ClientSize = New System.Drawing.Size(1048, 700)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.cmdCompute)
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
        Me.Name = "frmNEPlungeBasinDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NE Plunge Basin Design"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanelOtherParmeters.ResumeLayout(False)
        Me.TableLayoutPanelOtherParmeters.PerformLayout()
        Me.PanelEnterBarrelSize.ResumeLayout(False)
        Me.PanelEnterBarrelSize.PerformLayout()
        Me.TableLayoutPanelManualSizes.ResumeLayout(False)
        Me.TableLayoutPanelManualSizes.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtTailwaterDepth As System.Windows.Forms.TextBox
    Friend WithEvents lblTWDepth As System.Windows.Forms.Label
    Friend WithEvents cmdComputeTWDepths As System.Windows.Forms.Button
    Friend WithEvents txtDesignQ As System.Windows.Forms.TextBox
    Friend WithEvents lblQ As System.Windows.Forms.Label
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
    Friend WithEvents lblSize2 As System.Windows.Forms.Label
    Friend WithEvents lblSize3 As System.Windows.Forms.Label
    Friend WithEvents lblSize4 As System.Windows.Forms.Label
    Friend WithEvents lblSize5 As System.Windows.Forms.Label
    Friend WithEvents txtSize1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSize2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSize3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSize4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSize5 As System.Windows.Forms.TextBox
    Friend WithEvents cmboNumberOfBarrels As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCompute As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblRiprapClass As System.Windows.Forms.Label
    Friend WithEvents lblVelocityCaption As System.Windows.Forms.Label
    Friend WithEvents lblEquivalentCaption As System.Windows.Forms.Label
    Friend WithEvents lblDesignPipeCaption As System.Windows.Forms.Label
    Friend WithEvents lblRiprapSizeCaption As System.Windows.Forms.Label
    Friend WithEvents lblRiprapThicknessCaption As System.Windows.Forms.Label
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents lblC As System.Windows.Forms.Label
    Friend WithEvents lblE As System.Windows.Forms.Label
    Friend WithEvents lblT As System.Windows.Forms.Label
    Friend WithEvents lblF As System.Windows.Forms.Label
    Friend WithEvents lblW As System.Windows.Forms.Label
    Friend WithEvents lblTotalLengthCaption As System.Windows.Forms.Label
    Friend WithEvents lblExitVelocity As System.Windows.Forms.Label
    Friend WithEvents lblEquivalentPipeDiameter As System.Windows.Forms.Label
    Friend WithEvents lblDesignPipeDiameter As System.Windows.Forms.Label
    Friend WithEvents lblRiprapSize As System.Windows.Forms.Label
    Friend WithEvents lblRiprapThickness As System.Windows.Forms.Label
    Friend WithEvents lblADim As System.Windows.Forms.Label
    Friend WithEvents lblCDim As System.Windows.Forms.Label
    Friend WithEvents lblEDim As System.Windows.Forms.Label
    Friend WithEvents lblTDim As System.Windows.Forms.Label
    Friend WithEvents lblFDim As System.Windows.Forms.Label
    Friend WithEvents lblWDim As System.Windows.Forms.Label
    Friend WithEvents lblTotalLength As System.Windows.Forms.Label

End Class
