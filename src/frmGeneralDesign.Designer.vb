<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneralDesign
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
        Me.cmboCulvertType = New System.Windows.Forms.ComboBox()
        Me.cmboInletType = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtManningN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtKe = New System.Windows.Forms.TextBox()
        Me.cmboEVTAZOStandardSizes = New System.Windows.Forms.ComboBox()
        Me.PanelEnterBarrelSize = New System.Windows.Forms.Panel()
        Me.lblManualSizeUnits = New System.Windows.Forms.Label()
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
        Me.lblUnits1 = New System.Windows.Forms.Label()
        Me.lblUnits5 = New System.Windows.Forms.Label()
        Me.lblUnits4 = New System.Windows.Forms.Label()
        Me.lblUnits3 = New System.Windows.Forms.Label()
        Me.lblUnits2 = New System.Windows.Forms.Label()
        Me.radbtnStandardSize = New System.Windows.Forms.RadioButton()
        Me.radbtnEnterBarrelSize = New System.Windows.Forms.RadioButton()
        Me.dgvDesignQTW = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanelOtherParmeters = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCulvertBarrelLength = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtOutletInvertElevation = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtInletInvertElevation = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAllowableHeadwaterElevation = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnComputeTailwaterDepths = New System.Windows.Forms.Button()
        Me.btnComputeCulvertHydralics = New System.Windows.Forms.Button()
        Me.dgvGeneralCulvertResults = New System.Windows.Forms.DataGridView()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnLoadZallerelRunOffChartQs = New System.Windows.Forms.Button()
        Me.btnLoadDesignQTableQs = New System.Windows.Forms.Button()
        Me.PanelEnterBarrelSize.SuspendLayout()
        Me.TableLayoutPanelManualSizes.SuspendLayout()
        CType(Me.dgvDesignQTW, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelOtherParmeters.SuspendLayout()
        CType(Me.dgvGeneralCulvertResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.cmboCulvertType.TabIndex = 0
        '
        'cmboInletType
        '
        Me.cmboInletType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboInletType.FormattingEnabled = True
        Me.cmboInletType.Location = New System.Drawing.Point(9, 239)
        Me.cmboInletType.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboInletType.Name = "cmboInletType"
        Me.cmboInletType.Size = New System.Drawing.Size(383, 24)
        Me.cmboInletType.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 275)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Manning n"
        '
        'txtManningN
        '
        Me.txtManningN.Location = New System.Drawing.Point(93, 271)
        Me.txtManningN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtManningN.Name = "txtManningN"
        Me.txtManningN.Size = New System.Drawing.Size(77, 22)
        Me.txtManningN.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 275)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ke"
        '
        'txtKe
        '
        Me.txtKe.Location = New System.Drawing.Point(214, 271)
        Me.txtKe.Margin = New System.Windows.Forms.Padding(4)
        Me.txtKe.Name = "txtKe"
        Me.txtKe.Size = New System.Drawing.Size(68, 22)
        Me.txtKe.TabIndex = 5
        '
        'cmboEVTAZOStandardSizes
        '
        Me.cmboEVTAZOStandardSizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboEVTAZOStandardSizes.FormattingEnabled = True
        Me.cmboEVTAZOStandardSizes.Location = New System.Drawing.Point(410, 212)
        Me.cmboEVTAZOStandardSizes.Margin = New System.Windows.Forms.Padding(4)
        Me.cmboEVTAZOStandardSizes.Name = "cmboEVTAZOStandardSizes"
        Me.cmboEVTAZOStandardSizes.Size = New System.Drawing.Size(345, 24)
        Me.cmboEVTAZOStandardSizes.TabIndex = 6
        '
        'PanelEnterBarrelSize
        '
        Me.PanelEnterBarrelSize.Controls.Add(Me.lblManualSizeUnits)
        Me.PanelEnterBarrelSize.Controls.Add(Me.TableLayoutPanelManualSizes)
        Me.PanelEnterBarrelSize.Controls.Add(Me.cmboNumberOfBarrels)
        Me.PanelEnterBarrelSize.Controls.Add(Me.Label3)
        Me.PanelEnterBarrelSize.Controls.Add(Me.lblUnits1)
        Me.PanelEnterBarrelSize.Location = New System.Drawing.Point(351, 273)
        Me.PanelEnterBarrelSize.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelEnterBarrelSize.Name = "PanelEnterBarrelSize"
        Me.PanelEnterBarrelSize.Size = New System.Drawing.Size(667, 101)
        Me.PanelEnterBarrelSize.TabIndex = 7
        Me.PanelEnterBarrelSize.Visible = False
        '
        'lblManualSizeUnits
        '
        Me.lblManualSizeUnits.AutoSize = True
        Me.lblManualSizeUnits.Location = New System.Drawing.Point(280, 10)
        Me.lblManualSizeUnits.Name = "lblManualSizeUnits"
        Me.lblManualSizeUnits.Size = New System.Drawing.Size(44, 17)
        Me.lblManualSizeUnits.TabIndex = 17
        Me.lblManualSizeUnits.Text = "Units:"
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
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize3, 0, 2)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize1, 1, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize3, 1, 2)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize2, 2, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize4, 2, 2)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize2, 3, 0)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize4, 3, 2)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.lblSize5, 4, 2)
        Me.TableLayoutPanelManualSizes.Controls.Add(Me.txtSize5, 5, 2)
        Me.TableLayoutPanelManualSizes.Location = New System.Drawing.Point(4, 38)
        Me.TableLayoutPanelManualSizes.Margin = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanelManualSizes.Name = "TableLayoutPanelManualSizes"
        Me.TableLayoutPanelManualSizes.RowCount = 5
        Me.TableLayoutPanelManualSizes.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelManualSizes.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelManualSizes.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelManualSizes.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelManualSizes.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelManualSizes.Size = New System.Drawing.Size(408, 48)
        Me.TableLayoutPanelManualSizes.TabIndex = 8
        '
        'lblSize1
        '
        Me.lblSize1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblSize1.AutoSize = True
        Me.lblSize1.Location = New System.Drawing.Point(1, 3)
        Me.lblSize1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblSize1.Name = "lblSize1"
        Me.lblSize1.RightToLeft = System.Windows.Forms.RightToLeft.No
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
        Me.lblSize2.TabIndex = 17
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
        Me.cmboNumberOfBarrels.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 17)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Number of Barrels"
        '
        'lblUnits1
        '
        Me.lblUnits1.AutoSize = True
        Me.lblUnits1.Location = New System.Drawing.Point(323, 10)
        Me.lblUnits1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnits1.Name = "lblUnits1"
        Me.lblUnits1.Size = New System.Drawing.Size(40, 17)
        Me.lblUnits1.TabIndex = 10
        Me.lblUnits1.Text = "Units"
        Me.lblUnits1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblUnits5
        '
        Me.lblUnits5.AutoSize = True
        Me.lblUnits5.Location = New System.Drawing.Point(780, 152)
        Me.lblUnits5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnits5.Name = "lblUnits5"
        Me.lblUnits5.Size = New System.Drawing.Size(40, 17)
        Me.lblUnits5.TabIndex = 14
        Me.lblUnits5.Text = "Units"
        Me.lblUnits5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUnits5.Visible = False
        '
        'lblUnits4
        '
        Me.lblUnits4.AutoSize = True
        Me.lblUnits4.Location = New System.Drawing.Point(780, 121)
        Me.lblUnits4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnits4.Name = "lblUnits4"
        Me.lblUnits4.Size = New System.Drawing.Size(40, 17)
        Me.lblUnits4.TabIndex = 13
        Me.lblUnits4.Text = "Units"
        Me.lblUnits4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUnits4.Visible = False
        '
        'lblUnits3
        '
        Me.lblUnits3.AutoSize = True
        Me.lblUnits3.Location = New System.Drawing.Point(780, 92)
        Me.lblUnits3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnits3.Name = "lblUnits3"
        Me.lblUnits3.Size = New System.Drawing.Size(40, 17)
        Me.lblUnits3.TabIndex = 12
        Me.lblUnits3.Text = "Units"
        Me.lblUnits3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUnits3.Visible = False
        '
        'lblUnits2
        '
        Me.lblUnits2.AutoSize = True
        Me.lblUnits2.Location = New System.Drawing.Point(780, 62)
        Me.lblUnits2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUnits2.Name = "lblUnits2"
        Me.lblUnits2.Size = New System.Drawing.Size(40, 17)
        Me.lblUnits2.TabIndex = 11
        Me.lblUnits2.Text = "Units"
        Me.lblUnits2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblUnits2.Visible = False
        '
        'radbtnStandardSize
        '
        Me.radbtnStandardSize.AutoSize = True
        Me.radbtnStandardSize.Checked = True
        Me.radbtnStandardSize.Location = New System.Drawing.Point(410, 183)
        Me.radbtnStandardSize.Margin = New System.Windows.Forms.Padding(4)
        Me.radbtnStandardSize.Name = "radbtnStandardSize"
        Me.radbtnStandardSize.Size = New System.Drawing.Size(166, 21)
        Me.radbtnStandardSize.TabIndex = 8
        Me.radbtnStandardSize.TabStop = True
        Me.radbtnStandardSize.Text = "EVTAZO Standard Sizes:"
        Me.radbtnStandardSize.UseVisualStyleBackColor = True
        '
        'radbtnEnterBarrelSize
        '
        Me.radbtnEnterBarrelSize.AutoSize = True
        Me.radbtnEnterBarrelSize.Location = New System.Drawing.Point(410, 244)
        Me.radbtnEnterBarrelSize.Margin = New System.Windows.Forms.Padding(4)
        Me.radbtnEnterBarrelSize.Name = "radbtnEnterBarrelSize"
        Me.radbtnEnterBarrelSize.Size = New System.Drawing.Size(136, 21)
        Me.radbtnEnterBarrelSize.TabIndex = 9
        Me.radbtnEnterBarrelSize.Text = "Enter Barrel Size"
        Me.radbtnEnterBarrelSize.UseVisualStyleBackColor = True
        '
        'dgvDesignQTW
        '
        Me.dgvDesignQTW.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDesignQTW.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvDesignQTW.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDesignQTW.Location = New System.Drawing.Point(9, 43)
        Me.dgvDesignQTW.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvDesignQTW.Name = "dgvDesignQTW"
        Me.dgvDesignQTW.Size = New System.Drawing.Size(383, 155)
        Me.dgvDesignQTW.TabIndex = 10
        '
        'TableLayoutPanelOtherParmeters
        '
        Me.TableLayoutPanelOtherParmeters.AutoSize = True
        Me.TableLayoutPanelOtherParmeters.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanelOtherParmeters.ColumnCount = 2
        Me.TableLayoutPanelOtherParmeters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOtherParmeters.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.txtCulvertBarrelLength, 1, 3)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.Label7, 0, 3)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.txtOutletInvertElevation, 1, 2)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.txtInletInvertElevation, 1, 1)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.Label6, 0, 2)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.txtAllowableHeadwaterElevation, 1, 0)
        Me.TableLayoutPanelOtherParmeters.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanelOtherParmeters.Location = New System.Drawing.Point(399, 55)
        Me.TableLayoutPanelOtherParmeters.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanelOtherParmeters.Name = "TableLayoutPanelOtherParmeters"
        Me.TableLayoutPanelOtherParmeters.RowCount = 4
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelOtherParmeters.Size = New System.Drawing.Size(372, 120)
        Me.TableLayoutPanelOtherParmeters.TabIndex = 11
        '
        'txtCulvertBarrelLength
        '
        Me.txtCulvertBarrelLength.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCulvertBarrelLength.Location = New System.Drawing.Point(235, 94)
        Me.txtCulvertBarrelLength.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCulvertBarrelLength.Name = "txtCulvertBarrelLength"
        Me.txtCulvertBarrelLength.Size = New System.Drawing.Size(133, 22)
        Me.txtCulvertBarrelLength.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(63, 96)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 17)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Culvert Barrel Length (ft)"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOutletInvertElevation
        '
        Me.txtOutletInvertElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtOutletInvertElevation.Location = New System.Drawing.Point(235, 64)
        Me.txtOutletInvertElevation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOutletInvertElevation.Name = "txtOutletInvertElevation"
        Me.txtOutletInvertElevation.Size = New System.Drawing.Size(133, 22)
        Me.txtOutletInvertElevation.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(223, 17)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Allowable Headwater Elevation (ft)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtInletInvertElevation
        '
        Me.txtInletInvertElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtInletInvertElevation.Location = New System.Drawing.Point(235, 34)
        Me.txtInletInvertElevation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInletInvertElevation.Name = "txtInletInvertElevation"
        Me.txtInletInvertElevation.Size = New System.Drawing.Size(133, 22)
        Me.txtInletInvertElevation.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(58, 66)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(169, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Outlet Invert Elevation (ft)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtAllowableHeadwaterElevation
        '
        Me.txtAllowableHeadwaterElevation.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtAllowableHeadwaterElevation.Location = New System.Drawing.Point(235, 4)
        Me.txtAllowableHeadwaterElevation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAllowableHeadwaterElevation.Name = "txtAllowableHeadwaterElevation"
        Me.txtAllowableHeadwaterElevation.Size = New System.Drawing.Size(133, 22)
        Me.txtAllowableHeadwaterElevation.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(70, 36)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(157, 17)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Inlet Invert Elevation (ft)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnComputeTailwaterDepths
        '
        Me.btnComputeTailwaterDepths.Location = New System.Drawing.Point(399, 10)
        Me.btnComputeTailwaterDepths.Margin = New System.Windows.Forms.Padding(4)
        Me.btnComputeTailwaterDepths.Name = "btnComputeTailwaterDepths"
        Me.btnComputeTailwaterDepths.Size = New System.Drawing.Size(237, 38)
        Me.btnComputeTailwaterDepths.TabIndex = 12
        Me.btnComputeTailwaterDepths.Text = "Compute Tailwater Depths"
        Me.btnComputeTailwaterDepths.UseVisualStyleBackColor = True
        '
        'btnComputeCulvertHydralics
        '
        Me.btnComputeCulvertHydralics.Location = New System.Drawing.Point(13, 328)
        Me.btnComputeCulvertHydralics.Margin = New System.Windows.Forms.Padding(4)
        Me.btnComputeCulvertHydralics.Name = "btnComputeCulvertHydralics"
        Me.btnComputeCulvertHydralics.Size = New System.Drawing.Size(173, 41)
        Me.btnComputeCulvertHydralics.TabIndex = 13
        Me.btnComputeCulvertHydralics.Text = "Compute"
        Me.btnComputeCulvertHydralics.UseVisualStyleBackColor = True
        '
        'dgvGeneralCulvertResults
        '
        Me.dgvGeneralCulvertResults.AllowUserToAddRows = False
        Me.dgvGeneralCulvertResults.AllowUserToDeleteRows = False
        Me.dgvGeneralCulvertResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvGeneralCulvertResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvGeneralCulvertResults.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvGeneralCulvertResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGeneralCulvertResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvGeneralCulvertResults.Location = New System.Drawing.Point(9, 384)
        Me.dgvGeneralCulvertResults.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvGeneralCulvertResults.Name = "dgvGeneralCulvertResults"
        Me.dgvGeneralCulvertResults.Size = New System.Drawing.Size(1009, 258)
        Me.dgvGeneralCulvertResults.TabIndex = 14
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(656, 13)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(33, 4, 4, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(99, 31)
        Me.btnPrint.TabIndex = 17
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnLoadZallerelRunOffChartQs
        '
        Me.btnLoadZallerelRunOffChartQs.AutoSize = True
        Me.btnLoadZallerelRunOffChartQs.Location = New System.Drawing.Point(9, 7)
        Me.btnLoadZallerelRunOffChartQs.Name = "btnLoadZallerelRunOffChartQs"
        Me.btnLoadZallerelRunOffChartQs.Size = New System.Drawing.Size(198, 27)
        Me.btnLoadZallerelRunOffChartQs.TabIndex = 18
        Me.btnLoadZallerelRunOffChartQs.Text = "Load Zallerel Runoff Chart Q's"
        Me.btnLoadZallerelRunOffChartQs.UseVisualStyleBackColor = True
        '
        'btnLoadDesignQTableQs
        '
        Me.btnLoadDesignQTableQs.AutoSize = True
        Me.btnLoadDesignQTableQs.Location = New System.Drawing.Point(214, 7)
        Me.btnLoadDesignQTableQs.Name = "btnLoadDesignQTableQs"
        Me.btnLoadDesignQTableQs.Size = New System.Drawing.Size(178, 27)
        Me.btnLoadDesignQTableQs.TabIndex = 19
        Me.btnLoadDesignQTableQs.Text = "Load Design Q Table Q's"
        Me.btnLoadDesignQTableQs.UseVisualStyleBackColor = True
        '
        'frmGeneralDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(5, 5)
        Me.ClientSize = New System.Drawing.Size(1048, 655)
        Me.Controls.Add(Me.btnLoadDesignQTableQs)
        Me.Controls.Add(Me.lblUnits5)
        Me.Controls.Add(Me.btnLoadZallerelRunOffChartQs)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblUnits4)
        Me.Controls.Add(Me.dgvGeneralCulvertResults)
        Me.Controls.Add(Me.btnComputeCulvertHydralics)
        Me.Controls.Add(Me.lblUnits3)
        Me.Controls.Add(Me.btnComputeTailwaterDepths)
        Me.Controls.Add(Me.TableLayoutPanelOtherParmeters)
        Me.Controls.Add(Me.lblUnits2)
        Me.Controls.Add(Me.dgvDesignQTW)
        Me.Controls.Add(Me.radbtnEnterBarrelSize)
        Me.Controls.Add(Me.radbtnStandardSize)
        Me.Controls.Add(Me.PanelEnterBarrelSize)
        Me.Controls.Add(Me.cmboEVTAZOStandardSizes)
        Me.Controls.Add(Me.txtKe)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtManningN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmboInletType)
        Me.Controls.Add(Me.cmboCulvertType)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmGeneralDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "General Culvert Design"
        Me.PanelEnterBarrelSize.ResumeLayout(False)
        Me.PanelEnterBarrelSize.PerformLayout()
        Me.TableLayoutPanelManualSizes.ResumeLayout(False)
        Me.TableLayoutPanelManualSizes.PerformLayout()
        CType(Me.dgvDesignQTW, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelOtherParmeters.ResumeLayout(False)
        Me.TableLayoutPanelOtherParmeters.PerformLayout()
        CType(Me.dgvGeneralCulvertResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmboCulvertType As System.Windows.Forms.ComboBox
    Friend WithEvents cmboInletType As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtManningN As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKe As System.Windows.Forms.TextBox
    Friend WithEvents cmboEVTAZOStandardSizes As System.Windows.Forms.ComboBox
    Friend WithEvents PanelEnterBarrelSize As System.Windows.Forms.Panel
    Friend WithEvents lblUnits5 As System.Windows.Forms.Label
    Friend WithEvents lblUnits4 As System.Windows.Forms.Label
    Friend WithEvents lblUnits3 As System.Windows.Forms.Label
    Friend WithEvents lblUnits2 As System.Windows.Forms.Label
    Friend WithEvents lblUnits1 As System.Windows.Forms.Label
    Friend WithEvents txtSize5 As System.Windows.Forms.TextBox
    Friend WithEvents txtSize4 As System.Windows.Forms.TextBox
    Friend WithEvents txtSize3 As System.Windows.Forms.TextBox
    Friend WithEvents txtSize2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSize1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSize5 As System.Windows.Forms.Label
    Friend WithEvents lblSize4 As System.Windows.Forms.Label
    Friend WithEvents lblSize3 As System.Windows.Forms.Label
    Friend WithEvents lblSize1 As System.Windows.Forms.Label
    Friend WithEvents cmboNumberOfBarrels As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelManualSizes As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents radbtnStandardSize As System.Windows.Forms.RadioButton
    Friend WithEvents radbtnEnterBarrelSize As System.Windows.Forms.RadioButton
    Friend WithEvents dgvDesignQTW As System.Windows.Forms.DataGridView
    Friend WithEvents TableLayoutPanelOtherParmeters As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCulvertBarrelLength As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOutletInvertElevation As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtInletInvertElevation As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAllowableHeadwaterElevation As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnComputeTailwaterDepths As System.Windows.Forms.Button
    Friend WithEvents btnComputeCulvertHydralics As System.Windows.Forms.Button
    Friend WithEvents dgvGeneralCulvertResults As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnLoadZallerelRunOffChartQs As System.Windows.Forms.Button
    Friend WithEvents btnLoadDesignQTableQs As System.Windows.Forms.Button
    Friend WithEvents lblSize2 As System.Windows.Forms.Label
    Friend WithEvents lblManualSizeUnits As System.Windows.Forms.Label

End Class
