''' <summary>
''' Lists the printable sections: site data, the runoff chart, tailwater tables and plots, culvert
''' and basin designs, and discharge tables.
''' </summary>
Public Enum WhatToPrint
    SiteIdentification
    ZallerelRunoffChart
    TailwaterCrossSectionTable
    TailwaterCrossSectionPlot
    TailwaterRatingCurveTable
    TailwaterRatingCurvePlot
    NORNETIACulvertDesign
    TaperedInletDesign
    DropInletDesign
    GeneralCulvertDesign
    NEScourHoleDesign
    NEPlungeBasinDesign
    HEC14RiprapBasinDesign
    DesignQTable
    QDepthCalcTable
End Enum
