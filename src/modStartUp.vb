Option Explicit On

Module modStartUp

    ''' <summary>
    ''' Steps run in dependency order. CreateFormInstances must come before every Link call, because
    ''' those assign to grids on the forms. The concrete pipe setup selects its inlet coefficients
    ''' from NORNETIAStandardDesignParametersDT, so that table must be filled before it runs. That
    ''' setup throws if the RCPInletParameters row is missing.
    ''' </summary>
    Public Sub StartupInitialization()

        ' First initialize the Zallerel Runoff Chart point tables
        ' This will set the tables for rainfall, land use / slopes for determining Q.
        ' Access to zallerel runoff chart on it's form allows the constants to be changed
        '    This may need to be done for different geologic regions. 
        '    Must save the data tables upon exiting the program so constant changes remain at startup.
        modZallerelRunOffChart.Initialize()

        ' Next create all form instances that are needed to show various sheets on the clickable form tabs 
        CreateFormInstances()

        ' This section populates standard design, for various culvert types and shapes, 
        '  into datatables for use in the NORNETIA design procedure.

        ' Fills up Design Q tables
        RunAtStartUp()

        ' Initialize the general design module
        modGeneralDesign.InitializeAtStartUp()

        ' Select dt with NORNETIA Standard design elements 
        ReadStandardDesignParametersAtStartUp()

        ' For concrete pipes
        modStandardConcretePipe.GetParametersFromFilesAtStartUp()

        ' The concrete pipe design table is created by the call above, so linking must follow it.
        ' The grid starts empty and fills only when results are added or a file is opened.
        LinkNORNETIAStandardDesignsForConcretePipeDTtoFormGrid()
        ' For corrugated metal pipes
        modCorrugatedMetalPipe.GetParametersFromFilesAtStartUp()

        LinkNORNETIAStandardDesignsForCorrugatedPipeDTtoFormGrid()
        ' For concrete pipe arch
        modConcretePipeArch.GetParametersFromFilesAtStartUp()

        LinkNORNETIAStandardDesignsForConcretePipeArchDTtoFormGrid()
        ' For steel pipe arch
        modSteelPipeArch.GetParametersFromFilesAtStartUp()

        LinkNORNETIAStandardDesignsForSteelPipeArchDTtoFormGrid()
        ' For steel pipe arch (second set)
        modSteelPipeArch2.GetParametersFromFilesAtStartUp()

        LinkNORNETIAStandardDesignsForSteelPipeArch2DTtoFormGrid()
        ' For reinforced concrete boxes
        modReinforcedConcreteBox.GetParametersFromFilesAtStartUp()

        LinkNORNETIAStandardDesignsForConcreteBoxDTtoFormGrid()

        ' First create tailwater DataTable
        CreateTWDataTable()

        ' Link the formgrid to the tailwater datatable
        LinkTWTabletoFormGrid()

        ' Create tailwater rating curve DataTable
        CreateTWRatingCurveDataTable()

        ' Link the tailwater rating curve formgrid to the tailwater rating curve datatable
        LinkTWRatingCurveTabletoFormGrid()

        ' Create tailwater Q Depth DataTable
        modTailwaterQDepth.CreateTWQDepthDataTable()

        ' Link the tailwater Q Depth formgrid to the tailwater to Q Depth datatable
        LinkTWQDepthTabletoFormGrid()

        ' Load the land use and slope combo boxes on the Zallerel Runoff chart
        LoadLandUseAndSlopeComboBoxes()
        frmZallerelRunoffChart1.radbtnSelect.Checked = True

        ' Create the datatables and fill them
        modZallerelRunOffChart.CreateTWQDepthDataTable()

        ' Link the datatable to the form grid
        LinkZallerelRunoffChartTabletoFormGrid()

        AddFixedRowsToChart()

        ' Class that holds the column constants for calculations at the NE Scour hole
        modNEScourHoleDesign.InitializeAtStartUp()

        ' Class that computes the dimension of a tapered inlet
        modTaperedInletDesign.InitializeAtStartUp()

        ' Class that computes the dimensions of a drop inlet
        modDropInletDesign.InitializeAtStartUp()

        ' Start-up for the general design form
        frmGeneralDesign1.InitializeFormAtLoad()

        ' Initialize the NEPlungeBasinDesign
        modNEPlungeBasinDesign.Initialize()

        ' Initialize the form
        frmNEPlungeBasinDesign1.InitializeFormAtLoad()

        ' Initialization around HEC14 and for the riprap basin design procedure
        modHec14RRYo.Initialize()

        ' Initialize all data tables used in the design
        Init()

        ' Initialize the form
        frmHEC14RiprapBasinDesign1.InitializeFormAtLoad()

        ' Link the grid to the data table
        LinkHec14ResultsDataTableToFormGrid()

        ' Show the general design form
        frmGeneralDesign1.Show()
        ' Now hide it from turning on so the user never sees that it flashes on and off
        frmGeneralDesign1.Hide()
        ' fill the drop down boxes with the printers
        frmSelectPrinter1.LoadThePrinters()
    End Sub

    Sub Main()
        Application.EnableVisualStyles()
        ' The splash has no border; a click on it closes it and the program goes on.
        My.Forms.frmSplash.ShowDialog()
        Application.Run(My.Forms.frmMain)
    End Sub
End Module
