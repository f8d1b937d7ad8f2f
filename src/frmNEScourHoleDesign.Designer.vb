<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNEScourHoleDesign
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
        Me.txtTailWaterDepth = New System.Windows.Forms.TextBox()
        Me.lblTWDepth = New System.Windows.Forms.Label()
        Me.cmdComputeTWDepths = New System.Windows.Forms.Button()
        Me.txtNEScourHoleCulvertDiam = New System.Windows.Forms.TextBox()
        Me.lblCulvertDiam = New System.Windows.Forms.Label()
        Me.txtDesignQ = New System.Windows.Forms.TextBox()
        Me.lblQ = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.cmdCompute = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblThicknessRecommend = New System.Windows.Forms.Label()
        Me.lblThicknessCalc = New System.Windows.Forms.Label()
        Me.lblD50Recommend = New System.Windows.Forms.Label()
        Me.lblD50Calc = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblB3 = New System.Windows.Forms.Label()
        Me.lblB2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEDim = New System.Windows.Forms.Label()
        Me.lblCDim = New System.Windows.Forms.Label()
        Me.lblA = New System.Windows.Forms.Label()
        Me.lblC = New System.Windows.Forms.Label()
        Me.lblE = New System.Windows.Forms.Label()
        Me.lblF = New System.Windows.Forms.Label()
        Me.lblADim = New System.Windows.Forms.Label()
        Me.lblFDim = New System.Windows.Forms.Label()
        Me.lblB4 = New System.Windows.Forms.Label()
        Me.lblB1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblThicknessRecommend1 = New System.Windows.Forms.Label()
        Me.lblThicknessCalc1 = New System.Windows.Forms.Label()
        Me.lblD50Calc1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblEDim1 = New System.Windows.Forms.Label()
        Me.lblCDim1 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblADim1 = New System.Windows.Forms.Label()
        Me.lblFDim1 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblD50Recommend1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtTailWaterDepth)
        Me.Panel1.Controls.Add(Me.lblTWDepth)
        Me.Panel1.Controls.Add(Me.cmdComputeTWDepths)
        Me.Panel1.Controls.Add(Me.txtNEScourHoleCulvertDiam)
        Me.Panel1.Controls.Add(Me.lblCulvertDiam)
        Me.Panel1.Controls.Add(Me.txtDesignQ)
        Me.Panel1.Controls.Add(Me.lblQ)
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(756, 85)
        Me.Panel1.TabIndex = 0
        '
        'txtTailWaterDepth
        '
        Me.txtTailWaterDepth.Location = New System.Drawing.Point(213, 45)
        Me.txtTailWaterDepth.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTailWaterDepth.Name = "txtTailWaterDepth"
        Me.txtTailWaterDepth.Size = New System.Drawing.Size(103, 22)
        Me.txtTailWaterDepth.TabIndex = 3
        '
        'lblTWDepth
        '
        Me.lblTWDepth.AutoSize = True
        Me.lblTWDepth.Location = New System.Drawing.Point(77, 50)
        Me.lblTWDepth.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTWDepth.Name = "lblTWDepth"
        Me.lblTWDepth.Size = New System.Drawing.Size(129, 17)
        Me.lblTWDepth.TabIndex = 5
        Me.lblTWDepth.Text = "Tailwater Depth (ft)"
        '
        'cmdComputeTWDepths
        '
        Me.cmdComputeTWDepths.Location = New System.Drawing.Point(327, 42)
        Me.cmdComputeTWDepths.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdComputeTWDepths.Name = "cmdComputeTWDepths"
        Me.cmdComputeTWDepths.Size = New System.Drawing.Size(148, 32)
        Me.cmdComputeTWDepths.TabIndex = 4
        Me.cmdComputeTWDepths.Text = "Compute TW Depth"
        Me.cmdComputeTWDepths.UseVisualStyleBackColor = True
        '
        'txtNEScourHoleCulvertDiam
        '
        Me.txtNEScourHoleCulvertDiam.Location = New System.Drawing.Point(539, 11)
        Me.txtNEScourHoleCulvertDiam.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNEScourHoleCulvertDiam.Name = "txtNEScourHoleCulvertDiam"
        Me.txtNEScourHoleCulvertDiam.Size = New System.Drawing.Size(101, 22)
        Me.txtNEScourHoleCulvertDiam.TabIndex = 2
        '
        'lblCulvertDiam
        '
        Me.lblCulvertDiam.AutoSize = True
        Me.lblCulvertDiam.Location = New System.Drawing.Point(344, 15)
        Me.lblCulvertDiam.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCulvertDiam.Name = "lblCulvertDiam"
        Me.lblCulvertDiam.Size = New System.Drawing.Size(189, 17)
        Me.lblCulvertDiam.TabIndex = 2
        Me.lblCulvertDiam.Text = "Culvert Diameter or Span (ft)"
        Me.lblCulvertDiam.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDesignQ
        '
        Me.txtDesignQ.Location = New System.Drawing.Point(212, 11)
        Me.txtDesignQ.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDesignQ.Name = "txtDesignQ"
        Me.txtDesignQ.Size = New System.Drawing.Size(104, 22)
        Me.txtDesignQ.TabIndex = 1
        '
        'lblQ
        '
        Me.lblQ.AutoSize = True
        Me.lblQ.Location = New System.Drawing.Point(105, 15)
        Me.lblQ.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(99, 17)
        Me.lblQ.TabIndex = 0
        Me.lblQ.Text = "Design Q (cfs)"
        Me.lblQ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(173, 97)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(33, 4, 4, 4)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(99, 31)
        Me.btnPrint.TabIndex = 19
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'cmdCompute
        '
        Me.cmdCompute.Location = New System.Drawing.Point(16, 97)
        Me.cmdCompute.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCompute.Name = "cmdCompute"
        Me.cmdCompute.Size = New System.Drawing.Size(120, 31)
        Me.cmdCompute.TabIndex = 5
        Me.cmdCompute.Text = "Compute"
        Me.cmdCompute.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(859, 162)
        Me.Panel2.TabIndex = 3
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
        Me.Label9.Size = New System.Drawing.Size(544, 26)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Scour Hole Dimensions: For scour hole depressed 1/2 the culvert span"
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
        Me.TableLayoutPanel1.Controls.Add(Me.lblThicknessRecommend, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblThicknessCalc, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblD50Recommend, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblD50Calc, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblB3, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblB2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblEDim, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCDim, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblA, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblC, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblE, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblF, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblADim, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblFDim, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblB4, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblB1, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(11, 28)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(0, 4, 7, 4)
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(842, 128)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'lblThicknessRecommend
        '
        Me.lblThicknessRecommend.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblThicknessRecommend.BackColor = System.Drawing.Color.White
        Me.lblThicknessRecommend.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblThicknessRecommend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThicknessRecommend.Location = New System.Drawing.Point(668, 98)
        Me.lblThicknessRecommend.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblThicknessRecommend.Name = "lblThicknessRecommend"
        Me.lblThicknessRecommend.Size = New System.Drawing.Size(161, 22)
        Me.lblThicknessRecommend.TabIndex = 7
        Me.lblThicknessRecommend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblThicknessCalc
        '
        Me.lblThicknessCalc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblThicknessCalc.BackColor = System.Drawing.Color.White
        Me.lblThicknessCalc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblThicknessCalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThicknessCalc.Location = New System.Drawing.Point(668, 68)
        Me.lblThicknessCalc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblThicknessCalc.Name = "lblThicknessCalc"
        Me.lblThicknessCalc.Size = New System.Drawing.Size(80, 22)
        Me.lblThicknessCalc.TabIndex = 8
        Me.lblThicknessCalc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblD50Recommend
        '
        Me.lblD50Recommend.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblD50Recommend.BackColor = System.Drawing.Color.White
        Me.lblD50Recommend.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblD50Recommend.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD50Recommend.Location = New System.Drawing.Point(668, 38)
        Me.lblD50Recommend.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblD50Recommend.Name = "lblD50Recommend"
        Me.lblD50Recommend.Size = New System.Drawing.Size(163, 22)
        Me.lblD50Recommend.TabIndex = 9
        Me.lblD50Recommend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblD50Calc
        '
        Me.lblD50Calc.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblD50Calc.BackColor = System.Drawing.Color.White
        Me.lblD50Calc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblD50Calc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD50Calc.Location = New System.Drawing.Point(668, 8)
        Me.lblD50Calc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblD50Calc.Name = "lblD50Calc"
        Me.lblD50Calc.Size = New System.Drawing.Size(80, 22)
        Me.lblD50Calc.TabIndex = 10
        Me.lblD50Calc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(346, 99)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(314, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Recommended Riprap Thickness D (ft)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(398, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(262, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Calculated Riprap Size D-50 (ft)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB3
        '
        Me.lblB3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblB3.AutoSize = True
        Me.lblB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB3.Location = New System.Drawing.Point(148, 69)
        Me.lblB3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB3.Name = "lblB3"
        Me.lblB3.Size = New System.Drawing.Size(190, 20)
        Me.lblB3.TabIndex = 4
        Me.lblB3.Text = "culvert diameter or span"
        Me.lblB3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblB2
        '
        Me.lblB2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblB2.AutoSize = True
        Me.lblB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB2.Location = New System.Drawing.Point(148, 39)
        Me.lblB2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB2.Name = "lblB2"
        Me.lblB2.Size = New System.Drawing.Size(99, 20)
        Me.lblB2.TabIndex = 5
        Me.lblB2.Text = "basin length"
        Me.lblB2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(392, 69)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(268, 20)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Calculated Riprap Thickness D (ft)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(401, 39)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(259, 20)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Recommended Riprap Size, D-50"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEDim
        '
        Me.lblEDim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEDim.BackColor = System.Drawing.Color.White
        Me.lblEDim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEDim.Location = New System.Drawing.Point(60, 68)
        Me.lblEDim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEDim.Name = "lblEDim"
        Me.lblEDim.Size = New System.Drawing.Size(80, 22)
        Me.lblEDim.TabIndex = 8
        Me.lblEDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCDim
        '
        Me.lblCDim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCDim.BackColor = System.Drawing.Color.White
        Me.lblCDim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCDim.Location = New System.Drawing.Point(60, 38)
        Me.lblCDim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCDim.Name = "lblCDim"
        Me.lblCDim.Size = New System.Drawing.Size(80, 22)
        Me.lblCDim.TabIndex = 7
        Me.lblCDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblA
        '
        Me.lblA.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblA.AutoSize = True
        Me.lblA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblA.Location = New System.Drawing.Point(5, 9)
        Me.lblA.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(47, 20)
        Me.lblA.TabIndex = 0
        Me.lblA.Text = "A (ft)"
        Me.lblA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC
        '
        Me.lblC.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblC.AutoSize = True
        Me.lblC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC.Location = New System.Drawing.Point(4, 39)
        Me.lblC.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblC.Name = "lblC"
        Me.lblC.Size = New System.Drawing.Size(48, 20)
        Me.lblC.TabIndex = 3
        Me.lblC.Text = "C (ft)"
        Me.lblC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblE
        '
        Me.lblE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblE.AutoSize = True
        Me.lblE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblE.Location = New System.Drawing.Point(5, 69)
        Me.lblE.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblE.Name = "lblE"
        Me.lblE.Size = New System.Drawing.Size(47, 20)
        Me.lblE.TabIndex = 4
        Me.lblE.Text = "E (ft)"
        Me.lblE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblF
        '
        Me.lblF.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblF.AutoSize = True
        Me.lblF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblF.Location = New System.Drawing.Point(6, 99)
        Me.lblF.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblF.Name = "lblF"
        Me.lblF.Size = New System.Drawing.Size(46, 20)
        Me.lblF.TabIndex = 5
        Me.lblF.Text = "F (ft)"
        Me.lblF.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblADim
        '
        Me.lblADim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblADim.BackColor = System.Drawing.Color.White
        Me.lblADim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblADim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblADim.Location = New System.Drawing.Point(60, 8)
        Me.lblADim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblADim.Name = "lblADim"
        Me.lblADim.Size = New System.Drawing.Size(80, 22)
        Me.lblADim.TabIndex = 6
        Me.lblADim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFDim
        '
        Me.lblFDim.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFDim.BackColor = System.Drawing.Color.White
        Me.lblFDim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFDim.Location = New System.Drawing.Point(60, 98)
        Me.lblFDim.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFDim.Name = "lblFDim"
        Me.lblFDim.Size = New System.Drawing.Size(80, 22)
        Me.lblFDim.TabIndex = 8
        Me.lblFDim.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblB4
        '
        Me.lblB4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblB4.AutoSize = True
        Me.lblB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB4.Location = New System.Drawing.Point(148, 99)
        Me.lblB4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB4.Name = "lblB4"
        Me.lblB4.Size = New System.Drawing.Size(136, 20)
        Me.lblB4.TabIndex = 3
        Me.lblB4.Text = "basin depression"
        Me.lblB4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblB1
        '
        Me.lblB1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblB1.AutoSize = True
        Me.lblB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblB1.Location = New System.Drawing.Point(148, 9)
        Me.lblB1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblB1.Name = "lblB1"
        Me.lblB1.Size = New System.Drawing.Size(93, 20)
        Me.lblB1.TabIndex = 1
        Me.lblB1.Text = "basin width"
        Me.lblB1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel3.Location = New System.Drawing.Point(4, 175)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(20, 18, 20, 18)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(859, 162)
        Me.Panel3.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(13, 12, 13, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(4, 6, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(516, 26)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Scour Hole Dimensions: For scour hole depressed the culvert span"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.lblThicknessRecommend1, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblThicknessCalc1, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblD50Calc1, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 3, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label12, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblEDim1, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCDim1, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label19, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label21, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.lblADim1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblFDim1, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label25, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label26, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblD50Recommend1, 4, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(11, 28)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(0, 4, 7, 4)
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(842, 128)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'lblThicknessRecommend1
        '
        Me.lblThicknessRecommend1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblThicknessRecommend1.BackColor = System.Drawing.Color.White
        Me.lblThicknessRecommend1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblThicknessRecommend1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThicknessRecommend1.Location = New System.Drawing.Point(668, 98)
        Me.lblThicknessRecommend1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblThicknessRecommend1.Name = "lblThicknessRecommend1"
        Me.lblThicknessRecommend1.Size = New System.Drawing.Size(161, 22)
        Me.lblThicknessRecommend1.TabIndex = 7
        Me.lblThicknessRecommend1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblThicknessCalc1
        '
        Me.lblThicknessCalc1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblThicknessCalc1.BackColor = System.Drawing.Color.White
        Me.lblThicknessCalc1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblThicknessCalc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThicknessCalc1.Location = New System.Drawing.Point(668, 68)
        Me.lblThicknessCalc1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblThicknessCalc1.Name = "lblThicknessCalc1"
        Me.lblThicknessCalc1.Size = New System.Drawing.Size(80, 22)
        Me.lblThicknessCalc1.TabIndex = 8
        Me.lblThicknessCalc1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblD50Calc1
        '
        Me.lblD50Calc1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblD50Calc1.BackColor = System.Drawing.Color.White
        Me.lblD50Calc1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblD50Calc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD50Calc1.Location = New System.Drawing.Point(668, 8)
        Me.lblD50Calc1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblD50Calc1.Name = "lblD50Calc1"
        Me.lblD50Calc1.Size = New System.Drawing.Size(80, 22)
        Me.lblD50Calc1.TabIndex = 10
        Me.lblD50Calc1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(346, 99)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(314, 20)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Recommended Riprap Thickness D (ft)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(398, 9)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Padding = New System.Windows.Forms.Padding(13, 0, 0, 0)
        Me.Label12.Size = New System.Drawing.Size(262, 20)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Calculated Riprap Size D-50 (ft)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(148, 69)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(190, 20)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "culvert diameter or span"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(148, 39)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 20)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "basin length"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(392, 69)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(268, 20)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Calculated Riprap Thickness D (ft)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(401, 39)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(259, 20)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Recommended Riprap Size, D-50"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEDim1
        '
        Me.lblEDim1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblEDim1.BackColor = System.Drawing.Color.White
        Me.lblEDim1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEDim1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEDim1.Location = New System.Drawing.Point(60, 68)
        Me.lblEDim1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblEDim1.Name = "lblEDim1"
        Me.lblEDim1.Size = New System.Drawing.Size(80, 22)
        Me.lblEDim1.TabIndex = 8
        Me.lblEDim1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCDim1
        '
        Me.lblCDim1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCDim1.BackColor = System.Drawing.Color.White
        Me.lblCDim1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCDim1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCDim1.Location = New System.Drawing.Point(60, 38)
        Me.lblCDim1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblCDim1.Name = "lblCDim1"
        Me.lblCDim1.Size = New System.Drawing.Size(80, 22)
        Me.lblCDim1.TabIndex = 7
        Me.lblCDim1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(5, 9)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(47, 20)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "A (ft)"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(4, 39)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(48, 20)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "C (ft)"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(5, 69)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 20)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "E (ft)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 99)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 20)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "F (ft)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblADim1
        '
        Me.lblADim1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblADim1.BackColor = System.Drawing.Color.White
        Me.lblADim1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblADim1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblADim1.Location = New System.Drawing.Point(60, 8)
        Me.lblADim1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblADim1.Name = "lblADim1"
        Me.lblADim1.Size = New System.Drawing.Size(80, 22)
        Me.lblADim1.TabIndex = 6
        Me.lblADim1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFDim1
        '
        Me.lblFDim1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblFDim1.BackColor = System.Drawing.Color.White
        Me.lblFDim1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFDim1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFDim1.Location = New System.Drawing.Point(60, 98)
        Me.lblFDim1.Margin = New System.Windows.Forms.Padding(4)
        Me.lblFDim1.Name = "lblFDim1"
        Me.lblFDim1.Size = New System.Drawing.Size(80, 22)
        Me.lblFDim1.TabIndex = 8
        Me.lblFDim1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(148, 99)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(136, 20)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "basin depression"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(148, 9)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(93, 20)
        Me.Label26.TabIndex = 1
        Me.Label26.Text = "basin width"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblD50Recommend1
        '
        Me.lblD50Recommend1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblD50Recommend1.BackColor = System.Drawing.Color.White
        Me.lblD50Recommend1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblD50Recommend1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblD50Recommend1.Location = New System.Drawing.Point(668, 38)
        Me.lblD50Recommend1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblD50Recommend1.Name = "lblD50Recommend1"
        Me.lblD50Recommend1.Size = New System.Drawing.Size(163, 22)
        Me.lblD50Recommend1.TabIndex = 9
        Me.lblD50Recommend1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Location = New System.Drawing.Point(16, 136)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(904, 362)
        Me.Panel4.TabIndex = 5
        '
        'frmNEScourHoleDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(8, 8)
        Me.ClientSize = New System.Drawing.Size(960, 525)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.cmdCompute)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmNEScourHoleDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "NE Scour Hole Design"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents txtTailWaterDepth As TextBox
    Friend WithEvents lblTWDepth As Label
    Friend WithEvents cmdComputeTWDepths As Button
    Friend WithEvents txtNEScourHoleCulvertDiam As TextBox
    Friend WithEvents lblCulvertDiam As Label
    Friend WithEvents txtDesignQ As TextBox
    Friend WithEvents lblQ As Label
    Friend WithEvents cmdCompute As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblThicknessRecommend As Label
    Friend WithEvents lblThicknessCalc As Label
    Friend WithEvents lblD50Recommend As Label
    Friend WithEvents lblD50Calc As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblB3 As Label
    Friend WithEvents lblB2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents lblEDim As Label
    Friend WithEvents lblCDim As Label
    Friend WithEvents lblA As Label
    Friend WithEvents lblC As Label
    Friend WithEvents lblE As Label
    Friend WithEvents lblF As Label
    Friend WithEvents lblADim As Label
    Friend WithEvents lblFDim As Label
    Friend WithEvents lblB4 As Label
    Friend WithEvents lblB1 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents lblThicknessRecommend1 As Label
    Friend WithEvents lblThicknessCalc1 As Label
    Friend WithEvents lblD50Recommend1 As Label
    Friend WithEvents lblD50Calc1 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents lblEDim1 As Label
    Friend WithEvents lblCDim1 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents lblADim1 As Label
    Friend WithEvents lblFDim1 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btnPrint As Button
End Class
