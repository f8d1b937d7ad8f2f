<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IdentificationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignQsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemZallerelRunoffChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesignQTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TailwaterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChannelCrossSectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RatingCurveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QDepthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CulvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EVTAZOStandardDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaperedInletDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DropInletDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErosionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NEScourHoleDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NEPlungeBasinDesignToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HEC14StripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AllowMerge = False
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileStripMenuItem1, Me.SiteToolStripMenuItem, Me.DesignQsToolStripMenuItem, Me.TailwaterToolStripMenuItem, Me.CulvertToolStripMenuItem, Me.ErosionToolStripMenuItem, Me.HelpToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(492, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileStripMenuItem1
        '
        Me.FileStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenFileToolStripMenuItem, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileStripMenuItem1.Name = "FileStripMenuItem1"
        Me.FileStripMenuItem1.Size = New System.Drawing.Size(37, 20)
        Me.FileStripMenuItem1.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'SiteToolStripMenuItem
        '
        Me.SiteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IdentificationToolStripMenuItem})
        Me.SiteToolStripMenuItem.Name = "SiteToolStripMenuItem"
        Me.SiteToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.SiteToolStripMenuItem.Text = "Site"
        '
        'IdentificationToolStripMenuItem
        '
        Me.IdentificationToolStripMenuItem.Name = "IdentificationToolStripMenuItem"
        Me.IdentificationToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.IdentificationToolStripMenuItem.Text = "Identification"
        '
        'DesignQsToolStripMenuItem
        '
        Me.DesignQsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemZallerelRunoffChart, Me.DesignQTableToolStripMenuItem})
        Me.DesignQsToolStripMenuItem.Name = "DesignQsToolStripMenuItem"
        Me.DesignQsToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.DesignQsToolStripMenuItem.Text = "Design Q's"
        '
        'ToolStripMenuItemZallerelRunoffChart
        '
        Me.ToolStripMenuItemZallerelRunoffChart.Name = "ToolStripMenuItemZallerelRunoffChart"
        Me.ToolStripMenuItemZallerelRunoffChart.Size = New System.Drawing.Size(170, 22)
        Me.ToolStripMenuItemZallerelRunoffChart.Text = "Zallerel Runoff Chart"
        '
        'DesignQTableToolStripMenuItem
        '
        Me.DesignQTableToolStripMenuItem.Name = "DesignQTableToolStripMenuItem"
        Me.DesignQTableToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.DesignQTableToolStripMenuItem.Text = "Design Q Table"
        '
        'TailwaterToolStripMenuItem
        '
        Me.TailwaterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChannelCrossSectionToolStripMenuItem, Me.RatingCurveToolStripMenuItem, Me.QDepthToolStripMenuItem})
        Me.TailwaterToolStripMenuItem.Name = "TailwaterToolStripMenuItem"
        Me.TailwaterToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.TailwaterToolStripMenuItem.Text = "Tailwater"
        '
        'ChannelCrossSectionToolStripMenuItem
        '
        Me.ChannelCrossSectionToolStripMenuItem.Name = "ChannelCrossSectionToolStripMenuItem"
        Me.ChannelCrossSectionToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ChannelCrossSectionToolStripMenuItem.Text = "Channel Cross-Section"
        '
        'RatingCurveToolStripMenuItem
        '
        Me.RatingCurveToolStripMenuItem.Name = "RatingCurveToolStripMenuItem"
        Me.RatingCurveToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RatingCurveToolStripMenuItem.Text = "Rating Curve"
        '
        'QDepthToolStripMenuItem
        '
        Me.QDepthToolStripMenuItem.Name = "QDepthToolStripMenuItem"
        Me.QDepthToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.QDepthToolStripMenuItem.Text = "Q - Depth"
        '
        'CulvertToolStripMenuItem
        '
        Me.CulvertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EVTAZOStandardDesignToolStripMenuItem, Me.TaperedInletDesignToolStripMenuItem, Me.DropInletDesignToolStripMenuItem, Me.GeneralDesignToolStripMenuItem})
        Me.CulvertToolStripMenuItem.Name = "CulvertToolStripMenuItem"
        Me.CulvertToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.CulvertToolStripMenuItem.Text = "Culvert"
        '
        'EVTAZOStandardDesignToolStripMenuItem
        '
        Me.EVTAZOStandardDesignToolStripMenuItem.Name = "EVTAZOStandardDesignToolStripMenuItem"
        Me.EVTAZOStandardDesignToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.EVTAZOStandardDesignToolStripMenuItem.Text = "EVTAZO Standard Design"
        '
        'TaperedInletDesignToolStripMenuItem
        '
        Me.TaperedInletDesignToolStripMenuItem.Name = "TaperedInletDesignToolStripMenuItem"
        Me.TaperedInletDesignToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.TaperedInletDesignToolStripMenuItem.Text = "Tapered Inlet Design"
        '
        'DropInletDesignToolStripMenuItem
        '
        Me.DropInletDesignToolStripMenuItem.Name = "DropInletDesignToolStripMenuItem"
        Me.DropInletDesignToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.DropInletDesignToolStripMenuItem.Text = "Drop Inlet Design"
        '
        'GeneralDesignToolStripMenuItem
        '
        Me.GeneralDesignToolStripMenuItem.Name = "GeneralDesignToolStripMenuItem"
        Me.GeneralDesignToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.GeneralDesignToolStripMenuItem.Text = "General Design"
        '
        'ErosionToolStripMenuItem
        '
        Me.ErosionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NEScourHoleDesignToolStripMenuItem, Me.NEPlungeBasinDesignToolStripMenuItem, Me.HEC14StripMenuItem})
        Me.ErosionToolStripMenuItem.Name = "ErosionToolStripMenuItem"
        Me.ErosionToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.ErosionToolStripMenuItem.Text = "Erosion"
        '
        'NEScourHoleDesignToolStripMenuItem
        '
        Me.NEScourHoleDesignToolStripMenuItem.Name = "NEScourHoleDesignToolStripMenuItem"
        Me.NEScourHoleDesignToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.NEScourHoleDesignToolStripMenuItem.Text = "NE Scour Hole Design"
        '
        'NEPlungeBasinDesignToolStripMenuItem
        '
        Me.NEPlungeBasinDesignToolStripMenuItem.Name = "NEPlungeBasinDesignToolStripMenuItem"
        Me.NEPlungeBasinDesignToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.NEPlungeBasinDesignToolStripMenuItem.Text = "NE Plunge Basin Design"
        '
        'HEC14StripMenuItem
        '
        Me.HEC14StripMenuItem.Name = "HEC14StripMenuItem"
        Me.HEC14StripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.HEC14StripMenuItem.Text = "HEC - 14 Riprap Basin Design"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(25, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(145, 53)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(7, 31)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 292)
        Me.Panel1.TabIndex = 3
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 332)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Zallerel Culvert Hydraulics V4.0"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IdentificationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignQsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TailwaterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChannelCrossSectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RatingCurveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QDepthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemZallerelRunoffChart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CulvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EVTAZOStandardDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErosionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NEScourHoleDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaperedInletDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DropInletDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NEPlungeBasinDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HEC14StripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DesignQTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
