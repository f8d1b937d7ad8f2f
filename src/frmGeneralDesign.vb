' Collects culvert design inputs and shows the computed culvert and tailwater results.
' InitializeFormAtLoad fills the barrel-count and culvert-type combos. Each culvert-type change
' calls CulvertTypeChanged, which reloads Manning n, the inlet types, the standard sizes and the
' size-entry fields. Each inlet-type change sets Ke. Combo indices are 0-based and are turned into
' 1-based type and inlet IDs by adding 1. The two Disable...Chaining flags keep the
' SelectedIndexChanged handlers quiet while a combo is being refilled. Option Compare Text makes
' string comparisons case-insensitive, such as the "Copy" test in the menu handler.
Option Compare Text

Public Class frmGeneralDesign

   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Right-click menu for the results grid. It is built in the constructor with a single "Copy"
   ''' item.
   ''' </summary>
   Dim GridPopUpContextMenuStrip As ContextMenuStrip

   Public Sub New()

      InitializeComponent()
      ' This runs after InitializeComponent, so dgvGeneralCulvertResults exists when the menu is
      ' attached to it.
      GridPopUpContextMenuStrip = New ContextMenuStrip
      GridPopUpContextMenuStrip.Items.Add("Copy")

      AddHandler GridPopUpContextMenuStrip.ItemClicked, AddressOf GridPopUpContextMenuStrip_ItemClicked
      dgvGeneralCulvertResults.ContextMenuStrip = GridPopUpContextMenuStrip
   End Sub
   Private Sub frmGeneralDesign_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

      ' A close requested by the user is cancelled and the form is only hidden, so entered data and
      ' results survive and ShowTheForm can show the same instance again.
      If e.CloseReason = CloseReason.UserClosing Then
         e.Cancel = True
         Me.Hide()
      End If
   End Sub
   ''' <summary>
   ''' SourceControl is the control the menu was opened on. The item text and that control's name
   ''' must both match before the grid selection is copied.
   ''' </summary>
   Private Sub GridPopUpContextMenuStrip_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs)

      Dim itembeingclicked As String = e.ClickedItem.Text
      Dim itemsourcecontrolname As String = ""
      itemsourcecontrolname = Me.GridPopUpContextMenuStrip.SourceControl.Name.ToString()
      If itembeingclicked = "Copy" AndAlso itemsourcecontrolname = "dgvGeneralCulvertResults" Then
         modGridPopUp.CopyTailwaterGridSelectionToClipBoard(dgvGeneralCulvertResults)
      End If

   End Sub
   ''' <summary>
   ''' While True, cmboCulvertType_SelectedIndexChanged does not call CulvertTypeChanged.
   ''' </summary>
   Public DisableComboChaining As Boolean
   ''' <summary>
   ''' While True, cmboInletType_SelectedIndexChanged does not recompute Ke.
   ''' </summary>
   Public DisableInletTypeChaining As Boolean

   Public Sub ShowTheForm()
      Me.Show()
   End Sub

   ''' <summary>
   ''' Takes 1-based culvert type, inlet and standard-size IDs and selects index ID-1 in each combo,
   ''' so ID 3 selects index 2. An ID whose index is out of range leaves that combo unchanged. The
   ''' culvert type must be set first, because its SelectedIndexChanged reloads the inlet and size
   ''' combos that the later steps select in.
   ''' </summary>
   Public Sub SetCulvertInletSize(tmpint1 As Integer, tmpint2 As Integer, tmpint3 As Integer)

      Dim indexnum As Integer

      indexnum = tmpint1 - 1
      If indexnum >= 0 And indexnum <= cmboCulvertType.Items.Count - 1 Then
         cmboCulvertType.SelectedIndex = indexnum
      End If

      indexnum = tmpint2 - 1
      ' Inlet numbers from files older than version 3 are mapped to the current numbering before
      ' the 1 is subtracted.
      If OlderThanVersion3 Then

         indexnum = GetNewInletIDNumFromOldInletIDNum(tmpint2) - 1

      End If

      If indexnum >= 0 And indexnum <= cmboInletType.Items.Count - 1 Then
         cmboInletType.SelectedIndex = indexnum
      End If

      indexnum = tmpint3 - 1
      If indexnum >= 0 And indexnum <= cmboEVTAZOStandardSizes.Items.Count - 1 Then
         cmboEVTAZOStandardSizes.SelectedIndex = indexnum
      End If


   End Sub
   ''' <summary>
   ''' Clearing the combo can reset its selection and raise SelectedIndexChanged. The flag stops
   ''' CulvertTypeChanged from running on a half-filled list. Selecting index 0 after the flag is
   ''' cleared then runs the chain once for the first culvert type.
   ''' </summary>
   Public Sub InitializeFormAtLoad()
      LoadManualNumberOfBarrels()
      DisableComboChaining = True
      cmboCulvertType.Items.Clear()
      For Each culverttyperow As DataRow In modGeneralDesign.CulvertTypesDT.Rows
         cmboCulvertType.Items.Add(culverttyperow("CulvertShortLabel") & ": " & culverttyperow("CulvertLongLabel"))
      Next
      DisableComboChaining = False
      cmboCulvertType.SelectedIndex = 0


   End Sub
   Private Sub cmboCulvertType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboCulvertType.SelectedIndexChanged

      If DisableComboChaining = False Then
         CulvertTypeChanged()

      End If

   End Sub
   ''' <summary>
   ''' Offers barrel counts 1 to 3, converted to display text, and selects the first.
   ''' </summary>
   Public Sub LoadManualNumberOfBarrels()
      cmboNumberOfBarrels.Items.Clear()
      For i As Integer = 1 To 3
         cmboNumberOfBarrels.Items.Add(ConvertNumberOfBarrelsToText(i))
      Next
      cmboNumberOfBarrels.SelectedIndex = 0

   End Sub
   ''' <summary>
   ''' The culvert type ID is the selected index plus 1. Loading the inlet combo also sets Ke
   ''' through its own selection change.
   ''' </summary>
   Public Sub CulvertTypeChanged()

      Dim tmpint As Integer = 0


      tmpint = cmboCulvertType.SelectedIndex + 1

      LoadDefaultManningN(tmpint)
      LoadInletTypeCombo(tmpint)
      LoadStandardSizes(tmpint)
      SetManualBarrelsEntries(tmpint)


   End Sub
   ''' <summary>
   ''' Hides all five size rows, then shows only as many as the type's NumSizeParameters. Counts 1,
   ''' 2 and 5 are handled; any other count leaves every row hidden. Only the first row shows its
   ''' units label.
   ''' </summary>
   Public Sub SetManualBarrelsEntries(ct As Integer)

      Dim foundculverttype As DataRow
      foundculverttype = GetCulvertTypesDataRow(ct)
      Dim radiobuttontext As String
      Dim tmpstr As String
      radiobuttontext = foundculverttype("StandardSizeNotes").ToString.Trim
      radbtnStandardSize.Text = "EVTAZO Standard Sizes: " & radiobuttontext
      tmpstr = foundculverttype("UserSizeNotes").ToString.Trim  'Metric is mm, English is in.
      ' With no user-size notes, the radio button text has no empty parentheses.
      If tmpstr = "" Then
         radbtnEnterBarrelSize.Text = "Enter Barrel Size"
      Else
         radbtnEnterBarrelSize.Text = "Enter Barrel Size" & " (" & tmpstr & ")"
      End If


      Dim NumSizeParameters As Integer = 0

      NumSizeParameters = CInt(foundculverttype("NumSizeParameters"))
      lblSize1.Visible = False
      txtSize1.Visible = False
      lblUnits1.Visible = False
      lblSize2.Visible = False
      txtSize2.Visible = False
      lblUnits2.Visible = False
      lblSize3.Visible = False
      txtSize3.Visible = False
      lblUnits3.Visible = False
      lblSize4.Visible = False
      txtSize4.Visible = False
      lblUnits4.Visible = False
      lblSize5.Visible = False
      txtSize5.Visible = False
      lblUnits5.Visible = False

      ' A displayunits value of Feet labels every row in feet; any other value labels them in
      ' inches.
      If foundculverttype("displayunits") = ICHBDisplayUnits.Feet Then
         lblUnits1.Text = "feet"
         lblUnits2.Text = "feet"
         lblUnits3.Text = "feet"
         lblUnits4.Text = "feet"
         lblUnits5.Text = "feet"
      Else
         lblUnits1.Text = "inches"
         lblUnits2.Text = "inches"
         lblUnits3.Text = "inches"
         lblUnits4.Text = "inches"
         lblUnits5.Text = "inches"
      End If

      Select Case NumSizeParameters
         Case 1
            lblSize1.Text = foundculverttype("Size1Text")
            lblSize1.Visible = True
            txtSize1.Visible = True
            lblUnits1.Visible = True

         Case 2
            lblSize1.Text = foundculverttype("Size1Text")
            lblSize1.Visible = True
            txtSize1.Visible = True
            lblUnits1.Visible = True

            lblSize2.Text = foundculverttype("Size2Text")
            lblSize2.Visible = True
            txtSize2.Visible = True
            lblUnits2.Visible = False


         Case 5
            lblSize1.Text = foundculverttype("Size1Text")
            lblSize1.Visible = True
            txtSize1.Visible = True
            lblUnits1.Visible = True

            lblSize2.Text = foundculverttype("Size2Text")
            lblSize2.Visible = True
            txtSize2.Visible = True
            lblUnits2.Visible = False

            lblSize3.Text = foundculverttype("Size3Text")
            lblSize3.Visible = True
            txtSize3.Visible = True
            lblUnits3.Visible = False

            lblSize4.Text = foundculverttype("Size4Text")
            lblSize4.Visible = True
            txtSize4.Visible = True
            lblUnits4.Visible = False

            lblSize5.Text = foundculverttype("Size5Text")
            lblSize5.Visible = True
            txtSize5.Visible = True
            lblUnits5.Visible = False


      End Select

   End Sub
   ''' <summary>
   ''' Selecting index 0 needs GetStandardSizes to return at least one entry, because setting index
   ''' 0 on an empty combo throws.
   ''' </summary>
   Public Sub LoadStandardSizes(ct As Integer)

      cmboEVTAZOStandardSizes.Items.Clear()

      Dim derivediameters As List(Of String) = GetStandardSizes(ct)

      For Each tmpdbl As String In derivediameters
         cmboEVTAZOStandardSizes.Items.Add(tmpdbl)
      Next
      cmboEVTAZOStandardSizes.SelectedIndex = 0

   End Sub
   Public Sub LoadDefaultManningN(ct As Integer)

      txtManningN.Text = DefaultManningNForACulvertType(ct)

   End Sub
   ''' <summary>
   ''' The flag keeps LoadWithInletTypeChange from running while the list is cleared and refilled.
   ''' Setting index 0 afterwards fires it once, so Ke matches the first inlet. At least one inlet
   ''' row is needed for that selection.
   ''' </summary>
   Public Sub LoadInletTypeCombo(ct As Integer)


      DisableInletTypeChaining = True

      cmboInletType.Items.Clear()
      Dim tmpCulvertInletData() As DataRow = InletsForACulverType(ct)
      For Each inletdatarow As DataRow In tmpCulvertInletData
         cmboInletType.Items.Add(inletdatarow("Description"))
      Next

      DisableInletTypeChaining = False
      cmboInletType.SelectedIndex = 0

   End Sub
   Private Sub cmboInletType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmboInletType.SelectedIndexChanged
      If DisableInletTypeChaining = False Then
         LoadWithInletTypeChange()

      End If

   End Sub
   ''' <summary>
   ''' Both IDs are 1-based. For example, culvert index 1 with inlet index 0 looks up
   ''' KeValueForInlet(2, 1).
   ''' </summary>
   Public Sub LoadWithInletTypeChange()

      Dim CultypeID As Integer = 0
      Dim KeInletID As Integer = 0

      CultypeID = cmboCulvertType.SelectedIndex + 1
      KeInletID = cmboInletType.SelectedIndex + 1

      txtKe.Text = KeValueForInlet(CultypeID, KeInletID)

   End Sub
   ''' <summary>
   ''' The two size radio buttons work as a pair, so this button's CheckedChanged fires whenever
   ''' either one is chosen. That makes this one handler enough to switch between the panel and the
   ''' standard-size combo.
   ''' </summary>
   Private Sub radbtnStandardSize_CheckedChanged(sender As Object, e As EventArgs) Handles radbtnStandardSize.CheckedChanged
      BarrelsSizeRadioButtonChecked()

   End Sub
   Public Sub BarrelsSizeRadioButtonChecked()

      If radbtnStandardSize.Checked Then
         PanelEnterBarrelSize.Visible = False

         cmboEVTAZOStandardSizes.Enabled = True

      Else

         PanelEnterBarrelSize.Visible = True
         cmboEVTAZOStandardSizes.Enabled = False
      End If

   End Sub
   ''' <summary>
   ''' Nothing is computed when validation fails. The shading step must come after the results are
   ''' loaded, because it reads the grid rows.
   ''' </summary>
   Private Sub btnComputeCulvertHydralics_Click(sender As Object, e As EventArgs) Handles btnComputeCulvertHydralics.Click
      Dim IsNotValid As Boolean = False
      Dim MsgToUser As String = ""
      CheckThatGeneralCulvertDesignDataIsValid(IsNotValid, MsgToUser)
      If IsNotValid Then
         MessageBox.Show(MsgToUser)
      Else
         ComputeGeneralCulvertDesignResults()
         LoadDesignResultsIntoDataTable()
         CheckForBackColorShading()
      End If



   End Sub
   Private Sub btnComputeTailwaterDepths_Click(sender As Object, e As EventArgs) Handles btnComputeTailwaterDepths.Click

      ComputeTailwaterDepths()


   End Sub
   ''' <summary>
   ''' The cross-section data is checked first. If it is invalid, the cross-section form is shown
   ''' before the message. Segments are determined before the design Qs are checked and the depths
   ''' computed.
   ''' </summary>
   Public Sub ComputeTailwaterDepths()

      '  Determine if the tailwater cross sections data is valid for the following computations
      Dim IsNotValid As Boolean = False
      Dim MsgToUser As String = ""
      CheckTailwaterDataisValid(IsNotValid, MsgToUser)
      If IsNotValid Then
         frmMain.ShowTheTailWaterXSectionForm()
         MessageBox.Show(MsgToUser)
         Exit Sub
      End If

      TailWaterCrossSectionData1.DetermineTailWaterCrossSectionSegments()

      '  Determine if the Design Qs data is valid 
      IsNotValid = False
      MsgToUser = ""
      CheckThatQDataForTailWaterCalcsIsValid(IsNotValid, MsgToUser)
      If IsNotValid Then
         MessageBox.Show(MsgToUser)
         Exit Sub
      End If
      ComputeTailwaterDepthsForDesignQs()


   End Sub
   ''' <summary>
   ''' A negative allowable headwater elevation turns the shading off. Cells that do not parse as
   ''' numbers are skipped. With an allowable of 100, a cell of 101.5 turns red, while 100 keeps its
   ''' current colour. Cells are never reset to black here.
   ''' </summary>
   Public Sub CheckForBackColorShading()

      If dgvGeneralCulvertResults.Rows.Count >= 1 Then
         Dim AllowableHeadWaterElevation As Double = myGeneralCulvertDesign.AllowableHeadWaterElevation
         Dim ColorList As List(Of Color) = New List(Of Color)
         ColorList.Add(Color.Black)
         ColorList.Add(Color.Red)

         If AllowableHeadWaterElevation >= 0 Then
            Dim DataGridViewRow1 As New DataGridViewRow
            Dim value As Double
            For Each DataGridViewRow1 In dgvGeneralCulvertResults.Rows

               If Double.TryParse(DataGridViewRow1.Cells("HeadwaterElevation").Value, value) Then
                  If value > AllowableHeadWaterElevation Then
                     Dim CellStyle = DataGridViewRow1.Cells("HeadwaterElevation").Style
                     CellStyle.ForeColor = ColorList(1)
                  End If

               End If

            Next
         End If
      End If


   End Sub
   Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click


      ' The printer form is told which report to print before it is shown modally.
      frmSelectPrinter1.WhichToPrint = WhatToPrint.GeneralCulvertDesign
      frmSelectPrinter1.ShowDialog()


   End Sub
   Private Sub chkDoPrintPreview_CheckedChanged(sender As Object, e As EventArgs)


   End Sub
   ''' <summary>
   ''' Places the form near the top-left corner of the screen each time it loads.
   ''' </summary>
   Private Sub frmGeneralDesign_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      Me.Left = 10
      Me.Top = 10

   End Sub
   Private Sub btnLoadZallerelRunOffChartQs_Click(sender As Object, e As EventArgs) Handles btnLoadZallerelRunOffChartQs.Click
      LoadZallerelRunoffChartQs()
   End Sub
   Private Sub btnLoadDesignQTableQs_Click(sender As Object, e As EventArgs) Handles btnLoadDesignQTableQs.Click
      LoadDesignQTableQs()


   End Sub

End Class
