''' <summary>
''' Holds the printer name both print modules assign before printing.
''' </summary>
Module modPrinters
    Public SelectedPrinter As String = ""
End Module
