''' <summary>
''' Holds a fixed module code string for use by other modules.
''' </summary>
Module basBaSYSModule

    Public Const MO_BaSYS_PlotManager As String = "BKWUJ1122ZWBYJ"

End Module
