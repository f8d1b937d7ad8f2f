''' <summary>
''' Keeps one shared instance of each tool window so every part of the program opens and reads the
''' same form object. CreateFormInstances must run before any of these fields is used, since they
''' stay Nothing until then. It builds each form and places all but the printer selection form
''' inside the main window as MDI children. Calling it again replaces every field with a fresh
''' instance.
''' </summary>
Module modFormVariable
    Public frmTailwaterXSection1 As frmTailwaterXSection
    Public frmSiteIdentification1 As frmSiteIdentification
    Public frmTailWaterRatingCurve1 As frmTailWaterRatingCurve
    Public frmTailwaterQDepth1 As frmTailwaterQDepth
    Public frmZallerelRunoffChart1 As frmZallerelRunOffChart
    Public frmNORNETIAStandardDesigns1 As frmNORNETIAStandardDesigns
    Public frmNEScourHoleDesign1 As frmNEScourHoleDesign
    Public frmTaperedInletDesign1 As frmTaperedInletDesign
    Public frmDropInletDesign1 As frmDropInletDesign
    Public frmGeneralDesign1 As frmGeneralDesign
    Public frmNEPlungeBasinDesign1 As frmNEPlungeBasinDesign
    Public frmHEC14RiprapBasinDesign1 As frmHEC14RiprapBasinDesign
    Public frmDesignQTable1 As frmDesignQTable
    Public frmSelectPrinter1 As frmSelectPrinter

    Public Sub CreateFormInstances()

        ' No MdiParent is set here, so this form stays a top-level window rather than opening
        ' inside frmMain.
        frmSelectPrinter1 = New frmSelectPrinter


        frmTailwaterXSection1 = New frmTailwaterXSection
        ' My.Forms returns frmMain's default instance and creates it if needed; it must be an MDI
        ' container, or setting MdiParent throws.
        frmTailwaterXSection1.MdiParent = My.Forms.frmMain

        frmSiteIdentification1 = New frmSiteIdentification
        frmSiteIdentification1.MdiParent = My.Forms.frmMain

        frmTailWaterRatingCurve1 = New frmTailWaterRatingCurve
        frmTailWaterRatingCurve1.MdiParent = My.Forms.frmMain

        frmTailwaterQDepth1 = New frmTailwaterQDepth
        frmTailwaterQDepth1.MdiParent = My.Forms.frmMain

        frmZallerelRunoffChart1 = New frmZallerelRunOffChart
        frmZallerelRunoffChart1.MdiParent = My.Forms.frmMain

        frmNORNETIAStandardDesigns1 = New frmNORNETIAStandardDesigns
        frmNORNETIAStandardDesigns1.MdiParent = My.Forms.frmMain


        frmNEScourHoleDesign1 = New frmNEScourHoleDesign
        frmNEScourHoleDesign1.MdiParent = My.Forms.frmMain

        frmTaperedInletDesign1 = New frmTaperedInletDesign
        frmTaperedInletDesign1.MdiParent = My.Forms.frmMain

        frmDropInletDesign1 = New frmDropInletDesign
        frmDropInletDesign1.MdiParent = My.Forms.frmMain

        frmGeneralDesign1 = New frmGeneralDesign
        frmGeneralDesign1.MdiParent = My.Forms.frmMain

        frmNEPlungeBasinDesign1 = New frmNEPlungeBasinDesign
        frmNEPlungeBasinDesign1.MdiParent = My.Forms.frmMain

        frmHEC14RiprapBasinDesign1 = New frmHEC14RiprapBasinDesign
        frmHEC14RiprapBasinDesign1.MdiParent = My.Forms.frmMain

        frmDesignQTable1 = New frmDesignQTable
        ' Setting MdiParent does not show a form; each one stays hidden until other code shows it.
        frmDesignQTable1.MdiParent = My.Forms.frmMain

    End Sub


End Module
